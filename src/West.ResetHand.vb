' Rebuilds West's card holdings from the sorted hand arrays and then, for a suit contract, works
' out how many of West's side-suit cards are sure winners and which side suits to run.
' ResetWestHand does all of it in one pass. It clears West's rank flags and suit totals, then
' turns the first twelve entries of SortedWestHandSuit and SortedWestHandValue into "Y" flags and
' counts. It walks those flags in the order set by WestHandDirection to fill the
' DeclarerCount*Winners counters, and sums each side suit's non-winners into
' DeclarerWinnerCountDiff. When that sum is two or less, it sets the run-in-sequence flags and up
' to three suit slots. Every input and result lives in DataVariables, so the sorted arrays,
' PlayTrumpSuit and WestHandDirection must be set before the call.
Partial Module West
    ''' <summary>
    ''' The three phases must run in this order. Each later phase reads only what the earlier one
    ''' wrote: the rank flags feed the winner counts, and the winner counts feed the difference and
    ''' the suit slots. The suit-slot logic tests DeclarerRunInSequenceSuit1, Suit2 and Suit3
    ''' against the empty string, so those slots must be empty on entry. The method never clears
    ''' them, nor DeclarerRunInSequence or DeclarerHoldOneTrump.
    ''' </summary>
    Public Sub ResetWestHand()

        ' The winner counters are only ever incremented further down, so they must start at zero
        ' here. The counter for the trump suit is never incremented, so it stays 0. In a no-trump
        ' contract all four stay 0, because the counting block is skipped.
        DataVariables.DeclarerCountSpadeWinners = 0
        DataVariables.DeclarerCountHeartWinners = 0
        DataVariables.DeclarerCountClubWinners = 0
        DataVariables.DeclarerCountDiamondWinners = 0

        '*Initialize Information- Sort Hand by Suit
        Dim ArrayIndexBoundary As Integer
        ' Holds the suit letter at the current sorted position. Only "S", "H", "C" and "D" reach a
        ' suit branch; any other letter still bumps CardCount but sets no flag or total.
        Dim TempSuit As String
        ' Sets how many sorted positions are read. The loop exits once the position reaches this
        ' value, so with 12 it reads positions 0 through 11.
        Dim CardLimit As Integer
        ' Rank index, which is the stored card value minus one: 0 is the Ace, 1 the King, and so
        ' on down to 12 for the Two.
        Dim ArrayIndex As Integer

        ' With CardLimit at 12, the loop body runs exactly twelve times, for positions 0 to 11.
        CardLimit = 12
        ' Every rank flag is reset to "" because the loop below only ever writes "Y". A flag left
        ' over from an earlier hand would read as a held card and could lengthen a winner run.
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

        ' The Ten-to-Five flags are cleared here as well. The downward walk reads as far as the
        ' Six and the upward walk as far as the Nine, so each of these flags can affect a winner
        ' count.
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

        ' The suit totals are incremented once per card read in the loop. They are later compared
        ' with the winner counts to find the non-winners in each suit.
        DataVariables.WestTotalSpadeCount = 0
        DataVariables.WestTotalHeartCount = 0
        DataVariables.WestTotalClubCount = 0
        DataVariables.WestTotalDiamondCount = 0

        ' ArrayIndexBoundary is the current position in the sorted arrays, not a limit. It starts
        ' at the first entry.
        ArrayIndexBoundary = 0
        ArrayIndex = 0

        ' The exit test sits at the bottom of the loop, so position 0 is always read, even before
        ' the limit is checked.
        Do
            ' Suit and value are read from parallel arrays at the same position, so both arrays
            ' must describe the same card at each index.
            TempSuit = DataVariables.SortedWestHandSuit(ArrayIndexBoundary)
            ' A stored value of 1 gives index 0 (Ace) and a value of 13 gives index 12 (Two). A
            ' stored value of 0 gives -1, which marks an empty slot.
            ArrayIndex = DataVariables.SortedWestHandValue(ArrayIndexBoundary) - 1
            ' An empty slot (value 0) is skipped entirely: no count, total or flag changes. The
            ' position still advances below.
            If ArrayIndex = -1 Then
            Else
                ' CardCount is incremented rather than assigned, and it is shared across suits.
                ' Holding the Ace of spades and the Ace of hearts therefore adds 2 at index 0.
                ' This method does not reset it.
                DataVariables.CardCount(ArrayIndex) += 1
                ' Each suit branch does the same three things: it marks the rank in that suit's
                ' array, adds one to the suit total, and sets the matching rank flag.
                If TempSuit = "S" Then
                    ' The per-suit array is set to 1 as a presence marker, not added to, so a
                    ' duplicate entry still reads as 1. This method never sets entries back to 0.
                    DataVariables.WestSpadeCount(ArrayIndex) = 1
                    ' The total grows for every spade read, even for an index above 12 that
                    ' matches no rank flag. That keeps the total at least as large as the number
                    ' of spade flags set.
                    DataVariables.WestTotalSpadeCount += 1
                    ' Index 0 maps to the Ace. For example, a stored value of 4 gives index 3 and
                    ' sets WestSpadesJack.
                    If ArrayIndex = 0 Then
                        DataVariables.WestSpadesAce = "Y"
                    ElseIf ArrayIndex = 1 Then
                        DataVariables.WestSpadesKing = "Y"
                    ElseIf ArrayIndex = 2 Then
                        DataVariables.WestSpadesQueen = "Y"
                    ElseIf ArrayIndex = 3 Then
                        DataVariables.WestSpadesJack = "Y"
                    ElseIf ArrayIndex = 4 Then
                        ' Index 4 is the Ten. The flags are cleared above in a different grouping,
                        ' but here each index steps down exactly one rank, ending at 12 for the
                        ' Two.
                        DataVariables.WestSpadesTen = "Y"
                    ElseIf ArrayIndex = 5 Then
                        DataVariables.WestSpadesNine = "Y"
                    ElseIf ArrayIndex = 6 Then
                        DataVariables.WestSpadesEight = "Y"
                    ElseIf ArrayIndex = 7 Then
                        DataVariables.WestSpadesSeven = "Y"
                    ElseIf ArrayIndex = 8 Then
                        DataVariables.WestSpadesSix = "Y"
                    ElseIf ArrayIndex = 9 Then
                        DataVariables.WestSpadesFive = "Y"
                    ElseIf ArrayIndex = 10 Then
                        ' Indexes 10, 11 and 12 are the Four, Three and Two. Any index outside 0
                        ' to 12 matches no branch and sets no flag.
                        DataVariables.WestSpadesFour = "Y"
                    ElseIf ArrayIndex = 11 Then
                        DataVariables.WestSpadesThree = "Y"
                    ElseIf ArrayIndex = 12 Then
                        DataVariables.WestSpadesTwo = "Y"
                    Else
                    End If
                ElseIf TempSuit = "H" Then
                    ' Hearts use the same index-to-rank mapping as spades, writing to the heart
                    ' array, the heart total and the heart flags.
                    DataVariables.WestHeartCount(ArrayIndex) = 1
                    ' The heart total counts every heart read, in the same way as the spade total.
                    DataVariables.WestTotalHeartCount += 1
                    If ArrayIndex = 0 Then
                        DataVariables.WestHeartsAce = "Y"
                    ElseIf ArrayIndex = 1 Then
                        DataVariables.WestHeartsKing = "Y"
                    ElseIf ArrayIndex = 2 Then
                        DataVariables.WestHeartsQueen = "Y"
                    ElseIf ArrayIndex = 3 Then
                        DataVariables.WestHeartsJack = "Y"
                    ElseIf ArrayIndex = 4 Then
                        DataVariables.WestHeartsTen = "Y"
                    ElseIf ArrayIndex = 5 Then
                        DataVariables.WestHeartsNine = "Y"
                    ElseIf ArrayIndex = 6 Then
                        DataVariables.WestHeartsEight = "Y"
                    ElseIf ArrayIndex = 7 Then
                        DataVariables.WestHeartsSeven = "Y"
                    ElseIf ArrayIndex = 8 Then
                        DataVariables.WestHeartsSix = "Y"
                    ElseIf ArrayIndex = 9 Then
                        DataVariables.WestHeartsFive = "Y"
                    ElseIf ArrayIndex = 10 Then
                        DataVariables.WestHeartsFour = "Y"
                    ElseIf ArrayIndex = 11 Then
                        DataVariables.WestHeartsThree = "Y"
                    ElseIf ArrayIndex = 12 Then
                        DataVariables.WestHeartsTwo = "Y"
                    Else
                    End If
                ElseIf TempSuit = "C" Then
                    ' Clubs follow the same mapping, writing to the club array, the club total and
                    ' the club flags.
                    DataVariables.WestClubCount(ArrayIndex) = 1
                    DataVariables.WestTotalClubCount += 1
                    If ArrayIndex = 0 Then
                        DataVariables.WestClubsAce = "Y"
                    ElseIf ArrayIndex = 1 Then
                        DataVariables.WestClubsKing = "Y"
                    ElseIf ArrayIndex = 2 Then
                        DataVariables.WestClubsQueen = "Y"
                    ElseIf ArrayIndex = 3 Then
                        DataVariables.WestClubsJack = "Y"
                    ElseIf ArrayIndex = 4 Then
                        DataVariables.WestClubsTen = "Y"
                    ElseIf ArrayIndex = 5 Then
                        DataVariables.WestClubsNine = "Y"
                    ElseIf ArrayIndex = 6 Then
                        DataVariables.WestClubsEight = "Y"
                    ElseIf ArrayIndex = 7 Then
                        DataVariables.WestClubsSeven = "Y"
                    ElseIf ArrayIndex = 8 Then
                        DataVariables.WestClubsSix = "Y"
                    ElseIf ArrayIndex = 9 Then
                        DataVariables.WestClubsFive = "Y"
                    ElseIf ArrayIndex = 10 Then
                        DataVariables.WestClubsFour = "Y"
                    ElseIf ArrayIndex = 11 Then
                        DataVariables.WestClubsThree = "Y"
                    ElseIf ArrayIndex = 12 Then
                        DataVariables.WestClubsTwo = "Y"
                    Else
                    End If
                ElseIf TempSuit = "D" Then
                    ' Diamonds bump the total before marking the array, while the other suits do
                    ' it the other way round. Neither step reads the other, so the order has no
                    ' effect.
                    DataVariables.WestTotalDiamondCount += 1
                    DataVariables.WestDiamondCount(ArrayIndex) = 1
                    If ArrayIndex = 0 Then
                        DataVariables.WestDiamondsAce = "Y"
                    ElseIf ArrayIndex = 1 Then
                        DataVariables.WestDiamondsKing = "Y"
                    ElseIf ArrayIndex = 2 Then
                        DataVariables.WestDiamondsQueen = "Y"
                    ElseIf ArrayIndex = 3 Then
                        DataVariables.WestDiamondsJack = "Y"
                    ElseIf ArrayIndex = 4 Then
                        DataVariables.WestDiamondsTen = "Y"
                    ElseIf ArrayIndex = 5 Then
                        DataVariables.WestDiamondsNine = "Y"
                    ElseIf ArrayIndex = 6 Then
                        DataVariables.WestDiamondsEight = "Y"
                    ElseIf ArrayIndex = 7 Then
                        DataVariables.WestDiamondsSeven = "Y"
                    ElseIf ArrayIndex = 8 Then
                        DataVariables.WestDiamondsSix = "Y"
                    ElseIf ArrayIndex = 9 Then
                        DataVariables.WestDiamondsFive = "Y"
                    ElseIf ArrayIndex = 10 Then
                        DataVariables.WestDiamondsFour = "Y"
                    ElseIf ArrayIndex = 11 Then
                        DataVariables.WestDiamondsThree = "Y"
                    ElseIf ArrayIndex = 12 Then
                        DataVariables.WestDiamondsTwo = "Y"
                    Else
                    End If
                Else
                End If
            End If
            ' The position advances after every entry, whether it was an empty slot or a card.
            ArrayIndexBoundary += 1
            ' The loop exits once the position reaches CardLimit. For example, after position 11
            ' is processed it becomes 12, and 12 is not below 12.
            If ArrayIndexBoundary < CardLimit Then
            Else
                Exit Do
            End If
        Loop

        '*Initialize Information- Count Winners by Suit
        If DataVariables.PlayTrumpSuit = "N" Then

            'NT contract
        Else
            ' This branch is reached only when PlayTrumpSuit is not "N". For "N", everything below
            ' is skipped: the winner counters stay 0, and DeclarerWinnerCountDiff and the run
            ' flags are not touched. Each suit block then does nothing when its suit is trumps, so
            ' only side suits get counted.
            If DataVariables.PlayTrumpSuit = "S" Then

                'Trump suit
            Else
                ' A side suit counts winners only when West holds its Ace. Without the Ace the
                ' counter stays 0 in either direction. The Ace alone counts as one winner.
                If DataVariables.WestSpadesAce = "Y" Then
                    DataVariables.DeclarerCountSpadeWinners += 1
                    ' With direction "U", the walk goes down from the King and adds one for each
                    ' card in an unbroken run, stopping at the first missing rank. Holding A K Q 7
                    ' of spades gives 3, because the Jack is missing. The Five and below are never
                    ' reached, so the most is 9 (Ace through Six).
                    If DataVariables.WestHandDirection = "U" Then
                        ' Each deeper If runs only when every higher rank was held. A gap ends the
                        ' count for the whole suit.
                        If DataVariables.WestSpadesKing = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners += 1
                            If DataVariables.WestSpadesQueen = "Y" Then
                                DataVariables.DeclarerCountSpadeWinners += 1
                                If DataVariables.WestSpadesJack = "Y" Then
                                    DataVariables.DeclarerCountSpadeWinners += 1
                                    If DataVariables.WestSpadesTen = "Y" Then
                                        DataVariables.DeclarerCountSpadeWinners += 1
                                        If DataVariables.WestSpadesNine = "Y" Then
                                            DataVariables.DeclarerCountSpadeWinners += 1
                                            If DataVariables.WestSpadesEight = "Y" Then
                                                DataVariables.DeclarerCountSpadeWinners += 1
                                                If DataVariables.WestSpadesSeven = "Y" Then
                                                    DataVariables.DeclarerCountSpadeWinners += 1
                                                    If DataVariables.WestSpadesSix = "Y" Then
                                                        DataVariables.DeclarerCountSpadeWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' With direction "D", the walk goes up from the Two to the Nine, again
                    ' stopping at the first gap. Holding A 2 3 5 gives 3, because the Four is
                    ' missing. The two direction tests are separate Ifs, but the direction holds
                    ' one value, so at most one of them adds. Any other direction value counts
                    ' only the Ace.
                    If DataVariables.WestHandDirection = "D" Then
                        ' The upward walk never reaches the Ten or above, so the most here is also
                        ' 9 (Ace plus Two through Nine).
                        If DataVariables.WestSpadesTwo = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners += 1
                            If DataVariables.WestSpadesThree = "Y" Then
                                DataVariables.DeclarerCountSpadeWinners += 1
                                If DataVariables.WestSpadesFour = "Y" Then
                                    DataVariables.DeclarerCountSpadeWinners += 1
                                    If DataVariables.WestSpadesFive = "Y" Then
                                        DataVariables.DeclarerCountSpadeWinners += 1
                                        If DataVariables.WestSpadesSix = "Y" Then
                                            DataVariables.DeclarerCountSpadeWinners += 1
                                            If DataVariables.WestSpadesSeven = "Y" Then
                                                DataVariables.DeclarerCountSpadeWinners += 1
                                                If DataVariables.WestSpadesEight = "Y" Then
                                                    DataVariables.DeclarerCountSpadeWinners += 1
                                                    If DataVariables.WestSpadesNine = "Y" Then
                                                        DataVariables.DeclarerCountSpadeWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Hearts are counted like spades, and skipped when hearts are trumps.
            If DataVariables.PlayTrumpSuit = "H" Then

                'Trump suit
            Else
                ' Again the heart Ace is needed before any heart winner is counted.
                If DataVariables.WestHeartsAce = "Y" Then
                    DataVariables.DeclarerCountHeartWinners += 1
                    ' The downward walk for hearts goes from King to Six and stops at the first
                    ' missing rank.
                    If DataVariables.WestHandDirection = "U" Then
                        If DataVariables.WestHeartsKing = "Y" Then
                            DataVariables.DeclarerCountHeartWinners += 1
                            If DataVariables.WestHeartsQueen = "Y" Then
                                DataVariables.DeclarerCountHeartWinners += 1
                                If DataVariables.WestHeartsJack = "Y" Then
                                    DataVariables.DeclarerCountHeartWinners += 1
                                    If DataVariables.WestHeartsTen = "Y" Then
                                        DataVariables.DeclarerCountHeartWinners += 1
                                        If DataVariables.WestHeartsNine = "Y" Then
                                            DataVariables.DeclarerCountHeartWinners += 1
                                            If DataVariables.WestHeartsEight = "Y" Then
                                                DataVariables.DeclarerCountHeartWinners += 1
                                                If DataVariables.WestHeartsSeven = "Y" Then
                                                    DataVariables.DeclarerCountHeartWinners += 1
                                                    If DataVariables.WestHeartsSix = "Y" Then
                                                        DataVariables.DeclarerCountHeartWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The upward walk for hearts goes from Two to Nine and stops at the first
                    ' missing rank.
                    If DataVariables.WestHandDirection = "D" Then
                        If DataVariables.WestHeartsTwo = "Y" Then
                            DataVariables.DeclarerCountHeartWinners += 1
                            If DataVariables.WestHeartsThree = "Y" Then
                                DataVariables.DeclarerCountHeartWinners += 1
                                If DataVariables.WestHeartsFour = "Y" Then
                                    DataVariables.DeclarerCountHeartWinners += 1
                                    If DataVariables.WestHeartsFive = "Y" Then
                                        DataVariables.DeclarerCountHeartWinners += 1
                                        If DataVariables.WestHeartsSix = "Y" Then
                                            DataVariables.DeclarerCountHeartWinners += 1
                                            If DataVariables.WestHeartsSeven = "Y" Then
                                                DataVariables.DeclarerCountHeartWinners += 1
                                                If DataVariables.WestHeartsEight = "Y" Then
                                                    DataVariables.DeclarerCountHeartWinners += 1
                                                    If DataVariables.WestHeartsNine = "Y" Then
                                                        DataVariables.DeclarerCountHeartWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Clubs are counted like the other suits, and skipped when clubs are trumps.
            If DataVariables.PlayTrumpSuit = "C" Then

                'Trump suit
            Else
                ' Holding the club Ace gives one winner, plus the length of the unbroken run in
                ' the chosen direction.
                If DataVariables.WestClubsAce = "Y" Then
                    DataVariables.DeclarerCountClubWinners += 1
                    ' For example, A K J of clubs with direction "U" counts 2, because the walk
                    ' stops at the missing Queen.
                    If DataVariables.WestHandDirection = "U" Then
                        If DataVariables.WestClubsKing = "Y" Then
                            DataVariables.DeclarerCountClubWinners += 1
                            If DataVariables.WestClubsQueen = "Y" Then
                                DataVariables.DeclarerCountClubWinners += 1
                                If DataVariables.WestClubsJack = "Y" Then
                                    DataVariables.DeclarerCountClubWinners += 1
                                    If DataVariables.WestClubsTen = "Y" Then
                                        DataVariables.DeclarerCountClubWinners += 1
                                        If DataVariables.WestClubsNine = "Y" Then
                                            DataVariables.DeclarerCountClubWinners += 1
                                            If DataVariables.WestClubsEight = "Y" Then
                                                DataVariables.DeclarerCountClubWinners += 1
                                                If DataVariables.WestClubsSeven = "Y" Then
                                                    DataVariables.DeclarerCountClubWinners += 1
                                                    If DataVariables.WestClubsSix = "Y" Then
                                                        DataVariables.DeclarerCountClubWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' For example, A 2 3 4 of clubs with direction "D" counts 4, then stops at the
                    ' missing Five.
                    If DataVariables.WestHandDirection = "D" Then
                        If DataVariables.WestClubsTwo = "Y" Then
                            DataVariables.DeclarerCountClubWinners += 1
                            If DataVariables.WestClubsThree = "Y" Then
                                DataVariables.DeclarerCountClubWinners += 1
                                If DataVariables.WestClubsFour = "Y" Then
                                    DataVariables.DeclarerCountClubWinners += 1
                                    If DataVariables.WestClubsFive = "Y" Then
                                        DataVariables.DeclarerCountClubWinners += 1
                                        If DataVariables.WestClubsSix = "Y" Then
                                            DataVariables.DeclarerCountClubWinners += 1
                                            If DataVariables.WestClubsSeven = "Y" Then
                                                DataVariables.DeclarerCountClubWinners += 1
                                                If DataVariables.WestClubsEight = "Y" Then
                                                    DataVariables.DeclarerCountClubWinners += 1
                                                    If DataVariables.WestClubsNine = "Y" Then
                                                        DataVariables.DeclarerCountClubWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Diamonds are counted like the other suits, and skipped when diamonds are trumps.
            If DataVariables.PlayTrumpSuit = "D" Then

                'Trump suit
            Else
                ' No diamond winners are counted without the diamond Ace.
                If DataVariables.WestDiamondsAce = "Y" Then
                    DataVariables.DeclarerCountDiamondWinners += 1
                    ' The downward diamond walk follows the same King-to-Six sequence.
                    If DataVariables.WestHandDirection = "U" Then
                        If DataVariables.WestDiamondsKing = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners += 1
                            If DataVariables.WestDiamondsQueen = "Y" Then
                                DataVariables.DeclarerCountDiamondWinners += 1
                                If DataVariables.WestDiamondsJack = "Y" Then
                                    DataVariables.DeclarerCountDiamondWinners += 1
                                    If DataVariables.WestDiamondsTen = "Y" Then
                                        DataVariables.DeclarerCountDiamondWinners += 1
                                        If DataVariables.WestDiamondsNine = "Y" Then
                                            DataVariables.DeclarerCountDiamondWinners += 1
                                            If DataVariables.WestDiamondsEight = "Y" Then
                                                DataVariables.DeclarerCountDiamondWinners += 1
                                                If DataVariables.WestDiamondsSeven = "Y" Then
                                                    DataVariables.DeclarerCountDiamondWinners += 1
                                                    If DataVariables.WestDiamondsSix = "Y" Then
                                                        DataVariables.DeclarerCountDiamondWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The upward diamond walk follows the same Two-to-Nine sequence.
                    If DataVariables.WestHandDirection = "D" Then
                        If DataVariables.WestDiamondsTwo = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners += 1
                            If DataVariables.WestDiamondsThree = "Y" Then
                                DataVariables.DeclarerCountDiamondWinners += 1
                                If DataVariables.WestDiamondsFour = "Y" Then
                                    DataVariables.DeclarerCountDiamondWinners += 1
                                    If DataVariables.WestDiamondsFive = "Y" Then
                                        DataVariables.DeclarerCountDiamondWinners += 1
                                        If DataVariables.WestDiamondsSix = "Y" Then
                                            DataVariables.DeclarerCountDiamondWinners += 1
                                            If DataVariables.WestDiamondsSeven = "Y" Then
                                                DataVariables.DeclarerCountDiamondWinners += 1
                                                If DataVariables.WestDiamondsEight = "Y" Then
                                                    DataVariables.DeclarerCountDiamondWinners += 1
                                                    If DataVariables.WestDiamondsNine = "Y" Then
                                                        DataVariables.DeclarerCountDiamondWinners += 1
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            '*Initialize Information- Difference in Declarer Winners vs. West Suit Count
            DataVariables.DeclarerWinnerCountDiff = 0
            ' Running total of West's cards in the side suits that hold any cards, built up
            ' alongside the difference below.
            Dim TempSuitCount As Integer = 0

            ' Each side suit West holds adds its cards that are not counted winners. For example,
            ' with hearts trumps, spades A K Q (3 cards, 3 winners) and four clubs with only the
            ' Ace counted add 0 + 3, giving 3.
            If (DataVariables.PlayTrumpSuit <> "S") And (DataVariables.WestTotalSpadeCount > 0) Then
                ' Plain assignment works for spades because the difference was just set to 0 and
                ' spades are added first. The later suits use +=.
                DataVariables.DeclarerWinnerCountDiff = DataVariables.WestTotalSpadeCount - DataVariables.DeclarerCountSpadeWinners
                TempSuitCount = DataVariables.WestTotalSpadeCount
            End If

            ' Hearts add their non-winners only when hearts are not trumps and West holds at least
            ' one heart.
            If (DataVariables.PlayTrumpSuit <> "H") And (DataVariables.WestTotalHeartCount > 0) Then
                DataVariables.DeclarerWinnerCountDiff += DataVariables.WestTotalHeartCount - DataVariables.DeclarerCountHeartWinners
                TempSuitCount += DataVariables.WestTotalHeartCount
            End If

            ' Clubs add their non-winners under the same conditions.
            If (DataVariables.PlayTrumpSuit <> "C") And (DataVariables.WestTotalClubCount > 0) Then
                DataVariables.DeclarerWinnerCountDiff += DataVariables.WestTotalClubCount - DataVariables.DeclarerCountClubWinners
                TempSuitCount += DataVariables.WestTotalClubCount
            End If

            ' Diamonds add their non-winners last. The trump suit's cards never enter the
            ' difference.
            If (DataVariables.PlayTrumpSuit <> "D") And (DataVariables.WestTotalDiamondCount > 0) Then
                DataVariables.DeclarerWinnerCountDiff += DataVariables.WestTotalDiamondCount - DataVariables.DeclarerCountDiamondWinners
                TempSuitCount += DataVariables.WestTotalDiamondCount
            End If

            ' Each counted winner is a held card, so no suit adds a negative amount, and this
            ' branch covers differences of 0, 1 and 2. In the example above the difference is 3,
            ' so no run flags are set.
            If DataVariables.DeclarerWinnerCountDiff <= 2 Then
                If DataVariables.DeclarerWinnerCountDiff = 2 Then
                    ' The one-trump flag is set only when exactly two side-suit cards are not
                    ' winners. At 0 or 1 it is left as it was on entry.
                    DataVariables.DeclarerHoldOneTrump = "Y"
                End If
                ' The run flag is set for any difference from 0 to 2.
                DataVariables.DeclarerRunInSequence = "Y"
                ' A suit qualifies for a slot when every card West holds in it is a winner. Spades
                ' are checked first, so a qualifying spade suit always takes Suit1.
                If (DataVariables.WestTotalSpadeCount = DataVariables.DeclarerCountSpadeWinners) And (DataVariables.PlayTrumpSuit <> "S") And (DataVariables.WestTotalSpadeCount > 0) Then
                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                End If
                If (DataVariables.WestTotalHeartCount = DataVariables.DeclarerCountHeartWinners) And (DataVariables.PlayTrumpSuit <> "H") And (DataVariables.WestTotalHeartCount > 0) Then
                    ' Slots fill in the fixed order spades, hearts, clubs, diamonds. A slot counts
                    ' as free only when it equals "", which is why the slots must be empty on
                    ' entry.
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                    End If
                End If
                ' Clubs take the first free slot of the three. With one suit trumps, at most three
                ' side suits can qualify.
                If (DataVariables.WestTotalClubCount = DataVariables.DeclarerCountClubWinners) And (DataVariables.PlayTrumpSuit <> "C") And (DataVariables.WestTotalClubCount > 0) Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                    ElseIf DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "C"
                    End If
                End If
                ' Diamonds also take the first free slot, falling through to Suit3.
                If (DataVariables.WestTotalDiamondCount = DataVariables.DeclarerCountDiamondWinners) And (DataVariables.PlayTrumpSuit <> "D") And (DataVariables.WestTotalDiamondCount > 0) Then
                    If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                    ElseIf DataVariables.DeclarerRunInSequenceSuit2 = "" Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "D"
                    End If
                End If
                ' If no side suit is entirely winners, this fallback fills the slots from the
                ' suits that have at least one winner. The branch depends on which suit is trumps.
                ' If none of the three side suits has a winner, Suit1 stays empty even though the
                ' run flag is "Y".
                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                    ' With spades trumps, the side suits are hearts, clubs and diamonds. Hearts
                    ' are tried first.
                    If DataVariables.PlayTrumpSuit = "S" Then
                        ' Hearts take Suit1 whenever there is any heart winner, before the other
                        ' counts are compared.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        ' The club branch places clubs and diamonds around any heart already in
                        ' Suit1.
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            ' With no heart winners, clubs start in Suit1. Diamonds then go after
                            ' clubs on a tie or when clubs lead, and in front of clubs otherwise.
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                    ' For example, 2 club winners and 3 diamond winners fail this
                                    ' test, so the order becomes diamonds, clubs.
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        ' Diamonds move to the front because they have strictly
                                        ' more winners than clubs.
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' When hearts hold Suit1 and have at least as many winners as
                                ' clubs, hearts stay first and only clubs and diamonds are ordered
                                ' against each other. With 2 heart, 1 club and 3 diamond winners,
                                ' the result is hearts, diamonds, clubs: diamonds come second even
                                ' though they outnumber hearts.
                                If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners Then
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            ' Clubs come before diamonds on a tie. For example, 1
                                            ' and 1 gives clubs second and diamonds third.
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            ' Diamonds take the second slot when they strictly
                                            ' exceed clubs.
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        ' With no diamond winners, only hearts and clubs are
                                        ' placed, in that order.
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    ' This branch runs when clubs have strictly more winners than
                                    ' hearts, so clubs can move ahead of hearts. The outer
                                    ' comparison includes the case with no diamond winners.
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                        If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                            If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                                ' The repeated comparison matches the outer one, so
                                                ' this order applies. For example, hearts 1, clubs
                                                ' 3, diamonds 2 gives clubs, diamonds, hearts.
                                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                                DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                            Else
                                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                                DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                                DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        Else
                                            ' With no diamond winners, clubs move in front of
                                            ' hearts. For example, hearts 1, clubs 2 gives clubs,
                                            ' hearts.
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        ' Diamonds strictly exceed clubs, which exceed hearts. For
                                        ' example, hearts 1, clubs 2, diamonds 3 gives diamonds,
                                        ' clubs, hearts.
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If
                        Else
                            ' With no club winners, only hearts and diamonds are ranked.
                            If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                    ' Diamonds take Suit1 when there are no heart winners.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                Else
                                    If DataVariables.DeclarerCountDiamondWinners > 0 Then
                                        ' Hearts keep Suit1 on a tie. For example, hearts 1,
                                        ' diamonds 2 fails this test and gives diamonds, hearts.
                                        If DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            ' Diamonds move to the front and hearts drop to Suit2.
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        'Run in Sequence = Nothing
                                    End If
                                End If
                            End If
                        End If
                    ElseIf DataVariables.PlayTrumpSuit = "H" Then
                        ' With hearts trumps, spades take the role hearts had above: Suit1
                        ' whenever there is any spade winner. Clubs and diamonds are then placed
                        ' as before.
                        If DataVariables.DeclarerCountSpadeWinners > 0 Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                        End If
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            ' With no spade winners, clubs and diamonds are compared before either
                            ' is written. Clubs win ties. For example, clubs 1 and diamonds 2
                            ' gives diamonds, clubs.
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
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
                            Else
                                ' Spades stay first when they have at least as many winners as
                                ' clubs. Only clubs and diamonds are then ordered against each
                                ' other, clubs winning ties.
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
                                    ' When clubs strictly exceed spades, they take Suit1 unless
                                    ' diamonds strictly exceed clubs. Spades always end up last
                                    ' among the suits written.
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners Then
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
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                    End If
                                End If
                            End If
                        Else
                            ' With no club winners, diamonds either take Suit1 alone or are
                            ' compared with spades. Spades keep Suit1 on a tie.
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
                                        'Run in Sequence = Nothing
                                    End If
                                End If
                            End If
                        End If
                    ElseIf DataVariables.PlayTrumpSuit = "C" Then
                        ' With clubs trumps, hearts are tried first, spades take the role clubs
                        ' had, and diamonds stay third.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DataVariables.DeclarerCountSpadeWinners > 0 Then
                            ' With no heart winners, spades start in Suit1, and diamonds move in
                            ' front of them only with strictly more winners.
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
                                ' Hearts stay first when they at least equal spades. For example,
                                ' hearts 2, spades 1, diamonds 1 gives hearts, spades, diamonds.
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
                                    ' When spades strictly exceed hearts, spades lead unless
                                    ' diamonds strictly exceed spades. For example, hearts 1,
                                    ' spades 2, diamonds 3 gives diamonds, spades, hearts.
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
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If
                        Else
                            ' With no spade winners, only hearts and diamonds are ranked, and
                            ' hearts keep Suit1 on a tie.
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
                                        'Run in Sequence = Nothing
                                    End If
                                End If
                            End If
                        End If
                    ElseIf DataVariables.PlayTrumpSuit = "D" Then
                        ' With diamonds trumps, hearts are tried first, clubs take the second
                        ' role, and spades take the third role that diamonds had in the other
                        ' branches.
                        If DataVariables.DeclarerCountHeartWinners > 0 Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DataVariables.DeclarerCountClubWinners > 0 Then
                            If DataVariables.DeclarerRunInSequenceSuit1 = "" Then
                                ' With no heart winners, clubs start in Suit1. Spades move in
                                ' front only with strictly more winners. For example, clubs 1 and
                                ' spades 2 gives spades, clubs.
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If DataVariables.DeclarerCountSpadeWinners > 0 Then
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Hearts stay first when they at least equal clubs. Clubs and
                                ' spades are then ordered with clubs winning ties.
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
                                    ' When clubs strictly exceed hearts, clubs lead unless spades
                                    ' strictly exceed clubs. For example, hearts 1, clubs 3,
                                    ' spades 2 gives clubs, spades, hearts.
                                    If DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners Then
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
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If
                        Else
                            ' With no club winners, spades either take Suit1 alone or are compared
                            ' with hearts. Hearts keep Suit1 on a tie.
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
                                        'Run in Sequence = Nothing
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Module
