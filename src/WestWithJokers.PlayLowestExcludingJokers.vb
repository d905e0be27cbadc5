' Four routines, one per suit, play a card for West from that suit. Each first tests for a special
' case: the suit is trump, neither N nor S won the bid, West holds that suit's ace and the hand
' direction is not "U". In that case play is handed to the suit's WestPlayThis...WithJokers
' routine with value 1. Otherwise the routine scans West's sorted hand backwards through the
' suit's index range and plays the first card not yet marked "P". It then updates the joker flags,
' the table image, the shared played-card record and the suit counters. Finally it resets the suit
' range and records West's result.
Partial Module WestWithJokers
    ''' <summary>
    ''' Reads the shared PlayTrumpSuit, WinningBidder, PlayHandDirection and West's per-suit index
    ''' range, and writes WestCardSuitPlayed and WestCardValuePlayed, which
    ''' RecordWestResultsWithJokers takes at the end.
    ''' </summary>
    Public Sub WestClubPlayLowestExcludingJokers()

        'West either does not have Ace or cannot play it
        Dim Play As String = ""
        Dim X As Integer
        Dim Y As Integer
        Dim I As Integer
        Dim Val2Play As Integer

        ' The trump exception needs all three tests to pass; with any other trump suit, or with N
        ' or S as the winning bidder, the scan below runs directly.
        If (PlayTrumpSuit = "C") And WinningBidder <> "N" And WinningBidder <> "S" Then

            ' WestClubsAce must be exactly "Y" and PlayHandDirection anything but "U". Exit Sub
            ' skips the scan as well as the range reset and result recording at the end, so this
            ' path relies on the called routine alone.
            If WestClubsAce = "Y" And PlayHandDirection <> "U" Then
                'West should play Ace of clubs but can not for some reason
                Val2Play = 1
                WestPlayThisClubWithJokers(Val2Play, Play)
                Exit Sub
            End If
        End If

        X = 0
        ' Step -1 walks from WestClubEndAt down to WestClubStartAt, so the unplayed card at the
        ' highest index is chosen; e.g. with a range of 5 to 8 and index 8 already "P", index 7 is
        ' played. If the end index is below the start index, the body never runs.
        For I = WestClubEndAt To WestClubStartAt Step -1
            If WestHandDiscard(I) = "P" Then
                'Already been played
            Else
                ' Joker flags are examined only for a card whose value is 0: joker value 1 sets
                ' the big-joker flags, 2 the small-joker flags, and any other value leaves all of
                ' them unchanged.
                If SortedWestHandValue(I) = 0 Then
                    'Found it - its Ace
                    If WestHandDiscard(I) <> "P" Then
                        If SortedWestHandJokerValue(I) = 1 Then
                            'Found the big joker
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                        ElseIf SortedWestHandJokerValue(I) = 2 Then
                            'Found the Small Joker
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                        End If
                    End If
                End If
                ' Marking the card "P" keeps it out of every later scan of this range, since the
                ' first test in the loop skips played cards.
                WestHandDiscard(I) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(I)
                WestCardValuePlayed = SortedWestHandValue(I)
                Y = SortedWestHandValue(I)
                frmJ.WestCard.Image = SortedWestHand(I)
                ' The shared record gets the seat "W" with the card's suit and value; the image
                ' line above only changes what is shown for West.
                SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                ' Both club counters drop by one for each card played here, so they stay in step
                ' with each other.
                WestTotalClubCount = WestTotalClubCount - 1
                PlayWestRemainingClubsCount = PlayWestRemainingClubsCount - 1
                Exit For
            End If
        Next
        ' This runs even when the scan found nothing; if every card in the range was already "P",
        ' the suit and value recorded next are whatever those shared fields held before the call.
        ResetWestSuitRangeWithJokers("C")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the clubs routine, with "D", WestDiamondsAce, the diamond index range and the
    ''' diamond counters.
    ''' </summary>
    Public Sub WestDiamondPlayLowestExcludingJokers()

        'West either does not have Ace or cannot play it
        Dim Play As String = ""
        Dim X As Integer
        Dim Y As Integer
        Dim I As Integer
        Dim Val2Play As Integer

        If (PlayTrumpSuit = "D") And WinningBidder <> "N" And WinningBidder <> "S" Then

            ' A diamond ace held by West with a direction other than "U" sends play to
            ' WestPlayThisDiamondWithJokers and skips everything below.
            If WestDiamondsAce = "Y" And PlayHandDirection <> "U" Then
                'West should play Ace of Diamonds but can not for some reason
                Val2Play = 1
                WestPlayThisDiamondWithJokers(Val2Play, Play)
                Exit Sub
            End If
        End If

        X = 0
        For I = WestDiamondEndAt To WestDiamondStartAt Step -1
            If WestHandDiscard(I) = "P" Then
                'Already been played
            Else
                If SortedWestHandValue(I) = 0 Then
                    'Found it - its Ace
                    If WestHandDiscard(I) <> "P" Then
                        If SortedWestHandJokerValue(I) = 1 Then
                            'Found the big joker
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                        ElseIf SortedWestHandJokerValue(I) = 2 Then
                            'Found the Small Joker
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                        End If
                    End If
                End If
                WestHandDiscard(I) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(I)
                WestCardValuePlayed = SortedWestHandValue(I)
                Y = SortedWestHandValue(I)
                ' Here the shared record is written before the image is set, the reverse of the
                ' clubs routine; neither step reads what the other writes.
                SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                frmJ.WestCard.Image = SortedWestHand(I)
                WestTotalDiamondCount = WestTotalDiamondCount - 1
                PlayWestRemainingDiamondsCount = PlayWestRemainingDiamondsCount - 1
                Exit For
            End If
        Next
        ' The range reset comes after the discard mark and both counter updates, so it runs
        ' against the hand with this card already counted as played.
        ResetWestSuitRangeWithJokers("D")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Hearts version of the same routine, keyed on "H", WestHeartsAce and the heart index range.
    ''' </summary>
    Public Sub WestHeartPlayLowestExcludingJokers()

        'West either does not have Ace or cannot play it
        Dim Play As String = ""
        Dim X As Integer
        Dim Y As Integer
        Dim I As Integer
        Dim Val2Play As Integer

        If (PlayTrumpSuit = "H") And WinningBidder <> "N" And WinningBidder <> "S" Then

            If WestHeartsAce = "Y" And PlayHandDirection <> "U" Then
                'West should play Ace of Hearts but can not for some reason
                Val2Play = 1
                WestPlayThisHeartWithJokers(Val2Play, Play)
                Exit Sub
            End If
        End If

        X = 0
        ' Same backward scan as the other suits; the first heart not marked "P" from
        ' WestHeartEndAt downward is the one played.
        For I = WestHeartEndAt To WestHeartStartAt Step -1
            If WestHandDiscard(I) = "P" Then
                'Already been played
            Else
                If SortedWestHandValue(I) = 0 Then
                    'Found it - its Ace
                    If WestHandDiscard(I) <> "P" Then
                        If SortedWestHandJokerValue(I) = 1 Then
                            'Found the big joker
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                        ElseIf SortedWestHandJokerValue(I) = 2 Then
                            'Found the Small Joker
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                        End If
                    End If
                End If
                WestHandDiscard(I) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(I)
                WestCardValuePlayed = SortedWestHandValue(I)
                Y = SortedWestHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                frmJ.WestCard.Image = SortedWestHand(I)
                WestTotalHeartCount = WestTotalHeartCount - 1
                PlayWestRemainingHeartsCount = PlayWestRemainingHeartsCount - 1
                Exit For
            End If
        Next
        ResetWestSuitRangeWithJokers("H")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Spades version; its trump test compares PlayTrumpSuit with "S", separately from the checks
    ''' on WinningBidder.
    ''' </summary>
    Public Sub WestSpadePlayLowestExcludingJokers()

        'West either does not have Ace or cannot play it
        Dim Play As String = ""
        Dim X As Integer
        Dim Y As Integer
        Dim I As Integer
        Dim Val2Play As Integer

        If (PlayTrumpSuit = "S") And WinningBidder <> "N" And WinningBidder <> "S" Then

            If WestSpadesAce = "Y" And PlayHandDirection <> "U" Then
                'West should play acespade but can not for some reason
                Val2Play = 1
                ' Val2Play is 1 and Play is still empty when handed over, as in the other three
                ' suits.
                WestPlayThisSpadeWithJokers(Val2Play, Play)
                Exit Sub
            End If
        End If

        X = 0
        For I = WestSpadeEndAt To WestSpadeStartAt Step -1
            If WestHandDiscard(I) = "P" Then
                'Already been played
            Else
                If SortedWestHandValue(I) = 0 Then
                    'Found it - its Ace
                    If WestHandDiscard(I) <> "P" Then
                        If SortedWestHandJokerValue(I) = 1 Then
                            'Found the big joker
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                        ElseIf SortedWestHandJokerValue(I) = 2 Then
                            'Found the Small Joker
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                        End If
                    End If
                End If
                WestHandDiscard(I) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(I)
                WestCardValuePlayed = SortedWestHandValue(I)
                Y = SortedWestHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                frmJ.WestCard.Image = SortedWestHand(I)
                ' Spade counters fall by one together, matching the single card marked "P" above.
                WestTotalSpadeCount = WestTotalSpadeCount - 1
                PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1
                Exit For
            End If
        Next
        ' Reset and result recording close the spade path only when the ace hand-off above did not
        ' return early.
        ResetWestSuitRangeWithJokers("S")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)

    End Sub

End Module
