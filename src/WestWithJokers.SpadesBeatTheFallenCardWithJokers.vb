' Chooses and plays one spade from West's sorted hand in a game with jokers, aiming to beat the
' card that is currently winning the trick. The hand lives in parallel arrays indexed from
' WestSpadeStartAt to WestSpadeEndAt, and a discard mark of "P" flags a card already played. A
' value of 0 marks a joker, and SortedWestHandJokerValue 1 or 2 tells the big one from the small
' one. For direction "U" a scan from the end of the range plays the first unplayed spade not above
' the winning value, falling back to the first unplayed one; otherwise it preselects a joker or
' value-1 card when spades are trump, scans upward for cards that beat the winner and picks one
' through a fixed chain of tests. Each play made here marks the card, records it, shows its image,
' lowers both spade counters and finishes at label 30.
Partial Module WestWithJokers
    ''' <summary>
    ''' Expects the spade range, the sorted hand arrays, WinningCardValue, PlayTrumpSuit and
    ''' PlayHandDirection to be set before the call; apart from the early exits, it leaves one card
    ''' marked "P" and the shared played-card fields updated.
    ''' </summary>
    Public Sub WestSpadesBeatTheFallenCardWithJokers()
        Dim strVariableHolder As String
        Dim intSecondSuitValue As Integer
        Dim intTemp2 As Integer
        Dim strSuit As String
        Dim intSuit As Integer
        Dim intSecondSuitIndex As Integer
        Dim intSuitIndex As Integer
        Dim intTemp As Integer
        Dim strAlert As String = ""
        Dim strStop As String
        strSuit = ""
        ' reset SecondSuit values
        intSecondSuitIndex = -1
        intTemp = -1
        ' Direction "U" does nothing in this branch and falls straight through to label 12 after
        ' the End If.
        If PlayHandDirection = "U" Then
        Else
            If PlayTrumpSuit <> "S" Then
                ' When spades are not trump and the trick has already been trumped, label 6 is
                ' reached with no candidate, so the spade choice is passed to
                ' WestSpadePlayHighestExcludingJokers.
                If WasTrumped = "Y" Then GoTo 6
            End If
            ' start at top of suit
            intSuitIndex = WestSpadeStartAt

            If PlayTrumpSuit = "S" Then
                ' The big joker is preselected at the start slot; if the next slot is an unplayed
                ' value-1 card, that card is preselected instead. strVariableHolder keeps the
                ' index as text for the last fallback test before label 6, and GoTo 20 resumes the
                ' scan at the following slot so a later beating card can still be found.
                If WestBigJoker = "Y" Then
                    strSuit = "Y"
                    strVariableHolder = CStr(intSuitIndex)
                    intSecondSuitIndex = intSuitIndex
                    If intSuitIndex + 1 <= WestSpadeEndAt AndAlso SortedWestHandValue(intSuitIndex + 1) = 1 And WestHandDiscard(intSuitIndex + 1) <> "P" Then
                        strVariableHolder = CStr(intSuitIndex + 1)
                        intSecondSuitIndex = intSuitIndex + 1
                        intSuitIndex = intSuitIndex + 1
                    End If
                    GoTo 20
                ElseIf WestSmallJoker = "Y" Then
                    ' Unlike the big-joker case, the start slot is skipped once if it has already
                    ' been played, because the small joker may sit one slot lower.
                    If WestHandDiscard(intSuitIndex) = "P" Then intSuitIndex = intSuitIndex + 1
                    strSuit = "Y"
                    strVariableHolder = CStr(intSuitIndex)
                    intSecondSuitIndex = intSuitIndex
                    If intSuitIndex + 1 <= WestSpadeEndAt AndAlso SortedWestHandValue(intSuitIndex + 1) = 1 And WestHandDiscard(intSuitIndex + 1) <> "P" Then
                        strVariableHolder = CStr(intSuitIndex + 1)
                        intSecondSuitIndex = intSuitIndex + 1
                        intSuitIndex = intSuitIndex + 1
                    End If
                    GoTo 20
                End If
            End If
            If PlayTrumpSuit = "S" Then
                If WestSpadesAce = "Y" Then
                    If WinningCardValue <> 0 Then
                        ' Up to two value-0 slots are stepped over, each only when the slot after
                        ' it is unplayed; if a step would pass WestSpadeEndAt, the scan begins at
                        ' label 5 with no preselection.
                        If SortedWestHandValue(intSuitIndex) = 0 And WestHandDiscard(intSuitIndex + 1) <> "P" Then
                            If intSuitIndex + 1 > WestSpadeEndAt Then GoTo 5
                            intSuitIndex = intSuitIndex + 1
                        End If
                        If SortedWestHandValue(intSuitIndex) = 0 And WestHandDiscard(intSuitIndex + 1) <> "P" Then
                            If intSuitIndex + 1 > WestSpadeEndAt Then GoTo 5
                            intSuitIndex = intSuitIndex + 1
                        End If
                        strSuit = "Y"
                        strVariableHolder = CStr(intSuitIndex)
                        intSecondSuitIndex = intSuitIndex
                        GoTo 20
                    Else
                        ' A winning value of 0 is not contested with the ace, and West plays
                        ' the lowest spade at label 6 instead.
                        GoTo 6
                    End If
                End If
            End If
5:              If WestHandDiscard(intSuitIndex) = "P" Then GoTo 20
            ' A card is a candidate if its value is above the winning value, or if it is 0 or 1
            ' while the winning value is 2 or more. For example, with a winning value of 9, a 12
            ' and a 1 both qualify but a 5 does not.
            If SortedWestHandValue(intSuitIndex) > WinningCardValue Or (SortedWestHandValue(intSuitIndex) < 2 And WinningCardValue > 1) Then
                ' Only the first candidate is stored here, while intTemp and intTemp2 are
                ' overwritten by every later one, so the selection chain can compare the first and
                ' the last.
                If intSecondSuitIndex = -1 Then
                    intSecondSuitIndex = intSuitIndex
                    intSecondSuitValue = SortedWestHandValue(intSuitIndex)
                End If
                intTemp = intSuitIndex
                intTemp2 = SortedWestHandValue(intSuitIndex)
                If intTemp2 > WinningCardValue Then
                    ' A candidate that beats a winning value above 1 ends the scan at once. With a
                    ' winning value of 0 or 1 the scan keeps going to the end of the range, and
                    ' intTemp ends on the last candidate.
                    If WinningCardValue > 1 Then GoTo 15
                End If
                GoTo 20
            End If
            If SortedWestHandValue(intSuitIndex) > WinningCardValue Then
                If intTemp <= intSecondSuitIndex Then
                    intSuitIndex = intSecondSuitIndex
                Else
                    intSuitIndex = intTemp
                End If
            Else
                GoTo 20
            End If
10:             If SortedWestHandValue(intSuitIndex) = 0 Then
                If WestHandDiscard(intSuitIndex) <> "P" Then
                    If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                    ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                    Else
                    End If
                End If
            End If
            ' The "P" mark is what every scan in this routine tests, so the card cannot be chosen
            ' again in later tricks.
            WestHandDiscard(intSuitIndex) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(intSuitIndex)
            WestCardValuePlayed = SortedWestHandValue(intSuitIndex)
            intSuit = SortedWestHandValue(intSuitIndex)
            ' Both the suit and the value read from the sorted arrays are passed on, so a joker is
            ' recorded with value 0.
            Call RecordPlayedCardWithJokers("W", SortedWestHandSuit(intSuitIndex), SortedWestHandValue(intSuitIndex))
            frmJ.WestCard.Image = SortedWestHand(intSuitIndex)
            ' The total and per-play spade counters are both lowered by one for every card played.
            WestTotalSpadeCount = WestTotalSpadeCount - 1
            PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1

            If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
            End If
            GoTo 30
20:             ' see if another spade is available in suit
            ' Advances to the next slot; once past WestSpadeEndAt, control falls into the
            ' selection chain at label 15.
            intSuitIndex = intSuitIndex + 1
            If WestSpadeEndAt >= intSuitIndex Then
                GoTo 5
            End If

            ' check variables then play topmost spade
15:             If intTemp = -1 Then
                If intSecondSuitIndex <> -1 Then
                    intSuitIndex = intSecondSuitIndex
                    GoTo 10
                End If
            End If
            ' When PlayLead is "N", the last candidate found by the scan is played without the
            ' later comparisons.
            If intTemp <> -1 And PlayLead = "N" Then
                intSuitIndex = intTemp
                GoTo 10
            End If
            ' intSecondSuitValue is set only by the scan, so it stays 0 when the first index came
            ' from a preselection, and the non-zero test rejects that case. The first candidate is
            ' preferred here only when it is earlier and has a lower value than the last one.
            If intSecondSuitIndex <= intTemp And intSecondSuitValue < intTemp2 And (intSecondSuitValue <> -1 And intSecondSuitValue <> 0) Then
                intSuitIndex = intSecondSuitIndex
                If SortedWestHandValue(intSuitIndex) = 0 Then
                    If WestHandDiscard(intSuitIndex) <> "P" Then
                        If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo 10
                        ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo 10
                        End If
                    End If
                End If
                GoTo 10
            End If
            If intSecondSuitIndex > -1 Then
                ' Against a winning value of 1, a preselected joker is played ahead of the last
                ' candidate.
                If SortedWestHandValue(intSecondSuitIndex) = 0 And WinningCardValue = 1 Then
                    intSuitIndex = intSecondSuitIndex
                    If SortedWestHandValue(intSuitIndex) = 0 Then
                        If WestHandDiscard(intSuitIndex) <> "P" Then
                            If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                                BigJokerPlayed = "Y"
                                WestPlayedBigJoker = "Y"
                                WestBigJoker = ""
                                GoTo 10
                            ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                                SmallJokerPlayed = "Y"
                                WestPlayedSmallJoker = "Y"
                                WestSmallJoker = ""
                                GoTo 10
                            End If
                        End If
                    End If
                    GoTo 10
                End If
            End If
            ' Otherwise the last candidate wins, then the first one, then the index saved as text
            ' during joker preselection.
            If intTemp >= 0 Then
                intSuitIndex = intTemp
                If SortedWestHandValue(intSuitIndex) = 0 Then
                    If WestHandDiscard(intSuitIndex) <> "P" Then
                        If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo 10
                        ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo 10
                        End If
                    End If
                End If
                GoTo 10
            End If
            If intSecondSuitIndex >= 0 Then
                intSuitIndex = intSecondSuitIndex
                If SortedWestHandValue(intSuitIndex) = 0 Then
                    If WestHandDiscard(intSuitIndex) <> "P" Then
                        If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo 10
                        ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo 10
                        End If
                    End If
                End If
                GoTo 10
            End If
            If strSuit = "Y" Then
                intSuitIndex = CInt(strVariableHolder)
                If WestHandDiscard(intSuitIndex) = 0 Then
                    If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo 10
                    End If
                End If
                If WestHandDiscard(intSuitIndex) = 0 Then
                    If SortedWestHandJokerValue(intSuitIndex) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo 10
                    End If
                End If
                GoTo 10
            End If
6:
            ' this code is to play topmost spade when a trump is played
            ' test to see if last played spade
            If intSecondSuitIndex = -1 Then
                ' intSecondSuitIndex is still -1 on both jumps to label 6, so this branch
                ' plays the lowest spade for direction "D", keeping the ace and the jokers for last.
                WestSpadePlayHighestExcludingJokers()
                Exit Sub
            End If
            ' start at top of suit
7:              intSuitIndex = WestSpadeEndAt
            ' select next spade to play
8:              If WestHandDiscard(intSuitIndex) <> "P" Then
                If SortedWestHandValue(intSuitIndex) = 0 Then
                    If WestHandDiscard(intSuitIndex) <> "P" Then
                        If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                        ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                        End If
                    End If
                End If
                WestHandDiscard(intSuitIndex) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(intSuitIndex)
                WestCardValuePlayed = SortedWestHandValue(intSuitIndex)
                intSuit = SortedWestHandValue(intSuitIndex)
                Call RecordPlayedCardWithJokers("W", SortedWestHandSuit(intSuitIndex), SortedWestHandValue(intSuitIndex))
                frmJ.WestCard.Image = SortedWestHand(intSuitIndex)
                WestTotalSpadeCount = WestTotalSpadeCount - 1
                PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1

                If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
                End If
                GoTo 30
            Else
                ' select second highest spade
                intSuitIndex = intSuitIndex - 1

                If intSuitIndex < WestSpadeStartAt Then
                    Exit Sub
                End If
                GoTo 8
            End If
        End If
12:         intSuitIndex = WestSpadeEndAt
11:         If WestHandDiscard(intSuitIndex) = "P" Then
            GoTo 13
        ElseIf strAlert = "Y" Then
        ElseIf SortedWestHandValue(intSuitIndex) > WinningCardValue Then
            GoTo 13
        End If
        If SortedWestHandValue(intSuitIndex) = 0 Then
            If WestHandDiscard(intSuitIndex) <> "P" Then
                If SortedWestHandJokerValue(intSuitIndex) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                ElseIf SortedWestHandJokerValue(intSuitIndex) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If
            End If
        End If
        WestHandDiscard(intSuitIndex) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(intSuitIndex)
        WestCardValuePlayed = SortedWestHandValue(intSuitIndex)
        intSuit = SortedWestHandValue(intSuitIndex)
        Call RecordPlayedCardWithJokers("W", SortedWestHandSuit(intSuitIndex), SortedWestHandValue(intSuitIndex))
        frmJ.WestCard.Image = SortedWestHand(intSuitIndex)
        WestTotalSpadeCount = WestTotalSpadeCount - 1
        PlayWestRemainingSpadesCount = PlayWestRemainingSpadesCount - 1

        If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
        End If
        GoTo 30
13:         intTemp = intSuitIndex
        intSuitIndex = intSuitIndex - 1
        If intSuitIndex < WestSpadeStartAt Then
            ' After one full pass with no low enough card, strAlert makes the retry from the top
            ' play the first unplayed spade, whatever its value.
            strAlert = "Y"
            GoTo 12
        End If
        GoTo 11
30:         strStop = "S"
        Call ResetWestSuitRangeWithJokers(strStop)
        Call RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
End Module
