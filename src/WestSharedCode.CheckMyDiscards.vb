' Decides, for one suit of West's hand, whether the caller should skip that suit, and reports the
' answer in SkipSuit as "Y" or an empty string. The decision reads only shared state in
' DataVariables: West's suit counts, West's and the play's highest or lowest remaining values, the
' sorted hand values with their discard marks, the start and end index of each suit in the sorted
' hand, the play direction and the jokers setting. PlayHandDirection "U" compares the top two
' remaining cards, and any other value compares the bottom two. When West holds both of those
' cards and has a third, the card next to the second one goes to a gap-count routine for West and
' that suit. The result is read straight afterwards from DataVariables.GapCount, and only a count
' of 1 sets the skip.
Partial Module WestSharedCode

    ''' <summary>
    ''' CheckSuit picks the suit by the letter S, H, C or D and is only read, never changed. Any
    ''' other letter leaves SkipSuit empty and does nothing else. SkipSuit is cleared on entry, so a
    ''' value left in the caller's variable by an earlier call never survives. It comes back "Y"
    ''' only from the exactly-two-cards case or from a gap count of 1.
    ''' </summary>
    Public Sub WestCheckMyDiscards(ByRef CheckSuit As String, ByRef SkipSuit As String)
        Dim I As Integer
        ' Holds the value of the card next to the second card, so it can be passed to the gap
        ' routine.
        Dim TempValue As Integer

        'Check My Lowest (2nd) Discards (and 3rd if 3 or more discards) 

        SkipSuit = ""

        ' Each suit block ends in Exit Sub, so only the block that matches CheckSuit ever runs.
        ' The Heart, Club and Diamond blocks repeat this Spade logic with their own counts, ranges
        ' and suit letter, so a change here must be copied to all four.
        If CheckSuit = "S" Then
            ' With no spades there is nothing to compare, so the sub returns with SkipSuit empty.
            If DataVariables.WestTotalSpadeCount = 0 Then
                Exit Sub
            End If
            ' Direction "U" works from the top of the suit. Any other value, including an empty
            ' string, takes the Else branch, which works from the bottom.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestTotalSpadeCount >= 2 Then
                    ' Both of West's top two remaining spades must equal the play's top two
                    ' remaining spades. If either differs, control falls through to the Exit Sub
                    ' at the end of the spade block with no skip.
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        If DataVariables.WestSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            ' Holding exactly these two matching cards is enough. With a count of
                            ' 2 and both values matching, the result is "Y" without looking at the
                            ' sorted hand at all.
                            If DataVariables.WestTotalSpadeCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalSpadeCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestSpadeStartAt To DataVariables.WestSpadeEndAt
                                ' Searches West's spade slice of the sorted hand for the
                                ' second-highest value. If no slot matches, the loop runs out and
                                ' the Exit Sub after it returns with SkipSuit empty.
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondHighestRemainingSpadeValue Then
                                    GoTo HaveSecondSpade
                                End If
                            Next I
                            Exit Sub
HaveSecondSpade:
                            ' Only two cards are checked for the "P" mark: the second card and the
                            ' one after it. If either is marked, the check ends without a skip.
                            If DataVariables.WestHandDiscard(I) = "P" Then 'Must have waited until discarding this suit
                                Exit Sub
                            End If
                            ' Although this is a loop, its body runs at most once, because every
                            ' path through it ends in Exit Sub, so it only looks at slot I + 1. If
                            ' the second card sits at WestSpadeEndAt, the range is empty and the
                            ' sub exits with no skip.
                            For I = I + 1 To DataVariables.WestSpadeEndAt
                                If DataVariables.WestHandDiscard(I) = "P" Then
                                    Exit Sub
                                End If
                                ' For example, if the second-highest spade is found at index 5,
                                ' TempValue comes from index 6. The gap is then measured between
                                ' the second-highest value and that value.
                                TempValue = DataVariables.SortedWestHandValue(I)
                                ' The jokers setting decides which gap routine runs. Both get the
                                ' same arguments: "W" for West, the suit letter, the two values
                                ' and DataVariables.Answer. The result is then read from
                                ' DataVariables.GapCount, so whichever routine runs is relied on
                                ' to set it.
                                If DataVariables.Jokers = "Y" Then
                                    CheckGapCountWithJokers("W", "S", DataVariables.WestSecondHighestRemainingSpadeValue, TempValue, DataVariables.Answer)
                                Else
                                    CheckGapCount("W", "S", DataVariables.WestSecondHighestRemainingSpadeValue, TempValue, DataVariables.Answer)
                                End If
                                ' Only a count of exactly 1 sets the skip. Any other count,
                                ' including 0, returns with SkipSuit empty.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If DataVariables.WestTotalSpadeCount >= 2 Then
                    ' This mirrors the "U" case: West's bottom two remaining spades must match the
                    ' play's bottom two remaining spades.
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        If DataVariables.WestSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            If DataVariables.WestTotalSpadeCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalSpadeCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestSpadeEndAt To DataVariables.WestSpadeStartAt Step -1
                                ' The scan runs from the end of the spade slice back toward its
                                ' start. Unlike the up case, the match is handled inside the loop
                                ' instead of through a GoTo label.
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondLowestRemainingSpadeValue Then
                                    If DataVariables.WestHandDiscard(I) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The third card here is the slot just before the
                                    ' second-lowest one (I - 1). This is the reverse of the up
                                    ' case, which looks at I + 1.
                                    If DataVariables.WestHandDiscard(I - 1) = "P" Then 'Must have waited until discarding this suit
                                        Exit Sub
                                    End If
                                    ' For example, if the second-lowest spade is at index 9,
                                    ' TempValue is the value at index 8.
                                    TempValue = DataVariables.SortedWestHandValue(I - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        CheckGapCountWithJokers("W", "S", DataVariables.WestSecondLowestRemainingSpadeValue, TempValue, DataVariables.Answer)
                                    Else
                                        CheckGapCount("W", "S", DataVariables.WestSecondLowestRemainingSpadeValue, TempValue, DataVariables.Answer)
                                    End If
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next I
                            ' Reached only when no slot in the spade slice holds the second-lowest
                            ' value.
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Catches every spade path that has not already exited, such as a failed top-two or
            ' bottom-two match. Because of it, the heart, club and diamond tests never run when
            ' CheckSuit is "S".
            Exit Sub
        End If
        ' Hearts use the heart count, the heart remaining values and the WestHeartStartAt to
        ' WestHeartEndAt slice. The label is HaveSecondHeart because labels must be unique within
        ' one procedure, so each suit needs its own.
        If CheckSuit = "H" Then
            ' With no hearts the sub returns with SkipSuit empty.
            If DataVariables.WestTotalHeartCount = 0 Then
                Exit Sub
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestTotalHeartCount >= 2 Then
                    ' If West's top heart differs from the play's top heart, nothing below runs,
                    ' and the Exit Sub closing the heart block returns with no skip.
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        If DataVariables.WestSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            If DataVariables.WestTotalHeartCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalHeartCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestHeartStartAt To DataVariables.WestHeartEndAt
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondHighestRemainingHeartValue Then
                                    GoTo HaveSecondHeart
                                End If
                            Next I
                            Exit Sub
HaveSecondHeart:
                            If DataVariables.WestHandDiscard(I) = "P" Then 'Must have waited until discarding this suit
                                Exit Sub
                            End If
                            ' Looks only at the heart right after the second-highest one. Every
                            ' path through the body exits, so no later heart is ever examined.
                            For I = I + 1 To DataVariables.WestHeartEndAt
                                If DataVariables.WestHandDiscard(I) = "P" Then
                                    Exit Sub
                                End If
                                TempValue = DataVariables.SortedWestHandValue(I)
                                If DataVariables.Jokers = "Y" Then
                                    CheckGapCountWithJokers("W", "H", DataVariables.WestSecondHighestRemainingHeartValue, TempValue, DataVariables.Answer)
                                Else
                                    CheckGapCount("W", "H", DataVariables.WestSecondHighestRemainingHeartValue, TempValue, DataVariables.Answer)
                                End If
                                ' The skip depends only on the gap between the second-highest
                                ' heart and the next heart.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If DataVariables.WestTotalHeartCount >= 2 Then
                    ' In the downward direction, the two lowest remaining hearts are what must
                    ' match the play's values.
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        If DataVariables.WestSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            If DataVariables.WestTotalHeartCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalHeartCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestHeartEndAt To DataVariables.WestHeartStartAt Step -1
                                ' The second-lowest heart is searched from the top of the slice
                                ' downward, and the heart at I - 1 becomes the third card.
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondLowestRemainingHeartValue Then
                                    If DataVariables.WestHandDiscard(I) = "P" Then
                                        Exit Sub
                                    End If
                                    If DataVariables.WestHandDiscard(I - 1) = "P" Then 'Must have waited until discarding this suit
                                        Exit Sub
                                    End If
                                    TempValue = DataVariables.SortedWestHandValue(I - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        CheckGapCountWithJokers("W", "H", DataVariables.WestSecondLowestRemainingHeartValue, TempValue, DataVariables.Answer)
                                    Else
                                        CheckGapCount("W", "H", DataVariables.WestSecondLowestRemainingHeartValue, TempValue, DataVariables.Answer)
                                    End If
                                    ' As in every suit, a gap count of 1 is the only value that
                                    ' sets the skip here.
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Ends the heart block on every path, so the club and diamond tests never run for "H".
            Exit Sub
        End If
        ' Clubs repeat the same tests on the club count, the club remaining values and the
        ' WestClubStartAt to WestClubEndAt slice, using their own label, HaveSecondClub.
        If CheckSuit = "C" Then
            ' With no clubs the sub returns with SkipSuit empty.
            If DataVariables.WestTotalClubCount = 0 Then
                Exit Sub
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestTotalClubCount >= 2 Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        If DataVariables.WestSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            ' Exactly two clubs that match the play's top two give "Y" at once.
                            If DataVariables.WestTotalClubCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalClubCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestClubStartAt To DataVariables.WestClubEndAt
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondHighestRemainingClubValue Then
                                    GoTo HaveSecondClub
                                End If
                            Next I
                            Exit Sub
HaveSecondClub:
                            If DataVariables.WestHandDiscard(I) = "P" Then 'Must have waited until discarding this suit
                                Exit Sub
                            End If
                            ' Runs at most once and inspects only the club at I + 1. It is empty,
                            ' and so gives no skip, when the second-highest club is the last slot
                            ' in the club slice.
                            For I = I + 1 To DataVariables.WestClubEndAt
                                If DataVariables.WestHandDiscard(I) = "P" Then
                                    Exit Sub
                                End If
                                TempValue = DataVariables.SortedWestHandValue(I)
                                If DataVariables.Jokers = "Y" Then
                                    CheckGapCountWithJokers("W", "C", DataVariables.WestSecondHighestRemainingClubValue, TempValue, DataVariables.Answer)
                                Else
                                    CheckGapCount("W", "C", DataVariables.WestSecondHighestRemainingClubValue, TempValue, DataVariables.Answer)
                                End If
                                ' A gap count of exactly 1 between the second-highest club and the
                                ' next club is the only thing that sets the skip.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If DataVariables.WestTotalClubCount >= 2 Then
                    ' In the downward direction, the two lowest remaining clubs must equal the
                    ' play's two lowest.
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        If DataVariables.WestSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            If DataVariables.WestTotalClubCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalClubCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestClubEndAt To DataVariables.WestClubStartAt Step -1
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondLowestRemainingClubValue Then
                                    If DataVariables.WestHandDiscard(I) = "P" Then
                                        Exit Sub
                                    End If
                                    ' A "P" mark on the club before the second-lowest one also
                                    ' ends the check without a skip.
                                    If DataVariables.WestHandDiscard(I - 1) = "P" Then 'Must have waited until discarding this suit
                                        Exit Sub
                                    End If
                                    ' For the downward case, the value passed on is the club one
                                    ' slot lower than the second-lowest club.
                                    TempValue = DataVariables.SortedWestHandValue(I - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        CheckGapCountWithJokers("W", "C", DataVariables.WestSecondLowestRemainingClubValue, TempValue, DataVariables.Answer)
                                    Else
                                        CheckGapCount("W", "C", DataVariables.WestSecondLowestRemainingClubValue, TempValue, DataVariables.Answer)
                                    End If
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Ends the club block on every path, so the diamond test never runs for "C".
            Exit Sub
        End If
        ' Diamonds follow the same pattern with the diamond count, the diamond remaining values,
        ' the WestDiamondStartAt to WestDiamondEndAt slice and the label HaveSecondDiamond.
        If CheckSuit = "D" Then
            ' With no diamonds the sub returns with SkipSuit empty.
            If DataVariables.WestTotalDiamondCount = 0 Then
                Exit Sub
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestTotalDiamondCount >= 2 Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        If DataVariables.WestSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            ' Exactly two diamonds that match the play's top two set the skip
                            ' without any gap count.
                            If DataVariables.WestTotalDiamondCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalDiamondCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestDiamondStartAt To DataVariables.WestDiamondEndAt
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondHighestRemainingDiamondValue Then
                                    GoTo HaveSecondDiamond
                                End If
                            Next I
                            Exit Sub
HaveSecondDiamond:
                            If DataVariables.WestHandDiscard(I) = "P" Then 'Must have waited until discarding this suit
                                Exit Sub
                            End If
                            ' Runs at most once and examines only the diamond at I + 1.
                            For I = I + 1 To DataVariables.WestDiamondEndAt
                                If DataVariables.WestHandDiscard(I) = "P" Then
                                    Exit Sub
                                End If
                                TempValue = DataVariables.SortedWestHandValue(I)
                                If DataVariables.Jokers = "Y" Then
                                    CheckGapCountWithJokers("W", "D", DataVariables.WestSecondHighestRemainingDiamondValue, TempValue, DataVariables.Answer)
                                Else
                                    CheckGapCount("W", "D", DataVariables.WestSecondHighestRemainingDiamondValue, TempValue, DataVariables.Answer)
                                End If
                                ' Only a gap count of exactly 1 sets the skip for diamonds.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next I
                            Exit Sub
                        End If
                    End If
                End If
            Else
                If DataVariables.WestTotalDiamondCount >= 2 Then
                    ' In the downward direction, the two lowest remaining diamonds must match the
                    ' play's two lowest.
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        If DataVariables.WestSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            If DataVariables.WestTotalDiamondCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            End If
                            If DataVariables.WestTotalDiamondCount < 3 Then
                                Exit Sub
                            End If
                            'Must Have 3 so check 3rd one too
                            For I = DataVariables.WestDiamondEndAt To DataVariables.WestDiamondStartAt Step -1
                                ' On the first slot from the end that holds the second-lowest
                                ' diamond, the code checks the "P" marks on that slot and on I -
                                ' 1, then measures the gap to the diamond at I - 1.
                                If DataVariables.SortedWestHandValue(I) = DataVariables.WestSecondLowestRemainingDiamondValue Then
                                    If DataVariables.WestHandDiscard(I) = "P" Then
                                        Exit Sub
                                    End If
                                    If DataVariables.WestHandDiscard(I - 1) = "P" Then 'Must have waited until discarding this suit
                                        Exit Sub
                                    End If
                                    TempValue = DataVariables.SortedWestHandValue(I - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        CheckGapCountWithJokers("W", "D", DataVariables.WestSecondLowestRemainingDiamondValue, TempValue, DataVariables.Answer)
                                    Else
                                        CheckGapCount("W", "D", DataVariables.WestSecondLowestRemainingDiamondValue, TempValue, DataVariables.Answer)
                                    End If
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next I
                            ' Reached only when no diamond slot holds the second-lowest value.
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Ends the diamond block. Any CheckSuit other than the four letters reaches End Sub
            ' with SkipSuit still empty.
            Exit Sub
        End If
    End Sub

End Module
