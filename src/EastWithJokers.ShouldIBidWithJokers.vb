' Decides whether the East seat should bid in a jokers game. It reports the decision through the
' ByRef string Ans: "Y" to bid, empty to pass, or "M" in one fall-through case. It often rewrites
' SelectedEastBid as the level East should bid. The routine reads shared module state: dealer,
' winning level and suit, each seat's chosen bid, suit and hand direction, joker counts,
' tournament scores and board values, plus the text of frmJ.WBB, which the code compares against
' the seat names "North", "South" and "West". With tournament rules on, a score-driven block
' decides and exits unless it jumps to the WestBidCheck label. Otherwise, or after that jump,
' shared checks run, followed by either a tournament branch for dealers 0 and 3 or a board-driven
' branch for every other case.
Partial Module EastWithJokers
    ''' <summary>
    ''' Ans is cleared on entry, so the value passed in never matters. Besides Ans, the routine may
    ''' overwrite SelectedEastBid, SelectedEastTrumpSuit, the module-level ActualBid and
    ''' frmA.SBC.Text, so callers should reread those after the call. Raised bids are usually
    ''' cancelled back to 0 with a pass once they reach 7; a few score checks cancel only at 8.
    ''' </summary>
    Private Sub EastShouldIBidWithJokers(ByRef Ans As String)
        ' DealersAdjustedScore is reused with different meanings along different paths: EW score
        ' minus (bid plus NS score), EW minus NS, NS minus EW, and a sum of board and level. Check
        ' which formula is in force before changing a threshold.
        Dim DealersAdjustedScore, ActualBoard, AdjustedBid As Integer
        Ans = ""

        ' currentdealer = 0, 1 , 2,3
        If CurrentDealer = 3 Then
            If WinningBidLevel = 0 Then
                Ans = "Y"
                Return
            End If
        End If

        ' Tournament block. Every path inside it ends the routine, except two jumps to
        ' WestBidCheck that skip the non-tournament checks below.
        If PlayTournamentRules = "Y" Then
            ' Round -2 gets its own rules, which run before any score test.
            If TournamentRound = -2 Then
                ' Dealer 0 with nobody bidding and no East choice yet opens at 4.
                If CurrentDealer = 0 And WinningBidLevel = 0 Then
                    If SelectedEastBid = 0 Then
                        SelectedEastBid = 4
                        Ans = "Y"
                        Return
                    End If
                End If
                ' If East already holds a bid while frmJ.WBB reads West, the bid is cleared and
                ' East passes.
                If SelectedEastBid > 0 And frmJ.WBB.Text = "West" Then
                    SelectedEastBid = 0
                    Ans = ""
                    Return
                End If

                If SelectedEastBid > 0 And frmJ.WBB.Text <> "West" Then
                    ' East in NT over a winning suit other than "No" matches the winning level
                    ' instead of topping it, or opens 4 when nobody has bid. Example: winning
                    ' level 5 in a suit gives East 5.
                    If SelectedEastTrumpSuit = "N" And WinningSuit <> "No" Then
                        If WinningBidLevel = 0 Then
                            SelectedEastBid = 4
                            Ans = "Y"
                            Return
                        Else
                            SelectedEastBid = WinningBidLevel
                            Ans = "Y"
                            Return
                        End If
                    End If
                    If WinningBidLevel = 0 Then
                        SelectedEastBid = 4
                        Ans = "Y"
                        Return
                    Else
                        ' Otherwise East goes one above the winning level. Example: level 6
                        ' becomes 7, which the next test cancels.
                        SelectedEastBid = WinningBidLevel + 1
                    End If

                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Return
                    End If
                    Ans = "Y"
                    Return
                End If
            End If
            ' A non-positive EW score with a non-negative NS score, or dealer 2, skips the score
            ' logic below and goes straight to the shared checks.
            If EastWestTournamentScore <= 0 And NorthSouthTournamentScore >= 0 Then
                GoTo WestBidCheck
            ElseIf CurrentDealer = 2 Then
                GoTo WestBidCheck
            ElseIf CurrentDealer = 0 Or CurrentDealer = 3 Then
                If SelectedEastBid > 0 Then
                    If SelectedEastBid > 0 And SelectedEastBid <= SelectedSouthBid And SelectedEastTrumpSuit <> "N" Then
                        If frmJ.WBB.Text = "South" Then
                            If EastHandDirection = WestHandDirection And EastHandDirection = SouthHandDirection Then
                                Ans = ""
                                Return
                            End If
                        End If
                        If frmJ.WBB.Text = "North" And SelectedEastBid <= SelectedNorthBid And SelectedEastTrumpSuit <> "N" Then
                            If EastHandDirection = NorthHandDirection And EastHandDirection = WestHandDirection Then
                                Ans = ""
                                Return
                            End If
                        End If
                        If SelectedEastBid > 0 Then
                            If EastHandJokerCount > 0 Then
                                Ans = ""
                                Return
                            End If
                        End If
                    End If
                End If
            End If
            ' Worked example: EW 10, NS 12, winning level 3 with South in NT gives ActualBid 6 and
            ' a score of 10 - (6 + 12) = -8. ActualBid is not among the locals (the local is
            ' ActualBoard), so this writes shared state.
            If frmJ.WBB.Text = "South" Then
                ActualBid = WinningBidLevel
                If SelectedSouthTrumpSuit = "N" Then ActualBid = WinningBidLevel * 2
                DealersAdjustedScore = EastWestTournamentScore - (ActualBid + NorthSouthTournamentScore)
                ' In round 3 or later with a negative score, East bids if it already tops South.
                ' Otherwise a suit bid is raised to South + 1 and a NT bid matches South. No
                ' answer is set after the raise, so the following checks decide.
                If TournamentRound >= 3 And DealersAdjustedScore < 0 Then
                    If SelectedEastBid > SelectedSouthBid Then
                        Ans = "Y"
                        Return
                    Else
                        If SelectedEastBid <= SelectedSouthBid And SelectedEastTrumpSuit <> "N" Then
                            SelectedEastBid = SelectedSouthBid + 1
                        Else
                            SelectedEastBid = SelectedSouthBid
                        End If
                        ' This branch cancels only at 8, so a raise to exactly 7 survives.
                        ' Example: South 6 in a suit gives East 7, which is kept.
                        If SelectedEastBid >= 8 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Return
                        End If
                    End If
                End If
                ' After a +1 raise East now tops South, so this repeat answers Y when the score is
                ' -7 or lower. A matched NT level is not above South, so it is set to the same
                ' value again and left to the later checks. Scores from -6 to -1 also carry the
                ' raised bid onward.
                If TournamentRound >= 3 And DealersAdjustedScore <= -7 Then
                    If SelectedEastBid > SelectedSouthBid Then
                        Ans = "Y"
                        Return
                    Else
                        If SelectedEastBid <= SelectedSouthBid And SelectedEastTrumpSuit <> "N" Then
                            SelectedEastBid = SelectedSouthBid + 1
                        Else
                            SelectedEastBid = SelectedSouthBid
                        End If
                        If SelectedEastBid >= 8 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Return
                        End If
                    End If
                End If
            End If


            ' Same score formula for North. Unlike the South branch, this one answers Y directly
            ' after raising or matching.
            If frmJ.WBB.Text = "North" Then
                ActualBid = WinningBidLevel
                If SelectedNorthTrumpSuit = "N" Then ActualBid = WinningBidLevel * 2

                DealersAdjustedScore = EastWestTournamentScore - (ActualBid + NorthSouthTournamentScore)
                If TournamentRound >= 3 And DealersAdjustedScore < 0 Then
                    If SelectedEastBid > SelectedNorthBid Then
                        Ans = "Y"
                        Return
                    Else
                        If SelectedEastBid <= SelectedNorthBid And SelectedEastTrumpSuit <> "N" Then
                            SelectedEastBid = SelectedNorthBid + 1
                        Else
                            SelectedEastBid = SelectedNorthBid
                        End If
                        If SelectedEastBid >= 8 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Return
                        End If
                        Ans = "Y"
                        Return
                    End If
                End If
                If TournamentRound >= 3 And DealersAdjustedScore <= -7 And CurrentDealer = 0 Then
                    If SelectedEastBid > SelectedNorthBid Then
                        Ans = "Y"
                        Return
                    Else
                        If SelectedEastBid <= SelectedNorthBid And SelectedEastTrumpSuit <> "N" Then
                            SelectedEastBid = SelectedNorthBid + 1
                        Else
                            SelectedEastBid = SelectedNorthBid
                        End If
                        If SelectedEastBid >= 8 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Return
                        End If
                        Ans = "Y"
                        Return
                    End If
                End If
            End If
            ' With West named, round 3 onward answers purely on whether East's bid tops West's.
            If frmJ.WBB.Text = "West" Then

                If TournamentRound >= 3 Then
                    If SelectedEastBid <= SelectedWestBid Then
                        Ans = ""
                        Return
                    Else
                        Ans = "Y"
                        Return
                    End If
                End If
            End If
            ' Dealers 2 and 0 with a chosen East bid of 4 or more bid without the score tests
            ' below.
            If CurrentDealer = 2 Or CurrentDealer = 0 Then
                If SelectedEastBid >= 4 Then
                    Ans = "Y"
                    Return
                End If
            End If
            ' Plain score gap. Example: EW 20, NS 5 gives 15, which passes immediately.
            DealersAdjustedScore = EastWestTournamentScore - NorthSouthTournamentScore
            If DealersAdjustedScore > 14 Then
                Ans = ""
                Return
            End If

            ' Enters on a gap of -5 or less (or -10 or less), or, with both scores non-negative
            ' and dealer 3 or 0, on a gap of 5 or more in round 3+ or 10 or more in round 2.
            ' Example: EW 3 and NS 9 give -6 and enter; EW 12 and NS 6 in round 3 with dealer 0
            ' give 6 and enter.
            If (DealersAdjustedScore <= -5 Or
                    (NorthSouthTournamentScore >= 0 And EastWestTournamentScore >= 0 And TournamentRound >= 3 And
                 DealersAdjustedScore >= 5 And (CurrentDealer = 3 Or CurrentDealer = 0))) Or (DealersAdjustedScore <= -10 Or
                     (NorthSouthTournamentScore >= 0 And EastWestTournamentScore >= 0 And TournamentRound = 2 And
                      DealersAdjustedScore >= 10 And (CurrentDealer = 3 Or CurrentDealer = 0))) Then

                ' East in NT against a suit winning bid, with frmJ.WBB not West, matches the
                ' winning level (4 when nobody has bid). It passes if West has bid under dealer 3
                ' or 0, or if East has no bid and the gap is -7 or lower.
                If SelectedEastTrumpSuit = "N" And WinningSuit <> "No" And frmJ.WBB.Text <> "West" Then
                    If SelectedWestBid > 0 And (CurrentDealer = 3 Or CurrentDealer = 0) Then Ans = "" : Exit Sub
                    If SelectedEastBid = 0 And DealersAdjustedScore <= -7 Then
                        Ans = ""
                        Exit Sub
                    End If

                    SelectedEastBid = WinningBidLevel
                    If WinningBidLevel = 0 Then SelectedEastBid = 4
                    Ans = "Y"
                    Exit Sub
                End If


                ' Without a chosen bid, a gap of -7 or lower passes; a gap of 7 or more always
                ' passes. From the example above, a gap of 6 still bids, but 8 passes here.
                If SelectedEastBid = 0 And DealersAdjustedScore <= -7 Then
                    Ans = ""
                    Exit Sub
                End If
                If DealersAdjustedScore >= 7 Then
                    Ans = ""
                    Exit Sub
                End If
                ' The surviving cases bid one above the winning level, or open 4 when nobody has
                ' bid. No 7 cap is applied on this path.
                SelectedEastBid = WinningBidLevel + 1
                If WinningBidLevel = 0 Then SelectedEastBid = 4

                Ans = "Y"
                Exit Sub
            End If
            ' Remaining round-3+ cases bid only when nobody has bid and East's choice is at least
            ' 4; everything else passes.
            If DealersAdjustedScore >= -5 And TournamentRound >= 3 Then
                If WinningBidLevel = 0 And SelectedEastBid >= 4 Then
                    Ans = "Y"
                    Exit Sub
                Else
                    Ans = ""
                    Exit Sub
                End If
            End If

            ' Outside dealer 3, East with no choice, no winning bid and no jokers passes.
            If CurrentDealer <> 3 Then
                If SelectedEastBid = 0 And WinningBidLevel = 0 And EastHandJokerCount = 0 Then
                    Ans = ""
                    Exit Sub
                End If
            End If
            ' A chosen East bid answers Y. The exception is dealer 3 facing West, where only a NT
            ' bid at or above the winning level qualifies.
            If SelectedEastBid > 0 Then
                If CurrentDealer = 3 Then
                    If frmJ.WBB.Text = "West" Then
                        If SelectedEastTrumpSuit = "N" And SelectedEastBid >= WinningBidLevel Then
                            Ans = "Y"
                            Exit Sub
                        Else
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                End If
                Ans = "Y"
                Exit Sub
            End If
            If SelectedEastBid > 0 Then
                Ans = "Y"
                Exit Sub
            End If
            ' Arriving here means East has no chosen bid, so the tournament block ends with a
            ' pass.
            Exit Sub
        End If


        ' These first checks run only with tournament rules off, because the tournament block
        ' either exits or jumps to the label below them. A chosen 7 bids outright; a winning level
        ' of 7 passes.
        If SelectedEastBid = 7 Then
            Ans = "Y"
            Exit Sub
        End If
        If WinningBidLevel = 7 Then
            Ans = ""
            Exit Sub
        End If
        If PlayTournamentRules = "Y" And Trim(frmJ.WBB.Text) = "West" Then
            If CurrentDealer = 3 Then
                Ans = ""
                Exit Sub
            End If
        End If
' Jump target from the tournament score checks. From here on both modes share code, and the
' PlayTournamentRules tests separate them.
WestBidCheck:
        ' Under tournament rules with West named, East passes unless it tops West's bid. Dealer 3
        ' also passes when East and West share a hand direction.
        If PlayTournamentRules = "Y" And Trim(frmJ.WBB.Text) = "West" Then
            If SelectedEastBid <= SelectedWestBid Then
                Ans = ""
                Exit Sub
            End If
            If CurrentDealer = 3 Then
                If EastHandDirection = WestHandDirection Then
                    Ans = ""
                    Exit Sub
                End If
            End If
        End If
        ' Under tournament rules in round 2 or later, East holding a joker but no chosen bid opens
        ' at 4 when nobody has bid. The new bid is also written into frmA.SBC.Text.
        If SelectedEastBid = 0 And EastHandJokerCount >= 1 And
                TournamentRound >= 2 And PlayTournamentRules = "Y" Then
            If WinningBidLevel = 0 Then
                Ans = "Y"
                SelectedEastBid = 4
                frmA.SBC.Text = SelectedEastBid
                Exit Sub
            End If
        End If
        ' Still no chosen East bid under tournament rules. Dealer 3 in round 3+ may take over
        ' North's or South's bid plus one, depending on evaluation counts and joker holdings, and
        ' each raise is cancelled at 7.
        If SelectedEastBid = 0 And PlayTournamentRules = "Y" Then

            If CurrentDealer = 3 And TournamentRound >= 3 Then
                ' A TotalEvaluateCnt under 20 passes, so every later test in this block sees a
                ' count of at least 20.
                If TotalEvaluateCnt < 20 Then
                    Ans = ""
                    Exit Sub
                End If
            End If
            ' Applies only at winning levels 5 and 6. East in NT against a "No" winning suit
            ' passes.
            If CurrentDealer = 3 And TournamentRound >= 3 And (WinningBidLevel >= 5 And WinningBidLevel <= 6) Then
                If SelectedEastTrumpSuit = "N" And WinningSuit = "No" Then
                    Ans = ""
                    Exit Sub
                End If
                ' With a count above 30 and West bidding in East's direction, East in NT over a
                ' suit matches the winning level and mirrors it into frmA.SBC.Text. Any other suit
                ' raises above North or South instead.
                If TotalEvaluateCnt > 30 Then
                    If SelectedWestBid > 0 And WestHandDirection = EastHandDirection Then
                        If SelectedEastTrumpSuit = "N" And WinningSuit <> "No" Then
                            If SelectedEastBid >= 7 Then
                                SelectedEastBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            SelectedEastBid = WinningBidLevel
                            frmA.SBC.Text = SelectedEastBid
                            Exit Sub
                        Else
                            ' Any frmJ.WBB text other than North takes South's bid as the base.
                            ' Example: South 5 gives East 6; South 6 gives 7, which is cancelled.
                            If frmJ.WBB.Text = "North" Then
                                SelectedEastBid = SelectedNorthBid + 1
                            Else
                                SelectedEastBid = SelectedSouthBid + 1
                            End If
                            If SelectedEastBid >= 7 Then
                                SelectedEastBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If


                ' North holding exactly one joker with EvaluateStrongestCount of 7 or more is
                ' enough alone; no West test is needed.
                If NorthHandJokerCount = 1 And EvaluateStrongestCount >= 7 Then
                    If frmJ.WBB.Text = "North" Then
                        SelectedEastBid = SelectedNorthBid + 1
                    Else
                        SelectedEastBid = SelectedSouthBid + 1
                    End If
                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                ' North's joker count is tested here, not East's. Two North jokers with a count
                ' over 30 or a strongest count of 6 or more also raise.
                If NorthHandJokerCount = 2 And (TotalEvaluateCnt > 30 Or EvaluateStrongestCount >= 6) Then

                    If frmJ.WBB.Text = "North" Then
                        SelectedEastBid = SelectedNorthBid + 1
                    Else
                        SelectedEastBid = SelectedSouthBid + 1
                    End If
                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Exit Sub
                    End If

                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                ' The remaining one-joker and strongest-count cases also require West to have bid
                ' in East's direction before raising.
                If NorthHandJokerCount = 1 And (TotalEvaluateCnt > 35 Or EvaluateStrongestCount >= 6) Then
                    If SelectedWestBid > 0 And WestHandDirection = EastHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedEastBid = SelectedNorthBid + 1
                        Else
                            SelectedEastBid = SelectedSouthBid + 1
                        End If
                        If SelectedEastBid >= 7 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                If NorthHandJokerCount = 1 And EvaluateStrongestCount >= 7 Then
                    If SelectedWestBid > 0 And WestHandDirection = EastHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedEastBid = SelectedNorthBid + 1
                        Else
                            SelectedEastBid = SelectedSouthBid + 1
                        End If
                        If SelectedEastBid >= 7 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If

                If EvaluateStrongestCount >= 8 Then
                    If SelectedWestBid > 0 And WestHandDirection = EastHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedEastBid = SelectedNorthBid + 1
                        Else
                            SelectedEastBid = SelectedSouthBid + 1
                        End If
                        If SelectedEastBid >= 7 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Tournament branch for dealers 0 and 3, reached after the shared checks both from the
        ' non-tournament path and through the jump.
        If PlayTournamentRules = "Y" And (CurrentDealer = 0 Or CurrentDealer = 3) Then
            If SelectedWestBid > 0 Then
                If SelectedEastBid > 0 Then
                    If WinningBidLevel >= 5 And WinningBidLevel < 7 Then
                        If EastHandDirection = WestHandDirection Then
                            ' When both partners bid in the same direction at level 5 or 6 and
                            ' CardCount(0) is at least 2, East switches to NT at the winning
                            ' level. It goes one above instead if the seat named in frmJ.WBB bid
                            ' NT.
                            If CardCount(0) >= 2 Then
                                Ans = "Y"
                                ' Ans is set before the cap, so a level of 7 or more resets both
                                ' the bid and the answer.
                                SelectedEastTrumpSuit = "N"
                                SelectedEastBid = WinningBidLevel
                                If frmJ.WBB.Text = "North" And SelectedNorthTrumpSuit = "N" Then SelectedEastBid = SelectedNorthBid + 1
                                If frmJ.WBB.Text = "South" And SelectedSouthTrumpSuit = "N" Then SelectedEastBid = SelectedSouthBid + 1
                                If SelectedEastBid >= 7 Then
                                    SelectedEastBid = 0
                                    Ans = ""
                                    Exit Sub
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' The sign is reversed from the earlier score gaps: positive here means NS leads.
            DealersAdjustedScore = NorthSouthTournamentScore - EastWestTournamentScore
            If WinningSuit = "No" Then
                ' A "No" winning suit counts the level twice. Example: level 4, NS 12, EW 9 gives
                ' 8 + 3 = 11.
                AdjustedBid = WinningBidLevel * 2
                AdjustedBid = AdjustedBid + DealersAdjustedScore


                ' And binds tighter than Or, so this reads as (round 3+ and AdjustedBid at least
                ' the EW score) or (AdjustedBid above 10 and East holding a bid). The example
                ' above qualifies in round 3 because 11 >= 9.
                If frmJ.WBB.Text = "North" And (TournamentRound >= 3 And AdjustedBid >= EastWestTournamentScore Or AdjustedBid > 10 And SelectedEastBid > 0) Then
                    ' Before raising, East passes with two jokers against a North suit bid at high
                    ' levels, or with CardCount(0) of 2 or 3+ against a North NT bid at levels 5
                    ' or 4 and up.
                    If EastHandJokerCount = 2 And CardCount(0) >= 1 And SelectedNorthTrumpSuit <> "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If EastHandJokerCount = 2 And SelectedNorthTrumpSuit <> "N" And WinningBidLevel >= 6 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If CardCount(0) >= 3 And SelectedNorthTrumpSuit = "N" And WinningBidLevel >= 4 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If CardCount(0) >= 2 And SelectedNorthTrumpSuit = "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                        Exit Sub
                    End If
                    ' Raises to North + 1, capped at 7. There is no Exit Sub here, but nothing
                    ' runs after this branch.
                    SelectedEastBid = SelectedNorthBid + 1
                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                    Else
                        Ans = "Y"
                    End If
                Else
                    If frmJ.WBB.Text = "South" And (TournamentRound >= 3 And AdjustedBid >= EastWestTournamentScore Or AdjustedBid > 10 And SelectedEastBid > 0) Then
                        If EastHandJokerCount = 2 And CardCount(0) >= 1 And SelectedSouthTrumpSuit <> "N" And WinningBidLevel >= 5 Then
                            Ans = ""
                            Exit Sub
                        End If
                        If EastHandJokerCount = 2 And SelectedSouthTrumpSuit <> "N" And WinningBidLevel >= 6 Then
                            Ans = ""
                            Exit Sub
                        End If
                        If CardCount(0) >= 3 And SelectedSouthTrumpSuit = "N" And WinningBidLevel >= 4 Then
                            Ans = ""
                            Exit Sub
                        End If
                        If CardCount(0) >= 2 And SelectedSouthTrumpSuit = "N" And WinningBidLevel >= 5 Then
                            Ans = ""
                            Exit Sub
                        End If
                        SelectedEastBid = SelectedSouthBid + 1
                        If SelectedEastBid >= 7 Then
                            SelectedEastBid = 0
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    Else
                        ' When neither North nor South qualifies, East bids. The exception is
                        ' dealer 3 facing West before round 3 with a level above 4.
                        If frmJ.WBB.Text = "West" Then
                            If CurrentDealer = 3 Then
                                If TournamentRound < 3 Then
                                    If WinningBidLevel > 4 Then
                                        Ans = ""
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            Else
                ' Any other winning suit counts the level once.
                AdjustedBid = WinningBidLevel + DealersAdjustedScore
                ' Worked example: level 3 in hearts, NS 10, EW 8 gives 3 + 2 = 5. In round 3, 5 is
                ' below 8, so this fires only if 5 exceeded 10 with a chosen bid, which it does
                ' not; control moves to the West test and then the default Y.
                If frmJ.WBB.Text = "North" And (TournamentRound >= 3 And AdjustedBid >= EastWestTournamentScore Or AdjustedBid > 10 And SelectedEastBid > 0) Then
                    SelectedEastBid = SelectedNorthBid + 1
                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                If frmJ.WBB.Text = "South" And (TournamentRound >= 3 And AdjustedBid >= EastWestTournamentScore Or AdjustedBid > 10 And SelectedEastBid > 0) Then

                    SelectedEastBid = SelectedSouthBid + 1
                    If SelectedEastBid >= 7 Then
                        SelectedEastBid = 0
                        Ans = ""
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                If frmJ.WBB.Text = "West" Then
                    If CurrentDealer = 3 Then
                        If TournamentRound < 3 Then
                            If WinningBidLevel > 4 Then
                                Ans = ""
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                Ans = "Y"
                Exit Sub
            End If
        Else

            ' The empty Then means the board-negative block runs only when EastWestBoard is below
            ' 0, and that block always exits at its end.
            If EastWestBoard >= 0 Then
            Else
                ' With North or South named, AdjustedBid is SouthNorthBoard plus that seat's bid,
                ' doubled for NT. Example: board 4 with South 2 NT gives 4 + 4 = 8.
                If Trim(frmJ.WBB.Text) = "South" Or Trim(frmJ.WBB.Text) = "North" Then
                    ActualBoard = SouthNorthBoard
                    If Trim(frmJ.WBB.Text) = "South" Then
                        If SelectedSouthTrumpSuit = "N" Then
                            AdjustedBid = ActualBoard + (SelectedSouthBid * 2)
                        Else
                            AdjustedBid = ActualBoard + (SelectedSouthBid)
                        End If
                    End If
                    If Trim(frmJ.WBB.Text) = "North" Then
                        If SelectedNorthTrumpSuit = "N" Then
                            AdjustedBid = ActualBoard + (SelectedNorthBid * 2)
                        Else
                            AdjustedBid = ActualBoard + (SelectedNorthBid)
                        End If
                    End If
                    ' At 7 or more, an EW bump exits with the pass already in Ans. Without a bump,
                    ' East bids unless its own choice is 7, which is cleared.
                    If AdjustedBid >= 7 Then
                        If EastWestHasBump = "Y" Then
                            Exit Sub
                        Else
                            If SelectedEastBid >= 7 Then
                                SelectedEastBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If


                ' EastWestBoard is negative here, so ActualBoard is its positive size.
                ActualBoard = -EastWestBoard

                If SelectedEastTrumpSuit = "N" Then
                    If CardCount(0) < 2 Then
                        ' Example: board -2 with East 2 NT gives 2 + 4 = 6, so East bids; East 3
                        ' NT gives 8 and passes. When CardCount(0) is 2 or more, NT bids without
                        ' this sum.
                        AdjustedBid = ActualBoard + (SelectedEastBid * 2)

                        If AdjustedBid < 7 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                ' Dealer 3 with no chosen bid passes; the next test gives other dealers the same
                ' result.
                If CurrentDealer = 3 Then
                    If EastWestBoard < 0 Then
                        If SelectedEastBid = 0 Then
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                    If EastWestBoard > 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
                If SelectedEastBid = 0 Then
                    Exit Sub
                End If
                ' Example: board -3 with a bid of 3 gives 6, so East bids; a bid of 4 gives 7 and
                ' moves on to the suit checks.
                AdjustedBid = ActualBoard + (SelectedEastBid)
                If AdjustedBid < 7 Then
                    Ans = "Y"
                    Exit Sub
                End If
                ' Only spades, hearts, clubs and diamonds get a further chance. Each suit block
                ' follows the same pattern and ends the routine; any other trump letter passes.
                If SelectedEastTrumpSuit <> "S" Then
                Else
                    ' Every path reaching here has AdjustedBid of 7 or more, so this test always
                    ' holds.
                    If AdjustedBid >= 6 Then
                        ' With no jokers, no path in this suit block sets Ans, so the result stays
                        ' a pass. The spade counts of 11 and 9 only decide where the exit happens.
                        If EastHandJokerCount = 0 Then
                            If EastTotalSpadeCount < 11 Then
                                Exit Sub
                            End If
                        End If
                        ' With one joker, East bids only holding the ace, plus the king or queen
                        ' under direction "U", or the two or three under direction "D".
                        If EastHandJokerCount = 1 Then
                            If EastSpadesAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastSpadesAce = "Y" And EastSpadesKing = "" And EastSpadesQueen = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastSpadesAce = "Y" And EastSpadesTwo = "" And EastSpadesThree = "" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' Reached only with no jokers and at least 11 spades, or with two or more
                    ' jokers. Neither case sets Ans here.
                    If AdjustedBid >= 5 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalSpadeCount < 9 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastSpadesAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastSpadesAce = "Y" And (EastSpadesKing = "Y" Or EastSpadesQueen = "Y") Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastSpadesAce = "Y" And EastSpadesTwo = "Y" And EastSpadesThree = "Y" Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                    Exit Sub
                End If
                ' Same tests as spades, using heart counts and honours.
                If SelectedEastTrumpSuit <> "H" Then
                Else
                    If AdjustedBid >= 6 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalHeartCount < 11 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastHeartsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastHeartsAce = "Y" And EastHeartsKing = "" And EastHeartsQueen = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastHeartsAce = "Y" And EastHeartsTwo = "" And EastHeartsThree = "" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    If AdjustedBid >= 5 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalHeartCount < 9 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastHeartsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastHeartsAce = "Y" And (EastHeartsKing = "Y" Or EastHeartsQueen = "Y") Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastHeartsAce = "Y" And EastHeartsTwo = "Y" And EastHeartsThree = "Y" Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                    Exit Sub
                End If
                ' Same tests as spades, using club counts and honours.
                If SelectedEastTrumpSuit <> "C" Then
                Else
                    If AdjustedBid >= 6 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalClubCount < 11 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastClubsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastClubsAce = "Y" And EastClubsKing = "" And EastClubsQueen = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastClubsAce = "Y" And EastClubsTwo = "" And EastClubsThree = "" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    If AdjustedBid >= 5 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalClubCount < 9 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastClubsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastClubsAce = "Y" And (EastClubsKing = "Y" Or EastClubsQueen = "Y") Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastClubsAce = "Y" And EastClubsTwo = "Y" And EastClubsThree = "Y" Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                    Exit Sub
                End If
                ' Same tests as spades, using diamond counts and honours.
                If SelectedEastTrumpSuit <> "D" Then
                Else
                    If AdjustedBid >= 6 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalDiamondCount < 11 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastDiamondsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastDiamondsAce = "Y" And EastDiamondsKing = "" And EastDiamondsQueen = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastDiamondsAce = "Y" And EastDiamondsTwo = "" And EastDiamondsThree = "" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    If AdjustedBid >= 5 Then
                        If EastHandJokerCount = 0 Then
                            If EastTotalDiamondCount < 9 Then
                                Exit Sub
                            End If
                        End If
                        If EastHandJokerCount = 1 Then
                            If EastDiamondsAce = "" Then
                                Exit Sub
                            End If
                            If EastHandDirection = "U" And EastDiamondsAce = "Y" And (EastDiamondsKing = "Y" Or EastDiamondsQueen = "Y") Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If EastHandDirection = "D" And EastDiamondsAce = "Y" And EastDiamondsTwo = "Y" And EastDiamondsThree = "Y" Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                End If
                ' Any trump letter other than the four above leaves the pass.
                Exit Sub
            End If

            ' With a non-negative EW board, the same North/South sum is used. At 7 or more, East
            ' bids unless EW has a bump.
            If Trim(frmJ.WBB.Text) = "South" Or Trim(frmJ.WBB.Text) = "North" Then
                ActualBoard = SouthNorthBoard
                If Trim(frmJ.WBB.Text) = "South" Then
                    If SelectedSouthTrumpSuit = "N" Then
                        AdjustedBid = ActualBoard + (SelectedSouthBid * 2)
                    Else
                        AdjustedBid = ActualBoard + (SelectedSouthBid)
                    End If
                End If
                If Trim(frmJ.WBB.Text) = "North" Then
                    If SelectedNorthTrumpSuit = "N" Then
                        AdjustedBid = ActualBoard + (SelectedNorthBid * 2)
                    Else
                        AdjustedBid = ActualBoard + (SelectedNorthBid)
                    End If
                End If
                If AdjustedBid >= 7 Then
                    If EastWestHasBump = "Y" Then
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
            End If

            ' East in NT bids here with no further test.
            If SelectedEastTrumpSuit = "N" Then
                Ans = "Y"
            ElseIf (CurrentDealer = 3 Or CurrentDealer = 0) And Trim(frmJ.WBB.Text) = "North" Then
                If SelectedNorthTrumpSuit = "N" Then
                    ' Against a North NT bid, East passes when SouthNorthBoard is -5 or lower, or
                    ' -2 or lower with North at 3. It also passes when West bid 3+ in North's
                    ' direction, or East did so holding CardCount(0) of 2 or more. Otherwise it
                    ' bids only with a non-negative EW board and no EW bump.
                    If SouthNorthBoard <= -5 Then
                        Exit Sub
                    End If
                    If SouthNorthBoard <= -2 And SelectedNorthBid = 3 Then
                        Exit Sub
                    End If
                    If SelectedWestBid >= 3 And WestHandDirection = NorthHandDirection Then
                        Exit Sub
                    End If
                    If SelectedEastBid >= 3 And EastHandDirection = NorthHandDirection Then
                        If CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If EastWestBoard >= 0 And EastWestHasBump = "" Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    Exit Sub
                End If
                ' Against a North suit bid with a negative NS board, East passes if West bid 3+,
                ' if East shares North's direction, if West bid in North's direction, or if EW has
                ' a bump. Otherwise a non-negative EW board bids.
                If SouthNorthBoard < 0 Then
                    If SelectedWestBid >= 3 Then
                        Exit Sub
                    End If
                    If NorthHandDirection = EastHandDirection Then
                        Exit Sub
                    End If
                    If SelectedWestBid > 0 And WestHandDirection = NorthHandDirection Then
                        Exit Sub
                    End If
                    If EastWestHasBump = "Y" Then
                        Exit Sub
                    End If
                    If EastWestBoard >= 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                ' A non-negative EW board, no EW bump and a chosen East bid are enough to bid.
                If EastWestBoard >= 0 And EastWestHasBump = "" And SelectedEastBid > 0 Then
                    Ans = "Y"
                    Exit Sub
                End If
                ' When frmJ.WBS reads "No", the level counts three times. Example: level 2 with
                ' board 1 gives 4 + 1 + 2 = 7, so East bids unless EW has a bump.
                DealersAdjustedScore = 0
                If frmJ.WBS.Text = "No" Then DealersAdjustedScore = WinningBidLevel * 2
                DealersAdjustedScore = DealersAdjustedScore + SouthNorthBoard + WinningBidLevel
                If DealersAdjustedScore >= 7 Then
                    If EastWestHasBump = "Y" Then
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                Exit Sub
            ElseIf CurrentDealer = 3 And Trim(frmJ.WBB.Text) = "South" Then
                If SelectedSouthTrumpSuit = "N" Then
                    If SouthNorthBoard <= -5 Then
                        Exit Sub
                    End If
                    If SouthNorthBoard <= -2 And SelectedSouthBid = 3 Then
                        Exit Sub
                    End If
                    If SelectedWestBid >= 3 And WestHandDirection = SouthHandDirection Then
                        Exit Sub
                    End If
                    If SelectedEastBid >= 3 And EastHandDirection = SouthHandDirection Then
                        If CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If EastWestBoard >= 0 And EastWestHasBump = "" Then
                        Ans = "Y"
                    End If
                Else
                    If SouthNorthBoard < 0 Then
                        If SelectedWestBid >= 3 Then
                            Exit Sub
                        End If
                        If EastHandDirection = SouthHandDirection Then
                            Exit Sub
                        End If
                        If SelectedWestBid > 0 And WestHandDirection = SouthHandDirection Then
                            Exit Sub
                        End If
                        If EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        If EastWestBoard >= 0 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' On the suit side, the plain bid also needs SouthNorthBoard above 2.
                    ' Otherwise the same three-part board sum as the North branch decides.
                    If EastWestBoard >= 0 And EastWestHasBump = "" And SelectedEastBid > 0 And SouthNorthBoard > 2 Then
                        Ans = "Y"
                    Else
                        DealersAdjustedScore = 0
                        If frmJ.WBS.Text = "No" Then DealersAdjustedScore = WinningBidLevel * 2
                        DealersAdjustedScore = DealersAdjustedScore + SouthNorthBoard + WinningBidLevel
                        If DealersAdjustedScore >= 7 Then
                            If EastWestHasBump = "Y" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                        End If
                    End If
                End If
            Else
                ' For dealers 2 and 3 with no NS bump and a positive EW board, the same sum built
                ' on EastWestBoard bids at 7 or more unless EW has a bump.
                If (CurrentDealer = 2 Or CurrentDealer = 3) And SouthNorthHasBump = "" Then
                    If EastWestBoard > 0 Then
                        DealersAdjustedScore = 0
                        If frmJ.WBS.Text = "No" Then DealersAdjustedScore = WinningBidLevel * 2
                        DealersAdjustedScore = DealersAdjustedScore + EastWestBoard + WinningBidLevel
                        If DealersAdjustedScore >= 7 Then
                            If EastWestHasBump = "Y" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If
                ' Every remaining case returns "M" rather than "Y" or the empty pass.
                Ans = "M"
                Exit Sub
            End If
        End If
    End Sub

End Module
