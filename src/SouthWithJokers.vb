''' <summary>
''' Rebuilds South's hand after the jokers are merged into the trump suit, then recomputes the
''' per-suit totals and rank flags from the rebuilt hand. ResetSouthHandWithTrumpJokers takes the
''' jokers out of the sorted arrays and compacts the other cards into the SouthHand arrays. It then
''' writes the cards back into freshly cleared sorted arrays, inserting each joker once as a trump
''' card, and shows the result on the form. ResetSouthHandWithJokers reads those sorted arrays to
''' set the suit counts and the per-rank "Y" flags, and it skips jokers. The first method decides
''' where jokers go from the suit counts already in DataVariables, so whatever last wrote those
''' counts affects where the jokers land.
''' </summary>
Module SouthWithJokers

    ''' <summary>
    ''' Makes two passes over sorted positions 0 to 11. The first pass separates the jokers and
    ''' compacts the other cards into SouthHand. The second pass copies them back into
    ''' SortedSouthHand, giving the jokers value 0, suit PlayTrumpSuit and a JokerValue of 1 or 2.
    ''' It returns early with DiscardError "Y" when a joker is held and SelectedSouthBid is "N".
    ''' </summary>
    Public Sub ResetSouthHandWithTrumpJokers()
        ' Each ReDim without Preserve discards the old contents, so the working arrays start with
        ' 13 empty slots (0 to 12) for the compacted hand.
        ReDim DataVariables.SouthHandDiscard(0)
        ReDim DataVariables.SouthHandDiscard(12)
        ReDim DataVariables.SouthHandSuit(12)
        ReDim DataVariables.SouthHandValue(12)
        ReDim DataVariables.SouthHand(0)
        ReDim DataVariables.SouthHand(12)
        Dim NewClubCount As Integer
        Dim NewDiamondCount As Integer
        Dim NewHeartCount As Integer
        Dim i As Integer
        Dim z As Integer
        ' Slot 0 is set to 1 when a suit "A" card is seen and slot 1 is set to 2 for suit "B".
        ' Otherwise they stay empty, and the later comparisons with 1 and 2 then fail. Values go
        ' in and out through implicit string/number conversion.
        Dim JokerDiscard(0) As String
        ReDim JokerDiscard(2)
        Dim JokerFound As String
        ' Holds the image of each joker until the second pass places it. Slot 0 is the "A" card
        ' and slot 1 is the "B" card, matching JokerDiscard.
        Dim JokerImage(0) As System.Drawing.Image
        ReDim JokerImage(2)
        JokerFound = ""
        z = 0
        i = 0
        Dim j As Integer = 0
        ' Cleared on entry so that a "Y" here can only come from this call's early exit.
        DataVariables.DiscardError = ""
' First pass: walks sorted positions 0 to 11, sending jokers to the locals and non-joker cards to
' the compacted SouthHand arrays.
PassThroughArray:
        Dim NewSpadeCount As Integer
        If DataVariables.SortedSouthHandSuit(i) = "A" Then
            ' On this exit, SouthHand has already been cleared and partly refilled. The sorted
            ' arrays, the suit totals and the displayed cards are left as they were.
            If DataVariables.SelectedSouthBid = "N" Then
                DataVariables.DiscardError = "Y"
                Exit Sub
            End If
            JokerDiscard(0) = 1
            JokerImage(0) = DataVariables.SortedSouthHand(i)
            z = z + 1
        ElseIf DataVariables.SortedSouthHandSuit(i) = "B" Then
            If DataVariables.SelectedSouthBid = "N" Then
                DataVariables.DiscardError = "Y"
                Exit Sub
            End If
            JokerDiscard(1) = 2
            JokerImage(1) = DataVariables.SortedSouthHand(i)
            z = z + 1
        Else
            ' j advances only for non-joker cards, so the order is kept and the gaps close up. For
            ' example, with jokers at sorted positions 0 and 1, the card at position 2 goes to
            ' SouthHand(0). Slots 10 and 11 then stay empty.
            DataVariables.SouthHand(j) = DataVariables.SortedSouthHand(i)
            DataVariables.SouthHandSuit(j) = DataVariables.SortedSouthHandSuit(i)
            DataVariables.SouthHandValue(j) = DataVariables.SortedSouthHandValue(i)
            j = j + 1
        End If
        i = i + 1
        ' Exactly 12 positions are scanned. Any slot from 12 up in the sorted arrays is ignored.
        If i < 12 Then GoTo PassThroughArray
        ' The sorted arrays are reallocated to 15 empty slots. Every JokerValue therefore starts
        ' at 0, and only the slots written for jokers receive 1 or 2.
        ReDim DataVariables.SortedSouthHand(0)
        ReDim DataVariables.SortedSouthHandSuit(0)
        ReDim DataVariables.SortedSouthHandValue(0)
        ReDim DataVariables.SortedSouthHandJokerValue(0)
        ReDim DataVariables.SortedSouthHand(14)
        ReDim DataVariables.SortedSouthHandSuit(14)
        ReDim DataVariables.SortedSouthHandValue(14)
        ReDim DataVariables.SortedSouthHandJokerValue(14)
        ReDim DataVariables.SouthHandDiscard(0)
        ReDim DataVariables.SouthHandDiscard(14)
        ' Both indexes and all counters restart. From here on, i reads the compacted SouthHand and
        ' j writes the rebuilt sorted hand.
        i = 0
        j = 0
        JokerFound = ""
        NewSpadeCount = 0
        NewHeartCount = 0
        NewClubCount = 0
        NewDiamondCount = 0
' Second pass: copies each compacted card in its current order. JokerFound makes sure the jokers
' are inserted at most once, at the first point where a trump-suit test below succeeds.
SortNewSouthHand:
        ' This zero-spade test runs on every iteration, before the card's suit is checked. With
        ' spades as trump and a prior spade total of 0, the jokers go to positions 0 and 1 on the
        ' very first iteration.
        If DataVariables.SouthTotalSpadeCount = 0 Then
            If JokerFound = "" Then
                If DataVariables.PlayTrumpSuit = "S" Then
                    JokerFound = "Y"
                    If JokerDiscard(0) = 1 Then
                        DataVariables.SouthBigJoker = "Y"
                        DataVariables.SortedSouthHandSuit(j) = "S"
                        DataVariables.SortedSouthHandValue(j) = 0
                        DataVariables.SortedSouthHandJokerValue(j) = 1
                        DataVariables.SortedSouthHand(j) = JokerImage(0)
                        NewSpadeCount = NewSpadeCount + 1
                        j = j + 1
                    End If
                    If JokerDiscard(1) = 2 Then
                        DataVariables.SouthSmallJoker = "Y"
                        DataVariables.SortedSouthHandSuit(j) = "S"
                        DataVariables.SortedSouthHandValue(j) = 0
                        DataVariables.SortedSouthHandJokerValue(j) = 2
                        DataVariables.SortedSouthHand(j) = JokerImage(1)
                        NewSpadeCount = NewSpadeCount + 1
                        j = j + 1
                    End If
                End If
            End If
        End If
        ' With spades as trump, the jokers are written just before the first spade reached. For
        ' example, if j is 0 and both jokers are held, the big joker goes to 0, the small joker to
        ' 1 and the spade to 2.
        If DataVariables.SouthHandSuit(i) = "S" Then
            If JokerFound = "" Then
                If DataVariables.PlayTrumpSuit = "S" Then
                    JokerFound = "Y"
                    If JokerDiscard(0) = 1 Then
                        DataVariables.SouthBigJoker = "Y"
                        DataVariables.SortedSouthHandSuit(j) = "S"
                        DataVariables.SortedSouthHandValue(j) = 0
                        DataVariables.SortedSouthHandJokerValue(j) = 1
                        DataVariables.SortedSouthHand(j) = JokerImage(0)
                        NewSpadeCount = NewSpadeCount + 1
                        j = j + 1
                    End If
                    If JokerDiscard(1) = 2 Then
                        DataVariables.SouthSmallJoker = "Y"
                        DataVariables.SortedSouthHandSuit(j) = "S"
                        DataVariables.SortedSouthHandValue(j) = 0
                        DataVariables.SortedSouthHandJokerValue(j) = 2
                        DataVariables.SortedSouthHand(j) = JokerImage(1)
                        NewSpadeCount = NewSpadeCount + 1
                        j = j + 1
                    End If
                End If
            End If
            ' Copies the real card to the next free output slot, after any jokers just inserted.
            DataVariables.SortedSouthHand(j) = DataVariables.SouthHand(i)
            DataVariables.SortedSouthHandSuit(j) = DataVariables.SouthHandSuit(i)
            DataVariables.SortedSouthHandValue(j) = DataVariables.SouthHandValue(i)
            NewSpadeCount = NewSpadeCount + 1
            j = j + 1
        Else
            ' This zero-heart test is reached only for a card that is not a spade. The jokers
            ' therefore land at the first non-spade position.
            If DataVariables.SouthTotalHeartCount = 0 Then
                If JokerFound = "" Then
                    If DataVariables.PlayTrumpSuit = "H" Then
                        JokerFound = "Y"
                        If JokerDiscard(0) = 1 Then
                            DataVariables.SouthBigJoker = "Y"
                            DataVariables.SortedSouthHandSuit(j) = "H"
                            DataVariables.SortedSouthHandValue(j) = 0
                            DataVariables.SortedSouthHandJokerValue(j) = 1
                            DataVariables.SortedSouthHand(j) = JokerImage(0)
                            NewHeartCount = NewHeartCount + 1
                            j = j + 1
                        End If
                        If JokerDiscard(1) = 2 Then
                            DataVariables.SouthSmallJoker = "Y"
                            DataVariables.SortedSouthHandSuit(j) = "H"
                            DataVariables.SortedSouthHandValue(j) = 0
                            DataVariables.SortedSouthHandJokerValue(j) = 2
                            DataVariables.SortedSouthHand(j) = JokerImage(1)
                            NewHeartCount = NewHeartCount + 1
                            j = j + 1
                        End If
                    End If
                End If
            End If
            ' Same insertion rule as for spades: the jokers immediately precede the first heart
            ' when hearts are trump.
            If DataVariables.SouthHandSuit(i) = "H" Then
                If JokerFound = "" Then
                    If DataVariables.PlayTrumpSuit = "H" Then
                        JokerFound = "Y"
                        If JokerDiscard(0) = 1 Then
                            DataVariables.SouthBigJoker = "Y"
                            DataVariables.SortedSouthHandSuit(j) = "H"
                            DataVariables.SortedSouthHandValue(j) = 0
                            DataVariables.SortedSouthHandJokerValue(j) = 1
                            DataVariables.SortedSouthHand(j) = JokerImage(0)
                            NewHeartCount = NewHeartCount + 1
                            j = j + 1
                        End If
                        If JokerDiscard(1) = 2 Then
                            DataVariables.SouthSmallJoker = "Y"
                            DataVariables.SortedSouthHandSuit(j) = "H"
                            DataVariables.SortedSouthHandValue(j) = 0
                            DataVariables.SortedSouthHandJokerValue(j) = 2
                            DataVariables.SortedSouthHand(j) = JokerImage(1)
                            NewHeartCount = NewHeartCount + 1
                            j = j + 1
                        End If
                    End If
                End If
                ' Copies the heart after any jokers and counts it toward the new heart total.
                DataVariables.SortedSouthHand(j) = DataVariables.SouthHand(i)
                DataVariables.SortedSouthHandSuit(j) = DataVariables.SouthHandSuit(i)
                DataVariables.SortedSouthHandValue(j) = DataVariables.SouthHandValue(i)
                NewHeartCount = NewHeartCount + 1
                j = j + 1
            Else
                ' Reached only for a card that is neither a spade nor a heart. With clubs as trump
                ' and no clubs held, the jokers land at the first such position.
                If DataVariables.SouthTotalClubCount = 0 Then
                    If JokerFound = "" Then
                        If DataVariables.PlayTrumpSuit = "C" Then
                            JokerFound = "Y"
                            If JokerDiscard(0) = 1 Then
                                DataVariables.SouthBigJoker = "Y"
                                DataVariables.SortedSouthHandSuit(j) = "C"
                                DataVariables.SortedSouthHandValue(j) = 0
                                DataVariables.SortedSouthHandJokerValue(j) = 1
                                DataVariables.SortedSouthHand(j) = JokerImage(0)
                                NewClubCount = NewClubCount + 1
                                j = j + 1
                            End If
                            If JokerDiscard(1) = 2 Then
                                DataVariables.SouthSmallJoker = "Y"
                                DataVariables.SortedSouthHandSuit(j) = "C"
                                DataVariables.SortedSouthHandValue(j) = 0
                                DataVariables.SortedSouthHandJokerValue(j) = 2
                                DataVariables.SortedSouthHand(j) = JokerImage(1)
                                NewClubCount = NewClubCount + 1
                                j = j + 1
                            End If
                        End If
                    End If
                End If
                ' The jokers go directly ahead of the first club when clubs are trump.
                If DataVariables.SouthHandSuit(i) = "C" Then
                    If JokerFound = "" Then
                        If DataVariables.PlayTrumpSuit = "C" Then
                            JokerFound = "Y"
                            If JokerDiscard(0) = 1 Then
                                DataVariables.SouthBigJoker = "Y"
                                DataVariables.SortedSouthHandSuit(j) = "C"
                                DataVariables.SortedSouthHandValue(j) = 0
                                DataVariables.SortedSouthHandJokerValue(j) = 1
                                DataVariables.SortedSouthHand(j) = JokerImage(0)
                                NewClubCount = NewClubCount + 1
                                j = j + 1
                            End If
                            If JokerDiscard(1) = 2 Then
                                DataVariables.SouthSmallJoker = "Y"
                                DataVariables.SortedSouthHandSuit(j) = "C"
                                DataVariables.SortedSouthHandValue(j) = 0
                                DataVariables.SortedSouthHandJokerValue(j) = 2
                                DataVariables.SortedSouthHand(j) = JokerImage(1)
                                NewClubCount = NewClubCount + 1
                                j = j + 1
                            End If
                        End If
                    End If
                    ' Copies the club and counts it toward the new club total.
                    DataVariables.SortedSouthHand(j) = DataVariables.SouthHand(i)
                    DataVariables.SortedSouthHandSuit(j) = DataVariables.SouthHandSuit(i)
                    DataVariables.SortedSouthHandValue(j) = DataVariables.SouthHandValue(i)
                    NewClubCount = NewClubCount + 1
                    j = j + 1
                Else
                    ' Reached for every entry that is not S, H or C, including the empty slots
                    ' left at the end by compaction. For example, with two jokers and no diamonds,
                    ' the empty SouthHand(10) triggers the insertion, and the jokers take the
                    ' slots after the real cards.
                    If DataVariables.SouthTotalDiamondCount = 0 Then
                        If JokerFound = "" Then
                            If DataVariables.PlayTrumpSuit = "D" Then
                                JokerFound = "Y"
                                If JokerDiscard(0) = 1 Then
                                    DataVariables.SouthBigJoker = "Y"
                                    DataVariables.SortedSouthHandSuit(j) = "D"
                                    DataVariables.SortedSouthHandValue(j) = 0
                                    DataVariables.SortedSouthHandJokerValue(j) = 1
                                    DataVariables.SortedSouthHand(j) = JokerImage(0)
                                    NewDiamondCount = NewDiamondCount + 1
                                    j = j + 1
                                End If
                                If JokerDiscard(1) = 2 Then
                                    DataVariables.SouthSmallJoker = "Y"
                                    DataVariables.SortedSouthHandSuit(j) = "D"
                                    DataVariables.SortedSouthHandValue(j) = 0
                                    DataVariables.SortedSouthHandJokerValue(j) = 2
                                    DataVariables.SortedSouthHand(j) = JokerImage(1)
                                    NewDiamondCount = NewDiamondCount + 1
                                    j = j + 1
                                End If
                            End If
                        End If
                    End If
                    ' The jokers go directly ahead of the first diamond when diamonds are trump.
                    If DataVariables.SouthHandSuit(i) = "D" Then
                        If JokerFound = "" Then
                            If DataVariables.PlayTrumpSuit = "D" Then
                                JokerFound = "Y"
                                If JokerDiscard(0) = 1 Then
                                    DataVariables.SouthBigJoker = "Y"
                                    DataVariables.SortedSouthHandSuit(j) = "D"
                                    DataVariables.SortedSouthHandValue(j) = 0
                                    DataVariables.SortedSouthHandJokerValue(j) = 1
                                    DataVariables.SortedSouthHand(j) = JokerImage(0)
                                    NewDiamondCount = NewDiamondCount + 1
                                    j = j + 1
                                End If
                                If JokerDiscard(1) = 2 Then
                                    DataVariables.SouthSmallJoker = "Y"
                                    DataVariables.SortedSouthHandSuit(j) = "D"
                                    DataVariables.SortedSouthHandValue(j) = 0
                                    DataVariables.SortedSouthHandJokerValue(j) = 2
                                    DataVariables.SortedSouthHand(j) = JokerImage(1)
                                    NewDiamondCount = NewDiamondCount + 1
                                    j = j + 1
                                End If
                            End If
                        End If
                        ' Copies the diamond and counts it toward the new diamond total.
                        DataVariables.SortedSouthHand(j) = DataVariables.SouthHand(i)
                        DataVariables.SortedSouthHandSuit(j) = DataVariables.SouthHandSuit(i)
                        DataVariables.SortedSouthHandValue(j) = DataVariables.SouthHandValue(i)
                        NewDiamondCount = NewDiamondCount + 1
                        j = j + 1
                    End If
                End If
            End If
        End If
        ' Runs 12 times, so the empty compacted slots are visited too. That is what lets the
        ' zero-count tests above still fire after the last real card.
        i = i + 1
        If i < 12 Then GoTo SortNewSouthHand
        ' Replaces the earlier totals. Inserted jokers count toward the trump suit here, unlike in
        ' ResetSouthHandWithJokers.
        DataVariables.SouthTotalSpadeCount = NewSpadeCount
        DataVariables.SouthTotalHeartCount = NewHeartCount
        DataVariables.SouthTotalClubCount = NewClubCount
        DataVariables.SouthTotalDiamondCount = NewDiamondCount

        'Fix hand changes really after sort
        DataVariables.frmJ.S1.Image = Nothing
        DataVariables.frmJ.S2.Image = Nothing
        DataVariables.frmJ.S3.Image = Nothing
        DataVariables.frmJ.S4.Image = Nothing
        DataVariables.frmJ.S5.Image = Nothing
        DataVariables.frmJ.S6.Image = Nothing
        DataVariables.frmJ.S7.Image = Nothing
        DataVariables.frmJ.S8.Image = Nothing
        DataVariables.frmJ.S9.Image = Nothing
        DataVariables.frmJ.S10.Image = Nothing
        DataVariables.frmJ.S11.Image = Nothing
        DataVariables.frmJ.S12.Image = Nothing
        ' Picture boxes S1 to S12 show sorted positions 0 to 11. Any position left empty by the
        ' rebuild assigns Nothing, so that box shows no card.
        DataVariables.frmJ.S1.Image = DataVariables.SortedSouthHand(0)
        DataVariables.frmJ.S2.Image = DataVariables.SortedSouthHand(1)
        DataVariables.frmJ.S3.Image = DataVariables.SortedSouthHand(2)
        DataVariables.frmJ.S4.Image = DataVariables.SortedSouthHand(3)
        DataVariables.frmJ.S5.Image = DataVariables.SortedSouthHand(4)
        DataVariables.frmJ.S6.Image = DataVariables.SortedSouthHand(5)
        DataVariables.frmJ.S7.Image = DataVariables.SortedSouthHand(6)
        DataVariables.frmJ.S8.Image = DataVariables.SortedSouthHand(7)
        DataVariables.frmJ.S9.Image = DataVariables.SortedSouthHand(8)
        DataVariables.frmJ.S10.Image = DataVariables.SortedSouthHand(9)
        DataVariables.frmJ.S11.Image = DataVariables.SortedSouthHand(10)
        DataVariables.frmJ.S12.Image = DataVariables.SortedSouthHand(11)
        ' Forces an immediate repaint so the reordered hand appears before control returns.
        DataVariables.frmJ.Refresh()

    End Sub

    ''' <summary>
    ''' Recomputes South's four suit totals and the 52 per-card "Y" flags from sorted positions 0 to
    ''' 11. It uses each slot's suit code and its value from 1 (ace) to 13 (two).
    ''' </summary>
    Public Sub ResetSouthHandWithJokers()
        Dim iv As Integer
        Dim currentsuit As String
        ' Only the first 12 slots are scanned, although the sorted arrays may hold 15.
        Dim EndOfArray As Integer = 12
        ' Every total and flag is reset first, so the results reflect only this scan and never add
        ' to earlier values.
        DataVariables.SouthTotalSpadeCount = 0
        DataVariables.SouthTotalHeartCount = 0
        DataVariables.SouthTotalClubCount = 0
        DataVariables.SouthTotalDiamondCount = 0
        DataVariables.SouthSpadesAce = ""
        DataVariables.SouthSpadesKing = ""
        DataVariables.SouthSpadesQueen = ""
        DataVariables.SouthSpadesJack = ""
        DataVariables.SouthSpadesFour = ""
        DataVariables.SouthSpadesThree = ""
        DataVariables.SouthSpadesTwo = ""
        DataVariables.SouthHeartsAce = ""
        DataVariables.SouthHeartsKing = ""
        DataVariables.SouthHeartsQueen = ""
        DataVariables.SouthHeartsJack = ""
        DataVariables.SouthHeartsFour = ""
        DataVariables.SouthHeartsThree = ""
        DataVariables.SouthHeartsTwo = ""
        DataVariables.SouthClubsAce = ""
        DataVariables.SouthClubsKing = ""
        DataVariables.SouthClubsQueen = ""
        DataVariables.SouthClubsJack = ""
        DataVariables.SouthClubsFour = ""
        DataVariables.SouthClubsThree = ""
        DataVariables.SouthClubsTwo = ""
        DataVariables.SouthDiamondsAce = ""
        DataVariables.SouthDiamondsKing = ""
        DataVariables.SouthDiamondsQueen = ""
        DataVariables.SouthDiamondsJack = ""
        DataVariables.SouthDiamondsFour = ""
        DataVariables.SouthDiamondsThree = ""
        DataVariables.SouthDiamondsTwo = ""
        DataVariables.SouthSpadesTen = ""
        DataVariables.SouthSpadesNine = ""
        DataVariables.SouthSpadesEight = ""
        DataVariables.SouthSpadesSeven = ""
        DataVariables.SouthSpadesSix = ""
        DataVariables.SouthSpadesFive = ""
        DataVariables.SouthHeartsTen = ""
        DataVariables.SouthHeartsNine = ""
        DataVariables.SouthHeartsEight = ""
        DataVariables.SouthHeartsSeven = ""
        DataVariables.SouthHeartsSix = ""
        DataVariables.SouthHeartsFive = ""
        DataVariables.SouthClubsTen = ""
        DataVariables.SouthClubsNine = ""
        DataVariables.SouthClubsEight = ""
        DataVariables.SouthClubsSeven = ""
        DataVariables.SouthClubsSix = ""
        DataVariables.SouthClubsFive = ""
        DataVariables.SouthDiamondsTen = ""
        DataVariables.SouthDiamondsNine = ""
        DataVariables.SouthDiamondsEight = ""
        DataVariables.SouthDiamondsSeven = ""
        DataVariables.SouthDiamondsSix = ""
        DataVariables.SouthDiamondsFive = ""
        ' i walks the sorted positions. iv is the card value minus one, which is the rank index
        ' tested below.
        Dim i As Integer = 0
        iv = 0
SortThroughSouth0:
        currentsuit = DataVariables.SortedSouthHandSuit(i)
        ' A value of 0 gives -1. Jokers written with value 0 and slots emptied by ReDim both have
        ' value 0, so they are skipped and affect no total or flag.
        iv = DataVariables.SortedSouthHandValue(i) - 1
        If iv = -1 Then GoTo NoMoreSortThroughSouth0
        ' Rank index 0 is the ace, 1 the king, up to 12 the two. For example, value 10 gives index
        ' 9, which sets the Five flag. A nonzero value outside 1 to 13 still adds to the suit
        ' total but sets no flag.
        If currentsuit = "S" Then
            DataVariables.SouthTotalSpadeCount = DataVariables.SouthTotalSpadeCount + 1
            If iv = 0 Then
                DataVariables.SouthSpadesAce = "Y"
            ElseIf iv = 1 Then
                DataVariables.SouthSpadesKing = "Y"
            ElseIf iv = 2 Then
                DataVariables.SouthSpadesQueen = "Y"
            ElseIf iv = 3 Then
                DataVariables.SouthSpadesJack = "Y"
            ElseIf iv = 4 Then
                DataVariables.SouthSpadesTen = "Y"
            ElseIf iv = 5 Then
                DataVariables.SouthSpadesNine = "Y"
            ElseIf iv = 6 Then
                DataVariables.SouthSpadesEight = "Y"
            ElseIf iv = 7 Then
                DataVariables.SouthSpadesSeven = "Y"
            ElseIf iv = 8 Then
                DataVariables.SouthSpadesSix = "Y"
            ElseIf iv = 9 Then
                DataVariables.SouthSpadesFive = "Y"
            ElseIf iv = 10 Then
                DataVariables.SouthSpadesFour = "Y"
            ElseIf iv = 11 Then
                DataVariables.SouthSpadesThree = "Y"
            ElseIf iv = 12 Then
                DataVariables.SouthSpadesTwo = "Y"
            End If
        ElseIf currentsuit = "H" Then
            DataVariables.SouthTotalHeartCount = DataVariables.SouthTotalHeartCount + 1
            If iv = 0 Then
                DataVariables.SouthHeartsAce = "Y"
            ElseIf iv = 1 Then
                DataVariables.SouthHeartsKing = "Y"
            ElseIf iv = 2 Then
                DataVariables.SouthHeartsQueen = "Y"
            ElseIf iv = 3 Then
                DataVariables.SouthHeartsJack = "Y"
            ElseIf iv = 4 Then
                DataVariables.SouthHeartsTen = "Y"
            ElseIf iv = 5 Then
                DataVariables.SouthHeartsNine = "Y"
            ElseIf iv = 6 Then
                DataVariables.SouthHeartsEight = "Y"
            ElseIf iv = 7 Then
                DataVariables.SouthHeartsSeven = "Y"
            ElseIf iv = 8 Then
                DataVariables.SouthHeartsSix = "Y"
            ElseIf iv = 9 Then
                DataVariables.SouthHeartsFive = "Y"
            ElseIf iv = 10 Then
                DataVariables.SouthHeartsFour = "Y"
            ElseIf iv = 11 Then
                DataVariables.SouthHeartsThree = "Y"
            ElseIf iv = 12 Then
                DataVariables.SouthHeartsTwo = "Y"
            End If
        ElseIf currentsuit = "C" Then
            DataVariables.SouthTotalClubCount = DataVariables.SouthTotalClubCount + 1
            If iv = 0 Then
                DataVariables.SouthClubsAce = "Y"
            ElseIf iv = 1 Then
                DataVariables.SouthClubsKing = "Y"
            ElseIf iv = 2 Then
                DataVariables.SouthClubsQueen = "Y"
            ElseIf iv = 3 Then
                DataVariables.SouthClubsJack = "Y"
            ElseIf iv = 4 Then
                DataVariables.SouthClubsTen = "Y"
            ElseIf iv = 5 Then
                DataVariables.SouthClubsNine = "Y"
            ElseIf iv = 6 Then
                DataVariables.SouthClubsEight = "Y"
            ElseIf iv = 7 Then
                DataVariables.SouthClubsSeven = "Y"
            ElseIf iv = 8 Then
                DataVariables.SouthClubsSix = "Y"
            ElseIf iv = 9 Then
                DataVariables.SouthClubsFive = "Y"
            ElseIf iv = 10 Then
                DataVariables.SouthClubsFour = "Y"
            ElseIf iv = 11 Then
                DataVariables.SouthClubsThree = "Y"
            ElseIf iv = 12 Then
                DataVariables.SouthClubsTwo = "Y"
            End If
        ElseIf currentsuit = "D" Then
            DataVariables.SouthTotalDiamondCount = DataVariables.SouthTotalDiamondCount + 1
            If iv = 0 Then
                DataVariables.SouthDiamondsAce = "Y"
            ElseIf iv = 1 Then
                DataVariables.SouthDiamondsKing = "Y"
            ElseIf iv = 2 Then
                DataVariables.SouthDiamondsQueen = "Y"
            ElseIf iv = 3 Then
                DataVariables.SouthDiamondsJack = "Y"
            ElseIf iv = 4 Then
                DataVariables.SouthDiamondsTen = "Y"
            ElseIf iv = 5 Then
                DataVariables.SouthDiamondsNine = "Y"
            ElseIf iv = 6 Then
                DataVariables.SouthDiamondsEight = "Y"
            ElseIf iv = 7 Then
                DataVariables.SouthDiamondsSeven = "Y"
            ElseIf iv = 8 Then
                DataVariables.SouthDiamondsSix = "Y"
            ElseIf iv = 9 Then
                DataVariables.SouthDiamondsFive = "Y"
            ElseIf iv = 10 Then
                DataVariables.SouthDiamondsFour = "Y"
            ElseIf iv = 11 Then
                DataVariables.SouthDiamondsThree = "Y"
            ElseIf iv = 12 Then
                DataVariables.SouthDiamondsTwo = "Y"
            End If
        End If
' Skipped slots rejoin the loop here, so a zero value ends only that slot's processing, not the
' whole scan.
NoMoreSortThroughSouth0:
        i = i + 1
        ' Stops after index EndOfArray - 1, which is position 11.
        If i < EndOfArray Then GoTo SortThroughSouth0
    End Sub


End Module
