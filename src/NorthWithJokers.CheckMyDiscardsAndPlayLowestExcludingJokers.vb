Option Strict Off
Option Explicit On

Partial Module NorthWithJokers

    ''' <summary>
    ''' Sets SkipSuit to "Y" when North's holding in CheckSuit ("S", "H", "C" or "D") passes the
    ''' top-card tests below for the current hand direction. Any other outcome leaves SkipSuit as
    ''' "". Only the section matching CheckSuit does any work, because each label's suit test passes
    ''' the others by.
    ''' </summary>
    Private Sub NorthCheckMyDiscards(ByRef CheckSuit As String, ByRef SkipSuit As String)
        Dim sc As Integer
        Dim scv As Integer
        Dim HandSuit1 As String
        Dim HandSuit2 As String
        Dim MoreThanOne As Boolean

        ' Cleared first so that every early Exit Sub below reports no skip.
        SkipSuit = ""

        If CheckSuit <> "S" Then GoTo NorthCheckHearts
        ' An empty suit never skips.
        If NorthTotalSpadeCount = 0 Then Exit Sub

        ' On an up hand North must hold both the highest and the second-highest remaining cards of
        ' the suit. This is judged by comparing North's values with the Play values for the deal.
        If PlayHandDirection = "U" Then
            If NorthTotalSpadeCount >= 2 Then
                If NorthHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                    If NorthSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                        ' With exactly two cards that are the top two remaining, the suit skips
                        ' with no further check. With three or more cards the code falls through
                        ' to the gap check below.
                        If NorthTotalSpadeCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalSpadeCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                ' A single card is never enough to skip.
                Exit Sub
            End If
        Else 'IF the hand is going down. all the above conditions must be met
            ' A down hand applies the same tests to the lowest and second-lowest remaining cards.
            If NorthTotalSpadeCount >= 2 Then
                If NorthLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    If NorthSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                        If NorthTotalSpadeCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalSpadeCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        'This if for 3 card or more suit. The condition above, the 2nd highest must be present and gap must be one away
        If PlayHandDirection = "U" Then
            ' Finds North's second-highest card by value, and the suit does not skip if that card
            ' is already marked played. If no card matches, sc ends one past NorthSpadeEndAt, the
            ' next loop does not run, and SkipSuit stays "".
            For sc = NorthSpadeStartAt To NorthSpadeEndAt
                If SortedNorthHandValue(sc) = NorthSecondHighestRemainingSpadeValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub
                    Exit For
                End If
            Next
            ' Only the card right after the second-highest in sorted order is tested, since the
            ' loop always exits after one pass. Cards run from the start index down to the end
            ' index, which is where the play-lowest routines look for the lowest card. For
            ' example, when North holds the top two plus one more card, this tests that third
            ' card. SkipSuit becomes "Y" only if GapCount then comes back as 1.
            For sc = sc + 1 To NorthSpadeEndAt  'Starting after the 2nd highest. found from the previous loop
                If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                scv = SortedNorthHandValue(sc)
                ' GapCount is read right after this call, so the call is expected to set it.
                CheckGapCountWithJokers("N", "S", NorthSecondHighestRemainingSpadeValue, scv, Answer)
                If GapCount = 1 Then
                    SkipSuit = "Y"
                End If
                Exit Sub
            Next
        Else
            'IF the hand is going down. all the above conditions must be met
            For sc = NorthSpadeEndAt To NorthSpadeStartAt Step -1
                ' SkipSuit is set only when the card at this position is North's second-lowest
                ' remaining, it and the card one position before it are not yet played, and GapCount
                ' between the two comes back as 1.
                If SortedNorthHandValue(sc) = NorthSecondLowestRemainingSpadeValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    If sc - 1 < NorthSpadeStartAt OrElse NorthHandDiscard(sc - 1) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    scv = SortedNorthHandValue(sc - 1)
                    CheckGapCountWithJokers("N", "S", NorthSecondLowestRemainingSpadeValue, scv, Answer)
                    If GapCount = 1 Then
                        SkipSuit = "Y"
                    End If
                    Exit Sub
                End If
            Next
        End If

NorthCheckHearts: ' =================================================================

        ' This section is reached both by fall-through from the spade section and by GoTo, and the
        ' suit test sends any other suit on to the next label. Hearts follow the same rules as
        ' spades.
        If CheckSuit <> "H" Then GoTo NorthCheckClubs
        If NorthTotalHeartCount = 0 Then Exit Sub

        If PlayHandDirection = "U" Then
            If NorthTotalHeartCount >= 2 Then
                If NorthHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                    If NorthSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                        If NorthTotalHeartCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalHeartCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else 'IF the hand is going down. all the above conditions must be met
            If NorthTotalHeartCount >= 2 Then
                If NorthLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    If NorthSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                        If NorthTotalHeartCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalHeartCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        'This if for 3 card or more suit. The condition above, the 2nd highest must be present and gap must be one away
        If PlayHandDirection = "U" Then
            For sc = NorthHeartStartAt To NorthHeartEndAt
                If SortedNorthHandValue(sc) = NorthSecondHighestRemainingHeartValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub
                    Exit For
                End If
            Next
            For sc = sc + 1 To NorthHeartEndAt  'Starting after the 2nd highest. found from the previous loop
                If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                scv = SortedNorthHandValue(sc)
                CheckGapCountWithJokers("N", "H", NorthSecondHighestRemainingHeartValue, scv, Answer)
                If GapCount = 1 Then
                    SkipSuit = "Y"
                End If
                Exit Sub
            Next
        Else
            'IF the hand is going down. all the above conditions must be met
            For sc = NorthHeartEndAt To NorthHeartStartAt Step -1
                If SortedNorthHandValue(sc) = NorthSecondLowestRemainingHeartValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    If sc - 1 < NorthHeartStartAt OrElse NorthHandDiscard(sc - 1) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    scv = SortedNorthHandValue(sc - 1)
                    CheckGapCountWithJokers("N", "H", NorthSecondLowestRemainingHeartValue, scv, Answer)
                    If GapCount = 1 Then
                        SkipSuit = "Y"
                    End If
                    Exit Sub
                End If
            Next
        End If

NorthCheckClubs: ' =================================================================

        ' Clubs follow the same rules as spades.
        If CheckSuit <> "C" Then GoTo NorthCheckDiamonds
        If NorthTotalClubCount = 0 Then Exit Sub

        If PlayHandDirection = "U" Then
            If NorthTotalClubCount >= 2 Then
                If NorthHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                    If NorthSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                        If NorthTotalClubCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalClubCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else 'IF the hand is going down. all the above conditions must be met
            If NorthTotalClubCount >= 2 Then
                If NorthLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                    If NorthSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                        If NorthTotalClubCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalClubCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        'This if for 3 card or more suit. The condition above, the 2nd highest must be present and gap must be one away
        If PlayHandDirection = "U" Then
            For sc = NorthClubStartAt To NorthClubEndAt
                If SortedNorthHandValue(sc) = NorthSecondHighestRemainingClubValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub
                    Exit For
                End If
            Next
            For sc = sc + 1 To NorthClubEndAt  'Starting after the 2nd highest. found from the previous loop
                If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                scv = SortedNorthHandValue(sc)
                CheckGapCountWithJokers("N", "C", NorthSecondHighestRemainingClubValue, scv, Answer)
                If GapCount = 1 Then
                    SkipSuit = "Y"
                End If
                Exit Sub
            Next
        Else
            'IF the hand is going down. all the above conditions must be met
            For sc = NorthClubEndAt To NorthClubStartAt Step -1
                If SortedNorthHandValue(sc) = NorthSecondLowestRemainingClubValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    If sc - 1 < NorthClubStartAt OrElse NorthHandDiscard(sc - 1) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    scv = SortedNorthHandValue(sc - 1)
                    CheckGapCountWithJokers("N", "C", NorthSecondLowestRemainingClubValue, scv, Answer)
                    If GapCount = 1 Then
                        SkipSuit = "Y"
                    End If
                    Exit Sub
                End If
            Next
        End If


NorthCheckDiamonds: ' =================================================================

        ' Diamonds follow the same rules as spades. Any other CheckSuit value ends with SkipSuit
        ' as "".
        If CheckSuit <> "D" Then GoTo NorthCheckDiamondsExit
        If NorthTotalDiamondCount = 0 Then Exit Sub

        If PlayHandDirection = "U" Then
            If NorthTotalDiamondCount >= 2 Then
                If NorthHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                    If NorthSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                        If NorthTotalDiamondCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalDiamondCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Else 'IF the hand is going down. all the above conditions must be met
            If NorthTotalDiamondCount >= 2 Then
                If NorthLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                    If NorthSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                        If NorthTotalDiamondCount = 2 Then
                            SkipSuit = "Y"
                            Exit Sub
                        ElseIf NorthTotalDiamondCount < 3 Then
                            Exit Sub
                        End If
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If
        'This if for 3 card or more suit. The condition above, the 2nd highest must be present and gap must be one away
        If PlayHandDirection = "U" Then
            For sc = NorthDiamondStartAt To NorthDiamondEndAt
                If SortedNorthHandValue(sc) = NorthSecondHighestRemainingDiamondValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub
                    Exit For
                End If
            Next
            For sc = sc + 1 To NorthDiamondEndAt  'Starting after the 2nd highest. found from the previous loop
                If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                scv = SortedNorthHandValue(sc)
                CheckGapCountWithJokers("N", "D", NorthSecondHighestRemainingDiamondValue, scv, Answer)
                If GapCount = 1 Then
                    SkipSuit = "Y"
                End If
                Exit Sub
            Next
        Else
            'IF the hand is going down. all the above conditions must be met
            For sc = NorthDiamondEndAt To NorthDiamondStartAt Step -1
                If SortedNorthHandValue(sc) = NorthSecondLowestRemainingDiamondValue Then
                    If NorthHandDiscard(sc) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    If sc - 1 < NorthDiamondStartAt OrElse NorthHandDiscard(sc - 1) = "P" Then Exit Sub 'Check again to make sure it is being played, in case the computer play back at this procedure
                    scv = SortedNorthHandValue(sc - 1)
                    CheckGapCountWithJokers("N", "D", NorthSecondLowestRemainingDiamondValue, scv, Answer)
                    If GapCount = 1 Then
                        SkipSuit = "Y"
                    End If
                    Exit Sub
                End If
            Next
        End If
NorthCheckDiamondsExit:

    End Sub

    ''' <summary>
    ''' Plays North's lowest unplayed club, or the ace of clubs in the case below, then records the
    ''' play.
    ''' </summary>
    Public Sub NorthClubPlayLowestExcludingJokers()
        Dim sc As Integer
        Dim scr As Integer
        Dim scv As Integer
        Dim NSCN As String = ""
        ' This applies when clubs are trump and the winning bidder is neither East nor West. If
        ' North then holds the ace of trump on any hand that is not going up, the ace is played
        ' instead of the lowest club.
        If PlayTrumpSuit = "C" And WinningBidder <> "E" And WinningBidder <> "W" Then
            If NorthClubsAce = "Y" And PlayHandDirection <> "U" Then
                ' Exits straight after, so none of the marking, counting or recording below runs
                ' here for the ace.
                NorthPlayThisClubWithJokers(1, NSCN)
                Exit Sub 'JUST PLAY THE ACE OF CLUB IF IT IS NOT UP HAND
            End If
        End If

        scr = 0
        ' Scans from the low end of the suit and takes the first card not already marked played,
        ' which is North's lowest remaining club.
        For sc = NorthClubEndAt To NorthClubStartAt Step -1
            If NorthHandDiscard(sc) = "P" Then Continue For
            ' A value of 0 marks a joker, and its joker value tells which one: 1 is big, 2 is
            ' small. The matching played flags are set and North's holding flag for that joker is
            ' cleared.
            If SortedNorthHandValue(sc) = 0 Then
                If NorthHandDiscard(sc) <> "P" Then
                    If SortedNorthHandJokerValue(sc) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(sc) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            ' Marked played before the records are written so that any later scan of the hand
            ' skips it.
            NorthHandDiscard(sc) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(sc)
            NorthCardValuePlayed = SortedNorthHandValue(sc)
            scv = SortedNorthHandValue(sc)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(sc), SortedNorthHandValue(sc))
            frmJ.NorthCard.Image = SortedNorthHand(sc)
            ' Both North's own suit count and the play count drop by one for the single card
            ' played.
            NorthTotalClubCount = (NorthTotalClubCount - 1)
            PlayNorthRemainingClubsCount = (PlayNorthRemainingClubsCount - 1)
            Exit For
        Next

        ' If no unplayed card was found, the loop changes nothing and these calls use whatever
        ' NorthCardSuitPlayed and NorthCardValuePlayed already held.
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the club routine, for diamonds.
    ''' </summary>
    Public Sub NorthDiamondPlayLowestExcludingJokers()
        Dim sc As Integer
        Dim scr As Integer
        Dim scv As Integer
        Dim NSCN As String = ""
        ' The ace of trump is played instead of the lowest card when diamonds are trump, the
        ' winning bidder is neither East nor West, and the hand is not going up.
        If PlayTrumpSuit = "D" And WinningBidder <> "E" And WinningBidder <> "W" Then
            If NorthDiamondsAce = "Y" And PlayHandDirection <> "U" Then
                NorthPlayThisDiamondWithJokers(1, NSCN)
                Exit Sub 'JUST PLAY THE ACE OF Diamond IF IT IS NOT UP HAND
            End If
        End If

        scr = 0
        ' The first unplayed card from the end index is North's lowest remaining diamond. A value
        ' of 0 is a joker, and its flags are updated as in the club routine.
        For sc = NorthDiamondEndAt To NorthDiamondStartAt Step -1
            If NorthHandDiscard(sc) = "P" Then Continue For
            If SortedNorthHandValue(sc) = 0 Then
                If NorthHandDiscard(sc) <> "P" Then
                    If SortedNorthHandJokerValue(sc) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(sc) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            NorthHandDiscard(sc) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(sc)
            NorthCardValuePlayed = SortedNorthHandValue(sc)
            scv = SortedNorthHandValue(sc)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(sc), SortedNorthHandValue(sc))
            frmJ.NorthCard.Image = SortedNorthHand(sc)
            NorthTotalDiamondCount = (NorthTotalDiamondCount - 1)
            PlayNorthRemainingDiamondsCount = (PlayNorthRemainingDiamondsCount - 1)
            Exit For
        Next

        ' If no unplayed diamond was found, these calls use the previously stored played card.
        ResetNorthSuitRangeWithJokers("D")
        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the club routine, for hearts.
    ''' </summary>
    Public Sub NorthHeartPlayLowestExcludingJokers()
        Dim sc As Integer
        Dim scr As Integer
        Dim scv As Integer
        Dim NSCN As String = ""
        ' The ace of trump is played instead of the lowest card when hearts are trump, the winning
        ' bidder is neither East nor West, and the hand is not going up.
        If PlayTrumpSuit = "H" And WinningBidder <> "E" And WinningBidder <> "W" Then
            If NorthHeartsAce = "Y" And PlayHandDirection <> "U" Then
                NorthPlayThisHeartWithJokers(1, NSCN)
                Exit Sub 'JUST PLAY THE ACE OF Heart IF IT IS NOT UP HAND
            End If
        End If

        scr = 0
        ' The first unplayed card from the end index is North's lowest remaining heart. A value of
        ' 0 is a joker, and its flags are updated as in the club routine.
        For sc = NorthHeartEndAt To NorthHeartStartAt Step -1
            If NorthHandDiscard(sc) = "P" Then Continue For
            If SortedNorthHandValue(sc) = 0 Then
                If NorthHandDiscard(sc) <> "P" Then
                    If SortedNorthHandJokerValue(sc) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(sc) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            NorthHandDiscard(sc) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(sc)
            NorthCardValuePlayed = SortedNorthHandValue(sc)
            scv = SortedNorthHandValue(sc)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(sc), SortedNorthHandValue(sc))
            frmJ.NorthCard.Image = SortedNorthHand(sc)
            NorthTotalHeartCount = (NorthTotalHeartCount - 1)
            PlayNorthRemainingHeartsCount = (PlayNorthRemainingHeartsCount - 1)
            Exit For
        Next

        ' If no unplayed heart was found, these calls use the previously stored played card.
        ResetNorthSuitRangeWithJokers("H")
        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the club routine, for spades.
    ''' </summary>
    Public Sub NorthSpadePlayLowestExcludingJokers()
        Dim sc As Integer
        Dim scr As Integer
        Dim scv As Integer
        Dim NSCN As String = ""
        ' The ace of trump is played instead of the lowest card when spades are trump, the winning
        ' bidder is neither East nor West, and the hand is not going up.
        If PlayTrumpSuit = "S" And WinningBidder <> "E" And WinningBidder <> "W" Then
            If NorthSpadesAce = "Y" And PlayHandDirection <> "U" Then
                NorthPlayThisSpadeWithJokers(1, NSCN)
                Exit Sub 'JUST PLAY THE ACE OF Spade IF IT IS NOT UP HAND
            End If
        End If

        scr = 0
        ' The first unplayed card from the end index is North's lowest remaining spade. A value of
        ' 0 is a joker, and its flags are updated as in the club routine.
        For sc = NorthSpadeEndAt To NorthSpadeStartAt Step -1
            If NorthHandDiscard(sc) = "P" Then Continue For
            If SortedNorthHandValue(sc) = 0 Then
                If NorthHandDiscard(sc) <> "P" Then
                    If SortedNorthHandJokerValue(sc) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(sc) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            NorthHandDiscard(sc) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(sc)
            NorthCardValuePlayed = SortedNorthHandValue(sc)
            scv = SortedNorthHandValue(sc)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(sc), SortedNorthHandValue(sc))
            frmJ.NorthCard.Image = SortedNorthHand(sc)
            NorthTotalSpadeCount = (NorthTotalSpadeCount - 1)
            PlayNorthRemainingSpadesCount = (PlayNorthRemainingSpadesCount - 1)
            Exit For
        Next

        ' If no unplayed spade was found, these calls use the previously stored played card.
        ResetNorthSuitRangeWithJokers("S")
        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub


End Module
