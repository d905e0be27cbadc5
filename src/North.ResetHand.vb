' Rebuilds North's hand state from the sorted suit and value arrays in DataVariables, then works
' out how many sure winners North holds in each non-trump suit. ResetNorthHand first clears every
' card flag, suit total and winner counter. It then walks twelve sorted slots to set "Y" flags,
' per-rank tallies and suit totals. Four suit blocks read those flags to count a run that starts
' at the Ace and extends either down from the King or up from the Two, depending on
' PlayHandDirection. The shortfall between cards held and winners then decides which non-trump
' suits go into DeclarerRunInSequenceSuit1 to Suit3. All state lives in DataVariables, so the
' sorted arrays, PlayTrumpSuit and PlayHandDirection must be set before the call.
Partial Module North

    '*****************************************************************************************************
    Public Sub ResetNorthHand()

        ' The four winner counters start at zero on every call, and the suit blocks further down
        ' only ever add to them. Without this reset a second call would stack its counts on the
        ' previous hand's. When PlayTrumpSuit is "N" they stay at zero, because every counting
        ' block is skipped.
        DataVariables.DeclarerCountSpadeWinners = 0
        DataVariables.DeclarerCountHeartWinners = 0
        DataVariables.DeclarerCountClubWinners = 0
        DataVariables.DeclarerCountDiamondWinners = 0

        ' suit holds the one-letter code read for each slot. Only "S", "H", "C" and "D" are acted
        ' on by the branches in the loop.
        Dim suit As String
        ' Value is a zero-based rank index in which 0 is the Ace, 1 the King and so on down to 12
        ' for the Two. This is the order that the flag assignments in the loop follow.
        Dim Value As Integer
        ' CardSize bounds the scan, so only positions 0 through 11 of the sorted arrays are read.
        ' A card stored at any later index takes no part in the flags, totals or winner counts.
        Dim CardSize As Integer = 12

        ' Each card flag is "Y" when North holds that card and "" otherwise. All fifty-two flags
        ' are blanked in this and the following groups, so after the scan only the cards actually
        ' found are "Y". The winner blocks test every flag with = "Y", so a flag left over from
        ' the previous hand would count as held.
        DataVariables.NorthSpadesAce = ""
        DataVariables.NorthSpadesKing = ""
        DataVariables.NorthSpadesQueen = ""
        DataVariables.NorthSpadesJack = ""
        DataVariables.NorthSpadesFour = ""
        DataVariables.NorthSpadesThree = ""
        DataVariables.NorthSpadesTwo = ""

        DataVariables.NorthHeartsAce = ""
        DataVariables.NorthHeartsKing = ""
        DataVariables.NorthHeartsQueen = ""
        DataVariables.NorthHeartsJack = ""
        DataVariables.NorthHeartsFour = ""
        DataVariables.NorthHeartsThree = ""
        DataVariables.NorthHeartsTwo = ""

        DataVariables.NorthClubsAce = ""
        DataVariables.NorthClubsKing = ""
        DataVariables.NorthClubsQueen = ""
        DataVariables.NorthClubsJack = ""
        DataVariables.NorthClubsFour = ""
        DataVariables.NorthClubsThree = ""
        DataVariables.NorthClubsTwo = ""

        DataVariables.NorthDiamondsAce = ""
        DataVariables.NorthDiamondsKing = ""
        DataVariables.NorthDiamondsQueen = ""
        DataVariables.NorthDiamondsJack = ""
        DataVariables.NorthDiamondsFour = ""
        DataVariables.NorthDiamondsThree = ""
        DataVariables.NorthDiamondsTwo = ""

        ' Ten down to Five of each suit are cleared in this separate group, apart from the honours
        ' and low cards above. A flag added to either group needs its own blanking line here, or
        ' it keeps the previous hand's value.
        DataVariables.NorthSpadesTen = ""
        DataVariables.NorthSpadesNine = ""
        DataVariables.NorthSpadesEight = ""
        DataVariables.NorthSpadesSeven = ""
        DataVariables.NorthSpadesSix = ""
        DataVariables.NorthSpadesFive = ""

        DataVariables.NorthHeartsTen = ""
        DataVariables.NorthHeartsNine = ""
        DataVariables.NorthHeartsEight = ""
        DataVariables.NorthHeartsSeven = ""
        DataVariables.NorthHeartsSix = ""
        DataVariables.NorthHeartsFive = ""

        DataVariables.NorthClubsTen = ""
        DataVariables.NorthClubsNine = ""
        DataVariables.NorthClubsEight = ""
        DataVariables.NorthClubsSeven = ""
        DataVariables.NorthClubsSix = ""
        DataVariables.NorthClubsFive = ""

        DataVariables.NorthDiamondsTen = ""
        DataVariables.NorthDiamondsNine = ""
        DataVariables.NorthDiamondsEight = ""
        DataVariables.NorthDiamondsSeven = ""
        DataVariables.NorthDiamondsSix = ""
        DataVariables.NorthDiamondsFive = ""

        ' The suit totals are recounted from zero. They are later compared with the winner counts,
        ' so a stale total would change DeclarerWinnerCountDiff and the tests for a suit made up
        ' only of winners.
        DataVariables.NorthTotalSpadeCount = 0
        DataVariables.NorthTotalHeartCount = 0
        DataVariables.NorthTotalClubCount = 0
        DataVariables.NorthTotalDiamondCount = 0

        ' CardPosition indexes both sorted arrays in step, so SortedNorthHandSuit and
        ' SortedNorthHandValue at the same position describe the same card.
        Dim CardPosition As Integer = 0

        Value = 0
        ' Do ... Loop While tests at the bottom, so the body runs for positions 0 to 11 inclusive.
        ' Both sorted arrays must therefore hold at least twelve elements, or the read at the last
        ' position raises an index error.
        Do
            suit = DataVariables.SortedNorthHandSuit(CardPosition)

            ' Stored values are one-based, so subtracting 1 gives the rank index. A stored 1
            ' becomes 0 (Ace), a stored 13 becomes 12 (Two), and a stored 0 becomes -1, which
            ' marks an empty slot.
            Value = DataVariables.SortedNorthHandValue(CardPosition) - 1

            ' Empty slots are passed over completely. They add no per-rank tally, no suit total
            ' and no flag.
            If Value = -1 Then
                'Do NOTHING
            Else
                ' CardCount is a tally per rank across all four suits, and it is raised before the
                ' suit test. A slot whose suit letter is not S, H, C or D still adds here while
                ' adding nothing to any suit total. CardCount is not zeroed in this method, so it
                ' accumulates onto whatever the array held before the call.
                DataVariables.CardCount(Value) = DataVariables.CardCount(Value) + 1

                If suit = "S" Then
                    ' NorthSpadeCount records a rank as present by setting it to 1 rather than
                    ' incrementing it. Like CardCount, it is not cleared above, so a rank marked
                    ' during an earlier call stays at 1 here.
                    DataVariables.NorthSpadeCount(Value) = 1
                    DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount + 1
                    ' The rank index picks the flag through three groups of tests: indexes 0 to 4
                    ' go through one If/ElseIf chain, 5 to 9 through separate If tests, and 10 to
                    ' 12 through a final chain. Only one test can match a given index, so exactly
                    ' one flag is set for any index from 0 to 12. An index above 12 sets no flag,
                    ' although the suit total has already been raised for it.
                    If Value = 0 Then
                        DataVariables.NorthSpadesAce = "Y"
                    ElseIf Value = 1 Then
                        DataVariables.NorthSpadesKing = "Y"
                    ElseIf Value = 2 Then
                        DataVariables.NorthSpadesQueen = "Y"
                    ElseIf Value = 3 Then
                        DataVariables.NorthSpadesJack = "Y"
                    ElseIf Value = 4 Then
                        DataVariables.NorthSpadesTen = "Y"
                    End If
                    If Value = 5 Then
                        DataVariables.NorthSpadesNine = "Y"
                    End If
                    If Value = 6 Then
                        DataVariables.NorthSpadesEight = "Y"
                    End If
                    If Value = 7 Then
                        DataVariables.NorthSpadesSeven = "Y"
                    End If
                    If Value = 8 Then
                        DataVariables.NorthSpadesSix = "Y"
                    End If
                    If Value = 9 Then
                        DataVariables.NorthSpadesFive = "Y"
                    End If
                    If Value = 10 Then
                        DataVariables.NorthSpadesFour = "Y"

                    ElseIf Value = 11 Then
                        DataVariables.NorthSpadesThree = "Y"
                    ElseIf Value = 12 Then
                        DataVariables.NorthSpadesTwo = "Y"
                    Else
                    End If


                ElseIf suit = "H" Then
                    ' Hearts follow the same steps as spades: the rank is marked in
                    ' NorthHeartCount and the heart total is raised before the single flag for
                    ' that rank is set.
                    DataVariables.NorthHeartCount(Value) = 1
                    DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount + 1
                    If Value = 0 Then
                        DataVariables.NorthHeartsAce = "Y"
                    ElseIf Value = 1 Then
                        DataVariables.NorthHeartsKing = "Y"
                    ElseIf Value = 2 Then
                        DataVariables.NorthHeartsQueen = "Y"
                    ElseIf Value = 3 Then
                        DataVariables.NorthHeartsJack = "Y"
                    ElseIf Value = 4 Then
                        DataVariables.NorthHeartsTen = "Y"
                    End If
                    If Value = 5 Then
                        DataVariables.NorthHeartsNine = "Y"
                    End If
                    If Value = 6 Then
                        DataVariables.NorthHeartsEight = "Y"
                    End If
                    If Value = 7 Then
                        DataVariables.NorthHeartsSeven = "Y"
                    End If
                    If Value = 8 Then
                        DataVariables.NorthHeartsSix = "Y"
                    End If
                    If Value = 9 Then
                        DataVariables.NorthHeartsFive = "Y"
                    End If
                    If Value = 10 Then
                        DataVariables.NorthHeartsFour = "Y"
                    ElseIf Value = 11 Then
                        DataVariables.NorthHeartsThree = "Y"
                    ElseIf Value = 12 Then
                        DataVariables.NorthHeartsTwo = "Y"
                    Else
                    End If

                ElseIf suit = "C" Then
                    ' Clubs repeat the pattern with NorthClubCount and NorthTotalClubCount, again
                    ' setting one flag per recognised rank index.
                    DataVariables.NorthClubCount(Value) = 1
                    DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount + 1
                    If Value = 0 Then
                        DataVariables.NorthClubsAce = "Y"
                    ElseIf Value = 1 Then
                        DataVariables.NorthClubsKing = "Y"
                    ElseIf Value = 2 Then
                        DataVariables.NorthClubsQueen = "Y"
                    ElseIf Value = 3 Then
                        DataVariables.NorthClubsJack = "Y"
                    ElseIf Value = 4 Then
                        DataVariables.NorthClubsTen = "Y"
                    End If
                    If Value = 5 Then
                        DataVariables.NorthClubsNine = "Y"
                    End If
                    If Value = 6 Then
                        DataVariables.NorthClubsEight = "Y"
                    End If
                    If Value = 7 Then
                        DataVariables.NorthClubsSeven = "Y"
                    End If
                    If Value = 8 Then
                        DataVariables.NorthClubsSix = "Y"
                    End If
                    If Value = 9 Then
                        DataVariables.NorthClubsFive = "Y"
                    End If
                    If Value = 10 Then
                        DataVariables.NorthClubsFour = "Y"
                    ElseIf Value = 11 Then
                        DataVariables.NorthClubsThree = "Y"
                    ElseIf Value = 12 Then
                        DataVariables.NorthClubsTwo = "Y"
                    Else

                    End If

                ElseIf suit = "D" Then
                    ' Here the diamond total is raised before the presence marker, the reverse of
                    ' the other suits. The two updates are independent, so the order has no
                    ' effect.
                    DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount + 1
                    DataVariables.NorthDiamondCount(Value) = 1
                    If Value = 0 Then
                        DataVariables.NorthDiamondsAce = "Y"
                    ElseIf Value = 1 Then
                        DataVariables.NorthDiamondsKing = "Y"
                    ElseIf Value = 2 Then
                        DataVariables.NorthDiamondsQueen = "Y"
                    ElseIf Value = 3 Then
                        DataVariables.NorthDiamondsJack = "Y"
                    ElseIf Value = 4 Then
                        DataVariables.NorthDiamondsTen = "Y"
                    End If
                    If Value = 5 Then
                        DataVariables.NorthDiamondsNine = "Y"
                    End If
                    If Value = 6 Then
                        DataVariables.NorthDiamondsEight = "Y"
                    End If
                    If Value = 7 Then
                        DataVariables.NorthDiamondsSeven = "Y"
                    End If
                    If Value = 8 Then
                        DataVariables.NorthDiamondsSix = "Y"
                    End If
                    If Value = 9 Then
                        DataVariables.NorthDiamondsFive = "Y"
                    End If
                    ' Four, Three and Two are tested in a nested If here rather than the ElseIf
                    ' chain the other suits use. For indexes 10, 11 and 12 the result is the same
                    ' single flag.
                    If Value = 10 Then
                        DataVariables.NorthDiamondsFour = "Y"
                    Else
                        If Value = 11 Then
                            DataVariables.NorthDiamondsThree = "Y"
                        End If
                        If Value = 12 Then
                            DataVariables.NorthDiamondsTwo = "Y"
                        Else
                        End If
                    End If
                Else
                End If
            End If
            ' The position advances after every slot, empty or not, so the walk covers fixed
            ' positions rather than stopping after a set number of cards.
            CardPosition = CardPosition + 1
        Loop While CardPosition < CardSize

        ' Everything from here to the end of the method sits inside this Else. With no trump
        ' ("N"), the winner counters stay at zero, and DeclarerWinnerCountDiff,
        ' DeclarerHoldOneTrump and the run-in-sequence fields keep the values they had before the
        ' call.
        If DataVariables.PlayTrumpSuit = "N" Then
            'there is no trump suit so no change in winners or runs
        Else
            ' The trump suit is never counted for winners. Each suit block compares its own letter
            ' with PlayTrumpSuit and, on a match, goes straight to its exit label.
            If DataVariables.PlayTrumpSuit = "S" Then
                'no need to change anything
            Else
                'turn on the number of player winners for spades if Ace is held; for each card held increment the number of winners by 1 until you run out of winners or see a gap in spades
                If DataVariables.NorthSpadesAce = "Y" Then
                    DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1

                    ' For "U" the run extends downward through King, Queen, Jack, Ten, Nine,
                    ' Eight, Seven and Six, adding one winner per consecutive card held and
                    ' stopping at the first missing card. Example: spades A K Q 5 give Ace 1, King
                    ' 2, Queen 3; the Jack is missing, so the count is 3. Five and below are never
                    ' examined in this direction, so the count can reach at most 9.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthSpadesKing = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            ' Jumping to ExitSpadeLoop keeps the winners already added and also
                            ' passes over the "D" block. A suit is therefore never counted in both
                            ' directions.
                            GoTo ExitSpadeLoop              'still add number of winners due to a possible negative score
                        End If

                        If DataVariables.NorthSpadesQueen = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesJack = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesTen = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesNine = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesEight = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesSeven = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesSix = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                    End If

                    ' For "D" the run extends upward from the Two through Three, Four and on to
                    ' Nine, one winner per consecutive card, stopping at the first gap. King to
                    ' Ten are not examined. Example: A 2 3 5 give Ace 1, Two 2, Three 3, then no
                    ' Four, so 3; A K Q with no Two give only 1. A "U" run that reaches the Six
                    ' without a gap also arrives at this test, which is false for "U", so nothing
                    ' is added twice.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthSpadesTwo = "Y" Then              ' I took the check for King - Ace held out since they are automactic winners - must hold the King, so cannot lose it
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesThree = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesFour = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesFive = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesSix = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesSeven = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesEight = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                        If DataVariables.NorthSpadesNine = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else
                            GoTo ExitSpadeLoop
                        End If

                    End If            'close if playhanddirection = "D" -  if some other value then just skip to next suit

                End If

            End If
' ExitSpadeLoop is the single exit of the spade block, reached by falling through or by any jump
' above. The heart block always follows.
ExitSpadeLoop:

            '-------------------------------
            If DataVariables.PlayTrumpSuit = "H" Then
                'no need to do anything
            Else
                'turn on the number of player winners for hearts if Ace is held; for each card held increment the number of winners by 1 until you run out of winners or see a gap in heats
                If DataVariables.NorthHeartsAce = "Y" Then
                    ' The heart block applies the spade rules to the heart flags: the Ace is
                    ' required, "U" runs from the King down to the Six, "D" runs from the Two up
                    ' to the Nine, and the first gap jumps to ExitHeartLoop.
                    DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHeartsKing = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            ' A jump at this first test leaves the heart count at exactly 1, the
                            ' Ace alone, whether or not lower hearts are held.
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsQueen = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsJack = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsTen = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsNine = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsEight = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsSeven = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsSix = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If
                    End If

                    ' Example for "D": hearts A 2 3 4 5 6 count 1 for the Ace and 5 for Two
                    ' through Six, then stop at the missing Seven, for 6 heart winners.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthHeartsTwo = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsThree = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsFour = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsFive = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsSix = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsSeven = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsEight = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                        If DataVariables.NorthHeartsNine = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else
                            GoTo ExitHeartLoop
                        End If

                    End If            'close if playhanddirection = "D" -  if some other value then just skip to next suit

                End If

            End If
' Reached whether the heart block finished, was skipped as trumps, or broke off at a gap. The club
' block always runs next.
ExitHeartLoop:

            '-------------------------------
            If DataVariables.PlayTrumpSuit = "C" Then
                'no need to do anything
            Else
                'turn on the number of player winners for clubs if Ace is held; for each card held increment the number of winners by 1 until you run out of winners or see a gap in clubs
                If DataVariables.NorthClubsAce = "Y" Then
                    ' Clubs are counted by the same Ace-first rule. Example with "U": clubs A K J
                    ' count the Ace and King for 2, then stop at the missing Queen even though the
                    ' Jack is held.
                    DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthClubsKing = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If

                        If DataVariables.NorthClubsQueen = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsJack = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsTen = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsNine = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsEight = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsSeven = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsSix = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                    End If
                    ' Example with "D": clubs A 2 3 4 count 1 for the Ace and 3 more for Two,
                    ' Three and Four, then stop at the missing Five, for a total of 4.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthClubsTwo = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsThree = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsFour = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsFive = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsSix = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsSeven = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsEight = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If
                        If DataVariables.NorthClubsNine = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else
                            GoTo ExitClubLoop
                        End If

                    End If            'close if playhanddirection = "D" -  if some other value then just skip to next suit

                End If

            End If
' Common exit of the club block. From here control always reaches the diamond block.
ExitClubLoop:

            '-------------------------------
            If DataVariables.PlayTrumpSuit = "D" Then
                'no need to do anything
            Else
                'turn on the number of player winners for diamonds if Ace is held; for each card held increment the number of winners by 1 until you run out of winners or see a gap in diamonds
                If DataVariables.NorthDiamondsAce = "Y" Then
                    ' Diamonds follow the same Ace-first rule. A diamond Ace with
                    ' PlayHandDirection set to anything but "U" or "D" yields exactly 1 diamond
                    ' winner.
                    DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthDiamondsKing = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If

                        If DataVariables.NorthDiamondsQueen = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsJack = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsTen = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsNine = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsEight = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsSeven = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsSix = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                    End If

                    ' As in the other suits, this "D" run stops at the Nine, so the diamond count
                    ' can reach at most 9, the Ace plus eight consecutive low cards.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthDiamondsTwo = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsThree = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsFour = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsFive = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsSix = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsSeven = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsEight = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If
                        If DataVariables.NorthDiamondsNine = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else
                            GoTo ExitDiamondLoop
                        End If

                    End If            'close if playhanddirection = "D" -  if some other value then just skip to next suit

                End If

            End If
' All four suit blocks converge here, and the per-suit winner counts are final for this call.
ExitDiamondLoop:


            ' DeclarerWinnerCountDiff becomes the number of cards in non-trump suits that are not
            ' counted as winners. It is zeroed here, inside the trump branch, and rebuilt from the
            ' four suits below.
            DataVariables.DeclarerWinnerCountDiff = 0
            ' DifferenceCards totals the cards held in the non-trump suits that contribute to the
            ' difference.
            Dim DifferenceCards As Integer = 0
            ' Not binds more loosely than =, so it negates only the trump test. A suit contributes
            ' only if it is not trumps and North holds at least one card of it. Its contribution
            ' is never negative, because every counted winner is a flagged card that also raised
            ' the suit total. Example with hearts trumps: spades A K Q counted "U" give 3 - 3 = 0,
            ' clubs A 7 give 2 - 1 = 1, and there are no diamonds, so the difference is 1.
            If Not DataVariables.PlayTrumpSuit = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.NorthTotalSpadeCount - DataVariables.DeclarerCountSpadeWinners
                DifferenceCards = DataVariables.NorthTotalSpadeCount
            Else
            End If

            ' The continued expression is evaluated left to right as running total plus cards
            ' minus winners. Four hearts with 2 winners added to a running 1 give 1 + 4 - 2 = 3.
            If Not DataVariables.PlayTrumpSuit = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff +
                                                        DataVariables.NorthTotalHeartCount - DataVariables.DeclarerCountHeartWinners
                DifferenceCards = DifferenceCards + DataVariables.NorthTotalHeartCount
            Else
            End If

            ' Clubs add their shortfall under the same conditions. A trump club suit never
            ' contributes, however many clubs are held.
            If Not DataVariables.PlayTrumpSuit = "C" And DataVariables.NorthTotalClubCount > 0 Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff +
                                                        DataVariables.NorthTotalClubCount - DataVariables.DeclarerCountClubWinners
                DifferenceCards = DifferenceCards + DataVariables.NorthTotalClubCount
            Else
            End If

            ' Diamonds are the last suit added, so after this test DeclarerWinnerCountDiff covers
            ' every non-trump suit that North holds.
            If Not DataVariables.PlayTrumpSuit = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff +
                                                        DataVariables.NorthTotalDiamondCount - DataVariables.DeclarerCountDiamondWinners
                DifferenceCards = DifferenceCards + DataVariables.NorthTotalDiamondCount
            Else
            End If


            ' At most two non-winning cards outside trumps sends the hand down the run-in-sequence
            ' path. With the earlier difference of 1 the path is taken; with 3 it is not, and none
            ' of the fields below change.
            If DataVariables.DeclarerWinnerCountDiff <= 2 Then             'could be run in sequence
                ' A difference of exactly 2 sets DeclarerHoldOneTrump. No branch of this method
                ' sets it to any other value, so a lower difference leaves it as it was.
                If DataVariables.DeclarerWinnerCountDiff = 2 Then DataVariables.DeclarerHoldOneTrump = "Y"

                ' DeclarerRunInSequence becomes "Y" for any difference up to 2, even if no suit
                ' ends up in the slots below.
                DataVariables.DeclarerRunInSequence = "Y"
                ' A suit whose every card is a winner goes into the first empty slot, in the fixed
                ' order spades, hearts, clubs, diamonds. The slots are tested against "" but never
                ' cleared here, so they must be emptied before the call or a value from an earlier
                ' hand occupies a slot. In the example, spades A K Q fill Suit1 with "S"; clubs A
                ' 7 are not all winners, so Suit2 stays empty.
                If DataVariables.NorthTotalSpadeCount = DataVariables.DeclarerCountSpadeWinners And
                    Not DataVariables.PlayTrumpSuit = "S" And
                DataVariables.NorthTotalSpadeCount > 0 Then
                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                End If

                ' Hearts take Suit1 if spades did not, otherwise Suit2. With a named trump at most
                ' three suits can qualify, so three slots are enough.
                If DataVariables.NorthTotalHeartCount = DataVariables.DeclarerCountHeartWinners And
                    Not DataVariables.PlayTrumpSuit = "H" And
                    DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                    End If
                End If

                ' Clubs take the lowest free slot after any spades or hearts placed above, falling
                ' to Suit3 only when both earlier slots are filled.
                If DataVariables.NorthTotalClubCount = DataVariables.DeclarerCountClubWinners And
                    Not DataVariables.PlayTrumpSuit = "C" And
                    DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                    ElseIf DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "C"
                    End If
                End If

                ' Diamonds are placed last in the fixed order, so they take the lowest slot left
                ' free after any qualifying spades, hearts or clubs.
                If DataVariables.NorthTotalDiamondCount = DataVariables.DeclarerCountDiamondWinners And
                    Not DataVariables.PlayTrumpSuit = "D" And
                    DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                    ElseIf DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "D"
                    End If
                End If

                ' When no suit consists only of winners, the slots are instead filled with
                ' non-trump suits that have at least one winner, using pairwise comparisons of
                ' their winner counts. Each branch below handles one trump suit, and any other
                ' trump letter leaves the slots empty. Every comparison uses >=, so a tie favours
                ' the suit tested first. If no candidate has a winner, Suit1 stays empty.
                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then               'You have no winners - sort the order of possible trump suits
                    ' With spades trumps the candidates are hearts, clubs and diamonds. Hearts, if
                    ' they have any winner, are placed first for now, and clubs and diamonds are
                    ' then fitted around them.
                    If DataVariables.PlayTrumpSuit = "S" Then
                        If DataVariables.DeclarerCountHeartWinners > 0 Then DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            ' With no heart winners, clubs take the first slot. Diamonds go second
                            ' unless they have strictly more winners, in which case the two swap.
                            ' Example: clubs 1, diamonds 2 give Suit1 "D" and Suit2 "C".
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else          'C or D is not the first runinsequencesuit (which means H wins)
                                ' Hearts stay first when they have at least as many winners as
                                ' clubs. Clubs and diamonds are then ordered only against each
                                ' other behind them. Example: hearts 2, clubs 1, diamonds 3 give
                                ' H, D, C.
                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    ' Reached when diamonds have strictly more winners than clubs,
                                    ' which have strictly more than hearts, giving D, C, H.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If
                            End If
                        Else
                            ' With no club winners, diamonds go first if hearts had none.
                            ' Otherwise they go second, unless they have more winners than hearts,
                            ' which swaps the pair. Example: hearts 1, diamonds 2 give D, H.
                            If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                Else
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                    End If
                                End If
                            End If
                        End If

                    ElseIf DataVariables.PlayTrumpSuit = "H" Then
                        ' With hearts trumps, spades take the first slot for now when they have
                        ' winners. Clubs and diamonds are then placed by the same pattern as the
                        ' spade-trump branch, with spades in the place hearts held there.
                        If DataVariables.DeclarerCountSpadeWinners > 0 Then DataVariables.DeclarerRunInSequenceSuit1 = "S"
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                ' With no spade winners, clubs and diamonds are ranked only
                                ' against each other. Clubs lead on a tie, and clubs alone fill
                                ' Suit1 when diamonds have no winners.
                                If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                End If
                            Else          'C or D is not the first runinsequencesuit (which means S wins)
                                If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountClubWinners Then
                                    ' Example: spades 3, clubs 1, diamonds 1 give S, C, D, the tie
                                    ' between clubs and diamonds going to clubs.
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If

                                ElseIf DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                    ' Clubs beat spades and at least match diamonds, so clubs lead
                                    ' and spades go last. With no diamond winners the order is C,
                                    ' S.
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                Else
                                    ' Reached when diamonds strictly beat clubs, which strictly
                                    ' beat spades, giving D, C, S.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                End If

                            End If
                        Else
                            ' With no club winners, diamonds either take Suit1 alone or are ranked
                            ' against spades, taking first place only with strictly more winners.
                            If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                Else
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                    End If
                                End If
                            End If
                        End If

                    ElseIf DataVariables.PlayTrumpSuit = "C" Then
                        ' With clubs trumps, hearts take the first slot for now. Spades play the
                        ' part clubs played in the other branches, and diamonds are compared
                        ' against spades.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        If DataVariables.DeclarerCountSpadeWinners > 0 Then
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                ' With no heart winners, spades lead unless diamonds have strictly
                                ' more winners. Example: spades 2, diamonds 3 give D, S.
                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                    If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                Else
                                End If

                            Else          'C or D is not the first runinsequencesuit (which means H wins)
                                ' Example: hearts 1, spades 2, diamonds 2 fail this test, and the
                                ' tie between spades and diamonds passes the ElseIf, giving S, D,
                                ' H.
                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                ElseIf DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        ' Spades beat hearts and there are no diamond winners, so
                                        ' only two slots are filled: S, then H.
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    ' Reached when diamonds strictly beat spades, which strictly
                                    ' beat hearts, giving D, S, H.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If

                            End If
                        Else
                            ' With no spade winners, diamonds either take Suit1 alone or are
                            ' ranked against hearts, with hearts keeping first place on a tie.
                            If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                Else
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                    End If
                                End If

                            End If
                        End If

                    ElseIf DataVariables.PlayTrumpSuit = "D" Then
                        ' With diamonds trumps, hearts take the first slot for now. Clubs fill the
                        ' role of the second candidate, and spades take the place diamonds hold in
                        ' the other branches, so spades are compared against clubs.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                ' With no heart winners, clubs lead unless spades have strictly
                                ' more winners. Example: clubs 1, spades 1 give C, S.
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                End If

                            Else          'C or D is not the first runinsequencesuit (which means H wins)
                                ' Example: hearts 3, clubs 3, no spade winners keeps hearts first
                                ' and adds clubs second, leaving Suit3 empty.
                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners Then
                                    If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                    If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                            ' Clubs beat hearts and at least match spades, so the
                                            ' order is C, S, H.
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        ' With no spade winners, only clubs and hearts are placed,
                                        ' clubs first because they have more winners.
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    ' Reached when spades strictly beat clubs, which strictly beat
                                    ' hearts, giving S, C, H.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If

                            End If
                        Else
                            ' With no club winners, spades either take Suit1 alone or are ranked
                            ' against hearts, leading only with strictly more winners. With no
                            ' heart or spade winners, Suit1 stays empty.
                            If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                Else
                                    If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                        If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                    End If
                                End If
                            Else
                            End If
                        End If
                    Else
                    End If
                Else      'already have a trump suit so use them and pick up from the second one down

                End If
            Else              'each wins can't be played together - will need to check for defender winners
            End If
        End If

    End Sub

    '*****************************************************************************************************

End Module
