' Rebuilds West's hand in the shared DataVariables store from the sorted suit and value arrays,
' then scores that hand for the declarer logic. A single pass over the sorted positions sets a Y
' flag for each held suit and rank, fills the per-suit totals and rank arrays, and adds jokers
' (value 0) to the trump suit's total. When PlayTrumpSuit is not "N", it counts each side suit's
' unbroken winners from the ace in the direction given by WestHandDirection. It then sums the
' non-winning side-suit cards. When that sum is 2 or less, it fills up to three run-in-sequence
' suit slots, first with suits made entirely of winners and otherwise by ranking suits on winner
' count. SortedWestHandSuit, SortedWestHandValue, PlayTrumpSuit and WestHandDirection must be set
' before the call, because every later step reads them.
Partial Module WestWithJokers

    ''' <summary>
    ''' Nothing is returned; every result lands in DataVariables. The order is fixed: clear the
    ''' flags and totals, read the sorted hand, count winners from the flags, turn winners into a
    ''' loser difference, then choose run-in-sequence suits from that difference. Each step reads
    ''' only what the step before it wrote, so moving the flag-setting loop after the winner
    ''' counting would leave every winner count at zero.
    ''' </summary>
    Public Sub ResetWestHandWithJokers()

        ' LoopInc holds the zero-based rank index of the current card, which is the card value
        ' minus one. Index 0 is the ace and index 12 is the two, matching the ace-first order of
        ' the flag chains below.
        Dim LoopInc As Integer
        ' LoopIncVal bounds the position loop: positions 0 up to LoopIncVal minus 1 are read from
        ' both sorted arrays.
        Dim LoopIncVal As Integer
        ' CardSuitTemp holds the suit letter at the current position. Only "S", "H", "C" and "D"
        ' reach a suit case, a blank means an empty slot, and any other letter sets no suit state.
        Dim CardSuitTemp As String

        'Variables needed to help determine if a dummy has a voidness
        Dim SuitCount As Integer

        ' PositionCounter indexes SortedWestHandSuit and SortedWestHandValue together, so the two
        ' arrays must describe the same card at the same position.
        Dim PositionCounter As Integer

        ' The four winner counters are zeroed on every call, before the no-trump test. With
        ' PlayTrumpSuit "N" the counting section is skipped, so the counters come back as zero
        ' rather than as stale values.
        DataVariables.DeclarerCountSpadeWinners = 0
        DataVariables.DeclarerCountHeartWinners = 0
        DataVariables.DeclarerCountClubWinners = 0
        DataVariables.DeclarerCountDiamondWinners = 0

        ' A bound of 12 makes the loop read positions 0 through 11. Any change here must stay
        ' within the length of both sorted arrays.
        LoopIncVal = 12

        'Change - 12/11/2007
        'Reset all cards to blank
        DataVariables.WestSpadesAce = ""
        DataVariables.WestSpadesKing = ""
        DataVariables.WestSpadesQueen = ""
        DataVariables.WestSpadesJack = ""
        DataVariables.WestSpadesFour = ""
        DataVariables.WestSpadesThree = ""
        DataVariables.WestSpadesTwo = ""

        DataVariables.WestHeartsAce = ""
        DataVariables.WestHeartsKing = ""
        DataVariables.WestHeartsQueen = ""
        DataVariables.WestHeartsJack = ""
        DataVariables.WestHeartsFour = ""
        DataVariables.WestHeartsThree = ""
        DataVariables.WestHeartsTwo = ""

        DataVariables.WestClubsAce = ""
        DataVariables.WestClubsKing = ""
        DataVariables.WestClubsQueen = ""
        DataVariables.WestClubsJack = ""
        DataVariables.WestClubsFour = ""
        DataVariables.WestClubsThree = ""
        DataVariables.WestClubsTwo = ""

        DataVariables.WestDiamondsAce = ""
        DataVariables.WestDiamondsKing = ""
        DataVariables.WestDiamondsQueen = ""
        DataVariables.WestDiamondsJack = ""
        DataVariables.WestDiamondsFour = ""
        DataVariables.WestDiamondsThree = ""
        DataVariables.WestDiamondsTwo = ""

        ' The ten-to-five flags are cleared in their own group, but every rank flag of every suit
        ' is blanked before the loop. That matters because the loop only ever sets a flag to Y and
        ' never blanks one, so a card from the previous hand would otherwise still count as held.
        DataVariables.WestSpadesTen = ""
        DataVariables.WestSpadesNine = ""
        DataVariables.WestSpadesEight = ""
        DataVariables.WestSpadesSeven = ""
        DataVariables.WestSpadesSix = ""
        DataVariables.WestSpadesFive = ""

        DataVariables.WestHeartsTen = ""
        DataVariables.WestHeartsNine = ""
        DataVariables.WestHeartsEight = ""
        DataVariables.WestHeartsSeven = ""
        DataVariables.WestHeartsSix = ""
        DataVariables.WestHeartsFive = ""

        DataVariables.WestClubsTen = ""
        DataVariables.WestClubsNine = ""
        DataVariables.WestClubsEight = ""
        DataVariables.WestClubsSeven = ""
        DataVariables.WestClubsSix = ""
        DataVariables.WestClubsFive = ""

        DataVariables.WestDiamondsTen = ""
        DataVariables.WestDiamondsNine = ""
        DataVariables.WestDiamondsEight = ""
        DataVariables.WestDiamondsSeven = ""
        DataVariables.WestDiamondsSix = ""
        DataVariables.WestDiamondsFive = ""

        ' The totals start at zero because the loop only increments them. Jokers add to the trump
        ' suit's total as well, so a suit total can be larger than the number of Y flags in that
        ' suit.
        DataVariables.WestTotalSpadeCount = 0
        DataVariables.WestTotalHeartCount = 0
        DataVariables.WestTotalClubCount = 0
        DataVariables.WestTotalDiamondCount = 0

        'Change - 12/11/2007
        PositionCounter = 0
        ' LoopInc is reassigned from the card value before any real card uses it. This starting
        ' value is never read by a blank or joker position.
        LoopInc = 0

        'Change - 12/11/2007
        'Loop through all the hand which has been sorted from Spades, Hearts, Clubs, Diamonds 
        'with cards going from Ace to Jack
        Do
            ' Suit and value come from the same position. A blank suit marks an empty slot, but
            ' the loop does not stop there. It keeps visiting every later position up to the
            ' bound, so empty slots may sit anywhere in the arrays.
            CardSuitTemp = DataVariables.SortedWestHandSuit(PositionCounter)

            'If blank then no more cards in hand
            If CardSuitTemp = "" Then
                'Do nothing
                'Otherwise if card value is 0 then count the card in the trump suit
            ElseIf DataVariables.SortedWestHandValue(PositionCounter) = 0 Then
                ' A value of 0 is handled as a joker. It raises only the trump suit's total and
                ' sets no rank flag, no CardCount entry and no rank array entry. With
                ' PlayTrumpSuit "N", or any letter other than the four suits, none of these four
                ' tests match and the joker is counted nowhere.
                If DataVariables.PlayTrumpSuit = "S" Then
                    DataVariables.WestTotalSpadeCount = DataVariables.WestTotalSpadeCount + 1
                End If

                If DataVariables.PlayTrumpSuit = "H" Then
                    DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount + 1
                End If

                If DataVariables.PlayTrumpSuit = "C" Then
                    DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount + 1
                End If

                If DataVariables.PlayTrumpSuit = "D" Then
                    DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount + 1
                End If

            Else
                ' Card values 1 to 13 map to indexes 0 to 12. For example, value 1 gives 0 (ace),
                ' value 5 gives 4 (ten) and value 13 gives 12 (two).
                LoopInc = DataVariables.SortedWestHandValue(PositionCounter) - 1

                'Change - 12/11/2007
                'If result is negative then there was an error somewhere - therefore skip the card
                If LoopInc = -1 Then
                    ' The jump lands just before PositionCounter is advanced, so a skipped
                    ' position is still stepped past and the loop carries on with the next card.
                    GoTo LabelNextCard
                End If
                ' CardCount is indexed by rank alone, shared across all four suits, and is not
                ' cleared in this routine. The increment therefore adds to whatever the array held
                ' before the call.
                DataVariables.CardCount(LoopInc) = DataVariables.CardCount(LoopInc) + 1

                ' Each suit case does three things in turn. It marks the rank in that suit's rank
                ' array, raises the suit total, and sets the Y flag whose rank matches the index,
                ' walking from ace at 0 down to two at 12.
                Select Case CardSuitTemp

                    'Set all cards by position (0 = Ace)
                    'If exist set to Y
                    Case "S"
                        'Total number of cards in suit
                        DataVariables.WestSpadeCount(LoopInc) = 1
                        ' The rank array entry written just above holds 1 for a held rank. It is
                        ' not cleared in this routine, so entries set by an earlier call remain 1
                        ' here.
                        DataVariables.WestTotalSpadeCount = DataVariables.WestTotalSpadeCount + 1

                        ' For example, a spade of value 4 gives index 3, which sets WestSpadesJack
                        ' to Y. A spade of value 13 gives index 12 and sets WestSpadesTwo.
                        If LoopInc = 0 Then
                            DataVariables.WestSpadesAce = "Y"
                        ElseIf LoopInc = 1 Then
                            DataVariables.WestSpadesKing = "Y"
                        ElseIf LoopInc = 2 Then
                            DataVariables.WestSpadesQueen = "Y"
                        ElseIf LoopInc = 3 Then
                            DataVariables.WestSpadesJack = "Y"
                        ElseIf LoopInc = 4 Then
                            DataVariables.WestSpadesTen = "Y"
                        ElseIf LoopInc = 5 Then
                            DataVariables.WestSpadesNine = "Y"
                        ElseIf LoopInc = 6 Then
                            DataVariables.WestSpadesEight = "Y"
                        ElseIf LoopInc = 7 Then
                            DataVariables.WestSpadesSeven = "Y"
                        ElseIf LoopInc = 8 Then
                            DataVariables.WestSpadesSix = "Y"
                        ElseIf LoopInc = 9 Then
                            DataVariables.WestSpadesFive = "Y"
                        ElseIf LoopInc = 10 Then
                            DataVariables.WestSpadesFour = "Y"
                        ElseIf LoopInc = 11 Then
                            DataVariables.WestSpadesThree = "Y"
                        ElseIf LoopInc = 12 Then
                            DataVariables.WestSpadesTwo = "Y"
                        Else
                            'Do Nothing
                        End If

                    ' Hearts follow the spade pattern exactly: rank array, total, then the flag
                    ' picked by index. The flags set here feed the heart winner chain below.
                    Case "H"
                        DataVariables.WestHeartCount(LoopInc) = 1
                        DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount + 1

                        If LoopInc = 0 Then
                            DataVariables.WestHeartsAce = "Y"
                        ElseIf LoopInc = 1 Then
                            DataVariables.WestHeartsKing = "Y"
                        ElseIf LoopInc = 2 Then
                            DataVariables.WestHeartsQueen = "Y"
                        ElseIf LoopInc = 3 Then
                            DataVariables.WestHeartsJack = "Y"
                        ElseIf LoopInc = 4 Then
                            DataVariables.WestHeartsTen = "Y"
                        ElseIf LoopInc = 5 Then
                            DataVariables.WestHeartsNine = "Y"
                        ElseIf LoopInc = 6 Then
                            DataVariables.WestHeartsEight = "Y"
                        ElseIf LoopInc = 7 Then
                            DataVariables.WestHeartsSeven = "Y"
                        ElseIf LoopInc = 8 Then
                            DataVariables.WestHeartsSix = "Y"
                        ElseIf LoopInc = 9 Then
                            DataVariables.WestHeartsFive = "Y"
                        ElseIf LoopInc = 10 Then
                            DataVariables.WestHeartsFour = "Y"
                        ElseIf LoopInc = 11 Then
                            DataVariables.WestHeartsThree = "Y"
                        ElseIf LoopInc = 12 Then
                            DataVariables.WestHeartsTwo = "Y"
                        Else
                            'Do Nothing
                        End If

                    ' Clubs follow the same pattern; the club flags set here are what the club
                    ' winner chain reads.
                    Case "C"
                        DataVariables.WestClubCount(LoopInc) = 1
                        DataVariables.WestTotalClubCount = DataVariables.WestTotalClubCount + 1

                        If LoopInc = 0 Then
                            DataVariables.WestClubsAce = "Y"
                        ElseIf LoopInc = 1 Then
                            DataVariables.WestClubsKing = "Y"
                        ElseIf LoopInc = 2 Then
                            DataVariables.WestClubsQueen = "Y"
                        ElseIf LoopInc = 3 Then
                            DataVariables.WestClubsJack = "Y"
                        ElseIf LoopInc = 4 Then
                            DataVariables.WestClubsTen = "Y"
                        ElseIf LoopInc = 5 Then
                            DataVariables.WestClubsNine = "Y"
                        ElseIf LoopInc = 6 Then
                            DataVariables.WestClubsEight = "Y"
                        ElseIf LoopInc = 7 Then
                            DataVariables.WestClubsSeven = "Y"
                        ElseIf LoopInc = 8 Then
                            DataVariables.WestClubsSix = "Y"
                        ElseIf LoopInc = 9 Then
                            DataVariables.WestClubsFive = "Y"
                        ElseIf LoopInc = 10 Then
                            DataVariables.WestClubsFour = "Y"
                        ElseIf LoopInc = 11 Then
                            DataVariables.WestClubsThree = "Y"
                        ElseIf LoopInc = 12 Then
                            DataVariables.WestClubsTwo = "Y"
                        Else
                            'Do Nothing
                        End If

                    ' Diamonds raise the total before marking the rank array. The order has no
                    ' effect because neither line reads the other.
                    Case "D"
                        DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount + 1
                        DataVariables.WestDiamondCount(LoopInc) = 1

                        If LoopInc = 0 Then
                            DataVariables.WestDiamondsAce = "Y"
                        ElseIf LoopInc = 1 Then
                            DataVariables.WestDiamondsKing = "Y"
                        ElseIf LoopInc = 2 Then
                            DataVariables.WestDiamondsQueen = "Y"
                        ElseIf LoopInc = 3 Then
                            DataVariables.WestDiamondsJack = "Y"
                        ElseIf LoopInc = 4 Then
                            DataVariables.WestDiamondsTen = "Y"
                        ElseIf LoopInc = 5 Then
                            DataVariables.WestDiamondsNine = "Y"
                        ElseIf LoopInc = 6 Then
                            DataVariables.WestDiamondsEight = "Y"
                        ElseIf LoopInc = 7 Then
                            DataVariables.WestDiamondsSeven = "Y"
                        ElseIf LoopInc = 8 Then
                            DataVariables.WestDiamondsSix = "Y"
                        ElseIf LoopInc = 9 Then
                            DataVariables.WestDiamondsFive = "Y"
                        ElseIf LoopInc = 10 Then
                            DataVariables.WestDiamondsFour = "Y"
                        ElseIf LoopInc = 11 Then
                            DataVariables.WestDiamondsThree = "Y"
                        ElseIf LoopInc = 12 Then
                            DataVariables.WestDiamondsTwo = "Y"
                        Else
                            'Do Nothing
                        End If

                    ' A suit letter other than S, H, C or D has already raised CardCount above,
                    ' but it sets no total, rank array or flag.
                    Case Else
                        'Do nothing
                End Select

            End If

' Every path reaches this label, including blank slots, jokers and the skip, so PositionCounter
' advances exactly once per position. Because the test sits at the bottom of the loop, position 0
' is always read.
LabelNextCard:
            'Change - 12/11/2007
            PositionCounter = PositionCounter + 1
        Loop While PositionCounter < LoopIncVal

        'At this point, we have interpreted a normal hand if we have 
        'not jokers with each card designated by a position either Y for yes 
        'or Blank which means no

        'Determine to see if the ace is held on each suit

        'Change - 1/1/2008
        'IF ACE OF SUIT AND NOT TRUMP - DETERMINE HIGH CARDS
        If DataVariables.PlayTrumpSuit = "N" Then
            'Do nothing
        Else
            ' Inside this branch a trump suit is in play, and the trump suit itself is never
            ' scored for winners. A side suit scores only when its ace is held. The ace counts as
            ' one winner, and further ranks add one each while they run unbroken from the ace.
            If DataVariables.PlayTrumpSuit = "S" Then
                'Do nothing
            ElseIf DataVariables.WestSpadesAce = "Y" Then
                ' The ace alone is one winner. What follows depends on whether WestHandDirection
                ' is "U" or "D"; any other value leaves the spade count at this single winner.
                DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                ' Direction "U" walks down from the king to the six, adding one per held rank and
                ' jumping to LabelSpadeHold at the first gap. For example, A K Q 5 gives 3 winners
                ' because the jack is missing. The most this chain can reach is 9, for ace through
                ' six.
                If DataVariables.WestHandDirection = "U" Then
                    If DataVariables.WestSpadesKing = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        ' Leaving at the first gap is what keeps the count to an unbroken run.
                        ' Without the jump, A K 10 would wrongly score the ten as well.
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesQueen = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesJack = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesTen = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesNine = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesEight = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesSeven = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesSix = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                End If
                ' Direction "D" walks up from the two to the nine after the ace, again stopping at
                ' the first gap. For example, A 2 3 5 gives 3 winners because the four is missing.
                ' The ten and higher are never reached in this direction.
                If DataVariables.WestHandDirection = "D" Then
                    If DataVariables.WestSpadesTwo = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesThree = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesFour = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesFive = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesSix = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesSeven = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesEight = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                    If DataVariables.WestSpadesNine = "Y" Then
                        DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    Else
                        GoTo LabelSpadeHold
                    End If
                End If
            Else
                'Do nothing
            End If
' Each suit's label is where that suit's early exits land. The next suit's scoring therefore
' always runs, whether the previous chain stopped at a gap, ran to its end or never started.
LabelSpadeHold:

            'Change - 1/1/2008
            'Only if hearts is not the trump suit
            If DataVariables.PlayTrumpSuit = "H" Then
                'Do nothing
            ElseIf DataVariables.WestHeartsAce = "Y" Then
                ' Hearts are scored by the same rule as spades: one for the ace, then the unbroken
                ' run in the chosen direction. Hearts are skipped entirely when they are trump.
                DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                ' For direction "U", A K J of hearts gives 2 winners, because the chain stops at
                ' the missing queen.
                If DataVariables.WestHandDirection = "U" Then
                    If DataVariables.WestHeartsKing = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsQueen = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsJack = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsTen = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsNine = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsEight = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsSeven = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsSix = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                End If
                ' For direction "D", A 2 3 4 of hearts gives 4 winners. The chain would only go on
                ' to the five if West held it.
                If DataVariables.WestHandDirection = "D" Then
                    If DataVariables.WestHeartsTwo = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsThree = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsFour = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsFive = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsSix = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsSeven = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsEight = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                    If DataVariables.WestHeartsNine = "Y" Then
                        DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    Else
                        GoTo LabelHeartHold
                    End If
                End If
            Else
                'Do nothing
            End If
' Club scoring mirrors the spade and heart chains and is skipped when clubs are trump.
LabelHeartHold:

            'Change - 1/1/2008
            'Only if Club is not the trump suit
            If DataVariables.PlayTrumpSuit = "C" Then
                'Do nothing
            ElseIf DataVariables.WestClubsAce = "Y" Then
                ' Holding the club ace is the only way the club winner count rises above zero.
                DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                ' The "U" chain for clubs checks king through six in order. A gap at any point
                ' ends the count at the winners found so far.
                If DataVariables.WestHandDirection = "U" Then
                    If DataVariables.WestClubsKing = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsQueen = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsJack = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsTen = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsNine = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsEight = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsSeven = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsSix = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                End If
                ' The "D" chain for clubs checks two through nine in order, also ending at the
                ' first gap.
                If DataVariables.WestHandDirection = "D" Then
                    If DataVariables.WestClubsTwo = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsThree = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsFour = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsFive = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsSix = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsSeven = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsEight = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                    If DataVariables.WestClubsNine = "Y" Then
                        DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    Else
                        GoTo LabelClubHold
                    End If
                End If
            Else
                'Do nothing
            End If
' Diamond scoring mirrors the other three suits and is skipped when diamonds are trump.
LabelClubHold:

            'Change - 1/1/2008
            'Only if Diamond is not the trump suit
            If DataVariables.PlayTrumpSuit = "D" Then
                'Do Nothing
            ElseIf DataVariables.WestDiamondsAce = "Y" Then
                ' Holding the diamond ace is the only way the diamond winner count rises above
                ' zero.
                DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                ' For direction "U", A K Q J 10 of diamonds gives 5 winners, and the chain then
                ' stops at the missing nine.
                If DataVariables.WestHandDirection = "U" Then
                    If DataVariables.WestDiamondsKing = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsQueen = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsJack = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsTen = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsNine = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsEight = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsSeven = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsSix = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                End If
                ' For direction "D", A 2 of diamonds gives 2 winners, and the chain then stops at
                ' the missing three.
                If DataVariables.WestHandDirection = "D" Then
                    If DataVariables.WestDiamondsTwo = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsThree = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsFour = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsFive = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsSix = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsSeven = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsEight = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                    If DataVariables.WestDiamondsNine = "Y" Then
                        DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    Else
                        GoTo LabelDiamondHold
                    End If
                End If
            Else
                'Do nothing
            End If
' All four winner counts are final from here on. The steps below read them together with the suit
' totals.
LabelDiamondHold:


            ' DeclarerWinnerCountDiff is rebuilt only on this trump path. Under "N" it keeps
            ' whatever value it had before the call.
            DataVariables.DeclarerWinnerCountDiff = 0

            ' SuitCount totals West's cards across the side suits that hold any, and is summed
            ' alongside the difference.
            SuitCount = 0

            'Change - 1/1/2008

            If DataVariables.PlayTrumpSuit = "S" Then
                'Do nothing
            ElseIf DataVariables.WestTotalSpadeCount > 0 Then
                ' The first side suit with cards adds its non-winners, and each later side suit
                ' adds its own. The result is the number of side-suit cards not counted as
                ' winners. For example, with trump S, hearts 4 cards with 2 winners, clubs 3 with
                ' 3 and no diamonds, the sum is 2 + 0 = 2.
                DataVariables.DeclarerWinnerCountDiff = DataVariables.WestTotalSpadeCount - DataVariables.DeclarerCountSpadeWinners
                SuitCount = DataVariables.WestTotalSpadeCount
            Else
                'Do nothing
            End If

            'Change - 1/1/2008
            If DataVariables.PlayTrumpSuit = "H" Then
                'Do nothing
            ElseIf DataVariables.WestTotalHeartCount > 0 Then
                ' Hearts add total minus winners. A side suit with no cards adds nothing, and
                ' since its winner count is also 0 it cannot push the sum negative.
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + DataVariables.WestTotalHeartCount - DataVariables.DeclarerCountHeartWinners
                SuitCount = SuitCount + DataVariables.WestTotalHeartCount
            Else
                'Do nothing
            End If

            'Change - 1/1/2008
            If DataVariables.PlayTrumpSuit = "C" Then
                'Do nothing
            ElseIf DataVariables.WestTotalClubCount > 0 Then
                ' Clubs add their non-winners in the same way. For example, 5 clubs with 1 winner
                ' adds 4.
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + DataVariables.WestTotalClubCount - DataVariables.DeclarerCountClubWinners
                SuitCount = SuitCount + DataVariables.WestTotalClubCount
            Else
                'Do nothing
            End If

            'Change - 1/1/2008
            If DataVariables.PlayTrumpSuit = "D" Then
                'Do nothing
            ElseIf DataVariables.WestTotalDiamondCount > 0 Then
                ' Diamonds add last, which completes the count of side-suit cards that are not
                ' winners.
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + DataVariables.WestTotalDiamondCount - DataVariables.DeclarerCountDiamondWinners
                SuitCount = SuitCount + DataVariables.WestTotalDiamondCount
            Else
                'Do nothing
            End If


            'Reset RunInSequence Variables
            If DataVariables.DeclarerWinnerCountDiff <= 2 Then
                ' A difference of exactly 2 also sets DeclarerHoldOneTrump, while 0 or 1 set only
                ' the run flag. With the example above (difference 2) both flags become Y. Neither
                ' flag is set back to blank here when the difference is higher, so a Y from an
                ' earlier call stays.
                If DataVariables.DeclarerWinnerCountDiff = 2 Then
                    DataVariables.DeclarerHoldOneTrump = "Y"
                Else
                    'Do Nothing
                End If

                ' Every side suit can now be chosen for the run. The slots are filled in two
                ' stages: suits that are entirely winners first, then a ranked fallback only if
                ' none qualified.
                DataVariables.DeclarerRunInSequence = "Y"

                'Change - 12/14/2007
                'If total nbr of cardsper suit = nbr of winners 
                'and if the suit is not trump suit
                'and there is at least one card in that suit
                'then it is usually in a runsequence
                If DataVariables.WestTotalSpadeCount = DataVariables.DeclarerCountSpadeWinners And DataVariables.PlayTrumpSuit <> "S" And DataVariables.WestTotalSpadeCount > 0 Then
                    ' A suit qualifies when West holds at least one card in it, it is not trump,
                    ' and every card is a counted winner. Spades are tested first, so they can
                    ' only take slot 1. The empty-slot tests that follow assume all three slots
                    ' were blank on entry, since nothing in this routine clears them.
                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                Else
                    'Do nothing
                End If

                ' For example, hearts A K Q with no other hearts and direction "U" gives 3 cards
                ' and 3 winners, so hearts qualify. They take slot 2 if spades already hold slot
                ' 1, otherwise slot 1.
                If DataVariables.WestTotalHeartCount = DataVariables.DeclarerCountHeartWinners And DataVariables.PlayTrumpSuit <> "H" And DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                    End If
                Else
                    'Do nothing
                End If

                ' Clubs take the first free slot of the three, so they land in slot 3 only when
                ' spades and hearts both qualified before them.
                If DataVariables.WestTotalClubCount = DataVariables.DeclarerCountClubWinners And DataVariables.PlayTrumpSuit <> "C" And DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                    Else
                        If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                        Else
                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                        End If
                    End If
                Else
                    'Do nothing
                End If

                ' Diamonds also take the first free slot. When PlayTrumpSuit is one of the four
                ' suit letters, at most three side suits exist, so at most three slots fill.
                If DataVariables.WestTotalDiamondCount = DataVariables.DeclarerCountDiamondWinners And DataVariables.PlayTrumpSuit <> "D" And DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                    Else
                        If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                        Else
                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                        End If
                    End If
                Else
                    'Do nothing
                End If

                ' When no suit is made entirely of winners, the fallback ranks the side suits that
                ' hold at least one winner by winner count. Each trump suit has its own branch,
                ' and any other trump value leaves the slots as they are.
                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                    'Nothing in run sequence 1 meaning in sequence at least 1 card in the suit

                    'IF TRUMP SUIT IS SPADES
                    If DataVariables.PlayTrumpSuit = "S" Then
                        ' Under spade trumps, hearts take slot 1 first whenever they hold any
                        ' winner. Clubs and diamonds are then placed relative to hearts and to
                        ' each other.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            ' With no heart winners, clubs lead. Diamond winners are then compared
                            ' with clubs: the larger count goes first and a tie favours clubs. For
                            ' example, clubs 1 and diamonds 2 gives D then C.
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
                            Else
                                'HEART HAS AT LEAST AS MANY WINNERS AS CLUBS
                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners Then
                                    ' Hearts have at least as many winners as clubs, so hearts
                                    ' keep slot 1. Clubs and diamonds fill slots 2 and 3, larger
                                    ' count first with a tie going to clubs; without diamond
                                    ' winners only clubs join, in slot 2. For example, H 3, C 1, D
                                    ' 2 gives H, D, C.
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
                                Else
                                    'CLUB IS HIGHER WINNER THAN HEARTS
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        ' Clubs outrank hearts here and diamonds do not outrank
                                        ' clubs, so clubs lead. With diamond winners the order is
                                        ' C, D, H, and without them it is C then H. For example,
                                        ' hearts 1, clubs 2 and diamonds 0 gives C then H.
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
                                        ' Diamonds have more winners than clubs, and clubs more
                                        ' than hearts, so the order is D, C, H. For example, H 1,
                                        ' C 2, D 3 lands here.
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If
                        Else
                            ' No club winners here. Diamonds are placed, and ranked against
                            ' hearts when hearts hold winners.
                            If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                ' This branch proceeds only while slot 2 is still blank. Diamonds
                                ' take slot 1 on their own unless hearts hold winners. In that
                                ' case the larger count leads and a tie goes to hearts; for
                                ' example, hearts 2 and diamonds 3 gives D then H.
                                If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    If DataVariables.DeclarerCountHeartWinners > 0 Then
                                        If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        'Do Nothing
                                    End If
                                Else
                                    'Do nothing
                                End If
                            Else
                                'Do nothing
                            End If
                        End If
                    Else
                        'TRUMP SUIT IS NOT SPADES
                        If DataVariables.PlayTrumpSuit = "H" Then
                            ' Under heart trumps, spades take slot 1 whenever they hold any
                            ' winner. Clubs and diamonds are then ranked around them, the same way
                            ' clubs and diamonds are ranked around hearts under spade trumps.
                            If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                            Else
                                'Nothing
                            End If
                            If DataVariables.DeclarerCountClubWinners > 0 Then
                                ' With no spade winners slot 1 is still blank, so clubs and
                                ' diamonds are placed on their own.
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        ' With no spade winners, clubs and diamonds are placed
                                        ' together, larger count first and a tie going to clubs.
                                        ' With no diamond winners, clubs are placed alone.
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
                                Else
                                    ' Spades keep slot 1 when they have at least as many winners
                                    ' as clubs. Clubs and diamonds follow, larger count first with
                                    ' a tie to clubs. For example, S 3, C 1, D 2 gives S, D, C;
                                    ' with no diamond winners clubs alone go to slot 2.
                                    If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountClubWinners Then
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
                                    Else
                                        ' Clubs have more winners than spades here, so spades move
                                        ' to the last filled slot.
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            ' With diamond winners the order is C, D, S, and
                                            ' without them it is C then S. For example, S 1, C 3,
                                            ' D 0 gives C then S.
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
                                            ' Diamonds have more winners than clubs, which have
                                            ' more than spades, so the order is D, C, S.
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        End If
                                    End If
                                End If
                            Else
                                ' No club winners here. Diamonds are placed, and ranked against
                                ' spades when spades hold winners.
                                If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                    ' Slot 2 must still be blank for any placement here. With
                                    ' spade winners, a tie keeps spades in front: spades 2 and
                                    ' diamonds 2 gives S then D, while spades 1 and diamonds 3
                                    ' gives D then S.
                                    If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                            If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            Else
                                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            End If
                                        Else
                                            'Do nothing
                                        End If
                                    Else
                                        'Do nothing
                                    End If
                                Else
                                    'Do Nothing
                                End If
                            End If
                        Else
                            'TRUMP SUIT IS NOT SPADES OR HEARTS
                            If DataVariables.PlayTrumpSuit = "C" Then
                                ' Under club trumps, hearts take slot 1 whenever they hold any
                                ' winner. Spades then play the part clubs play under spade trumps,
                                ' and diamonds are ranked against spades.
                                If DataVariables.DeclarerCountHeartWinners > 0 Then
                                    DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                Else
                                    'Do nothing
                                End If
                                If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                    ' With no heart winners, spades lead. Diamond winners are
                                    ' compared with spades, larger count first with a tie going to
                                    ' spades. For example, spades 2 and diamonds 4 gives D then S.
                                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                            If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                                DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            Else
                                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            End If
                                        End If
                                    Else
                                        ' Hearts have at least as many winners as spades, so
                                        ' hearts keep slot 1. Spades and diamonds fill slots 2 and
                                        ' 3, larger count first with a tie to spades; without
                                        ' diamond winners only spades join, in slot 2.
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
                                        Else
                                            ' Spades outrank hearts. If diamonds do not outrank
                                            ' spades, the order is S, D, H with diamond winners,
                                            ' or S then H without them. For example, H 1, S 2, D 0
                                            ' gives S then H.
                                            If DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners Then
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
                                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                                End If
                                            Else
                                                ' Diamonds have more winners than spades, which have
                                                ' more than hearts, so the order is D, S, H.
                                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                                DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        End If
                                    End If
                                Else
                                    ' No spade winners here. Diamonds are placed, and ranked against
                                    ' hearts when hearts hold winners.
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        ' Slot 2 must still be blank. With heart winners the tie
                                        ' goes to hearts: hearts 2 and diamonds 2 gives H then D,
                                        ' while hearts 1 and diamonds 2 gives D then H.
                                        If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            If DataVariables.DeclarerCountHeartWinners > 0 Then
                                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                                    DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                                Else
                                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                                End If
                                            Else
                                                'Do Nothing
                                            End If
                                        Else
                                            'Do Nothing
                                        End If
                                    Else
                                        'Do nothing
                                    End If
                                End If
                            Else
                                'TRUMP SUIT IS NOT SPADE, HEART, CLUB
                                If DataVariables.PlayTrumpSuit = "D" Then
                                    ' Under diamond trumps the side suits are hearts, clubs and
                                    ' spades. Hearts take slot 1 whenever they hold any winner,
                                    ' clubs take the second role, and spades are ranked against
                                    ' clubs.
                                    If DataVariables.DeclarerCountHeartWinners > 0 Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                    Else
                                        'Do nothing
                                    End If
                                    If DataVariables.DeclarerCountClubWinners > 0 Then
                                        If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                            ' With no heart winners, clubs lead. Spade winners are
                                            ' compared with clubs, larger count first with a tie
                                            ' to clubs. For example, clubs 1 and spades 3 gives S
                                            ' then C.
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                                If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                                Else
                                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                                End If
                                            Else
                                                'Do nothing
                                            End If
                                        Else
                                            ' Hearts have at least as many winners as clubs, so
                                            ' hearts keep slot 1. Clubs and spades fill slots 2
                                            ' and 3, larger count first with a tie to clubs;
                                            ' without spade winners only clubs join, in slot 2.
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
                                            Else
                                                ' Clubs have more winners than hearts here, so hearts
                                                ' move to the last filled slot.
                                                If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                                    ' If spades do not outrank clubs, the order is C, S,
                                                    ' H with spade winners, or C then H without them.
                                                    ' For example, H 1, C 3, S 2 gives C, S, H.
                                                    If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                                        Else
                                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                                        End If
                                                    Else
                                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                                    End If
                                                Else
                                                    ' Spades have more winners than clubs, which have
                                                    ' more than hearts, so the order is S, C, H.
                                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                                End If
                                            End If
                                        End If
                                    Else
                                        ' No club winners here. Spades are placed, and ranked against
                                        ' hearts when hearts hold winners.
                                        If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                            ' Slot 2 must still be blank. With heart winners the
                                            ' larger count leads and a tie goes to hearts. For
                                            ' example, hearts 1 and spades 3 gives S then H, while
                                            ' hearts 2 and spades 2 gives H then S.
                                            If DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                If DataVariables.DeclarerCountHeartWinners > 0 Then
                                                    If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                                    Else
                                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    'Do nothing
                End If
            Else
                'Do nothing
            End If
        End If

    End Sub

End Module
