' Decides whether West should bid and returns the verdict through the ByRef Ans: "Y" to bid, "M"
' when no rule settles it, or an empty string. It reads shared auction state from DataVariables
' (CurrentDealer, the winning level and suit, each side's board score and bump flag, and each
' seat's selected bid and trump suit), plus the seat name in frmPlayTable.WBB. Rules are tried in
' a fixed order, and the first one that exits decides the answer, so reordering the blocks changes
' results. On some dealer-1 paths it also rewrites SelectedWestBid, and one path copies that bid
' to frmA.SBC.
Partial Module West

    Private Sub WestShouldIBid(ByRef Ans As String)
        Dim ScorePts As Integer
        Dim GameLevel As Integer
        ' Every Exit Sub below that does not set Ans returns this empty string.
        Ans = ""
        ' With dealer 1 and a winning level of 0, West answers Y before any other rule is checked.
        If DataVariables.CurrentDealer = 1 Then
            If DataVariables.WinningBidLevel = 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If
        If DataVariables.CurrentDealer = 1 Then
            If frmPlayTable.WBB.Text = "South" Or frmPlayTable.WBB.Text = "North" Then
                ' Runs only when WBB is South or North and SouthNorthBoard is not negative;
                ' otherwise control falls to the rules below. ScorePts starts at 0, so if
                ' East-West is negative or has a bump, only the game level counts.
                If DataVariables.SouthNorthBoard >= 0 Then
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" Then
                        ScorePts = DataVariables.SouthNorthBoard
                    End If
                    ' A WinningSuit of "No" doubles the level. Example: SouthNorthBoard 4 and
                    ' level 2 in "No" give 4 + 4 = 8, which reaches 7. In any other suit they give
                    ' 4 + 2 = 6, which falls through to the later rules.
                    If DataVariables.WinningSuit = "No" Then
                        GameLevel = DataVariables.WinningBidLevel * 2
                    Else
                        GameLevel = DataVariables.WinningBidLevel
                    End If
                    ScorePts = ScorePts + GameLevel
                    If ScorePts >= 7 Then
                        If frmPlayTable.WBB.Text = "North" Then
                            ' West takes the holder's bid unchanged when its own trump is N and
                            ' the winning suit is not "No"; otherwise it goes one level higher.
                            If DataVariables.WinningSuit <> "No" And DataVariables.SelectedWestTrumpSuit = "N" Then
                                DataVariables.SelectedWestBid = DataVariables.SelectedNorthBid
                            Else
                                DataVariables.SelectedWestBid = DataVariables.SelectedNorthBid + 1
                            End If
                        End If
                        If frmPlayTable.WBB.Text = "South" Then
                            If DataVariables.WinningSuit <> "No" And DataVariables.SelectedWestTrumpSuit = "N" Then
                                DataVariables.SelectedWestBid = DataVariables.SelectedSouthBid
                            Else
                                DataVariables.SelectedWestBid = DataVariables.SelectedSouthBid + 1
                            End If
                        End If
                        ' The form shows the computed bid before the range checks, so a value of 7
                        ' or more is displayed even though it is then reset to 0.
                        DataVariables.frmA.SBC.Text = DataVariables.SelectedWestBid
                        If DataVariables.SelectedWestBid >= 7 Then
                            DataVariables.SelectedWestBid = 0
                            Ans = "Y"
                            Exit Sub

                        End If
                        ' Below 7 the bid is floored at 4, so a computed 2 becomes 4 while a
                        ' computed 5 stays 5.
                        If DataVariables.SelectedWestBid < 4 Then
                            DataVariables.SelectedWestBid = 4
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

        '************************************************************************************
        If DataVariables.CurrentDealer = 1 And Trim(frmPlayTable.WBB.Text) = "" Then
            Ans = ""
        Else
            ' Caps a West bid that is above the winning level. It becomes the same level when
            ' West's trump is N, or one above otherwise. Example: winning level 3 with West at 5
            ' becomes 3 or 4.
            If DataVariables.CurrentDealer = 1 And DataVariables.SelectedWestBid > DataVariables.WinningBidLevel Then
                If DataVariables.SelectedWestTrumpSuit = "N" Then
                    DataVariables.SelectedWestBid = DataVariables.WinningBidLevel
                    Ans = "Y"
                Else
                    DataVariables.SelectedWestBid = DataVariables.WinningBidLevel + 1
                    Ans = "Y"
                End If
                Exit Sub
            End If
            ' For dealer 3, West continues only when EastWestBoard is 0, or when it is negative
            ' and West already has a bid.
            If DataVariables.CurrentDealer = 3 Then
                If DataVariables.EastWestBoard < 0 And DataVariables.SelectedWestBid = 0 Then
                    Ans = ""
                    Exit Sub
                End If
                If DataVariables.EastWestBoard > 0 Then
                    Ans = ""
                    Exit Sub
                End If
            End If
            ' A West trump of N gives Y for every case that reaches this point.
            If DataVariables.SelectedWestTrumpSuit = "N" Then
                Ans = "Y"
                Exit Sub
            End If
            ' South holds the bid for dealer 1 or 2. Every path in this block exits, so the later
            ' rules never see a South holder in these cases.
            If (DataVariables.CurrentDealer = 1 Or DataVariables.CurrentDealer = 2) And Trim(frmPlayTable.WBB.Text) = "South" Then
                If DataVariables.SelectedSouthTrumpSuit = "N" Then
                    ' Each early exit here leaves Ans empty. Only an East-West board of 0 or more
                    ' with no bump, after these checks, gives Y.
                    If DataVariables.SouthNorthBoard <= -5 Then
                        Exit Sub
                    End If
                    If DataVariables.SouthNorthBoard <= -2 And DataVariables.SelectedSouthBid = 3 Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedEastBid >= 3 And DataVariables.EastHandDirection = DataVariables.SouthHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedWestBid >= 3 And DataVariables.WestHandDirection = DataVariables.SouthHandDirection Then
                        If DataVariables.CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    Exit Sub
                Else

                    ' ScorePts is the negated East-West deficit plus the winning level. Example:
                    ' EastWestBoard -5 and level 2 give 5 + 2 = 7, so West passes.
                    ScorePts = 0
                    If DataVariables.EastWestBoard < 0 Then ScorePts = 0 - DataVariables.EastWestBoard
                    ScorePts = ScorePts + DataVariables.WinningBidLevel
                    If ScorePts >= 7 Then
                        Ans = ""
                        Exit Sub
                    End If
                    ' When South-North is behind, any blocking condition exits empty. Otherwise a
                    ' non-negative East-West board gives Y.
                    If DataVariables.SouthNorthBoard < 0 Then
                        If DataVariables.SelectedEastBid >= 3 Then
                            Exit Sub
                        End If
                        If DataVariables.SouthHandDirection = DataVariables.WestHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.SelectedEastBid > 0 And DataVariables.EastHandDirection = DataVariables.SouthHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestBoard >= 0 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' This test requires SouthNorthBoard above 2, a condition the matching North
                    ' test does not have.
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" And DataVariables.SelectedWestBid > 0 And DataVariables.SouthNorthBoard > 2 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    ScorePts = 0
                    ' With suit "No" the sum is 2·level + SouthNorthBoard + level. Example: level
                    ' 2 and board 1 give 4 + 1 + 2 = 7, so the answer is Y unless East-West has a
                    ' bump. In another suit the same inputs give 3 and the branch exits empty.
                    If DataVariables.WinningSuit = "No" Then
                        ScorePts = DataVariables.WinningBidLevel * 2
                    End If
                    ScorePts = ScorePts + DataVariables.SouthNorthBoard + DataVariables.WinningBidLevel
                    If ScorePts >= 7 Then
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                    Exit Sub
                End If
            End If
            ' An East holder with trump N at exactly 3 gives Y. Any other East case skips the
            ' North block and reaches the dealer 2/3 rule or M.
            If (DataVariables.CurrentDealer = 1 Or DataVariables.CurrentDealer = 2) And Trim(frmPlayTable.WBB.Text) = "East" Then
                If DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.SelectedEastBid = 3 Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
            ' Mirrors the South rules for North with dealer 1 only. On the trump-N path, a Y is
            ' not followed by an immediate exit, but the block still ends at the Exit Sub after
            ' it.
            If DataVariables.CurrentDealer = 1 And Trim(frmPlayTable.WBB.Text) = "North" Then
                If DataVariables.SelectedNorthTrumpSuit = "N" Then
                    If DataVariables.SouthNorthBoard <= -5 Then
                        Exit Sub
                    End If
                    If DataVariables.SouthNorthBoard <= -2 And DataVariables.SelectedNorthBid = 3 Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedEastBid >= 3 And DataVariables.EastHandDirection = DataVariables.NorthHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedWestBid >= 3 And DataVariables.WestHandDirection = DataVariables.NorthHandDirection Then
                        If DataVariables.CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" Then
                        Ans = "Y"
                    Else
                    End If

                Else
                    ' This uses the same deficit test as the South branch: a negated EastWestBoard
                    ' plus the level of 7 or more leaves Ans empty.
                    ScorePts = 0
                    If DataVariables.EastWestBoard < 0 Then ScorePts = 0 - DataVariables.EastWestBoard
                    ScorePts = ScorePts + DataVariables.WinningBidLevel
                    If ScorePts >= 7 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If DataVariables.SouthNorthBoard < 0 Then
                        If DataVariables.SelectedEastBid >= 3 Then
                            Exit Sub
                        End If
                        If DataVariables.WestHandDirection = DataVariables.NorthHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.SelectedEastBid > 0 And DataVariables.EastHandDirection = DataVariables.NorthHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestBoard >= 0 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' This test has no SouthNorthBoard threshold, so a positive West bid and an
                    ' undamaged East-West board are enough for Y.
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" And DataVariables.SelectedWestBid > 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    ScorePts = 0
                    If DataVariables.WinningSuit = "No" Then
                        ScorePts = DataVariables.WinningBidLevel * 2
                    End If
                    ScorePts = ScorePts + DataVariables.SouthNorthBoard + DataVariables.WinningBidLevel
                    If ScorePts >= 7 Then
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    Else
                    End If
                End If
                Exit Sub
            End If
            ' Needs no South-North bump and a positive EastWestBoard, then uses the same sum with
            ' EastWestBoard in place of SouthNorthBoard. Example: level 1 in a suit with board 6
            ' gives 0 + 6 + 1 = 7, so Y unless East-West has a bump.
            If (DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3) And DataVariables.SouthNorthHasBump = "" Then

                If DataVariables.EastWestBoard > 0 Then
                    ScorePts = 0
                    If DataVariables.WinningSuit = "No" Then
                        ScorePts = DataVariables.WinningBidLevel * 2
                    End If
                    ScorePts = ScorePts + DataVariables.EastWestBoard + DataVariables.WinningBidLevel
                    If ScorePts >= 7 Then
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If

            End If
            ' Any case that no rule above settled returns M.
            Ans = "M"
            Exit Sub
        End If
    End Sub
End Module
