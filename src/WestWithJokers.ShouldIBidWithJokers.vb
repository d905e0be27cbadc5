' Decides whether the West seat should bid in the current auction, returning the choice through
' Ans and often rewriting SelectedWestBid to the level West should bid; one branch also rewrites
' SelectedWestTrumpSuit. It reads shared auction state: the dealer, the winning bid level and
' suit, each seat's selected bid, trump suit and hand direction, joker counts, scores and boards,
' and the holder of the winning bid shown in frmJ.WBB.Text. Tournament play goes first through a
' long chain of early exits keyed on the round and the score gap. When that chain is skipped,
' later rule groups run in order: fixed cases, joker-count evaluation, tournament raises, and a
' board-based path for the remaining cases. Ans is cleared on entry, so every exit that does not
' set it answers no.
Partial Module WestWithJokers

    ''' <summary>
    ''' Ans comes back as "Y" to bid, "" not to bid, or "M" on one board path. After "Y" the caller
    ''' must read SelectedWestBid, because many branches overwrite it. Several "" exits reset it to
    ''' 0. The shared ActualBid is also overwritten on the South and North tournament paths.
    ''' </summary>
    Private Sub WestShouldIBidWithJokers(ByRef Ans As String)
        Dim TheDiff As Integer
        Dim AveBid As Integer
        ' Clearing first is what makes each bare Exit Sub below answer with an empty string.
        Ans = ""
        ' Dealer 1 facing an auction with nothing bid gets an immediate yes, before any tournament
        ' rule, and SelectedWestBid is left exactly as it was.
        If CurrentDealer = 1 Then
            If WinningBidLevel = 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If
        If PlayTournamentRules = "Y" Then
            ' In round -2 these rules can settle the answer outright. If none of them match,
            ' control drops into the score checks below with SelectedWestBid unchanged.
            If TournamentRound = -2 Then
                ' Dealer 2 opening an empty auction with no level chosen starts West at 4.
                If CurrentDealer = 2 And WinningBidLevel = 0 Then
                    If SelectedWestBid = 0 Then
                        SelectedWestBid = 4
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                ' When East already holds the winning bid, West withdraws its chosen level and
                ' declines instead of bidding over East.
                If SelectedWestBid > 0 And frmJ.WBB.Text = "East" Then
                    SelectedWestBid = 0
                    Ans = ""
                    Exit Sub
                End If
                If SelectedWestBid > 0 And frmJ.WBB.Text <> "East" Then
                    ' A West no-trump choice against a winning suit other than "No" only matches
                    ' the current level rather than going one higher. For example, a winning 5 in
                    ' a suit gives West 5. With nothing bid yet, West opens at 4.
                    If SelectedWestTrumpSuit = "N" And WinningSuit <> "No" Then
                        If WinningBidLevel = 0 Then
                            SelectedWestBid = 4
                            Ans = "Y"
                            Exit Sub
                        Else
                            SelectedWestBid = WinningBidLevel
                            Ans = "Y"
                            Exit Sub
                        End If
                    Else
                        If WinningBidLevel = 0 Then
                            SelectedWestBid = 4
                            Ans = "Y"
                            Exit Sub
                        End If
                        ' Otherwise West goes one above the winning level. A result of 7 or more
                        ' is cleared and declined, so an accepted bid here stays below 7.
                        SelectedWestBid = WinningBidLevel + 1
                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                            Exit Sub
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If

            ' The Then branch is empty. When East-West are at or below zero and North-South at or
            ' above zero, the whole tournament chain is skipped and the rules from the
            ' SelectedWestBid = 7 check onward decide. The same happens for dealer 0.
            If EastWestTournamentScore <= 0 And NorthSouthTournamentScore >= 0 Then
            Else
                If CurrentDealer = 0 Then
                Else
                    If CurrentDealer = 1 Or CurrentDealer = 2 Then
                        If SelectedWestBid > 0 Then
                            ' A West suit bid no higher than South's is declined in three cases.
                            ' It is declined when South holds the winning bid and South, East and
                            ' West share one direction. It is declined when North holds it with a
                            ' West level not above North's and North, West and East share one
                            ' direction. It is also declined whenever West holds any joker.
                            If SelectedWestBid > 0 And SelectedWestBid <= SelectedSouthBid And SelectedWestTrumpSuit <> "N" Then
                                If frmJ.WBB.Text = "South" Then
                                    If WestHandDirection = EastHandDirection And WestHandDirection = SouthHandDirection Then
                                        Ans = ""
                                        Exit Sub
                                    End If
                                End If
                                If frmJ.WBB.Text = "North" And SelectedWestBid <= SelectedNorthBid And SelectedWestTrumpSuit <> "N" Then
                                    If WestHandDirection = NorthHandDirection And WestHandDirection = EastHandDirection Then
                                        Ans = ""
                                        Exit Sub
                                    End If
                                End If
                                If SelectedWestBid > 0 Then
                                    If WestHandJokerCount > 0 Then
                                        Ans = ""
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' With South holding the winning bid, ActualBid is the winning level, doubled
                    ' when South's trump is N. TheDiff is East-West's score minus that plus
                    ' North-South's score. Example: East-West 5, North-South 8, South 5 no-trump
                    ' gives ActualBid 10 and TheDiff 5 - 18 = -13.
                    If frmJ.WBB.Text = "South" Then
                        ActualBid = WinningBidLevel
                        If SelectedSouthTrumpSuit = "N" Then
                            ActualBid = WinningBidLevel * 2
                        End If
                        TheDiff = EastWestTournamentScore - (ActualBid + NorthSouthTournamentScore)
                        ' From round 3, when that gap is negative, West keeps a level already
                        ' above South's. Otherwise a suit bid rises to South's level plus one,
                        ' while a no-trump West matches South's level. On this path the cut-off is
                        ' 8, so South 6 with a West suit bid gives an accepted 7.
                        If TournamentRound >= 3 And TheDiff < 0 Then
                            If SelectedWestBid > SelectedSouthBid Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If SelectedWestBid <= SelectedSouthBid And SelectedWestTrumpSuit <> "N" Then
                                SelectedWestBid = SelectedSouthBid + 1
                            Else
                                SelectedWestBid = SelectedSouthBid
                            End If
                            If SelectedWestBid >= 8 Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If

                        If TournamentRound >= 3 And TheDiff <= -7 And CurrentDealer = 2 Then
                            If SelectedWestBid > SelectedSouthBid Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If SelectedWestBid <= SelectedSouthBid And SelectedWestTrumpSuit <> "N" Then
                                SelectedWestBid = SelectedSouthBid + 1
                            Else
                                SelectedWestBid = SelectedSouthBid
                            End If
                            If SelectedWestBid >= 8 Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If

                    ' This is the same calculation and raise as for South, measured against
                    ' North's trump, bid and level.
                    If frmJ.WBB.Text = "North" Then
                        ActualBid = WinningBidLevel
                        If SelectedNorthTrumpSuit = "N" Then
                            ActualBid = WinningBidLevel * 2
                        End If
                        TheDiff = EastWestTournamentScore - (ActualBid + NorthSouthTournamentScore)
                        If TournamentRound >= 3 And TheDiff < 0 Then
                            If SelectedWestBid > SelectedNorthBid Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If SelectedWestBid <= SelectedNorthBid And SelectedWestTrumpSuit <> "N" Then
                                SelectedWestBid = SelectedNorthBid + 1
                            Else
                                SelectedWestBid = SelectedNorthBid
                            End If
                            If SelectedWestBid >= 8 Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                        If TournamentRound >= 3 And TheDiff <= -7 Then
                            If SelectedWestBid > SelectedNorthBid Then
                                Ans = "Y"
                                Exit Sub
                            End If
                            If SelectedWestBid <= SelectedNorthBid And SelectedWestTrumpSuit <> "N" Then
                                SelectedWestBid = SelectedNorthBid + 1
                            Else
                                SelectedWestBid = SelectedNorthBid
                            End If
                            If SelectedWestBid >= 8 Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If

                    If frmJ.WBB.Text = "East" Then
                        ' From round 3, with East holding the winning bid, West goes ahead only
                        ' when its chosen level is strictly above East's. Otherwise the level is
                        ' cleared.
                        If TournamentRound >= 3 Then
                            If SelectedWestBid <= SelectedEastBid Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Dealers 3 and 2 answer yes whenever West already has a level of 4 or more,
                    ' ahead of any score-gap test.
                    If CurrentDealer = 3 Or CurrentDealer = 2 Then
                        If SelectedWestBid >= 4 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If

                    ' TheDiff still holds the South or North gap computed above, or the default 0
                    ' when neither holds the winning bid. So this declines only when East-West
                    ' lead that adjusted gap by more than 14.
                    If TheDiff > 14 Then
                        Ans = ""
                        Exit Sub
                    End If
                    ' From here TheDiff is the plain score gap, positive when East-West lead.
                    TheDiff = EastWestTournamentScore - NorthSouthTournamentScore
                    ' The test enters on a deficit of 5 or more. It also enters on a lead of at
                    ' least 5 from round 3, or at least 10 in round 2, but only for dealers 1 and
                    ' 2 with both scores non-negative. The -10 band is already covered by the -5
                    ' band. Example: East-West 3 and North-South 10 gives -7, which enters.
                    If TheDiff <= -5 Or (NorthSouthTournamentScore >= 0 And EastWestTournamentScore >= 0 And TournamentRound >= 3 And TheDiff >= 5 And (CurrentDealer = 1 Or CurrentDealer = 2)) Or (TheDiff <= -10 Or (NorthSouthTournamentScore >= 0 And EastWestTournamentScore >= 0 And TournamentRound = 2 And TheDiff >= 10 And (CurrentDealer = 1 Or CurrentDealer = 2))) Then
                        ' A no-trump West over a suited winner not held by East matches the
                        ' winning level, or opens at 4 on an empty auction. It declines if East
                        ' has bid under dealer 1 or 2, or if West has no level while trailing by 7
                        ' or more.
                        If SelectedWestTrumpSuit = "N" And WinningSuit <> "No" And frmJ.WBB.Text <> "East" Then
                            If SelectedEastBid > 0 And (CurrentDealer = 1 Or CurrentDealer = 2) Then
                                Ans = ""
                                Exit Sub
                            End If
                            If SelectedWestBid = 0 And TheDiff <= -7 Then
                                Ans = ""
                                Exit Sub
                            End If
                            SelectedWestBid = WinningBidLevel
                            If WinningBidLevel = 0 Then
                                SelectedWestBid = 4
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                        If SelectedWestBid = 0 And TheDiff <= -7 Then
                            Ans = ""
                            Exit Sub
                        End If
                        ' Any lead of 7 or more declines here, so the round 2 band, which needs a
                        ' lead of at least 10, never bids on this path. A round 3 lead of 5 or 6
                        ' can still bid. Example: East-West 12, North-South 4 gives a gap of 8,
                        ' which declines.
                        If TheDiff >= 7 Then
                            Ans = ""
                            Exit Sub
                        End If
                        ' The suit bid goes one above the winning level. It is cleared when that
                        ' reaches 7 or when East has already bid; an empty auction opens at 4
                        ' instead.
                        SelectedWestBid = WinningBidLevel + 1
                        If SelectedWestBid >= 7 Or SelectedEastBid > 0 Then
                            SelectedWestBid = 0
                            Ans = ""
                            Exit Sub
                        Else
                            If WinningBidLevel = 0 Then
                                SelectedWestBid = 4
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                    ' Reaching here means the gap is above -5, so in effect only the round test
                    ' decides. From round 3, West bids only to open an empty auction with a level
                    ' of at least 4.
                    If TheDiff >= -5 And TournamentRound >= 3 Then
                        If WinningBidLevel = 0 And SelectedWestBid >= 4 Then
                            Ans = "Y"
                            Exit Sub
                        Else
                            Ans = ""
                            Exit Sub
                        End If
                    End If

                    ' Outside dealer 1, an empty auction with no West level and no West jokers
                    ' declines.
                    If CurrentDealer <> 1 Then
                        If SelectedWestBid = 0 And WinningBidLevel = 0 Then
                            If WestHandJokerCount = 0 Then
                                Ans = ""
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Any West level means yes, except under dealer 1 with East holding the
                    ' winning bid. There, only a no-trump West at or above the winning level goes
                    ' ahead.
                    If SelectedWestBid > 0 Then
                        If CurrentDealer = 1 Then
                            If frmJ.WBB.Text = "East" Then
                                If SelectedWestTrumpSuit = "N" And SelectedWestBid >= WinningBidLevel Then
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
                    If SelectedWestBid > 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    ' Tournament cases that reach this point end with Ans still empty.
                    Exit Sub

                End If
            End If
        End If

        ' The rules below run for non-tournament play and for the tournament cases the chain above
        ' skipped: dealer 0, or East-West at or below zero with North-South at or above zero. A
        ' West choice of 7 is accepted at once.
        If SelectedWestBid = 7 Then
            Ans = "Y"
            Exit Sub
        End If
        ' A winning level of 7 is declined, unless West itself chose 7, which is handled just
        ' above.
        If WinningBidLevel = 7 Then
            Ans = ""
            Exit Sub
        End If
        If PlayTournamentRules = "Y" And Trim(frmJ.WBB.Text) = "East" Then
            ' In tournament play with East holding the winning bid, West must exceed East's level.
            ' Under dealer 1 it still declines when West and East share a direction.
            If SelectedWestBid <= SelectedEastBid Then
                Ans = ""
                Exit Sub
            Else
                If CurrentDealer = 1 Then
                    If WestHandDirection = EastHandDirection Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' From round 2, a West hand holding at least one joker with no level chosen opens an empty
        ' auction at 4. That level is also written into frmA.SBC.Text.
        If SelectedWestBid = 0 And WestHandJokerCount >= 1 And TournamentRound >= 2 And PlayTournamentRules = "Y" Then

            If WinningBidLevel = 0 Then
                If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                End If
                Ans = "Y"

                SelectedWestBid = 4
                frmA.SBC.Text = SelectedWestBid
                Exit Sub
            End If

        End If
        If SelectedWestBid = 0 And PlayTournamentRules = "Y" Then

            ' In tournament play with no West level, dealer 1 from round 3 declines while
            ' TotalEvaluateCnt is below 20.
            If CurrentDealer = 1 And TournamentRound >= 3 Then
                If TotalEvaluateCnt < 20 Then
                    Ans = ""
                    Exit Sub
                End If
            End If

            ' For dealer 1 from round 3 at a winning level of 5 or 6, the tests below run in order
            ' and the first match decides. Each raise goes one above North's bid when North holds
            ' the winning bid and above South's otherwise. A result of 7 or more is declined, so
            ' South 5 gives West 6, but South 6 declines.
            If CurrentDealer = 1 And TournamentRound >= 3 And (WinningBidLevel >= 5 And WinningBidLevel <= 6) Then
                ' A no-trump West against a winning "No" suit declines outright.
                If SelectedWestTrumpSuit = "N" And WinningSuit = "No" Then
                    Ans = ""
                    Exit Sub
                End If
                If TotalEvaluateCnt > 30 Then
                    ' With TotalEvaluateCnt above 30 and East having bid in West's direction, a
                    ' no-trump West over a suited winner matches the winning level and mirrors it
                    ' to frmA.SBC.Text. Any other West raises by one.
                    If SelectedEastBid > 0 And EastHandDirection = WestHandDirection Then
                        If SelectedWestTrumpSuit = "N" And WinningSuit <> "No" Then
                            If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                            End If
                            Ans = "Y"
                            SelectedWestBid = WinningBidLevel
                            frmA.SBC.Text = SelectedWestBid
                            Exit Sub
                        Else
                            If frmJ.WBB.Text = "North" Then
                                SelectedWestBid = SelectedNorthBid + 1
                            Else
                                SelectedWestBid = SelectedSouthBid + 1
                            End If

                            If SelectedWestBid >= 7 Then
                                SelectedWestBid = 0
                                Ans = ""
                                Exit Sub
                            Else
                                If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                                End If
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' One North joker with EvaluateStrongestCount of 7 or more raises without any
                ' check on East's bid.
                If NorthHandJokerCount = 1 And EvaluateStrongestCount >= 7 Then
                    If frmJ.WBB.Text = "North" Then
                        SelectedWestBid = SelectedNorthBid + 1
                    Else
                        SelectedWestBid = SelectedSouthBid + 1
                    End If

                    If SelectedWestBid >= 7 Then
                        SelectedWestBid = 0
                        Ans = ""
                        Exit Sub
                    Else
                        If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If


                ' Two North jokers raise when TotalEvaluateCnt is above 30 or
                ' EvaluateStrongestCount is 6 or more.
                If NorthHandJokerCount = 2 And (TotalEvaluateCnt > 30 Or EvaluateStrongestCount >= 6) Then
                    If frmJ.WBB.Text = "North" Then
                        SelectedWestBid = SelectedNorthBid + 1
                    Else
                        SelectedWestBid = SelectedSouthBid + 1
                    End If

                    If SelectedWestBid >= 7 Then
                        SelectedWestBid = 0
                        Ans = ""
                        Exit Sub
                    Else
                        If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If

                ' One North joker with TotalEvaluateCnt above 35 or EvaluateStrongestCount of 6 or
                ' more raises only when East has bid in West's direction.
                If NorthHandJokerCount = 1 And (TotalEvaluateCnt > 35 Or EvaluateStrongestCount >= 6) Then
                    If SelectedEastBid > 0 And EastHandDirection = WestHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedWestBid = SelectedNorthBid + 1
                        Else
                            SelectedWestBid = SelectedSouthBid + 1
                        End If

                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                            Exit Sub
                        Else
                            If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If


                If NorthHandJokerCount = 1 And EvaluateStrongestCount >= 7 Then
                    If SelectedEastBid > 0 And EastHandDirection = WestHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedWestBid = SelectedNorthBid + 1
                        Else
                            SelectedWestBid = SelectedSouthBid + 1
                        End If

                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                            Exit Sub
                        Else
                            If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If

                ' An EvaluateStrongestCount of 8 or more alone is enough when East has bid in
                ' West's direction. If no test matches, control moves on to the next group with
                ' West still at no level.
                If EvaluateStrongestCount >= 8 Then
                    If SelectedEastBid > 0 And EastHandDirection = WestHandDirection Then
                        If frmJ.WBB.Text = "North" Then
                            SelectedWestBid = SelectedNorthBid + 1
                        Else
                            SelectedWestBid = SelectedSouthBid + 1
                        End If

                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                            Exit Sub
                        Else
                            If ShowButtons = "Y" Or UCase(Trim(PCName)) = "TESTER1-PC" Or UCase(Trim(PCName)) = "TESTER2-PC" Then
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If


            End If
        End If


        ' The tournament rules for dealers 1 and 2 apply to every case not settled above. The
        ' remaining cases take the board-based path in the Else branch.
        If PlayTournamentRules = "Y" And (CurrentDealer = 1 Or CurrentDealer = 2) Then
            If SelectedEastBid > 0 Then
                If SelectedWestBid > 0 Then
                    If WinningBidLevel >= 5 And WinningBidLevel < 7 Then
                        If WestHandDirection = EastHandDirection Then
                            ' When East and West have both bid in one direction at a winning level
                            ' of 5 or 6, and CardCount(0) is at least 2, West switches to no-trump
                            ' at the winning level. It goes one above South's or North's bid
                            ' instead when that holder's trump is also N. Ans stays "Y" on the
                            ' normal exit.
                            If CardCount(0) >= 2 Then
                                Ans = "Y"
                                SelectedWestTrumpSuit = "N"
                                SelectedWestBid = WinningBidLevel
                                If frmJ.WBB.Text = "South" And SelectedSouthTrumpSuit = "N" Then
                                    SelectedWestBid = SelectedSouthBid + 1
                                End If
                                If frmJ.WBB.Text = "North" And SelectedNorthTrumpSuit = "N" Then
                                    SelectedWestBid = SelectedNorthBid + 1
                                End If
                                If SelectedWestBid >= 7 Then
                                    SelectedWestBid = 0
                                    Ans = ""
                                    Exit Sub
                                End If
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' This gap has the opposite sign to the earlier one: it is positive when North-South
            ' lead.
            TheDiff = NorthSouthTournamentScore - EastWestTournamentScore
            If WinningSuit = "No" Then

                ' Against a "No" winning suit the level counts double. VB's And binds tighter than
                ' Or, so each condition below reads as (round 3 or later And AveBid at least
                ' East-West's score) Or (AveBid above 10 And West has a level). Example: level 5,
                ' North-South 12, East-West 6 gives AveBid 10 + 6 = 16.
                AveBid = WinningBidLevel * 2
                AveBid = AveBid + TheDiff
                If frmJ.WBB.Text = "South" And (TournamentRound >= 3 And AveBid >= EastWestTournamentScore Or (AveBid > 10 And SelectedWestBid > 0)) Then
                    ' When South holds the winning bid, West raises to one above South's bid and
                    ' declines if that reaches 7.
                    SelectedWestBid = SelectedSouthBid + 1
                    If SelectedWestBid >= 7 Then
                        SelectedWestBid = 0
                        Ans = ""
                    Else
                        Ans = "Y"
                    End If
                ElseIf frmJ.WBB.Text = "North" And (TournamentRound >= 3 And AveBid >= EastWestTournamentScore Or (AveBid > 10 And SelectedWestBid > 0)) Then
                    ' When North holds the winning bid, four cases decline. They are keyed on West
                    ' holding two jokers, CardCount(0), North's trump and the winning level.
                    ' Otherwise West raises to one above North's bid, with the same 7 cut-off.
                    If WestHandJokerCount = 2 And CardCount(0) >= 1 And SelectedNorthTrumpSuit <> "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                    ElseIf WestHandJokerCount = 2 And SelectedNorthTrumpSuit <> "N" And WinningBidLevel >= 6 Then
                        Ans = ""
                    ElseIf CardCount(0) >= 3 And SelectedNorthTrumpSuit = "N" And WinningBidLevel >= 4 Then
                        Ans = ""
                    ElseIf CardCount(0) >= 2 And SelectedNorthTrumpSuit = "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                    Else
                        SelectedWestBid = SelectedNorthBid + 1
                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                        Else
                            Ans = "Y"
                        End If
                    End If
                ElseIf frmJ.WBB.Text = "East" And CurrentDealer = 2 And TournamentRound < 3 And WinningBidLevel > 4 Then
                    ' East holding the winning bid under dealer 2, before round 3, above level 4
                    ' declines. Every other case says yes and keeps whatever SelectedWestBid
                    ' holds, including 0.
                    Ans = ""
                Else
                    Ans = "Y"
                End If
            Else

                ' For a suited winner the level is not doubled. Example: level 5 with a gap of 6
                ' gives 11, which is above 10, so a West that already has a level qualifies in any
                ' round.
                AveBid = WinningBidLevel + TheDiff
                If frmJ.WBB.Text = "South" And (TournamentRound >= 3 And AveBid >= EastWestTournamentScore Or (AveBid > 10 And SelectedWestBid > 0)) Then
                    ' These are the same four decline cases as for North, mirrored on South's
                    ' trump.
                    If WestHandJokerCount = 2 And CardCount(0) >= 1 And SelectedSouthTrumpSuit <> "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                    ElseIf WestHandJokerCount = 2 And SelectedSouthTrumpSuit <> "N" And WinningBidLevel >= 6 Then
                        Ans = ""
                    ElseIf CardCount(0) >= 3 And SelectedSouthTrumpSuit = "N" And WinningBidLevel >= 4 Then
                        Ans = ""
                    ElseIf CardCount(0) >= 2 And SelectedSouthTrumpSuit = "N" And WinningBidLevel >= 5 Then
                        Ans = ""
                    Else
                        SelectedWestBid = SelectedSouthBid + 1
                        If SelectedWestBid >= 7 Then
                            SelectedWestBid = 0
                            Ans = ""
                        Else
                            Ans = "Y"
                        End If
                    End If
                ElseIf frmJ.WBB.Text = "North" And (TournamentRound >= 3 And AveBid >= EastWestTournamentScore Or (AveBid > 10 And SelectedWestBid > 0)) Then
                    SelectedWestBid = SelectedNorthBid + 1
                    If SelectedWestBid >= 7 Then
                        SelectedWestBid = 0
                        Ans = ""
                    Else
                        Ans = "Y"
                    End If
                ElseIf frmJ.WBB.Text = "East" And CurrentDealer = 1 And TournamentRound < 3 And WinningBidLevel > 4 Then
                    ' The East decline here is tied to dealer 1, whereas the "No" branch ties it
                    ' to dealer 2.
                    Ans = ""
                Else
                    Ans = "Y"
                End If
            End If
        Else

            ' This path serves non-tournament play and tournament dealers other than 1 and 2.
            ' Dealer 1 with an empty winning-bid box declines.
            If CurrentDealer = 1 And Trim(frmJ.WBB.Text) = "" Then
                Ans = ""
                Exit Sub
            End If
            If CurrentDealer = 3 Then
                If EastWestBoard < 0 And SelectedWestBid = 0 Then
                    Ans = ""
                    Exit Sub
                End If
            End If

            ' A no-trump West says yes. Dealers 1 and 2 with South holding the winning bid take
            ' the empty branch and continue to the South analysis after End If. Dealer 1 with
            ' North holding it jumps to the North analysis at the label. Everything else is
            ' handled in the Else.
            If SelectedWestTrumpSuit = "N" Then
                Ans = "Y"
                Exit Sub
            ElseIf (CurrentDealer = 1 Or CurrentDealer = 2) And Trim(frmJ.WBB.Text) = "South" Then
            ElseIf CurrentDealer = 1 And Trim(frmJ.WBB.Text) = "North" Then
                GoTo 205
            Else

                ' Dealer 3 declines on a negative East-West board with no West level, and on any
                ' positive East-West board. So only dealer 2 can pass the board test that follows.
                If CurrentDealer = 3 Then
                    If EastWestBoard < 0 And SelectedWestBid = 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If EastWestBoard > 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                End If

                ' With no South-North bump and a positive East-West board, the level (tripled for
                ' a "No" suit) plus the board must reach 7. Example: level 4 in "No" with board 1
                ' gives 8 + 1 + 4 = 13, so the answer is yes unless East-West have a bump.
                If (CurrentDealer = 2 Or CurrentDealer = 3) And SouthNorthHasBump = "" Then
                    If EastWestBoard > 0 Then
                        TheDiff = 0
                        If WinningSuit = "No" Then
                            TheDiff = WinningBidLevel * 2
                        End If
                        TheDiff = TheDiff + EastWestBoard + WinningBidLevel
                        If TheDiff >= 7 Then
                            If EastWestHasBump = "Y" Then
                                Exit Sub
                            End If
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If
                End If
                ' "M" is the answer when none of the board tests decide. It is distinct from both
                ' "Y" and "".
                Ans = "M"
                Exit Sub
            End If

            ' A South no-trump winner declines silently in four cases. These are a South-North
            ' board of -5 or lower; a board of -2 or lower on South's 4; East bidding 4+ in
            ' South's direction; and West bidding 4+ in South's direction with CardCount(0) at
            ' least 2. Otherwise the answer is yes only with a non-negative East-West board and no
            ' East-West bump.
            If SelectedSouthTrumpSuit = "N" Then
                If SouthNorthBoard <= -5 Then
                    Exit Sub
                End If
                If SouthNorthBoard <= -2 And SelectedSouthBid = 4 Then
                    Exit Sub
                End If
                If SelectedEastBid >= 4 And EastHandDirection = SouthHandDirection Then
                    Exit Sub
                End If
                If SelectedWestBid >= 4 And WestHandDirection = SouthHandDirection Then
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
            ' A negative South-North board adds its size to the level. Example: board -3 at level
            ' 4 gives 3 + 4 = 7, which declines.
            TheDiff = 0
            If SouthNorthBoard < 0 Then
                TheDiff = 0 - SouthNorthBoard
            End If
            TheDiff = TheDiff + WinningBidLevel
            If TheDiff >= 7 Then
                Ans = ""
                Exit Sub
            End If

            ' With South-North behind, West declines if East bid 4+, if South and West share a
            ' direction, if East bid in South's direction, or if East-West have a bump. Otherwise
            ' it bids on a non-negative East-West board.
            If SouthNorthBoard < 0 Then
                If SelectedEastBid >= 4 Then
                    Exit Sub
                End If
                If SouthHandDirection = WestHandDirection Then
                    Exit Sub
                End If
                If SelectedEastBid > 0 And EastHandDirection = SouthHandDirection Then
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

            ' A West level with a non-negative East-West board and no bump bids once South-North
            ' are more than 2 ahead on the board.
            If EastWestBoard >= 0 And EastWestHasBump = "" And SelectedWestBid > 0 And SouthNorthBoard > 2 Then
                Ans = "Y"
                Exit Sub
            End If
            ' The final test counts the level (tripled for a "No" suit) plus the South-North
            ' board. Example: level 4 in "No" with board 1 gives 13, which means yes unless
            ' East-West have a bump.
            TheDiff = 0
            If WinningSuit = "No" Then
                TheDiff = WinningBidLevel * 2
            End If
            TheDiff = TheDiff + SouthNorthBoard + WinningBidLevel

            If TheDiff >= 7 Then
                If EastWestHasBump = "Y" Then
                    Exit Sub
                End If
                Ans = "Y"
                Exit Sub
            End If
            ' This exit keeps the South analysis from running into the North analysis at the
            ' label.
            Exit Sub

205:        If SelectedNorthTrumpSuit = "N" Then
                ' This is the North counterpart of the South analysis, with each test keyed on
                ' North's trump, bid and direction instead of South's.
                If SouthNorthBoard <= -5 Then
                    Exit Sub
                End If
                If SouthNorthBoard <= -2 And SelectedNorthBid = 4 Then
                    Exit Sub
                End If
                If SelectedEastBid >= 4 And EastHandDirection = NorthHandDirection Then
                    Exit Sub
                End If
                If SelectedWestBid >= 4 And WestHandDirection = NorthHandDirection Then
                    If CardCount(0) >= 2 Then
                        Exit Sub
                    End If
                End If
                If EastWestBoard >= 0 And EastWestHasBump = "" Then
                    Ans = "Y"
                End If
            Else
                ' Example: a North-side board of -4 at level 3 gives 4 + 3 = 7, which declines.
                TheDiff = 0
                If SouthNorthBoard < 0 Then
                    TheDiff = 0 - SouthNorthBoard
                End If
                TheDiff = TheDiff + WinningBidLevel
                If TheDiff >= 7 Then
                    Ans = ""
                    Exit Sub
                End If

                If SouthNorthBoard < 0 Then
                    If SelectedEastBid >= 4 Then
                        Exit Sub
                    End If
                    If WestHandDirection = NorthHandDirection Then
                        Exit Sub
                    End If
                    If SelectedEastBid > 0 And EastHandDirection = NorthHandDirection Then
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

                ' Unlike the South path, a West level bids here without needing the South-North
                ' board above 2.
                If EastWestBoard >= 0 And EastWestHasBump = "" And SelectedWestBid > 0 Then
                    Ans = "Y"
                    Exit Sub
                End If
                TheDiff = 0
                If WinningSuit = "No" Then
                    TheDiff = WinningBidLevel * 2
                End If
                ' As on the South path, the level counts three times for a "No" suit before the
                ' board is added.
                TheDiff = TheDiff + SouthNorthBoard + WinningBidLevel

                If TheDiff >= 7 Then
                    If EastWestHasBump = "Y" Then
                        Exit Sub
                    End If
                    Ans = "Y"
                End If
            End If
        End If

    End Sub


End Module
