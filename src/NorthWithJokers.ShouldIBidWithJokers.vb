' Decides whether North should bid, writing "Y", "" or "M" into the ByRef Ans. On many branches it
' also rewrites DataVariables.SelectedNorthBid to the level North will bid, and in places
' SelectedNorthTrumpSuit and frmA.SBC.Text as well. Everything comes from the shared DataVariables
' state: dealer, winning bid level and suit, both tournament scores and boards, each seat's
' selected bid and trump, joker counts, hand directions, evaluation counts and the text of
' frmJ.WBB. Control runs through an unconditional dealer-2 shortcut, then, only under tournament
' rules, a TournamentRound = -2 block and a score-driven block, and finally a common tail at
' label1. That tail is reached by GoTo or when tournament rules are off. The caller must fill that
' state before each call, because the only locals are two scratch integers.
Partial Module NorthWithJokers
    '***********************************************************************************************************************************
    Private Sub NorthShouldIBidWithJokers(ByRef Ans As String)
        ' Scratch score margin whose formula changes along the way: North-South minus (bid plus
        ' East-West) in the West and East branches, North-South minus East-West before the
        ' threshold tests, East-West minus North-South in the tail, and a board-based total
        ' further down.
        Dim tmpTournamentLevel As Integer
        ' Scratch second margin. It is built from tmpTournamentLevel plus South's bid, or from the
        ' winning level, which is doubled when the winning suit is "No".
        Dim tmpNorthSouthLevel As Integer
        ' Ans starts empty, so every bare Exit Sub below answers "" (no bid). Only explicit
        ' assignments produce "Y", or "M" at the very end.
        Ans = ""
        ' Dealer 2 with no winning bid yet (level 0) always answers "Y" before any tournament
        ' logic runs, leaving SelectedNorthBid untouched.
        If DataVariables.CurrentDealer = 2 Then
            If DataVariables.WinningBidLevel = 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If
        ' Only the literal "Y" enables the tournament block. Any other value skips straight to the
        ' common tail at label1.
        If DataVariables.PlayTournamentRules = "Y" Then
            ' Round -2 has its own fixed script. If none of its cases exits, control falls through
            ' to the score-driven checks below.
            If DataVariables.TournamentRound = -2 Then
                ' With dealer 3 and nothing bid yet, North opens at level 4 when it has no level
                ' selected; for example, SelectedNorthBid 0 becomes 4 and Ans becomes "Y".
                If DataVariables.CurrentDealer = 3 And DataVariables.WinningBidLevel = 0 Then
                    If DataVariables.SelectedNorthBid = 0 Then
                        DataVariables.SelectedNorthBid = 4
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                ' When frmJ.WBB shows South, North drops its selection back to 0 and passes.
                If DataVariables.SelectedNorthBid > 0 And DataVariables.frmJ.WBB.Text = "South" Then
                    DataVariables.SelectedNorthBid = 0
                    Ans = ""
                    Exit Sub
                End If
                If DataVariables.SelectedNorthBid > 0 And Not DataVariables.frmJ.WBB.Text = "South" Then
                    ' A North trump of "N" against a winning suit other than "No" matches the
                    ' winning level instead of raising it; for example, winning level 5 gives
                    ' SelectedNorthBid 5. A winning level of 0 is replaced by an opening at 4 in
                    ' both arms.
                    If DataVariables.SelectedNorthTrumpSuit = "N" And Not DataVariables.WinningSuit = "No" Then
                        DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel
                        Ans = "Y"
                        If DataVariables.WinningBidLevel = 0 Then
                            DataVariables.SelectedNorthBid = 4
                            Ans = "Y"
                        End If
                        Exit Sub
                    Else
                        ' Any other trump combination overbids by one: winning level 5 becomes 6,
                        ' while level 0 still opens at 4.
                        DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel + 1
                        Ans = "Y"
                        If DataVariables.WinningBidLevel = 0 Then
                            DataVariables.SelectedNorthBid = 4
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' A non-positive North-South score together with a non-negative East-West score, or
            ' dealer 1, bypasses every score rule and jumps to the common tail at label1.
            If DataVariables.NorthSouthTournamentScore <= 0 And DataVariables.EastWestTournamentScore >= 0 Then GoTo label1
            If DataVariables.CurrentDealer = 1 Then GoTo label1
            If DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3 Then
                If DataVariables.SelectedNorthBid > 0 Then
                    ' Holding a non-"N" selection no higher than West's bid, North passes when its
                    ' hand direction equals both West's and South's. The East test below mirrors
                    ' this using East's bid and direction.
                    If DataVariables.SelectedNorthBid > 0 And DataVariables.SelectedNorthBid <= DataVariables.SelectedWestBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                        If DataVariables.frmJ.WBB.Text = "West" Then
                            If DataVariables.NorthHandDirection = DataVariables.WestHandDirection And DataVariables.NorthHandDirection = DataVariables.SouthHandDirection Then
                                Ans = ""
                                Exit Sub
                            End If
                        End If
                        If DataVariables.frmJ.WBB.Text = "East" And DataVariables.SelectedNorthBid <= DataVariables.SelectedEastBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                            If DataVariables.NorthHandDirection = DataVariables.EastHandDirection And DataVariables.NorthHandDirection = DataVariables.SouthHandDirection Then
                                Ans = ""
                                Exit Sub
                            End If
                        End If
                        ' Within this same condition, any North joker ends in a pass even when
                        ' neither direction test matched.
                        If DataVariables.SelectedNorthBid > 0 Then
                            If DataVariables.NorthHandJokerCount > 0 Then
                                Ans = ""
                                Exit Sub
                            End If

                        End If
                    End If
                End If
            End If
            ' West-held branch: the margin charges the winning level to East-West, doubling it
            ' when West's trump is "N", before comparing the scores.
            If DataVariables.frmJ.WBB.Text = "West" Then
                ActualBid = DataVariables.WinningBidLevel
                If DataVariables.SelectedWestTrumpSuit = "N" Then ActualBid = DataVariables.WinningBidLevel * 2
                ' For example, with North-South 10, East-West 8 and winning level 5 with West
                ' trump "N": ActualBid is 10, so the margin is 10 - (10 + 8) = -8.
                tmpTournamentLevel = (DataVariables.NorthSouthTournamentScore - (ActualBid + DataVariables.EastWestTournamentScore))
                ' From round 3 while behind, North either overcalls on South's support or raises
                ' past West. The caps differ: the support path passes at 6 or more, the raise path
                ' at 8 or more.
                If DataVariables.TournamentRound >= 3 And tmpTournamentLevel < 0 Then
                    If DataVariables.SelectedSouthBid > 0 And DataVariables.SelectedNorthBid + 2 <= DataVariables.SelectedWestBid Then
                        ' VB's And binds tighter than Or, so this reads (North's direction equals
                        ' South's And South's trump is not "N") Or North's direction differs from
                        ' West's.
                        If DataVariables.NorthHandDirection = DataVariables.SouthHandDirection And Not DataVariables.SelectedSouthTrumpSuit = "N" Or Not DataVariables.NorthHandDirection = DataVariables.WestHandDirection Then
                            ' Overbid one above the winning level; for example, winning 5 gives 6,
                            ' which reaches the cap, so the selection resets to 0 and North
                            ' passes.
                            DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel + 1
                            If DataVariables.SelectedNorthBid >= 6 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub
                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        Else
                            Ans = ""
                            Exit Sub
                        End If
                    Else
                        ' A selection already above West's bid is bid as it stands. Otherwise
                        ' North jumps to West + 1 with a non-"N" trump, or matches West's level
                        ' with "N".
                        If DataVariables.SelectedNorthBid > DataVariables.SelectedWestBid Then
                            Ans = "Y"
                            Exit Sub
                        Else
                            If DataVariables.SelectedNorthBid <= DataVariables.SelectedWestBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid
                            End If
                            ' For example, West at 7 with a non-"N" North trump gives 8, which is
                            ' over the cap, so the selection is cleared and North passes.
                            If DataVariables.SelectedNorthBid >= 8 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    If DataVariables.TournamentRound >= 3 And tmpTournamentLevel <= -7 And DataVariables.CurrentDealer = 3 Then
                        If DataVariables.SelectedNorthBid > DataVariables.SelectedWestBid Then
                            Ans = "Y"
                            Exit Sub
                        Else
                            If DataVariables.SelectedNorthBid <= DataVariables.SelectedWestBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1

                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid
                            End If
                            If DataVariables.SelectedNorthBid >= 8 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub
                            Else
                                Ans = "Y"
                                Exit Sub
                            End If

                        End If

                    End If
                End If
            End If
            ' East-held branch mirrors the West one, using East's trump for the doubling and
            ' East's bid for the raise, but without the partner-support path.
            If DataVariables.frmJ.WBB.Text = "East" Then
                ActualBid = DataVariables.WinningBidLevel
                If DataVariables.SelectedEastTrumpSuit = "N" Then ActualBid = DataVariables.WinningBidLevel * 2
                ' For example, with North-South 6, East-West 4 and winning level 3 with East trump
                ' not "N": 6 - (3 + 4) = -1, which counts as behind, so from round 3 North answers
                ' East's bid.
                tmpTournamentLevel = (DataVariables.NorthSouthTournamentScore - (ActualBid + DataVariables.EastWestTournamentScore))
                If DataVariables.TournamentRound >= 3 And tmpTournamentLevel < 0 Then
                    ' A selection above East's bid is kept. Otherwise it becomes East + 1 with a
                    ' non-"N" trump or East's level with "N", and is cleared to a pass at 8 or
                    ' more.
                    If DataVariables.SelectedNorthBid > DataVariables.SelectedEastBid Then
                        Ans = "Y"
                        Exit Sub
                    Else
                        If DataVariables.SelectedNorthBid <= DataVariables.SelectedEastBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                            DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                        Else
                            DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid
                        End If
                        If DataVariables.SelectedNorthBid >= 8 Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                            Exit Sub

                        Else
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                Else
                    If DataVariables.TournamentRound >= 3 And tmpTournamentLevel <= -7 Then
                        If DataVariables.SelectedNorthBid > DataVariables.SelectedEastBid Then
                            Ans = "Y"
                            Exit Sub
                        Else
                            If DataVariables.SelectedNorthBid <= DataVariables.SelectedEastBid And Not DataVariables.SelectedNorthTrumpSuit = "N" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid
                            End If
                            If DataVariables.SelectedNorthBid >= 8 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' South-held branch: neither the West nor the East block ran, so tmpTournamentLevel is
            ' still 0 here and tmpNorthSouthLevel equals SelectedSouthBid; South at 4 gives 4.
            If DataVariables.frmJ.WBB.Text = "South" Then
                If DataVariables.TournamentRound >= 3 Then
                    tmpNorthSouthLevel = (tmpTournamentLevel + DataVariables.SelectedSouthBid)
                    ' Matching South's positive level passes, and any selection at or below
                    ' South's is cleared to a pass. Only a selection above South's bids.
                    If DataVariables.SelectedNorthBid = DataVariables.SelectedSouthBid And DataVariables.SelectedNorthBid > 0 And tmpNorthSouthLevel >= 1 Then
                        Ans = ""
                        Exit Sub
                    Else
                        If DataVariables.SelectedNorthBid <= DataVariables.SelectedSouthBid Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                            Exit Sub
                        Else
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Dealers 3 and 0 bid whenever North already holds level 4 or more.
            If DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 0 Then
                If DataVariables.SelectedNorthBid >= 4 Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
            ' Plain score margin. A North-South lead above 14 passes outright.
            tmpTournamentLevel = (DataVariables.NorthSouthTournamentScore - DataVariables.EastWestTournamentScore)
            If tmpTournamentLevel > 14 Then
                Ans = ""
                Exit Sub
            Else
                ' And binds tighter than Or, so this is true when the margin is -5 or less. It is
                ' also true when both scores are non-negative with dealer 2 or 3 and either round
                ' 3 or later with a margin of 5 or more, or round 2 with a margin of 10 or more.
                ' For example, North-South 20, East-West 12, round 3, dealer 2 gives margin 8,
                ' which qualifies.
                If tmpTournamentLevel <= -5 Or DataVariables.NorthSouthTournamentScore >= 0 And DataVariables.EastWestTournamentScore >= 0 And _
            (DataVariables.TournamentRound >= 3 And tmpTournamentLevel >= 5 And (DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 2)) _
            Or (tmpTournamentLevel <= -10 Or DataVariables.NorthSouthTournamentScore >= 0 And DataVariables.EastWestTournamentScore >= 0 And _
             (DataVariables.TournamentRound = 2 And tmpTournamentLevel >= 10 And (DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 2))) Then
                    ' An "N" North trump against a non-"No" winning suit, with the winning bid not
                    ' shown as South's, matches the winning level rather than raising. If South
                    ' has bid under dealer 2 or 3, North passes instead.
                    If DataVariables.SelectedNorthTrumpSuit = "N" And Not DataVariables.WinningSuit = "No" And Not DataVariables.frmJ.WBB.Text = "South" Then
                        If DataVariables.SelectedSouthBid > 0 And (DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 2) Then
                            Ans = ""
                            Exit Sub
                        Else
                            ' A deep deficit of -7 or less with nothing selected passes rather
                            ' than joining this bid.
                            If DataVariables.SelectedNorthBid = 0 And tmpTournamentLevel <= -7 Then
                                Ans = ""
                                Exit Sub
                            End If
                            DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel
                            If DataVariables.WinningBidLevel = 0 Then DataVariables.SelectedNorthBid = 4
                            Ans = "Y"
                            Exit Sub
                        End If
                    ElseIf DataVariables.SelectedNorthBid = 0 And tmpTournamentLevel <= -7 Then
                        Ans = ""
                        Exit Sub

                    ElseIf tmpTournamentLevel >= 7 Then
                        ' A lead of 7 or more passes.
                        Ans = ""
                        Exit Sub
                    Else
                        ' Otherwise North overbids the winning level by one. An empty auction
                        ' opens at 4, and if South has already bid, North passes instead.
                        DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel + 1
                        If DataVariables.WinningBidLevel = 0 Then
                            DataVariables.SelectedNorthBid = 4
                            Ans = "Y"
                            Exit Sub
                        ElseIf DataVariables.SelectedSouthBid > 0 Then
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
                ' From round 3 onward, with a margin no worse than -5, North bids only to open at
                ' 4 or more over an empty auction.
                If tmpTournamentLevel >= -5 And DataVariables.TournamentRound >= 3 Then
                    If DataVariables.WinningBidLevel = 0 And DataVariables.SelectedNorthBid >= 4 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    Ans = ""
                    Exit Sub
                End If
                ' Outside dealer 2, an empty auction with no North selection and no North jokers
                ' passes.
                If Not DataVariables.CurrentDealer = 2 Then
                    If DataVariables.SelectedNorthBid = 0 And DataVariables.WinningBidLevel = 0 And DataVariables.NorthHandJokerCount = 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
                ' A positive selection bids. The exception is dealer 2 against South's winning
                ' bid, where only an "N" trump at or above the winning level still bids.
                If DataVariables.SelectedNorthBid > 0 Then
                    If DataVariables.CurrentDealer = 2 Then
                        If DataVariables.frmJ.WBB.Text = "South" Then
                            If DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.SelectedNorthBid >= DataVariables.WinningBidLevel Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            Ans = ""
                            Exit Sub
                        End If
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                ' Exiting here keeps the tournament path from falling into label1, so only the
                ' GoTo statements reach the tail from inside it.
                Exit Sub
            End If
        End If
' Common tail: it runs for non-tournament play and for the GoTo cases above.
label1:
        ' A level-7 selection always bids. A winning level of 7 with any other selection passes.
        If DataVariables.SelectedNorthBid = 7 Then
            Ans = "Y"
        ElseIf DataVariables.WinningBidLevel = 7 Then
            Ans = ""
        Else
            ' Against South's winning bid, North passes at or below South's level, except at equal
            ' levels with North "N" and South not "N". Above South's level, dealer 2 still passes
            ' when North and South share a hand direction.
            If DataVariables.PlayTournamentRules = "Y" And Trim(DataVariables.frmJ.WBB.Text) = "South" Then
                If DataVariables.SelectedNorthBid <= DataVariables.SelectedSouthBid Then
                    If DataVariables.SelectedNorthBid = DataVariables.SelectedSouthBid Then
                        If DataVariables.SelectedNorthTrumpSuit = "N" And Not DataVariables.SelectedSouthTrumpSuit = "N" Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    Ans = ""
                    Exit Sub
                ElseIf DataVariables.CurrentDealer = 2 Then
                    If DataVariables.NorthHandDirection = DataVariables.SouthHandDirection Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
            End If
            ' From round 2, a North joker over an empty auction opens at 4 and copies the level
            ' into frmA.SBC, converting the integer to text.
            If DataVariables.SelectedNorthBid = 0 And DataVariables.NorthHandJokerCount >= 1 And DataVariables.TournamentRound >= 2 And DataVariables.PlayTournamentRules = "Y" Then
                If DataVariables.WinningBidLevel = 0 Then
                    Ans = "Y"
                    DataVariables.SelectedNorthBid = 4
                    DataVariables.frmA.SBC.Text = DataVariables.SelectedNorthBid

                    Exit Sub
                End If
            End If
            ' Under dealer 2 from round 3, a TotalEvaluateCnt under 20 passes when nothing is
            ' selected.
            If DataVariables.SelectedNorthBid = 0 And DataVariables.PlayTournamentRules = "Y" Then
                If DataVariables.CurrentDealer = 2 And DataVariables.TournamentRound >= 3 Then
                    If DataVariables.TotalEvaluateCnt < 20 Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
                ' With winning level 5 or 6, a series of hand-strength tests may overcall one
                ' above East's bid when frmJ.WBB shows East, or above West's otherwise. Each
                ' result of 7 or more clears the selection and passes; for example, West at 5
                ' gives 6 and "Y", while West at 6 gives 7 and a pass.
                If DataVariables.CurrentDealer = 2 And DataVariables.TournamentRound >= 3 And (DataVariables.WinningBidLevel >= 5 And DataVariables.WinningBidLevel <= 6) Then
                    ' An "N" North trump against a winning suit of "No" passes.
                    If DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.WinningSuit = "No" Then
                        Ans = ""
                        Exit Sub
                    End If
                    ' With more than 30 evaluations and South bidding in North's direction, an "N"
                    ' North trump over a non-"No" winning suit matches the winning level and
                    ' writes it to frmA.SBC. Otherwise North overcalls by one.
                    If DataVariables.TotalEvaluateCnt > 30 Then
                        If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.NorthHandDirection Then
                            If DataVariables.SelectedNorthTrumpSuit = "N" And Not DataVariables.WinningSuit = "No" Then

                                Ans = "Y"
                                DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel
                                DataVariables.frmA.SBC.Text = DataVariables.SelectedNorthBid

                                Exit Sub
                            End If
                            If DataVariables.frmJ.WBB.Text = "East" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            End If
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The joker and strength tests from here are tried in order, and the first one
                    ' that exits decides the answer.
                    If DataVariables.EastHandJokerCount = 1 And DataVariables.EvaluateStrongestCount >= 7 Then
                        If DataVariables.frmJ.WBB.Text = "East" Then
                            DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                        Else
                            DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                        End If
                        If DataVariables.SelectedNorthBid >= 7 Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                            Exit Sub

                        Else
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' Two East jokers need either more than 30 evaluations or a strongest count of
                    ' 6 or more.
                    If DataVariables.EastHandJokerCount = 2 And (DataVariables.TotalEvaluateCnt > 30 Or DataVariables.EvaluateStrongestCount >= 6) Then
                        If DataVariables.frmJ.WBB.Text = "East" Then
                            DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                        Else
                            DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                        End If
                        If DataVariables.SelectedNorthBid >= 7 Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                            Exit Sub

                        Else
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' With one East joker, this looser strength test still requires South to have
                    ' bid in North's hand direction.
                    If DataVariables.EastHandJokerCount = 1 And (DataVariables.TotalEvaluateCnt > 35 Or DataVariables.EvaluateStrongestCount >= 6) Then
                        If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.NorthHandDirection Then
                            If DataVariables.frmJ.WBB.Text = "East" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            End If
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If
                    If DataVariables.EastHandJokerCount = 1 And DataVariables.EvaluateStrongestCount >= 7 Then
                        If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.NorthHandDirection Then
                            If DataVariables.frmJ.WBB.Text = "East" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            End If
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If

                        End If

                    End If
                    ' A strongest count of 8 or more is enough on its own, again only with South
                    ' bidding in North's direction.
                    If DataVariables.EvaluateStrongestCount >= 8 Then
                        If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.NorthHandDirection Then
                            If DataVariables.frmJ.WBB.Text = "East" Then
                                DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            Else
                                DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            End If
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                                Exit Sub

                            Else
                                Ans = "Y"
                                Exit Sub
                            End If

                        End If
                    End If

                End If
            End If
            ' Tournament play with dealer 2 or 3 always ends inside this block. Every path through
            ' it sets Ans and exits at the block's end.
            If DataVariables.PlayTournamentRules = "Y" And (DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3) Then
                If DataVariables.SelectedSouthBid > 0 Then   'supporting partner
                    If DataVariables.SelectedNorthBid > 0 Then    'you previously bid again
                        ' With winning level 5 or 6, matching North and South directions and
                        ' CardCount(0) of at least 2, North switches its trump to "N" at the
                        ' winning level. It goes one above East's or West's bid when that bid is
                        ' "N", and reaching 7 clears the selection and passes.
                        If DataVariables.WinningBidLevel >= 5 And DataVariables.WinningBidLevel < 7 Then
                            If DataVariables.NorthHandDirection = DataVariables.SouthHandDirection Then
                                If DataVariables.CardCount(0) >= 2 Then
                                    Ans = "Y" : DataVariables.SelectedNorthTrumpSuit = "N"
                                    DataVariables.SelectedNorthBid = DataVariables.WinningBidLevel
                                    If DataVariables.frmJ.WBB.Text = "East" And DataVariables.SelectedEastTrumpSuit = "N" Then DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                                    If DataVariables.frmJ.WBB.Text = "West" And DataVariables.SelectedWestTrumpSuit = "N" Then DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                                    If DataVariables.SelectedNorthBid >= 7 Then
                                        DataVariables.SelectedNorthBid = 0
                                        Ans = ""
                                        Exit Sub
                                    End If
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
                ' The margin is now East-West minus North-South, the reverse sign of its earlier
                ' uses.
                tmpTournamentLevel = (DataVariables.EastWestTournamentScore - DataVariables.NorthSouthTournamentScore)
                If DataVariables.WinningSuit = "No" Then 'otherwise my partner bid no trump
                    ' A "No" winning suit counts double; for example, level 5 with East-West 12
                    ' and North-South 4 gives 10 + 8 = 18, which is at least North-South's 4 from
                    ' round 3, so the overcall tests run.
                    tmpNorthSouthLevel = (DataVariables.WinningBidLevel * 2)
                    tmpNorthSouthLevel = tmpNorthSouthLevel + tmpTournamentLevel
                    If DataVariables.frmJ.WBB.Text = "East" And ((DataVariables.TournamentRound >= 3 And tmpNorthSouthLevel >= DataVariables.NorthSouthTournamentScore) Or (tmpNorthSouthLevel > 10 And DataVariables.SelectedWestBid > 0)) Then  'you can make it so stay away from it.
                        ' North passes on two North jokers against a non-"N" East bid at level 5
                        ' or more (also needing CardCount(0) of 1 or more) or at level 6 or more.
                        ' It also passes on CardCount(0) of 3 or more against an "N" East bid at 4
                        ' or more, or 2 or more at 5 or more. Otherwise it overcalls East by one,
                        ' passing at 7.
                        If DataVariables.NorthHandJokerCount = 2 And DataVariables.CardCount(0) >= 1 And Not DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.WinningBidLevel >= 5 Then
                            Ans = ""
                        ElseIf DataVariables.NorthHandJokerCount = 2 And Not DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.WinningBidLevel >= 6 Then
                            Ans = ""
                        ElseIf DataVariables.CardCount(0) >= 3 And DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.WinningBidLevel >= 4 Then
                            Ans = ""
                        ElseIf DataVariables.CardCount(0) >= 2 And DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.WinningBidLevel >= 5 Then
                            Ans = ""
                        Else
                            DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                            Else
                                Ans = "Y"
                            End If
                        End If
                    ElseIf DataVariables.frmJ.WBB.Text = "West" And ((DataVariables.TournamentRound >= 3 And tmpNorthSouthLevel >= DataVariables.NorthSouthTournamentScore) Or (tmpNorthSouthLevel > 10 And DataVariables.SelectedNorthBid > 0)) Then  'you can make it so stay away from it.
                        ' The same pass rules apply to a West-held bid, tested against West's
                        ' trump, with the overcall going one above West.
                        If DataVariables.NorthHandJokerCount = 2 And DataVariables.CardCount(0) >= 1 And Not DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.WinningBidLevel >= 5 Then
                            Ans = ""
                        ElseIf DataVariables.NorthHandJokerCount = 2 And Not DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.WinningBidLevel >= 6 Then
                            Ans = ""
                        ElseIf DataVariables.CardCount(0) >= 3 And DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.WinningBidLevel >= 4 Then
                            Ans = ""
                        ElseIf DataVariables.CardCount(0) >= 2 And DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.WinningBidLevel >= 5 Then
                            Ans = ""
                        Else
                            DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                            If DataVariables.SelectedNorthBid >= 7 Then
                                DataVariables.SelectedNorthBid = 0
                                Ans = ""
                            Else
                                Ans = "Y"
                            End If
                        End If
                    Else
                        ' If neither threshold is met, or WBB names neither East nor West, North
                        ' passes.
                        Ans = ""
                    End If
                Else
                    ' For a non-"No" winning suit the level is not doubled; for example, level 5
                    ' with East-West 12 and North-South 4 gives 5 + 8 = 13.
                    tmpNorthSouthLevel = DataVariables.WinningBidLevel + tmpTournamentLevel
                    ' Here North overcalls East or West by one with no card-count or joker
                    ' exceptions, passing when the result reaches 7.
                    If DataVariables.frmJ.WBB.Text = "East" And ((DataVariables.TournamentRound >= 3 And tmpNorthSouthLevel >= DataVariables.NorthSouthTournamentScore) Or (tmpNorthSouthLevel > 10 And DataVariables.SelectedNorthBid > 0)) Then  'you can make it so stay away from it.
                        DataVariables.SelectedNorthBid = DataVariables.SelectedEastBid + 1
                        If DataVariables.SelectedNorthBid >= 7 Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                        Else
                            Ans = "Y"
                        End If
                    ElseIf DataVariables.frmJ.WBB.Text = "West" And ((DataVariables.TournamentRound >= 3 And tmpNorthSouthLevel >= DataVariables.NorthSouthTournamentScore) Or (tmpNorthSouthLevel > 10 And DataVariables.SelectedNorthBid > 0)) Then    'you can make it so stay away from it.
                        DataVariables.SelectedNorthBid = DataVariables.SelectedWestBid + 1
                        If DataVariables.SelectedNorthBid >= 7 Then
                            DataVariables.SelectedNorthBid = 0
                            Ans = ""
                        Else
                            Ans = "Y"
                        End If
                    Else
                        ' Against South, a North selection at or above South's bids, unless dealer
                        ' 2 before round 3 has a winning level above 4. A selection of 7 or more
                        ' is cleared and passes.
                        If Trim(DataVariables.frmJ.WBB.Text) = "South" Then
                            If DataVariables.SelectedNorthBid >= DataVariables.SelectedSouthBid Then
                                If DataVariables.frmJ.WBB.Text = "South" And DataVariables.CurrentDealer = 2 And DataVariables.TournamentRound < 3 And DataVariables.WinningBidLevel > 4 Then
                                    Ans = ""
                                    Exit Sub
                                End If
                                If DataVariables.SelectedNorthBid >= 7 Then
                                    DataVariables.SelectedNorthBid = 0
                                    Ans = ""
                                Else
                                    Ans = "Y"
                                End If
                                Exit Sub
                            End If
                        End If
                        ' Otherwise any positive selection bids.
                        If DataVariables.SelectedNorthBid > 0 Then
                            Ans = "Y"
                        Else
                            Ans = ""
                        End If
                    End If
                End If
                Exit Sub
            ElseIf DataVariables.PlayTournamentRules = "Y" And DataVariables.NorthHandJokerCount >= 1 Then
                ' Tournament play under other dealers with a North joker always bids, lifting a
                ' selection of 4 or less to 4.
                If DataVariables.SelectedNorthBid > 4 Then
                    Ans = "Y"
                Else
                    DataVariables.SelectedNorthBid = 4
                    Ans = "Y"
                End If
                Exit Sub
            ElseIf DataVariables.CurrentDealer = 2 And Trim(DataVariables.frmJ.WBB.Text) = "" Then
                ' Dealer 2 with WBB blank after Trim bids.
                Ans = "Y"
                Exit Sub
            ElseIf DataVariables.CurrentDealer = 0 Then
                ' Dealer 0 passes with a negative South-North board and nothing selected. Other
                ' cases fall through to the board checks below.
                If DataVariables.SouthNorthBoard < 0 And DataVariables.SelectedNorthBid = 0 Then
                    Ans = ""
                    Exit Sub
                End If
            End If
            ' From here on, the branches read the board values and the SouthNorthHasBump flag
            ' rather than the tournament scores.
            If DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.CurrentDealer = 2 And Not Trim(DataVariables.frmJ.WBB.Text) = "South" Then
                Ans = "Y"
                Exit Sub
            ElseIf (DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3) And Trim(DataVariables.frmJ.WBB.Text) = "West" Then
                ' A West "N" bid passes on a board of -5 or less, on -2 or less with West at 4, or
                ' when South or North holds 4 or more in West's direction (North also needing
                ' CardCount(0) of 2 or more). Otherwise North bids only with a non-negative
                ' South-North board and no bump flagged.
                If DataVariables.SelectedWestTrumpSuit = "N" Then
                    If DataVariables.EastWestBoard <= -5 Then
                        Exit Sub
                    End If
                    If DataVariables.EastWestBoard <= -2 And DataVariables.SelectedWestBid = 4 Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedSouthBid >= 4 And DataVariables.SouthHandDirection = DataVariables.WestHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedNorthBid >= 4 And DataVariables.NorthHandDirection = DataVariables.WestHandDirection Then
                        If DataVariables.CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If DataVariables.SouthNorthBoard >= 0 And DataVariables.SouthNorthHasBump = "" Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    Exit Sub
                End If
                ' With a negative East-West board, North bids only if none of the blocking
                ' conditions holds and the South-North board is non-negative.
                If DataVariables.EastWestBoard < 0 Then
                    If DataVariables.SelectedSouthBid >= 4 Then
                        Exit Sub
                    End If
                    If DataVariables.NorthHandDirection = DataVariables.WestHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.WestHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SouthNorthHasBump = "Y" Then
                        Exit Sub
                    End If
                    If DataVariables.SouthNorthBoard >= 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                If DataVariables.SouthNorthBoard >= 0 And DataVariables.SouthNorthHasBump = "" And DataVariables.SelectedNorthBid > 0 Then
                    Ans = "Y"
                    Exit Sub
                End If
                ' North bids when the winning level plus the East-West board, with the level
                ' doubled again for "No", reaches 7 and no bump is flagged. For example, level 4
                ' "No" with board 0 gives 8 + 0 + 4 = 12 and bids, while level 4 in a suit with
                ' board 2 gives 6 and passes.
                tmpTournamentLevel = 0
                If DataVariables.WinningSuit = "No" Then tmpTournamentLevel = DataVariables.WinningBidLevel * 2
                tmpTournamentLevel = tmpTournamentLevel + DataVariables.EastWestBoard + DataVariables.WinningBidLevel
                If tmpTournamentLevel >= 7 Then
                    If DataVariables.SouthNorthHasBump = "Y" Then
                        Exit Sub
                    End If
                    Ans = "Y"
                    Exit Sub
                End If
                Exit Sub
            ElseIf DataVariables.CurrentDealer = 2 And Trim(DataVariables.frmJ.WBB.Text) = "East" Then
                ' An East-held bid under dealer 2 mirrors the West logic. Here the "N" path does
                ' not exit early after its final test, and the positive-selection test also needs
                ' an East-West board above 2.
                If DataVariables.SelectedEastTrumpSuit = "N" Then
                    If DataVariables.EastWestBoard <= -5 Then
                        Exit Sub
                    End If
                    If DataVariables.EastWestBoard <= -2 And DataVariables.SelectedEastBid = 4 Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedSouthBid >= 4 And DataVariables.SouthHandDirection = DataVariables.EastHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedNorthBid >= 4 And DataVariables.NorthHandDirection = DataVariables.EastHandDirection Then
                        If DataVariables.CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    If DataVariables.SouthNorthBoard >= 0 And DataVariables.SouthNorthHasBump = "" Then
                        Ans = "Y"
                    End If
                Else
                    If DataVariables.EastWestBoard < 0 Then
                        If DataVariables.SelectedSouthBid >= 4 Then
                            Exit Sub
                        End If
                        If DataVariables.NorthHandDirection = DataVariables.EastHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.SelectedSouthBid > 0 And DataVariables.SouthHandDirection = DataVariables.EastHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.SouthNorthHasBump = "Y" Then
                            Exit Sub
                        End If
                        If DataVariables.SouthNorthBoard >= 0 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    If DataVariables.SouthNorthBoard >= 0 And DataVariables.SouthNorthHasBump = "" And DataVariables.SelectedNorthBid > 0 And DataVariables.EastWestBoard > 2 Then
                        Ans = "Y"
                    Else
                        tmpTournamentLevel = 0
                        If DataVariables.WinningSuit = "No" Then tmpTournamentLevel = DataVariables.WinningBidLevel * 2
                        tmpTournamentLevel = tmpTournamentLevel + DataVariables.EastWestBoard + DataVariables.WinningBidLevel
                        If tmpTournamentLevel >= 7 Then
                            If DataVariables.SouthNorthHasBump = "Y" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                        End If
                    End If
                End If
                Exit Sub
            ElseIf (DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3) And DataVariables.SouthNorthHasBump = "" Then
                ' With no bump flagged under dealer 2 or 3, a positive East-West board bids when
                ' the same level-plus-board total reaches 7. Lower totals fall through to "M".
                If DataVariables.EastWestBoard > 0 Then
                    tmpTournamentLevel = 0
                    If DataVariables.WinningSuit = "No" Then tmpTournamentLevel = DataVariables.WinningBidLevel * 2
                    tmpTournamentLevel = tmpTournamentLevel + DataVariables.EastWestBoard + DataVariables.WinningBidLevel
                    If tmpTournamentLevel >= 7 Then
                        If DataVariables.SouthNorthHasBump = "Y" Then
                        Else
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 0 Then
                ' Dealer 0 passes on a negative South-North board with nothing selected, or on any
                ' positive South-North board. A zero board falls through to "M".
                If DataVariables.SouthNorthBoard < 0 And DataVariables.SelectedNorthBid = 0 Then
                    Ans = ""
                    Exit Sub
                ElseIf DataVariables.SouthNorthBoard > 0 Then
                    Ans = ""
                    Exit Sub
                End If
            End If
            ' Any case not decided above returns "M", which is distinct from both a bid ("Y") and
            ' a pass ("").
            Ans = "M"
        End If
    End Sub
    '***********************************************************************************************************************************
End Module
