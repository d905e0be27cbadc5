' Scores each finished trick and, after the last trick of a hand, scores the hand itself for a
' four-seat partnership card game with jokers, keeping all state in module-level variables and on
' the frmJ form. AwardTheRoundWithJokers first calls DetermineWhoIsWinnningTheHandWithJokers, then
' reads Winninghand to record the trick, credit the partnership and reset per-trick state. If
' another trick follows, it advances PlayRound and calls frmJ.StartNextRound; otherwise it scores
' the hand through one of two GoTo-driven flows chosen by PlayTournamentRules. The running-board
' flow ends a game when a board goes above 6 or below -6, or on a second set under GameOptions
' "B". The tournament flow records each hand with SaveTournamentPlay and settles a tie after
' TournamentRound 3 with one extra hand, and a Boston hand (13 or more tricks) shows a banner and
' enables Timer10.
Partial Module SharedCodewithJokers

    ''' <summary>
    ''' Every step after the winner lookup depends on Winninghand, and PlayLead still names the
    ''' leader of the finished trick until it is overwritten with the winner further down, so the
    ''' order of these steps matters.
    ''' </summary>
    Sub AwardTheRoundWithJokers()

        ' Timer1 stays disabled for the rest of this method; the next-trick path only resets its
        ' Interval before calling frmJ.StartNextRound.
        frmJ.Timer1.Enabled = False
        frmJ.Button5.Visible = False

        ' Boston is local and starts empty on every call, so it becomes "Y" only when this hand's
        ' trick counts reach 13; Bags is reused for overtricks, for the set amount and for the
        ' points actually posted.
        Dim Boston As String
        Dim Bags As Integer
        Boston = ""

        ' Winninghand is read right after this call, so it must run before anything that records
        ' or counts the trick.
        DetermineWhoIsWinnningTheHandWithJokers()

        ' Both arrays are indexed by PlayRound before it is advanced, so each entry describes the
        ' trick just finished.
        RoundLeadBy(PlayRound) = PlayLead
        RoundWonBy(PlayRound) = Winninghand

        LastWinningHand = Winninghand

        ' Direction "U" keeps the highest remaining card of each suit as the boss card and any
        ' other direction keeps the lowest, so the Last-boss snapshot follows whichever end of the
        ' suit currently wins.
        If PlayHandDirection = "U" Then
            LastBossWinnerInSpades = PlayHighestRemainingSpadeValue
            LastBossWinnerInHearts = PlayHighestRemainingHeartValue
            LastBossWinnerInClubs = PlayHighestRemainingClubValue
            LastBossWinnerInDiamonds = PlayHighestRemainingDiamondValue
        Else
            LastBossWinnerInSpades = PlayLowestRemainingSpadeValue
            LastBossWinnerInHearts = PlayLowestRemainingHeartValue
            LastBossWinnerInClubs = PlayLowestRemainingClubValue
            LastBossWinnerInDiamonds = PlayLowestRemainingDiamondValue
        End If

        ' An empty suit with value -1 means no throwaway is recorded for that seat, so the next
        ' trick starts without the previous trick's discards.
        DeclarerLastRoundThrowawaySuit = ""
        DeclarerLastRoundThrowawayValue = -1
        WestLastRoundThrowawaySuit = ""
        WestLastRoundThrowawayValue = -1
        EastLastRoundThrowawaySuit = ""
        EastLastRoundThrowawayValue = -1
        NorthLastRoundThrowawaySuit = ""
        NorthLastRoundThrowawayValue = -1
        SouthLastRoundThrowawaySuit = ""
        SouthLastRoundThrowawayValue = -1
        PlayLet = ""

        ' Only "E" and "W" count for East/West; every other value of Winninghand is credited to
        ' North/South.
        If Winninghand = "E" Or Winninghand = "W" Then
            TricksWonByEastWest = TricksWonByEastWest + 1
            frmJ.txtRedBooks.Text = TricksWonByEastWest
        Else
            TricksWonByNorthSouth = TricksWonByNorthSouth + 1
            frmJ.txtBlueBooks.Text = TricksWonByNorthSouth
        End If

        ' Leader and lead suit are saved before LeadCardSuitPlayed is cleared on the next-trick
        ' path; a leader other than S, W, N or E updates none of the per-seat copies.
        LastPlayLeader = PlayLead
        LastPlayLead = LeadCardSuitPlayed
        LastHighestTrumpCardValuePlayed = -1

        If PlayLead = "S" Then
            LastSouthPlayLead = LeadCardSuitPlayed
        Else
            If PlayLead = "W" Then
                LastWestPlayLead = LeadCardSuitPlayed
            Else
                If PlayLead = "N" Then
                    LastNorthPlayLead = LeadCardSuitPlayed
                Else
                    If PlayLead = "E" Then
                        LastEastPlayLead = LeadCardSuitPlayed
                    Else
                    End If
                End If
            End If
        End If
        SouthCardSuitPlayed = ""
        NorthCardSuitPlayed = ""
        WestCardSuitPlayed = ""
        EastCardSuitPlayed = ""
        ' The trick winner leads next, and the old leader has already been saved as LastPlayLeader
        ' above.
        PlayLead = Winninghand

        ' While PlayRound is below 11 another trick follows; the trick awarded when PlayRound is
        ' 11 or more ends the hand. For example, PlayRound 10 becomes 11 and play continues, while
        ' at 11 it is left at 11 and the Else branch scores the hand.
        If PlayRound < 11 Then
            PlayRound = PlayRound + 1
            ' During the next trick, the Prior values hold the remaining-card bounds as they stood
            ' when that trick began.
            PlayPriorHighestRemainingTrumpValue = PlayHighestRemainingTrumpValue
            PlayPriorHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue
            PlayPriorHighestRemainingHeartValue = PlayHighestRemainingHeartValue
            PlayPriorHighestRemainingClubValue = PlayHighestRemainingClubValue
            PlayPriorHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue
            PlayPriorLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue
            PlayPriorLowestRemainingHeartValue = PlayLowestRemainingHeartValue
            PlayPriorLowestRemainingClubValue = PlayLowestRemainingClubValue
            PlayPriorLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue
            PlayPriorLowestRemainingTrumpValue = PlayLowestRemainingTrumpValue
            ' Discard, trump and joker flags are per trick, so all of them are cleared before the
            ' next trick starts.
            SouthCardIsADiscard = ""
            NorthCardIsADiscard = ""
            EastCardIsADiscard = ""
            WestCardIsADiscard = ""
            SouthPlayedTrump = ""
            NorthPlayedTrump = ""
            EastPlayedTrump = ""
            WestPlayedTrump = ""
            PlayTrumpBigJokerPlayedThisRound = ""
            PlayTrumpSmallJokerPlayedThisRound = ""
            BigJokerPlayed = ""
            SmallJokerPlayed = ""
            PlayedBigJoker = ""
            PlayedSmallJoker = ""
            SouthPlayedBigJoker = ""
            SouthPlayedSmallJoker = ""
            EastPlayedBigJoker = ""
            EastPlayedSmallJoker = ""
            WestPlayedBigJoker = ""
            WestPlayedSmallJoker = ""
            NorthPlayedBigJoker = ""
            NorthPlayedSmallJoker = ""
            LeadCardSuitPlayed = ""

            frmJ.Timer1.Interval = TimerInterval
            ' PlayNextRound is "N" only when South leads the next trick; any other leader gets
            ' "H".
            PlayNextRound = "N"

            If Not PlayLead = "S" Then
                PlayNextRound = "H"
            End If
            frmJ.StartNextRound()

        Else

            ' At the end of the hand, only the discard, trump and two joker-played flags are
            ' cleared; the per-seat joker flags and LeadCardSuitPlayed keep their values, and
            ' PlayRound is not advanced.
            SouthCardIsADiscard = ""
            NorthCardIsADiscard = ""
            EastCardIsADiscard = ""
            WestCardIsADiscard = ""
            SouthPlayedTrump = ""
            NorthPlayedTrump = ""
            EastPlayedTrump = ""
            WestPlayedTrump = ""
            BigJokerPlayed = ""
            SmallJokerPlayed = ""

            ' With tournament rules on, all the running-board scoring below is skipped and the
            ' hand is scored at Tournamentpath.
            If PlayTournamentRules = "Y" Then
                GoTo Tournamentpath
            End If

            If WinningBidder = "E" Or WinningBidder = "W" Then
                GoTo EastWestBidderWon
            End If
            'Bidders North or South
            Bags = TricksWonByNorthSouth - 6
            ' Bags is tricks over six, so it equals PlayBidLevel exactly when the contract is just
            ' made; 13 tricks is the Boston threshold.
            If TricksWonByNorthSouth >= 13 Then Boston = "Y"
            ' A side is set when its tricks over six fall short of the bid. For example, a bid of
            ' 4 with 9 tricks gives Bags 3, so North/South lose 4 points, or 8 in no-trump.
            If Bags < PlayBidLevel Then
                'we are set down - compute set down
                If PlayTrumpSuit = "N" Then
                    ' The no-trump doubling is written back into PlayBidLevel itself through CDbl
                    ' and CStr, so PlayBidLevel keeps the doubled value after this method returns.
                    PlayBidLevel = CStr(CDbl(PlayBidLevel) * 2)
                End If
                ' From the example above, a board of 2 minus 8 gives -6, which is not below -6, so
                ' the game goes on.
                SouthNorthBoard = SouthNorthBoard - PlayBidLevel
                frmJ.BTH.Text = PlayBidLevel
                frmJ.BTU.Text = SouthNorthBoard
                ' Under GameOptions "B", a side that already holds a bump loses the game on this
                ' set whatever its board shows; a first set only records the bump further down.
                If GameOptions = "B" Then
                    If SouthNorthHasBump = "Y" Then
                        frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                        ' Every game-ending branch zeroes both boards, both trick counts and both
                        ' bump flags and sets PlayNextGame to "Y" before jumping to Checkpoint, so
                        ' the next game starts from zero.
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo Checkpoint 'End of game for SD
                    End If
                End If
                ' Only a board below -6 ends the game; exactly -6 does not.
                If SouthNorthBoard < -6 Then
                    frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    PlayNextGame = "Y"
                    GoTo Checkpoint 'End of game for SD
                End If
                ' The bump is recorded only after both game-end checks, so it counts against the
                ' next set, not this one.
                If GameOptions = "B" Then
                    SouthNorthHasBump = "Y"
                    frmJ.BTB.Text = "Yes"
                End If
                frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the round."
            Else
                'we are set or made with extra tricks
                If PlayTrumpSuit = "N" Then
                    ' A made contract scores every trick over six, the bid included, doubled in
                    ' no-trump. For example, a bid of 4 with 11 tricks posts 5, or 10 in no-trump.
                    Bags = Bags * 2
                End If
                SouthNorthBoard = SouthNorthBoard + Bags
                frmJ.BTU.Text = SouthNorthBoard
                frmJ.BTH.Text = Bags
                ' Only a board above 6 wins; the jump to Checkpoint skips the defenders' overtrick
                ' scoring below.
                If SouthNorthBoard > 6 Then
                    frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                    PlayNextGame = "Y"
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    GoTo Checkpoint 'End of game for NS
                End If
                frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
            End If

            'Check if East/West won tricks above six
            If TricksWonByEastWest > 6 Then
                'East/West win some bags
                Bags = TricksWonByEastWest - 6
                ' The defenders score their own tricks over six whether the bidders made or were
                ' set; for example, East/West with 8 tricks add 2, or 4 in no-trump.
                If PlayTrumpSuit = "N" Then
                    Bags = Bags * 2
                End If
                EastWestBoard = EastWestBoard + Bags
                frmJ.RTU.Text = EastWestBoard
                frmJ.RTH.Text = Bags
                If EastWestBoard > 6 Then
                    frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    PlayNextGame = "Y"
                    GoTo Checkpoint
                End If
            End If
            ' The jump to Checkpoint keeps North/South-bidder scoring from running into the
            ' East/West-bidder block.
            frmJ.Refresh()

            GoTo Checkpoint ' avoiding tournament calcs

EastWestBidderWon:
            'Bidders East or West
            Bags = TricksWonByEastWest - 6
            ' Both sides are checked for 13 tricks here, while the North/South-bidder path above
            ' checks only North/South.
            If TricksWonByEastWest >= 13 Then Boston = "Y"
            If TricksWonByNorthSouth >= 13 Then Boston = "Y"

            ' Same set test as for North/South: East/West tricks over six compared with the bid.
            If Bags < PlayBidLevel Then
                'we are set down - compute set down
                If PlayTrumpSuit = "N" Then
                    PlayBidLevel = CStr(CDbl(PlayBidLevel) * 2)
                End If
                ' The set amount is subtracted from the East/West board, including the no-trump
                ' doubling stored back into PlayBidLevel.
                EastWestBoard = EastWestBoard - PlayBidLevel
                frmJ.RTU.Text = EastWestBoard
                frmJ.RTH.Text = PlayBidLevel
                If GameOptions = "B" Then
                    If EastWestHasBump = "Y" Then
                        frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo Checkpoint 'End of game for NS
                    End If
                End If
                ' An East/West board below -6 gives North/South the game; exactly -6 does not.
                If EastWestBoard < -6 Then
                    frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    PlayNextGame = "Y"
                    GoTo Checkpoint 'End of game for NS
                End If
                ' The East/West bump is recorded only after both game-end checks.
                If GameOptions = "B" Then
                    EastWestHasBump = "Y"
                    frmJ.RTB.Text = "Yes"
                End If
                frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
            Else
                'we are set or made with extra tricks
                If PlayTrumpSuit = "N" Then
                    Bags = Bags * 2
                End If
                EastWestBoard = EastWestBoard + Bags
                frmJ.RTU.Text = EastWestBoard
                frmJ.RTH.Text = Bags
                ' East/West win the game once their board goes above 6, and the North/South
                ' overtrick scoring below is then skipped.
                If EastWestBoard > 6 Then
                    frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    PlayNextGame = "Y"
                    GoTo Checkpoint 'End of game for ew
                End If
                frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the round."
            End If

            'Check if North/South won tricks above six
            If TricksWonByNorthSouth > 6 Then
                'North South win some bags
                Bags = TricksWonByNorthSouth - 6
                ' North/South defenders score their tricks over six, doubled in no-trump, and can
                ' win the game on them.
                If PlayTrumpSuit = "N" Then
                    Bags = Bags * 2
                End If
                SouthNorthBoard = SouthNorthBoard + Bags
                frmJ.BTU.Text = SouthNorthBoard
                frmJ.BTH.Text = Bags
                If SouthNorthBoard > 6 Then
                    frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    EastWestBoard = 0
                    SouthNorthBoard = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    PlayNextGame = "Y"
                    GoTo Checkpoint
                End If
            End If
            frmJ.Refresh()
            ' Checkpoint is the very next line, so this jump only makes the flow explicit.
            GoTo Checkpoint
Checkpoint:

            ' A Boston that ends the game shows "BOSTON !!!", and a Boston without a game end
            ' shows "  NICE !!"; both exit with Timer10 enabled. This method only ever sets
            ' PlayNextGame to "Y" and never clears it, so a "Y" left from an earlier call also
            ' selects the BOSTON text.
            If PlayNextGame = "Y" Then
                If Boston = "Y" Then
                    FlashCount = 0
                    frmJ.txtBoston.Text = "BOSTON !!!"
                    frmJ.Refresh()
                    frmJ.txtBoston.Visible = True
                    frmJ.Timer10.Enabled = True
                    Exit Sub
                End If
            End If

            If Boston = "Y" Then
                FlashCount = 0
                frmJ.txtBoston.Text = "  NICE !!"
                frmJ.Refresh()
                frmJ.txtBoston.Visible = True
                frmJ.Timer10.Enabled = True
                Exit Sub
            Else
                frmJ.Refresh()
            End If

            ' Exiting here keeps the running-board flow from falling into the tournament labels
            ' below.
            Exit Sub

Tournamentpath:

            ' TBostonCount counts only North/South taking 13 tricks, and only while InTournament
            ' is "Y".
            If TricksWonByNorthSouth >= 13 Then
                If InTournament = "Y" Then
                    TBostonCount = TBostonCount + 1
                End If
            End If
            If WinningBidder = "E" Or WinningBidder = "W" Then
                GoTo EastWestDeclarersWon
            End If
            'North/South bidder won
            Bags = TricksWonByNorthSouth - 6
            If TricksWonByNorthSouth >= 13 Then Boston = "Y"
            ' In tournament scoring a set costs the bidders nothing: Setup gives the bid value to
            ' the defenders through WriteSetup. A made contract goes through Setup1 and posts the
            ' bidders' tricks over six through WriteSetupew. The defenders' own overtricks are not
            ' scored on this path.
            If Bags < PlayBidLevel Then
                GoTo Setup
            Else
                GoTo Setup1
            End If

Setup:
            ' For example, North/South bid 4 and take 9 tricks, so East/West receive 4, or 8 in
            ' no-trump.
            Bags = PlayBidLevel
            If PlayTrumpSuit = "N" Then
                Bags = Bags * 2
            End If
            GoTo WriteSetup

Setup1:
            ' Bags already holds the tricks over six; for example, a bid of 4 with 10 tricks posts
            ' 4.
            Bags = Bags
            If PlayTrumpSuit = "N" Then
                Bags = Bags * 2
            End If
            GoTo WriteSetupew

' East/West score here both when North/South were set and when East/West made their own bid
' through Setupew1.
WriteSetup:

            'East/West score the hand
            If TournamentRound = 4 Or TournamentRound = 5 Or TournamentRound = -1 Or TournamentRound = -2 Then
                ' TournamentRound values 4, 5, -1 and -2 mark the hand after a tie. Whichever side
                ' scores that hand wins the round, its points are not added, and the scores held
                ' at the tie are restored and shown.
                NorthSouthTournamentScore = HoldNorthSouthTournamentScore
                EastWestTournamentScore = HoldEastWestTournamentScore
                frmJ.BTU.Text = HoldNorthSouthTournamentScore
                frmJ.RTU.Text = HoldEastWestTournamentScore
                ' TournamentRound -1 marks the tournament round as finished.
                TournamentRound = -1
                If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                    ' The record is saved while RealDealRound is 5, and afterwards both deal
                    ' counters go back to 1 for the next round.
                    RealDealRound = 5
                    SaveTournamentPlay("E")
                    DealRound = 1
                    RealDealRound = 1
                    PlayingATieBreaker = ""
                End If

                NorthSouthTournamentScore = 0
                EastWestTournamentScore = 0

                ' ReplayIteration grows only when replaying with StartReplayTournament empty, is
                ' left alone when replaying with it set, and is reset to 1 otherwise.
                If ReplayTournamentRound = "Y" Then
                    If StartReplayTournament = "" Then
                        ReplayIteration = ReplayIteration + 1
                    Else

                    End If
                Else
                    ReplayIteration = 1
                End If

                frmJ.Msg.Multiline = True
                frmJ.Msg.Text = "Tournament round completed. " & Trim(WestName) & " and " & Trim(EastName) & " win the round."
                If InTournament = "Y" Then frmJ.Msg.Text = "Tournament round completed. Opponents win the round."
                frmJ.Refresh()

                ' This Boston exit skips the reset below, so trick counts and bump flags keep
                ' their values.
                If Boston = "Y" Then
                    FlashCount = 0
                    frmJ.txtBoston.Text = "BOSTON !!!"
                    frmJ.Refresh()
                    frmJ.txtBoston.Visible = True
                    frmJ.Timer10.Enabled = True
                    Exit Sub
                End If
                If ReplayTournamentRound = "Y" Then
                    DealRound = 1
                End If
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                Exit Sub
            End If

            ' On a normal tournament hand the points go both to the visible board and to the
            ' running tournament total.
            EastWestBoard = EastWestBoard + Bags
            EastWestTournamentScore = EastWestTournamentScore + Bags
            frmJ.RTU.Text = EastWestBoard
            frmJ.RTH.Text = Bags
            frmJ.Refresh()

            'either calculate score for tie or declare win for the round
            If TournamentRound = 3 Then 'evaluate score if tie
                ' After TournamentRound 3 is scored, equal boards start the tie-break hand and
                ' unequal boards finish the round.
                If SouthNorthBoard = EastWestBoard Then 'it is a tie
                    ' TournamentRound -2 sends the next hand into the tie-break branches. The held
                    ' scores are what those branches restore, and the tie is saved with "O" and
                    ' RealDealRound equal to the deal just played, before RealDealRound moves to
                    ' 5.
                    TournamentRound = -2
                    If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                        RealDealRound = DealRound
                        SaveTournamentPlay("O")
                    End If
                    RealDealRound = 5
                    DealRound = DealRound + 1
                    PlayingATieBreaker = "Y"
                    frmJ.Msg.Multiline = True
                    frmJ.Msg.Text = "Tournament round is tied. Please log your score. You must play one more hand to resolve the tie."
                    HoldNorthSouthTournamentScore = NorthSouthTournamentScore
                    HoldEastWestTournamentScore = EastWestTournamentScore
                    If Boston = "Y" Then
                        FlashCount = 0
                        frmJ.txtBoston.Text = "BOSTON !!!"
                        frmJ.Refresh()
                        frmJ.txtBoston.Visible = True
                        frmJ.Timer10.Enabled = True
                        Exit Sub
                    End If
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    Exit Sub
                Else 'we have a winner - declare winning results and write score to round 1
                    ' Unequal boards finish the round whichever side leads, and the save passes
                    ' "E" because this is the East/West scoring path.
                    TournamentRound = -1
                    If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                        RealDealRound = DealRound
                        SaveTournamentPlay("E")
                        DealRound = 1
                        RealDealRound = 1
                    End If
                    NorthSouthTournamentScore = 0
                    EastWestTournamentScore = 0
                    If ReplayTournamentRound = "Y" Then
                        If StartReplayTournament = "" Then
                            ReplayIteration = ReplayIteration + 1
                        Else

                        End If
                    Else
                        ReplayIteration = 1
                    End If

                    frmJ.Msg.Multiline = True

                    If InTournament = "Y" Then
                        TournamentPlayFinished = "Y"
                    End If

                    frmJ.Msg.Text = "Tournament round completed. Please log your score."
                    ' TournamentPlayFinished is set to "Y" here whatever InTournament is, so the
                    ' conditional set just above adds nothing on this path.
                    TournamentPlayFinished = "Y"
                    If Boston = "Y" Then
                        FlashCount = 0
                        frmJ.txtBoston.Text = "BOSTON !!!"
                        frmJ.Refresh()
                        frmJ.txtBoston.Visible = True
                        frmJ.Timer10.Enabled = True
                        Exit Sub
                    End If
                    If ReplayTournamentRound = "Y" Then
                        DealRound = 1
                    End If
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                    Exit Sub
                End If
            End If

            'complete tournament tie breaker is in progress - update tie breaker board and win loss record
            If PlayingATieBreaker = "Y" Or InTournament = "Y" Then
                ' Outside TournamentRound 3, a tie-break hand or any hand while InTournament is
                ' "Y" is saved, and then the round's deal and score state is reset.
                SaveTournamentPlay("E")
                If StartReplayTournament = "" Then
                    ReplayIteration = ReplayIteration + 1
                Else

                End If
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                DealRound = 1
                NorthSouthTournamentScore = 0
                EastWestTournamentScore = 0
                PlayingATieBreaker = ""
            Else
                'interim round recorded 
                If TournamentRound = 0 Then
                    ' An interim hand is saved with RealDealRound 1 for TournamentRound 0 and with
                    ' the current DealRound otherwise.
                    RealDealRound = 1
                Else
                    RealDealRound = DealRound
                End If
                SaveTournamentPlay("E")
            End If

            ' For example, TournamentRound 1 becomes 2 and DealRound becomes 3; this also
            ' overwrites the DealRound 1 set in the tie-break branch above.
            TournamentRound = TournamentRound + 1
            DealRound = TournamentRound + 1
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
            SouthNorthHasBump = ""
            EastWestHasBump = ""
            frmJ.Msg.Multiline = True
            frmJ.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the hand."
            ' While InTournament is "Y", the message names the other side only as Opponents.
            If InTournament = "Y" Then frmJ.Msg.Text = "Opponents win the round."
            If Boston = "Y" Then
                FlashCount = 0
                frmJ.txtBoston.Text = "BOSTON !!!"
                frmJ.Refresh()
                frmJ.txtBoston.Visible = True
                frmJ.Timer10.Enabled = True
                Exit Sub
            End If

            ' Boston is empty by this point, since a Boston hand has already exited, so Checkpoint
            ' only refreshes the form.
            GoTo Checkpoint

EastWestDeclarersWon:

            'East/West bidder won
            Bags = TricksWonByEastWest - 6
            ' East/West bidders mirror the North/South flow: Setupew gives the bid value to
            ' North/South, and Setupew1 sends East/West's tricks over six to WriteSetup. Only
            ' East/West reaching 13 tricks sets Boston here.
            If TricksWonByEastWest >= 13 Then Boston = "Y"
            If Bags < PlayBidLevel Then
                GoTo Setupew
            Else
                GoTo Setupew1
            End If

Setupew:
            ' Unlike the North/South-bidder path, the tie-break check for a set runs here before
            ' Bags is computed. North/South win the round, and the save passes "S".
            If TournamentRound = 4 Or TournamentRound = 5 Or TournamentRound = -1 Or TournamentRound = -2 Then
                NorthSouthTournamentScore = HoldNorthSouthTournamentScore
                EastWestTournamentScore = HoldEastWestTournamentScore
                frmJ.BTU.Text = HoldNorthSouthTournamentScore
                frmJ.RTU.Text = HoldEastWestTournamentScore
                TournamentRound = -1
                If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                    RealDealRound = 5
                    SaveTournamentPlay("S")
                    DealRound = 1
                    RealDealRound = 1
                    PlayingATieBreaker = ""
                End If
                NorthSouthTournamentScore = 0
                EastWestTournamentScore = 0
                If ReplayTournamentRound = "Y" Then
                    If StartReplayTournament = "" Then
                        ReplayIteration = ReplayIteration + 1
                    Else

                    End If
                Else
                    ReplayIteration = 1
                End If
                frmJ.Msg.Text = "Tournament round completed. " & _
                                Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
                If InTournament = "Y" Then
                    frmJ.Msg.Text = "Tournament round completed. " & Trim(SouthName) & " and Partner win the round."
                End If
                frmJ.Refresh()
                If Boston = "Y" Then
                    FlashCount = 0
                    frmJ.txtBoston.Text = "BOSTON !!!"
                    frmJ.Refresh()
                    frmJ.txtBoston.Visible = True
                    frmJ.Timer10.Enabled = True
                    Exit Sub
                End If
                If ReplayTournamentRound = "Y" Then
                    DealRound = 1
                End If
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                Exit Sub
            End If
            ' For example, East/West bid 5 and take 10 tricks, so North/South receive 5, or 10 in
            ' no-trump.
            Bags = PlayBidLevel
            If PlayTrumpSuit = "N" Then
                Bags = Bags * 2
            End If
            GoTo WriteSetupew

Setupew1:
            Bags = Bags
            If PlayTrumpSuit = "N" Then
                Bags = Bags * 2
            End If
            GoTo WriteSetup

WriteSetupew:
            ' The board and tournament total grow before the tie-break check below. During a
            ' tie-break hand, SouthNorthBoard therefore keeps this hand's points while the shown
            ' and tournament scores are replaced by the held ones.
            SouthNorthBoard = SouthNorthBoard + Bags
            NorthSouthTournamentScore = NorthSouthTournamentScore + Bags

            frmJ.BTU.Text = SouthNorthBoard
            frmJ.BTH.Text = Bags
            frmJ.Refresh()

            If TournamentRound = 4 Or TournamentRound = 5 Or TournamentRound = -1 Or TournamentRound = -2 Then

                NorthSouthTournamentScore = HoldNorthSouthTournamentScore
                EastWestTournamentScore = HoldEastWestTournamentScore
                frmJ.BTU.Text = HoldNorthSouthTournamentScore
                frmJ.RTU.Text = HoldEastWestTournamentScore

                ' This tie-break branch sets TournamentRound to -1 only after the save. It leaves
                ' PlayingATieBreaker as it was, and it changes DealRound only on the replay path
                ' further down.
                If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                    RealDealRound = 5
                    SaveTournamentPlay("S")
                End If
                NorthSouthTournamentScore = 0
                EastWestTournamentScore = 0
                If ReplayTournamentRound = "Y" Then
                    If StartReplayTournament = "" Then
                        ReplayIteration = ReplayIteration + 1
                    Else

                    End If
                Else
                    ReplayIteration = 1
                End If
                TournamentRound = -1
                frmJ.Msg.Text = "Tournament round completed. " & _
                                Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
                If InTournament = "Y" Then
                    frmJ.Msg.Text = "Tournament round completed. " & Trim(SouthName) & " and Partner win the round."
                End If
                frmJ.Refresh()
                ' Unlike the other Boston exits, this one still clears the trick counts and bump
                ' flags.
                If Boston = "Y" Then
                    FlashCount = 0
                    frmJ.txtBoston.Text = "BOSTON !!!"
                    frmJ.Refresh()
                    frmJ.txtBoston.Visible = True
                    frmJ.Timer10.Enabled = True
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                Else
                    If ReplayTournamentRound = "Y" Then
                        DealRound = 1
                        RealDealRound = DealRound
                    End If
                    TricksWonByNorthSouth = 0
                    TricksWonByEastWest = 0
                    SouthNorthHasBump = ""
                    EastWestHasBump = ""
                End If
                Exit Sub
            End If

            If TournamentRound = 3 Then 'evaluate score if tie
                If SouthNorthBoard = EastWestBoard Then 'it is a tie
                    ' A tie mirrors the East/West scoring path: it is saved with "O", DealRound is
                    ' advanced and the scores are held for the tie-break hand.
                    TournamentRound = -2
                    If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                        RealDealRound = DealRound
                        SaveTournamentPlay("O")
                    End If
                    DealRound = DealRound + 1
                    RealDealRound = 5
                    PlayingATieBreaker = "Y"
                    frmJ.Msg.Multiline = True
                    frmJ.Msg.Text = "Tournament round is tied. Please log your score. You must play one more hand to resolve the tie."
                    HoldNorthSouthTournamentScore = NorthSouthTournamentScore
                    HoldEastWestTournamentScore = EastWestTournamentScore
                    If Boston = "Y" Then
                        FlashCount = 0
                        frmJ.txtBoston.Text = "BOSTON !!!"
                        frmJ.Refresh()
                        frmJ.txtBoston.Visible = True
                        frmJ.Timer10.Enabled = True
                        Exit Sub
                    Else
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                    End If
                    Exit Sub
                Else 'we have a winner - declare winning results and write score to round 1
                    ' Unequal boards finish the round whichever side leads, and the save passes
                    ' "S" because this is the North/South scoring path.
                    TournamentRound = -1
                    If PlayTournamentRules = "Y" Or InTournament = "Y" Then
                        RealDealRound = DealRound
                        SaveTournamentPlay("S")
                        DealRound = 1
                        RealDealRound = 1
                    End If
                    NorthSouthTournamentScore = 0
                    EastWestTournamentScore = 0
                    If ReplayTournamentRound = "Y" Then
                        If StartReplayTournament = "" Then
                            ReplayIteration = ReplayIteration + 1
                        Else

                        End If
                    Else
                        ReplayIteration = 1
                    End If
                    ' On this path TournamentPlayFinished is set only when InTournament is "Y".
                    If InTournament = "Y" Then
                        TournamentPlayFinished = "Y"
                    End If
                    frmJ.Msg.Text = "Tournament round completed. Please log your score."
                    If Boston = "Y" Then
                        FlashCount = 0
                        frmJ.txtBoston.Text = "BOSTON !!!"
                        frmJ.Refresh()
                        frmJ.txtBoston.Visible = True
                        frmJ.Timer10.Enabled = True
                        Exit Sub
                    Else
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                    End If
                    Exit Sub
                End If
            End If

            If PlayingATieBreaker = "Y" Or InTournament = "Y" Then 'We are running tournament country tie breaker play
                ' Same reset as on the East/West path, except that the save passes "S".
                SaveTournamentPlay("S")
                If StartReplayTournament = "" Then
                    ReplayIteration = ReplayIteration + 1
                Else

                End If
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                DealRound = 1
                NorthSouthTournamentScore = 0
                EastWestTournamentScore = 0
                PlayingATieBreaker = ""
            Else
                ' An interim hand is saved with RealDealRound 1 for TournamentRound 0 and with the
                ' current DealRound otherwise.
                If TournamentRound = 0 Then
                    RealDealRound = 1
                Else
                    RealDealRound = DealRound
                End If
                SaveTournamentPlay("S")
            End If

            ' TournamentRound advances by one and DealRound is kept one ahead of it, as on the
            ' East/West path.
            TournamentRound = TournamentRound + 1
            DealRound = TournamentRound + 1
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
            SouthNorthHasBump = ""
            EastWestHasBump = ""
            frmJ.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the hand."
            ' While InTournament is "Y", South's partner is named only as Partner.
            If InTournament = "Y" Then frmJ.Msg.Text = Trim(SouthName) & " and Partner win the round."
            If Boston = "Y" Then
                FlashCount = 0
                frmJ.txtBoston.Text = "BOSTON !!!"
                frmJ.Refresh()
                frmJ.txtBoston.Visible = True
                frmJ.Timer10.Enabled = True
            Else
                frmJ.Refresh()
            End If
        End If
    End Sub

End Module
