' Records each card West plays and keeps West's hand state in step, and picks which card of a suit
' West plays. RecordWestResults stores the card under the current PlayRound and sets a per-suit
' flag and round when an honor is played. It then resets the suit's range and blanks the field for
' that card. Each Play method scans West's sorted hand between a suit's StartAt and EndAt indexes
' and marks the chosen card "P". It sends the card to RecordPlayedCard and frmPlayTable and lowers
' the suit counts. It ends by calling ResetWestSuitRange and then RecordWestResults with the card
' it played.
Partial Module West
    ''' <summary>
    ''' Both arguments are passed ByRef but are only read. Values run from 1 for the Ace to 13 for
    ''' the Two, as the clearing blocks below show. A suit other than "H", "C" or "D" takes the
    ''' spade path in the reset section, but no honor flag is set for it.
    ''' </summary>
    Public Sub RecordWestResults(ByRef CardSuit As String, ByRef CardValue As Integer)
        'After the West Bidder plays a card, record the results.

        WestRoundSuitPlayed(PlayRound) = CardSuit
        WestRoundValuePlayed(PlayRound) = CardValue

        'Set flag if West hand played an honor card to allow the bidder to check for the West Bidder holding the Ace in the suit requested.
        If CardSuit = "S" Then
            ' The honor test depends on PlayHandDirection: "U" uses a top-of-scale test, and any
            ' other direction uses the test in the Else branch.
            If PlayHandDirection = "U" Then
                ' With 1 as the Ace, values 1 to 4 are Ace, King, Queen and Jack.
                If CardValue <= 4 Then
                    WestPlayedHonorCardSpade = "Y"
                    WestPlayedHonorCardSpadeInRound = PlayRound
                End If
            Else
                ' And binds tighter than Or, so this reads "value < 2 Or (value > 1 And value >=
                ' 11)". It is true for 1 and 11 to 13: value 1 passes the first test, 12 passes
                ' the second, and 5 passes neither.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    WestPlayedHonorCardSpade = "Y"
                    WestPlayedHonorCardSpadeInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "H" Then
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardHeart = "Y"
                    WestPlayedHonorCardHeartInRound = PlayRound
                End If
            Else
                ' Same two-way test as the spade branch, applied to the heart flag and round.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    WestPlayedHonorCardHeart = "Y"
                    WestPlayedHonorCardHeartInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "C" Then
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardClub = "Y"
                    WestPlayedHonorCardClubInRound = PlayRound
                End If
            Else
                ' Same test as the spade branch, applied to the club flag and round.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    WestPlayedHonorCardClub = "Y"
                    WestPlayedHonorCardClubInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "D" Then
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardDiamond = "Y"
                    WestPlayedHonorCardDiamondInRound = PlayRound
                End If
            Else
                ' Same test as the spade branch, applied to the diamond flag and round.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    WestPlayedHonorCardDiamond = "Y"
                    WestPlayedHonorCardDiamondInRound = PlayRound
                End If
            End If
        Else
        End If

        ' Reset the suit range and the suit value. 
        If CardSuit = "H" Then
        ElseIf CardSuit = "C" Then
            ' The empty "H" branch lets hearts fall past this If into the heart block. Clubs and
            ' diamonds jump to their labels, and everything else runs the spade block.
            GoTo ResetClubRange
        ElseIf CardSuit = "D" Then
            GoTo ResetDiamondRange
        Else
            ' The suit range is reset before the card's own field is cleared. Blanking the field
            ' marks that card as no longer held.
            ResetWestSuitRange("S")
            If CardValue = 1 Then
                WestSpadesAce = ""
            ElseIf CardValue = 2 Then
                WestSpadesKing = ""
            ElseIf CardValue = 3 Then
                WestSpadesQueen = ""
            ElseIf CardValue = 4 Then
                WestSpadesJack = ""
            ElseIf CardValue = 5 Then
                WestSpadesTen = ""
            ElseIf CardValue = 6 Then
                WestSpadesNine = ""
            ElseIf CardValue = 7 Then
                WestSpadesEight = ""
            ElseIf CardValue = 8 Then
                WestSpadesSeven = ""
            ElseIf CardValue = 9 Then
                WestSpadesSix = ""
            ElseIf CardValue = 10 Then
                WestSpadesFive = ""
            ElseIf CardValue = 11 Then
                WestSpadesFour = ""
            ElseIf CardValue = 12 Then
                WestSpadesThree = ""
            ElseIf CardValue = 13 Then
                WestSpadesTwo = ""
            Else
            End If
            ' Leaving here keeps a spade from running on into the heart block below.
            Exit Sub
        End If

        ' Reached only by the heart case falling through the empty "H" branch above.
        ResetWestSuitRange("H")
        If CardValue = 1 Then
            WestHeartsAce = ""
        ElseIf CardValue = 2 Then
            WestHeartsKing = ""
        ElseIf CardValue = 3 Then
            WestHeartsQueen = ""
        ElseIf CardValue = 4 Then
            WestHeartsJack = ""
        ElseIf CardValue = 5 Then
            WestHeartsTen = ""
        ElseIf CardValue = 6 Then
            WestHeartsNine = ""
        ElseIf CardValue = 7 Then
            WestHeartsEight = ""
        ElseIf CardValue = 8 Then
            WestHeartsSeven = ""
        ElseIf CardValue = 9 Then
            WestHeartsSix = ""
        ElseIf CardValue = 10 Then
            WestHeartsFive = ""
        ElseIf CardValue = 11 Then
            WestHeartsFour = ""
        ElseIf CardValue = 12 Then
            WestHeartsThree = ""
        ElseIf CardValue = 13 Then
            WestHeartsTwo = ""
        Else
            GoTo ResetClubRange
        End If
        ' Stops a heart from running into the club block that follows.
        Exit Sub

' Entered by the GoTo from the club branch; the heart block's Else also jumps here.
ResetClubRange:
        ResetWestSuitRange("C")
        If CardValue = 1 Then
            WestClubsAce = ""
        ElseIf CardValue = 2 Then
            WestClubsKing = ""
        ElseIf CardValue = 3 Then
            WestClubsQueen = ""
        ElseIf CardValue = 4 Then
            WestClubsJack = ""
        ElseIf CardValue = 5 Then
            WestClubsTen = ""
        ElseIf CardValue = 6 Then
            WestClubsNine = ""
        ElseIf CardValue = 7 Then
            WestClubsEight = ""
        ElseIf CardValue = 8 Then
            WestClubsSeven = ""
        ElseIf CardValue = 9 Then
            WestClubsSix = ""
        ElseIf CardValue = 10 Then
            WestClubsFive = ""
        ElseIf CardValue = 11 Then
            WestClubsFour = ""
        ElseIf CardValue = 12 Then
            WestClubsThree = ""
        ElseIf CardValue = 13 Then
            WestClubsTwo = ""
        Else
        End If
        ' Keeps a club from running into the diamond block below.
        Exit Sub

' Entered only by the GoTo from the diamond branch. This block is the last code in the Sub, so no
' Exit is needed.
ResetDiamondRange:
        ResetWestSuitRange("D")
        If CardValue = 1 Then
            WestDiamondsAce = ""
        ElseIf CardValue = 2 Then
            WestDiamondsKing = ""
        ElseIf CardValue = 3 Then
            WestDiamondsQueen = ""
        ElseIf CardValue = 4 Then
            WestDiamondsJack = ""
        ElseIf CardValue = 5 Then
            WestDiamondsTen = ""
        ElseIf CardValue = 6 Then
            WestDiamondsNine = ""
        ElseIf CardValue = 7 Then
            WestDiamondsEight = ""
        ElseIf CardValue = 8 Then
            WestDiamondsSeven = ""
        ElseIf CardValue = 9 Then
            WestDiamondsSix = ""
        ElseIf CardValue = 10 Then
            WestDiamondsFive = ""
        ElseIf CardValue = 11 Then
            WestDiamondsFour = ""
        ElseIf CardValue = 12 Then
            WestDiamondsThree = ""
        ElseIf CardValue = 13 Then
            WestDiamondsTwo = ""
        Else
        End If

    End Sub

    ''' <summary>
    ''' Plays West's second unplayed spade, counting from WestSpadeStartAt toward WestSpadeEndAt.
    ''' For example, with King, Ten, Six, Two (values 2, 5, 9, 13) at successive indexes and none
    ''' played, index 0 is passed over and the Ten is played. LowestCardValue counts cards passed
    ''' over rather than holding a card value.
    ''' </summary>
    Public Sub WestSpadePlaySecondHighest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        ' A one-shot flag: "F" starts the counter at 1 so the first unplayed card is played, and
        ' the flag is cleared so the next call skips one card again.
        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        ' The scan moves upward from the suit's start index. Only entries not marked "P" are
        ' candidates.
        LoopCount = WestSpadeStartAt

PlaySecondHighestSpadeCard:

        ' Checks for an unplayed card. A last remaining spade, or a counter already at 1, plays
        ' this card at once. An unplayed Ace is passed over and bumps the counter, so the next
        ' unplayed card is played.
        If WestHandDiscard(LoopCount) <> "P" Then
            If WestTotalSpadeCount = 1 Then
                GoTo PlayHighestSpadeCard
            End If

            If LowestCardValue = 1 Then
                GoTo PlayHighestSpadeCard
            End If
            If SortedWestHandValue(LoopCount) = 1 Then
                LowestCardValue = LowestCardValue + 1
                GoTo BypassHighestSpadeCard
            End If
        End If

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassHighestSpadeCard
        End If

        If WestTotalSpadeCount = 1 Then
            GoTo PlayHighestSpadeCard
        End If

        ' The first unplayed non-Ace card is passed over once. Any later unplayed card falls
        ' through to be played.
        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassHighestSpadeCard
        End If

' Playing marks the slot "P" so later scans skip it. It sets WestCardSuitPlayed and
' WestCardValuePlayed, which ChangeSuitCounts passes on. It shows the card image and lowers both
' spade counters.
PlayHighestSpadeCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1
        WestTotalSpadeCount = WestTotalSpadeCount - 1
        ' Read as PlayTrumpSuit = "S" Or (SelectedWestTrumpSuit = "N" And
        ' HoldSelectedWestTrumpSuit = "S"), since And binds first. When spades count as trump, the
        ' trump range is reset as well.
        If PlayTrumpSuit = "S" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassHighestSpadeCard:
        ' Moves to the next index. While LoopCount is still at or below WestSpadeEndAt, the scan
        ' continues.
        LoopCount = LoopCount + 1
        If WestSpadeEndAt >= LoopCount Then
            GoTo PlaySecondHighestSpadeCard
        End If

        ' The scan ran past the end without playing, for example when the Ace was the only
        ' unplayed spade besides cards already passed. If the start slot holds an unplayed Ace,
        ' that Ace is played.
        If SortedWestHandValue(WestSpadeStartAt) = 1 Then
            If WestHandDiscard(WestSpadeStartAt) <> "P" Then
                LoopCount = WestSpadeStartAt
                GoTo PlayHighestSpadeCard
            End If
        End If

' RecordWestResults resets the same suit range again for the played suit and then records the
' round.
ChangeSuitCounts:
        Call ResetWestSuitRange("S")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Plays from the low end of the spades, scanning from WestSpadeEndAt down to WestSpadeStartAt.
    ''' If the start slot still holds an unplayed Ace, the lowest unplayed spade is played.
    ''' Otherwise the lowest is passed over and the next is played: Ace, Jack, Five, Two plays the
    ''' Two, while King, Jack, Five, Two plays the Five.
    ''' </summary>
    Public Sub WestSpadePlaySecondLowest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        ' Same one-shot "F" flag as the second-highest method: it makes the first unplayed card
        ' from the bottom the one played.
        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        ' The scan starts at the suit's last index and moves toward its start.
        LoopCount = WestSpadeEndAt

PlaySecondLowestSpadeCard:

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassLowestSpadeCard
        End If

        If WestTotalSpadeCount = 1 Then
            GoTo PlayLowestSpadeCard
        End If

        ' This is the check for whether or not I want to play the lowest card in the group of remaining spade cards
        If SortedWestHandValue(WestSpadeStartAt) = 1 And WestHandDiscard(WestSpadeStartAt) <> "P" Then
            ' The Ace test looks at the start slot, not the current one, so it holds for every
            ' card in the scan while the Ace stays unplayed.
            GoTo PlayLowestSpadeCard
        End If

        ' With no unplayed Ace, the lowest unplayed card is passed over once and the next one up
        ' is played.
        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassLowestSpadeCard
        End If

' Same play steps as in the spade second-highest method; only the order of the two count
' decrements differs.
PlayLowestSpadeCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        WestTotalSpadeCount = WestTotalSpadeCount - 1
        PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1
        If PlayTrumpSuit = "S" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassLowestSpadeCard:
        ' The scan moves down one slot. Below WestSpadeStartAt the scan ends, and control reaches
        ' ChangeSuitCounts without playing a card.
        LoopCount = LoopCount - 1
        If LoopCount >= WestSpadeStartAt Then
            GoTo PlaySecondLowestSpadeCard
        End If

ChangeSuitCounts:
        Call ResetWestSuitRange("S")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same second-from-the-top scan as the spade version, over WestHeartStartAt to WestHeartEndAt,
    ''' with WestTotalHeartCount as the one-card test.
    ''' </summary>
    Public Sub WestHeartPlaySecondHighest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        LoopCount = WestHeartStartAt

PlaySecondHighestHeartCard:

        ' An unplayed heart is played if it is the last heart or one card was already passed over.
        ' An unplayed Ace is passed over.
        If WestHandDiscard(LoopCount) <> "P" Then
            If WestTotalHeartCount = 1 Then
                GoTo PlayHighestHeartCard
            End If

            If LowestCardValue = 1 Then
                GoTo PlayHighestHeartCard
            End If
            If SortedWestHandValue(LoopCount) = 1 Then
                LowestCardValue = LowestCardValue + 1
                GoTo BypassHighestHeartCard
            End If
        End If

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassHighestHeartCard
        End If

        If WestTotalHeartCount = 1 Then
            GoTo PlayHighestHeartCard
        End If

        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassHighestHeartCard
        End If

PlayHighestHeartCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        PlayWestRemainingHeartsCount = PlayWestRemainingHeartsCount - 1
        WestTotalHeartCount = WestTotalHeartCount - 1
        ' Resets the trump range when hearts are trump or are held as West's choice under a "N"
        ' selection. And binds before Or here.
        If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassHighestHeartCard:
        LoopCount = LoopCount + 1
        If WestHeartEndAt >= LoopCount Then
            GoTo PlaySecondHighestHeartCard
        End If

        ' If the scan ends without playing and the start slot still holds an unplayed Ace, that
        ' Ace is played.
        If SortedWestHandValue(WestHeartStartAt) = 1 Then
            If WestHandDiscard(WestHeartStartAt) <> "P" Then
                LoopCount = WestHeartStartAt
                GoTo PlayHighestHeartCard
            End If
        End If

ChangeSuitCounts:
        ' The heart range is reset here and again inside RecordWestResults.
        Call ResetWestSuitRange("H")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same bottom-up scan as the spade second-lowest method, over the heart indexes.
    ''' </summary>
    Public Sub WestHeartPlaySecondLowest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        LoopCount = WestHeartEndAt

PlaySecondLowestHeartCard:

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassLowestHeartCard
        End If

        If WestTotalHeartCount = 1 Then
            GoTo PlayLowestHeartCard
        End If

        ' While the Ace in the start slot is unplayed, the lowest unplayed heart is played.
        ' Without it, the next test passes the lowest over once.
        If SortedWestHandValue(WestHeartStartAt) = 1 And WestHandDiscard(WestHeartStartAt) <> "P" Then
            GoTo PlayLowestHeartCard
        End If

        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassLowestHeartCard
        End If

PlayLowestHeartCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        WestTotalHeartCount = WestTotalHeartCount - 1
        PlayWestRemainingHeartsCount = PlayWestRemainingHeartsCount - 1
        If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassLowestHeartCard:
        ' Once LoopCount drops below WestHeartStartAt, control falls through to ChangeSuitCounts.
        LoopCount = LoopCount - 1
        If LoopCount >= WestHeartStartAt Then
            GoTo PlaySecondLowestHeartCard
        End If

ChangeSuitCounts:
        Call ResetWestSuitRange("H")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same second-from-the-top scan as the spade version, over WestClubStartAt to WestClubEndAt.
    ''' </summary>
    Public Sub WestClubPlaySecondHighest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        LoopCount = WestClubStartAt

PlaySecondHighestClubCard:

        If WestHandDiscard(LoopCount) <> "P" Then
            If WestTotalClubCount = 1 Then
                GoTo PlayHighestClubCard
            End If

            ' A counter of 1 comes from the "F" flag or from a card already passed, and means this
            ' unplayed club is the one played.
            If LowestCardValue = 1 Then
                GoTo PlayHighestClubCard
            End If
            If SortedWestHandValue(LoopCount) = 1 Then
                LowestCardValue = LowestCardValue + 1
                GoTo BypassHighestClubCard
            End If
        End If

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassHighestClubCard
        End If

        If WestTotalClubCount = 1 Then
            GoTo PlayHighestClubCard
        End If

        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassHighestClubCard
        End If

PlayHighestClubCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        PlayWestRemainingClubsCount = PlayWestRemainingClubsCount - 1
        WestTotalClubCount = WestTotalClubCount - 1
        ' And binds before Or: the club trump range is reset when clubs are trump, or when the
        ' selection is "N" and the held suit is clubs.
        If PlayTrumpSuit = "C" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassHighestClubCard:
        LoopCount = LoopCount + 1
        If WestClubEndAt >= LoopCount Then
            GoTo PlaySecondHighestClubCard
        End If

        ' Fallback for a finished scan: an unplayed Ace in the club start slot is played.
        If SortedWestHandValue(WestClubStartAt) = 1 Then
            If WestHandDiscard(WestClubStartAt) <> "P" Then
                LoopCount = WestClubStartAt
                GoTo PlayHighestClubCard
            End If
        End If

ChangeSuitCounts:
        Call ResetWestSuitRange("C")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same bottom-up scan as the spade second-lowest method, over the club indexes.
    ''' </summary>
    Public Sub WestClubPlaySecondLowest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        LoopCount = WestClubEndAt

PlaySecondLowestClubCard:

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassLowestClubCard
        End If

        If WestTotalClubCount = 1 Then
            GoTo PlayLowestClubCard
        End If

        ' An unplayed Ace in the start slot makes the current, lowest unplayed club the one
        ' played.
        If SortedWestHandValue(WestClubStartAt) = 1 And WestHandDiscard(WestClubStartAt) <> "P" Then
            GoTo PlayLowestClubCard
        End If

        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassLowestClubCard
        End If

PlayLowestClubCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        WestTotalClubCount = WestTotalClubCount - 1
        PlayWestRemainingClubsCount = PlayWestRemainingClubsCount - 1
        If PlayTrumpSuit = "C" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassLowestClubCard:
        ' The scan steps down toward WestClubStartAt and stops once it passes it.
        LoopCount = LoopCount - 1
        If LoopCount >= WestClubStartAt Then
            GoTo PlaySecondLowestClubCard
        End If

ChangeSuitCounts:
        Call ResetWestSuitRange("C")
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same second-from-the-top scan as the spade version, over WestDiamondStartAt to
    ''' WestDiamondEndAt, with WestTotalDiamondCount as the one-card test.
    ''' </summary>
    Public Sub WestDiamondPlaySecondHighest()

        Dim HighestValueAlreadyPlayed As Integer
        Dim LowestCardValue As Integer
        Dim LoopCount As Integer
        LowestCardValue = 0

        If PlayFirstOrSecond = "F" Then
            LowestCardValue = 1
            PlayFirstOrSecond = ""
        End If

        LoopCount = WestDiamondStartAt

PlaySecondHighestDiamondCard:

        If WestHandDiscard(LoopCount) <> "P" Then
            If WestTotalDiamondCount = 1 Then
                GoTo PlayHighestDiamondCard
            End If

            If LowestCardValue = 1 Then
                GoTo PlayHighestDiamondCard
            End If
            ' An unplayed diamond Ace is passed over and the counter is raised, so the next
            ' unplayed diamond is played.
            If SortedWestHandValue(LoopCount) = 1 Then
                LowestCardValue = LowestCardValue + 1
                GoTo BypassHighestDiamondCard
            End If
        End If

        If WestHandDiscard(LoopCount) = "P" Then
            GoTo BypassHighestDiamondCard
        End If

        If WestTotalDiamondCount = 1 Then
            GoTo PlayHighestDiamondCard
        End If

        If LowestCardValue = 0 Then
            LowestCardValue = LowestCardValue + 1
            GoTo BypassHighestDiamondCard
        End If

PlayHighestDiamondCard:
        WestHandDiscard(LoopCount) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(LoopCount)
        WestCardValuePlayed = SortedWestHandValue(LoopCount)
        HighestValueAlreadyPlayed = SortedWestHandValue(LoopCount)
        Call RecordPlayedCard("W", SortedWestHandSuit(LoopCount), SortedWestHandValue(LoopCount))
        frmPlayTable.WestCard.Image = SortedWestHand(LoopCount)
        PlayWestRemainingDiamondsCount = PlayWestRemainingDiamondsCount - 1
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        ' Resets the trump range when diamonds are trump, or when the selection is "N" and the
        ' held suit is diamonds.
        If PlayTrumpSuit = "D" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D" Then
            ResetWestTrumpRange()
        End If
        GoTo ChangeSuitCounts

BypassHighestDiamondCard:
        LoopCount = LoopCount + 1
        If WestDiamondEndAt >= LoopCount Then
            GoTo PlaySecondHighestDiamondCard
        End If

        ' Fallback for a finished scan: an unplayed Ace in the diamond start slot is played.
        If SortedWestHandValue(WestDiamondStartAt) = 1 Then
            If WestHandDiscard(WestDiamondStartAt) <> "P" Then
                LoopCount = WestDiamondStartAt
                GoTo PlayHighestDiamondCard
            End If
        End If

ChangeSuitCounts:
        Call ResetWestSuitRange("D")
        ' Records the round and resets the diamond range a second time for the played suit.
        Call RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
End Module
