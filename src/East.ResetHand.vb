' Rebuilds East's card flags from the sorted suit and value arrays, then counts, for each suit
' other than trump, how many of East's cards are sure winners. One pass over the sorted arrays
' clears the old flags and then sets them: a "Y" rank flag for each card, per-suit rank markers,
' suit totals and the shared CardCount tally. The winner counts then read those flags, guided by
' PlayTrumpSuit and PlayHandDirection. Winners are compared with suit totals to get
' DeclarerWinnerCountDiff. When at most two non-trump cards are not winners, the code sets
' DeclarerRunInSequence and lists up to three suits in DeclarerRunInSequenceSuit1 to 3. All inputs
' and results are shared variables declared outside this method.
Imports System
Imports System.Math
Imports VB = Microsoft.VisualBasic
Partial Module East
    ''' <summary>
    ''' Needs SortedEastHandSuit and SortedEastHandValue filled, and PlayTrumpSuit and
    ''' PlayHandDirection set, before the call. The run-in-sequence slots are tested against "" but
    ''' not cleared here, so they must already be empty for the slot filling to start at Suit1.
    ''' </summary>
    Public Sub ResetEastHand()
        Dim I As Integer
        ' J is the zero-based rank: 0 is the Ace, 1 the King, and so on down to 12 for the Two.
        Dim J As Integer
        ' J1 holds the suit letter of the current card: "S", "H", "C" or "D".
        Dim J1 As String
        ' The loop reads exactly N slots, so with 12 it looks at indices 0 through 11 of the
        ' sorted arrays.
        Dim N As Integer = 12
        ' DiffTest adds up how many cards East holds outside the trump suit. It does this in the
        ' same pass that builds DeclarerWinnerCountDiff.
        Dim DiffTest As Integer
        ' The four winner counters are only ever increased below, so they must start from zero on
        ' each call. Otherwise counts from the previous hand would pile up.
        DeclarerCountSpadeWinners = 0
        DeclarerCountHeartWinners = 0
        DeclarerCountClubWinners = 0
        DeclarerCountDiamondWinners = 0
        ' Every rank flag is either "" or "Y", and later tests compare against "Y". Clearing all
        ' 52 flags first stops a card from the previous deal from still looking held.
        EastSpadesAce = ""
        EastSpadesKing = ""
        EastSpadesQueen = ""
        EastSpadesJack = ""
        EastSpadesFour = ""
        EastSpadesThree = ""
        EastSpadesTwo = ""
        EastHeartsAce = ""
        EastHeartsKing = ""
        EastHeartsQueen = ""
        EastHeartsJack = ""
        EastHeartsFour = ""
        EastHeartsThree = ""
        EastHeartsTwo = ""
        EastClubsAce = ""
        EastClubsKing = ""
        EastClubsQueen = ""
        EastClubsJack = ""
        EastClubsFour = ""
        EastClubsThree = ""
        EastClubsTwo = ""
        EastDiamondsAce = ""
        EastDiamondsKing = ""
        EastDiamondsQueen = ""
        EastDiamondsJack = ""
        EastDiamondsFour = ""
        EastDiamondsThree = ""
        EastDiamondsTwo = ""
        EastSpadesTen = ""
        EastSpadesNine = ""
        EastSpadesEight = ""
        EastSpadesSeven = ""
        EastSpadesSix = ""
        EastSpadesFive = ""
        EastHeartsTen = ""
        EastHeartsNine = ""
        EastHeartsEight = ""
        EastHeartsSeven = ""
        EastHeartsSix = ""
        EastHeartsFive = ""
        EastClubsTen = ""
        EastClubsNine = ""
        EastClubsEight = ""
        EastClubsSeven = ""
        EastClubsSix = ""
        EastClubsFive = ""
        EastDiamondsTen = ""
        EastDiamondsNine = ""
        EastDiamondsEight = ""
        EastDiamondsSeven = ""
        EastDiamondsSix = ""
        EastDiamondsFive = ""
        ' The suit totals are rebuilt by adding one per card in the loop, so they start at zero.
        ' Later they are compared with the winner counters to find non-winners.
        EastTotalSpadeCount = 0
        EastTotalHeartCount = 0
        EastTotalClubCount = 0
        EastTotalDiamondCount = 0

        I = 0
        J = 0
        Do
            ' The suit and value at the same index describe one card, so both arrays must stay in
            ' the same order.
            J1 = SortedEastHandSuit(I)
            ' Values are one-based, so subtracting one gives the array index. For example, value 1
            ' gives J = 0 (Ace), value 5 gives J = 4 (Ten), and value 13 gives J = 12 (Two).
            J = SortedEastHandValue(I) - 1
            ' A value of 0 gives J = -1, which marks an empty slot. That slot is skipped entirely,
            ' so it adds nothing to any count or flag.
            If J = -1 Then

            Else
                ' CardCount tallies by rank across all four suits, whatever the suit letter. This
                ' method only adds to it and never resets it.
                CardCount(J) = CardCount(J) + 1
                If J1 = "S" Then
                    ' EastSpadeCount marks which spade ranks East holds, using the same J index.
                    ' Entries are set to 1 here and never cleared in this method.
                    EastSpadeCount(J) = 1
                    EastTotalSpadeCount = EastTotalSpadeCount + 1
                    ' The ladder turns J into a named flag: 0 to 3 are Ace, King, Queen and Jack,
                    ' 4 to 9 are Ten down to Five, and 10 to 12 are Four, Three and Two. A J above
                    ' 12 still bumps the marker and the total but sets no flag.
                    If J = 0 Then
                        EastSpadesAce = "Y"
                    ElseIf J = 1 Then
                        EastSpadesKing = "Y"
                    ElseIf J = 2 Then
                        EastSpadesQueen = "Y"
                    ElseIf J = 3 Then
                        EastSpadesJack = "Y"
                    ElseIf J = 4 Then
                        EastSpadesTen = "Y"
                    ElseIf J = 5 Then
                        EastSpadesNine = "Y"
                    ElseIf J = 6 Then
                        EastSpadesEight = "Y"
                    ElseIf J = 7 Then
                        EastSpadesSeven = "Y"
                    ElseIf J = 8 Then
                        EastSpadesSix = "Y"
                    ElseIf J = 9 Then
                        EastSpadesFive = "Y"
                    ElseIf J = 10 Then
                        EastSpadesFour = "Y"
                    ElseIf J = 11 Then
                        EastSpadesThree = "Y"
                    ElseIf J = 12 Then
                        EastSpadesTwo = "Y"
                    Else

                    End If
                ElseIf J1 = "H" Then
                    ' Hearts use the same J-to-rank ladder as spades, filling the heart marker
                    ' array, total and flags.
                    EastHeartCount(J) = 1
                    EastTotalHeartCount = EastTotalHeartCount + 1
                    If J = 0 Then
                        EastHeartsAce = "Y"
                    ElseIf J = 1 Then
                        EastHeartsKing = "Y"
                    ElseIf J = 2 Then
                        EastHeartsQueen = "Y"
                    ElseIf J = 3 Then
                        EastHeartsJack = "Y"
                    ElseIf J = 4 Then
                        EastHeartsTen = "Y"
                    ElseIf J = 5 Then
                        EastHeartsNine = "Y"
                    ElseIf J = 6 Then
                        EastHeartsEight = "Y"
                    ElseIf J = 7 Then
                        EastHeartsSeven = "Y"
                    ElseIf J = 8 Then
                        EastHeartsSix = "Y"
                    ElseIf J = 9 Then
                        EastHeartsFive = "Y"
                    ElseIf J = 10 Then
                        EastHeartsFour = "Y"
                    ElseIf J = 11 Then
                        EastHeartsThree = "Y"
                    ElseIf J = 12 Then
                        EastHeartsTwo = "Y"
                    Else

                    End If
                ElseIf J1 = "C" Then
                    ' Clubs follow the same pattern, so a club with value 2 (J = 1) sets
                    ' EastClubsKing.
                    EastClubCount(J) = 1
                    EastTotalClubCount = EastTotalClubCount + 1
                    If J = 0 Then
                        EastClubsAce = "Y"
                    ElseIf J = 1 Then
                        EastClubsKing = "Y"
                    ElseIf J = 2 Then
                        EastClubsQueen = "Y"
                    ElseIf J = 3 Then
                        EastClubsJack = "Y"
                    ElseIf J = 4 Then
                        EastClubsTen = "Y"
                    ElseIf J = 5 Then
                        EastClubsNine = "Y"
                    ElseIf J = 6 Then
                        EastClubsEight = "Y"
                    ElseIf J = 7 Then
                        EastClubsSeven = "Y"
                    ElseIf J = 8 Then
                        EastClubsSix = "Y"
                    ElseIf J = 9 Then
                        EastClubsFive = "Y"
                    ElseIf J = 10 Then
                        EastClubsFour = "Y"
                    ElseIf J = 11 Then
                        EastClubsThree = "Y"
                    ElseIf J = 12 Then
                        EastClubsTwo = "Y"
                    Else

                    End If
                Else
                    ' Diamonds are tested by name. A card with any other suit letter reaches only
                    ' the CardCount tally and touches no suit total or flag.
                    If J1 = "D" Then
                        EastTotalDiamondCount = EastTotalDiamondCount + 1
                        EastDiamondCount(J) = 1
                        If J = 0 Then
                            EastDiamondsAce = "Y"
                        ElseIf J = 1 Then
                            EastDiamondsKing = "Y"
                        ElseIf J = 2 Then
                            EastDiamondsQueen = "Y"
                        ElseIf J = 3 Then
                            EastDiamondsJack = "Y"
                        ElseIf J = 4 Then
                            EastDiamondsTen = "Y"
                        ElseIf J = 5 Then
                            EastDiamondsNine = "Y"
                        ElseIf J = 6 Then
                            EastDiamondsEight = "Y"
                        ElseIf J = 7 Then
                            EastDiamondsSeven = "Y"
                        ElseIf J = 8 Then
                            EastDiamondsSix = "Y"
                        ElseIf J = 9 Then
                            EastDiamondsFive = "Y"
                        ElseIf J = 10 Then
                            EastDiamondsFour = "Y"
                        ElseIf J = 11 Then
                            EastDiamondsThree = "Y"
                        ElseIf J = 12 Then
                            EastDiamondsTwo = "Y"
                        Else

                        End If
                    Else

                    End If

                End If
            End If

            ' Moves to the next slot. With N = 12 the body runs exactly twelve times, whatever the
            ' slots hold.
            I = I + 1
        Loop While (I < N)
        ' With a trump suit of "N", all of the winner counting is skipped. The winner counters
        ' stay at zero, and DeclarerWinnerCountDiff and the run-in-sequence variables keep
        ' whatever values they had before.
        If PlayTrumpSuit = "N" Then

        Else
            ' The trump suit's winners are never counted, so its counter stays at zero. The same
            ' suit is also left out of the difference totals further down.
            If PlayTrumpSuit = "S" Then

            Else
                ' A suit counts winners only when East holds its Ace. Without the Ace the suit
                ' adds nothing, even holding K Q J.
                If EastSpadesAce = "Y" Then
                    DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                    ' Direction "U" adds the King, Queen, Jack and so on downward, one per card,
                    ' until the first missing rank. For example, A K Q 5 counts Ace, King and
                    ' Queen, then finds no Jack and stops at 3.
                    If PlayHandDirection = "U" Then
                        If EastSpadesKing = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            ' Each GoTo jumps to the label after the whole spade block, so the "D"
                            ' test is skipped too. At most one direction's run is added to the
                            ' Ace.
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesQueen = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesJack = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesTen = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesNine = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesEight = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesSeven = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        ' The Six is the last rank checked under "U". The Five through Two never
                        ' add winners in this direction, so the spade count tops out at 9 (Ace
                        ' through Six).
                        If EastSpadesSix = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                    End If

                    ' Direction "D" adds the Ace plus a run of low cards starting from the Two.
                    ' For example, A 2 3 7 counts Ace, Two and Three, then finds no Four and stops
                    ' at 3.
                    If PlayHandDirection = "D" Then
                        If EastSpadesTwo = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesThree = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesFour = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesFive = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        ' In the "D" run the Six is reached only after Two through Five are all
                        ' held. Here it is counted as part of the low sequence, not the high one.
                        If EastSpadesSix = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesSeven = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesEight = "Y" Then
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                        If EastSpadesNine = "Y" Then
                            ' The Nine ends the "D" run. Ten through King never add winners in
                            ' this direction, so the limit is again 9.
                            DeclarerCountSpadeWinners = DeclarerCountSpadeWinners + 1
                        Else
                            GoTo SkipSpadeFinesse
                        End If
                    End If

                End If
            End If

' Reached by falling out of the spade block or by any spade GoTo. The heart count below starts
' from its own zeroed counter, whatever the spades gave.
SkipSpadeFinesse:
            ' Hearts are counted the same way as spades, and only when hearts are not trump.
            If PlayTrumpSuit = "H" Then

            Else
                If EastHeartsAce = "Y" Then
                    DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                    ' "U" walks down from the King. A K J would count 2, because the missing Queen
                    ' ends the run before the Jack is looked at.
                    If PlayHandDirection = "U" Then
                        If EastHeartsKing = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsQueen = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsJack = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsTen = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsNine = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsEight = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsSeven = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsSix = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                    End If
                    ' "D" walks up from the Two. A 2 4 would count 2, because the missing Three
                    ' stops the run before the Four.
                    If PlayHandDirection = "D" Then
                        If EastHeartsTwo = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsThree = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsFour = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsFive = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsSix = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsSeven = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsEight = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                        If EastHeartsNine = "Y" Then
                            DeclarerCountHeartWinners = DeclarerCountHeartWinners + 1
                        Else
                            GoTo SkipHeartFinesse
                        End If
                    End If
                End If
            End If
' Label for the heart GoTos. Club counting starts here no matter how the heart run ended.
SkipHeartFinesse:
            ' Clubs get the same Ace-first test and direction-driven run as the other suits.
            If PlayTrumpSuit = "C" Then

            Else

                If EastClubsAce = "Y" Then
                    DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                    ' With A K Q J 10 9 8 7 6 of clubs under "U", all eight checks pass, for a
                    ' count of 9. Control then falls to the "D" test, which is false.
                    If PlayHandDirection = "U" Then
                        If EastClubsKing = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsQueen = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsJack = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsTen = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsNine = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsEight = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsSeven = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsSix = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                    End If
                    ' A PlayHandDirection other than "U" or "D" matches neither block, so only the
                    ' Ace is counted.
                    If PlayHandDirection = "D" Then
                        If EastClubsTwo = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsThree = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsFour = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsFive = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsSix = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsSeven = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsEight = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                        If EastClubsNine = "Y" Then
                            DeclarerCountClubWinners = DeclarerCountClubWinners + 1
                        Else
                            GoTo SkipClubFinesse
                        End If
                    End If
                End If
            End If
' Label for the club GoTos. Diamond counting follows on its own counter.
SkipClubFinesse:

            ' Diamonds are counted last, on the same rules, skipped when diamonds are trump.
            If PlayTrumpSuit = "D" Then

            Else

                If EastDiamondsAce = "Y" Then
                    DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                    If PlayHandDirection = "U" Then
                        If EastDiamondsKing = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsQueen = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsJack = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsTen = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsNine = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsEight = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsSeven = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsSix = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                    End If
                    ' The "D" run for diamonds, like the others, checks Two up to Nine in order.
                    If PlayHandDirection = "D" Then
                        If EastDiamondsTwo = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsThree = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsFour = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsFive = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsSix = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsSeven = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsEight = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                        If EastDiamondsNine = "Y" Then
                            DeclarerCountDiamondWinners = DeclarerCountDiamondWinners + 1
                        Else
                            GoTo SkipDiamondFinesse
                        End If
                    End If
                End If
            End If
' Every suit has now been counted. The rest compares those winner counts with the suit totals.
SkipDiamondFinesse:

            ' DeclarerWinnerCountDiff becomes the number of non-trump cards that are not counted
            ' as winners, summed over the suits.
            DeclarerWinnerCountDiff = 0
            ' DiffTest is reset with the difference so both sums cover the same suits.
            DiffTest = 0
            ' Not binds tighter than And, so this reads as "spades are not trump, and East holds
            ' spades". For example, four spades with three winners adds 1 to the difference.
            If (Not PlayTrumpSuit = "S" And EastTotalSpadeCount > 0) Then
                ' Spades are the first suit summed, so a plain assignment is enough here after the
                ' reset to zero.
                DeclarerWinnerCountDiff = EastTotalSpadeCount - DeclarerCountSpadeWinners
                DiffTest = EastTotalSpadeCount
            End If

            ' Hearts add their non-winners to whatever spades gave. A void or trump suit adds
            ' nothing.
            If (Not PlayTrumpSuit = "H" And EastTotalHeartCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalHeartCount - DeclarerCountHeartWinners
                DiffTest = DiffTest + EastTotalHeartCount
            End If
            ' Clubs are added under the same rule: not trump and at least one card held.
            If (Not PlayTrumpSuit = "C" And EastTotalClubCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalClubCount - DeclarerCountClubWinners
                DiffTest = DiffTest + EastTotalClubCount
            End If
            ' Diamonds finish the sum. For example, with hearts trump, spades A K Q 5 under "U"
            ' give 1 and clubs A 2 under "U" give 1, so the difference is 2.
            If (Not PlayTrumpSuit = "D" And EastTotalDiamondCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalDiamondCount - DeclarerCountDiamondWinners
                DiffTest = DiffTest + EastTotalDiamondCount
            End If

            ' At most two non-winning side cards sets up the run-in-sequence results. This
            ' includes 0, when every side card is a winner or East holds no side cards.
            If DeclarerWinnerCountDiff <= 2 Then
                ' DeclarerHoldOneTrump is only ever set to "Y", and only when exactly two side
                ' cards are not winners. This method never clears it.
                If DeclarerWinnerCountDiff = 2 Then
                    DeclarerHoldOneTrump = "Y"
                End If

                ' DeclarerRunInSequence is also only ever set to "Y" here, so a stale "Y" from a
                ' previous hand stays until other code clears it.
                DeclarerRunInSequence = "Y"
                ' Suits in which every card is a winner fill the slots in the order S, H, C, D.
                ' Spades are tested first, so they can go straight into Suit1. Only three suits
                ' are non-trump, so three slots are always enough.
                If EastTotalSpadeCount = DeclarerCountSpadeWinners And Not (PlayTrumpSuit = "S") And EastTotalSpadeCount > 0 Then
                    DeclarerRunInSequenceSuit1 = "S"
                End If
                ' Hearts take Suit1 if spades did not qualify, or Suit2 if spades already hold
                ' Suit1.
                If EastTotalHeartCount = DeclarerCountHeartWinners And Not (PlayTrumpSuit = "H") And EastTotalHeartCount > 0 Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DeclarerRunInSequenceSuit2 = "H"
                    End If
                End If
                ' Clubs go into the first empty slot of Suit1 and Suit2, and fall back to Suit3
                ' when both are taken.
                If EastTotalClubCount = DeclarerCountClubWinners And Not (PlayTrumpSuit = "C") And EastTotalClubCount > 0 Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "C"
                    ElseIf DeclarerRunInSequenceSuit2 = "" Then
                        DeclarerRunInSequenceSuit2 = "C"
                    Else
                        DeclarerRunInSequenceSuit3 = "C"
                    End If
                End If
                ' Diamonds use the same first-empty rule. With hearts trump and all-winner spades
                ' and clubs, spades take Suit1, clubs Suit2 and diamonds Suit3.
                If EastTotalDiamondCount = DeclarerCountDiamondWinners And Not (PlayTrumpSuit = "D") And EastTotalDiamondCount > 0 Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "D"
                    ElseIf DeclarerRunInSequenceSuit2 = "" Then
                        DeclarerRunInSequenceSuit2 = "D"
                    Else
                        DeclarerRunInSequenceSuit3 = "D"
                    End If
                End If
                ' If no side suit is made up wholly of winners, the suits are picked instead from
                ' their winner counts, even when they also hold non-winners. The branch depends on
                ' which suit is trump.
                If DeclarerRunInSequenceSuit1 = "" Then
                    ' With spades trump, hearts take Suit1 whenever they have any winner. Clubs
                    ' and diamonds are then placed by comparing counts, and a tie goes to the suit
                    ' tested first.
                    If PlayTrumpSuit = "S" Then
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        ' Clubs with winners go in either first, when hearts had none, or after
                        ' hearts, depending on how the counts compare.
                        If DeclarerCountClubWinners > 0 Then
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "C"
                                ' With no heart winners, clubs and diamonds are ordered by count.
                                ' For example, 2 club winners and 3 diamond winners give D in
                                ' Suit1 and C in Suit2.
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Hearts hold Suit1 here. If hearts have at least as many winners
                                ' as clubs, the hearts stay first and clubs and diamonds fill
                                ' Suit2 and Suit3.
                                If DeclarerCountHeartWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    ' Clubs outnumber hearts here, so clubs move into Suit1 and
                                    ' hearts drop to a later slot.
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        If DeclarerCountDiamondWinners > 0 Then
                                            If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                                DeclarerRunInSequenceSuit1 = "C"
                                                DeclarerRunInSequenceSuit2 = "D"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            Else
                                                DeclarerRunInSequenceSuit1 = "D"
                                                DeclarerRunInSequenceSuit2 = "C"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        Else
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "C"
                                        DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                End If
                            End If
                        ElseIf DeclarerCountDiamondWinners > 0 Then
                            ' Reaching here with Suit1 empty means hearts had no winners, so the
                            ' comparison below takes its Else path and gives D then H.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "D"
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountHeartWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    GoTo BackToSub
                                End If
                            End If
                        End If

                    ElseIf PlayTrumpSuit = "H" Then
                        ' With hearts trump, spades take the lead role: any spade winner claims
                        ' Suit1 before clubs and diamonds are ranked.
                        If DeclarerCountSpadeWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "S"
                        End If
                        If DeclarerCountClubWinners > 0 Then
                            ' With no spade winners, clubs and diamonds are ordered by count, ties
                            ' going to clubs. Clubs alone leave only Suit1 set and exit at once.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit1 = "C"
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    DeclarerRunInSequenceSuit1 = "C"
                                    ' BackToSub is at the end of the method, so this jump only
                                    ' skips the remaining trump-suit branches.
                                    GoTo BackToSub
                                End If
                            Else
                                ' Spades hold Suit1 here. With at least as many spade winners as
                                ' club winners, clubs and diamonds follow in Suit2 and Suit3,
                                ' ordered by count.
                                If DeclarerCountSpadeWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "D"
                                            DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "S"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "C"
                                        DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                End If
                            End If
                        Else
                            If DeclarerCountDiamondWinners > 0 Then
                                ' As in the spade-trump case, an empty Suit1 means spades had no
                                ' winners. The comparison then puts D first and S second.
                                If DeclarerRunInSequenceSuit1 = "" Then
                                    DeclarerRunInSequenceSuit1 = "D"
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        GoTo BackToSub
                                    End If
                                End If
                            End If
                        End If

                    ElseIf PlayTrumpSuit = "C" Then
                        ' With clubs trump, hearts again claim Suit1 when they have winners.
                        ' Spades and diamonds are ranked after them.
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DeclarerCountSpadeWinners > 0 Then
                            ' With no heart winners, spades lead unless diamonds have strictly
                            ' more winners. For example, 1 spade winner and 2 diamond winners give
                            ' D then S.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "S"
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                Else

                                End If
                            Else
                                ' Hearts stay first when they have at least as many winners as
                                ' spades. Spades and diamonds are then placed by count.
                                If DeclarerCountHeartWinners >= DeclarerCountSpadeWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "S"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "S"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                ElseIf DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                    ' Spades outnumber hearts and are at least level with diamonds
                                    ' here, so spades take Suit1.
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "D"
                                            DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "S"
                                            DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "S"
                                        DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    DeclarerRunInSequenceSuit1 = "S"
                                    DeclarerRunInSequenceSuit2 = "H"
                                End If
                            End If
                        Else
                            If DeclarerCountDiamondWinners > 0 Then
                                ' Suit1 is empty here only if hearts had no winners, so diamonds
                                ' lead and hearts are placed second.
                                If DeclarerRunInSequenceSuit1 = "" Then
                                    DeclarerRunInSequenceSuit1 = "D"
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountHeartWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        GoTo BackToSub
                                    End If
                                End If
                            End If
                        End If
                    ElseIf PlayTrumpSuit = "D" Then
                        ' With diamonds trump, hearts claim Suit1 first. Clubs and spades are then
                        ' ordered by winner count, ties going to clubs.
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DeclarerCountClubWinners > 0 Then
                            ' With no heart winners, clubs lead unless spades have strictly more
                            ' winners.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "C"
                                If DeclarerCountSpadeWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                        DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "S"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                End If
                            Else
                                ' Hearts keep Suit1 when they have at least as many winners as
                                ' clubs, and clubs and spades follow in count order.
                                If DeclarerCountHeartWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountSpadeWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                    ' Clubs outnumber hearts here, so clubs lead, spades follow
                                    ' when they have winners, and hearts take the remaining slot.
                                    If DeclarerCountSpadeWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "S"
                                            DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "C"
                                        DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    DeclarerRunInSequenceSuit1 = "C"
                                    DeclarerRunInSequenceSuit2 = "H"
                                End If
                            End If
                        Else
                            If DeclarerCountSpadeWinners > 0 Then
                                ' With no club winners and an empty Suit1, spades lead. The heart
                                ' count is zero, so the comparison below places hearts second.
                                If DeclarerRunInSequenceSuit1 = "" Then
                                    DeclarerRunInSequenceSuit1 = "S"
                                    If DeclarerCountSpadeWinners > 0 Then
                                        If DeclarerCountHeartWinners >= DeclarerCountSpadeWinners Then
                                            DeclarerRunInSequenceSuit2 = "S"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else

                                    End If
                                Else

                                End If
                            Else

                            End If
                        End If
                    Else

                    End If
                Else

                End If
            End If
' Every early exit lands on BackToSub, just before the end of the non-"N" block. Nothing runs
' after it, so jumping here is the same as finishing the method.
BackToSub:
        End If

    End Sub
End Module
