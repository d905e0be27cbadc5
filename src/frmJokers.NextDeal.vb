' Sets up the form for a new hand. Under tournament rules it first settles the round: it may
' prompt for the next player's name and add that name to the parallel tournament arrays, or it
' hands off to ReloadNames or CheckForTournamentRules. It then clears every per-hand tracking
' flag, card slot and label, and advances the dealer counters. The hand is either restored from a
' saved text file through ReloadIt or shuffled, dealt and saved fresh, and the table is redrawn
' around a long run of Deal calls with most controls hidden. Control moves by labels: NextStepA
' and NextStepB after peeking at a saved file, NoReload to force a fresh shuffle, and NoDeal to
' skip dealing once a hand has been restored. All of this works on fields declared outside the
' method, so the order of steps matters; for example, PlayRound is read before it is zeroed.
Imports System.IO
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves early in two cases: when ReloadNames answers "N", and when a replay file for a round
    ''' below 5 is missing. Otherwise it always runs to the end, where the table controls are shown
    ''' again.
    ''' </summary>
    Public Sub NextDeal()

        BTH.Text = ""
        RTH.Text = ""
        ' Refresh repaints at once, so the cleared labels appear before the name prompt or file
        ' work below, either of which can hold the UI thread.
        Me.Refresh()

        ' The tournament setup runs before the general resets because its branches set
        ' PlayNextGame to "Y". The score-reset block further down reads and then clears that flag.
        If PlayTournamentRules = "Y" Then
            SouthNorthHasBump = ""
            EastWestHasBump = ""

            ' The round label is written here and again after the setup below, because the setup
            ' can change DealRound (for example, resetting it to 1 after ReloadNames).
            TRound.Text = DealRound
            ' In VB And binds tighter than Or, so this reads as (Reloading = "Y" And ReloadRound =
            ' 1) Or ReplayTournamentRound = "Y". A replay in progress always takes this branch and
            ' clears ReloadRound, whatever the reload state.
            If Reloading = "Y" And ReloadRound = 1 Or ReplayTournamentRound = "Y" Then
                ReloadRound = 0
            ElseIf TournamentRound = -1 Then
                ' Taken when a replay has started but no player is chosen yet (FirstRound empty).
                ' The GoTo re-asks until Trim leaves a non-blank name, so a blank or all-space
                ' entry never gets through.
                If StartReplayTournament = "Y" And FirstRound = "" Then
LoopPoint:
                    Reloading = "Y"
                    ReplayTournamentRound = "Y"
                    RName = InputBox("Please enter next player name", "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                    If Trim(RName) = "" Then GoTo LoopPoint
                    ' Linear search of TournamentNames from slot 0. The trimmed input is compared
                    ' with each stored name as it stands; on a match that slot becomes Iteration
                    ' and the South name.
                    I = 0
                    Do
                        If Trim(RName) = TournamentNames(I) Then
                            txtSouthName.Text = TournamentNames(I)
                            SouthName = Trim(TournamentNames(I))
                            Iteration = I
                            FirstRound = "Y"
                        Else
                            I = I + 1
                            If I < TNdx Then
                                Continue Do
                            Else
                                ReDim Preserve TournamentNames(UBound(TournamentNames) + 1)
                                ReDim Preserve TournamentBlueScore(UBound(TournamentBlueScore) + 1)
                                ReDim Preserve TournamentRedScore(UBound(TournamentRedScore) + 1)
                                TournamentNames(I) = Trim(RName)
                                TNdx = TNdx + 1
                                txtSouthName.Text = Trim(RName)
                                SouthName = Trim(RName)
                                Iteration = TNdx - 1
                                FirstRound = "Y"
                            End If
                        End If
                        ' Both outcomes set FirstRound to "Y" and leave. The loop only repeats
                        ' through the Continue Do above.
                        Exit Do
                    Loop
                ElseIf StartReplayTournament = "Y" And FirstRound = "R" Then
                    ' Answer is read right after the call. "N" abandons the replay: it clears the
                    ' replay flags, zeroes DealRound and TournamentRound, and returns before any
                    ' card state is touched.
                    Call ReloadNames(Answer)
                    If Answer = "N" Then
                        StartReplayTournament = ""
                        FirstRound = ""
                        DealRound = 0
                        TournamentRound = 0
                        Exit Sub
                    Else
                        ' Any other answer restarts the replay at deal round 1. The shared block
                        ' below then shows the round and resets the board.
                        DealRound = 1
                        TournamentRound = -1
                    End If
                Else
                    ' Neither replay case applies, so the rule check runs instead.
                    CheckForTournamentRules()
                End If
                ' Every -1 path that did not exit reaches this point. TournamentRound drops to 0
                ' so the setup does not repeat on the next deal, and the board, trick and bump
                ' totals restart. PlayNextGame = "Y" makes the later block reset the score labels.
                TRound.Text = DealRound
                TournamentRound = 0
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                EastWestBoard = 0
                SouthNorthBoard = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                PlayNextGame = "Y"
            ElseIf TournamentRound = -2 Then
                TricksWonByNorthSouth = 0
                TricksWonByEastWest = 0
                EastWestBoard = 0
                SouthNorthBoard = 0
                SouthNorthHasBump = ""
                EastWestHasBump = ""
                PlayNextGame = "Y"
            End If
        End If

        ' The per-hand tracking starts here. Each flag below uses an empty string for "not yet
        ' seen" and is set during play. All of them must be cleared here, or inferences from the
        ' previous hand would carry into the new one.
        EastDiscardedAWinnerOnSpades = ""
        EastDiscardedAWinnerOnHearts = ""
        EastDiscardedAWinnerOnClubs = ""
        EastDiscardedAWinnerOnDiamonds = ""
        WestDiscardedAWinnerOnSpades = ""
        WestDiscardedAWinnerOnHearts = ""
        WestDiscardedAWinnerOnClubs = ""
        WestDiscardedAWinnerOnDiamonds = ""
        NorthDiscardedAWinnerOnSpades = ""
        NorthDiscardedAWinnerOnHearts = ""
        NorthDiscardedAWinnerOnClubs = ""
        NorthDiscardedAWinnerOnDiamonds = ""
        SouthDiscardedAWinnerOnSpades = ""
        SouthDiscardedAWinnerOnHearts = ""
        SouthDiscardedAWinnerOnClubs = ""
        SouthDiscardedAWinnerOnDiamonds = ""

        EastDiscardedBossWinnerSpades = ""
        EastDiscardedBossWinnerHearts = ""
        EastDiscardedBossWinnerClubs = ""
        EastDiscardedBossWinnerDiamonds = ""

        WestDiscardedBossWinnerSpades = ""
        WestDiscardedBossWinnerHearts = ""
        WestDiscardedBossWinnerClubs = ""
        WestDiscardedBossWinnerDiamonds = ""

        NorthDiscardedBossWinnerSpades = ""
        NorthDiscardedBossWinnerHearts = ""
        NorthDiscardedBossWinnerClubs = ""
        NorthDiscardedBossWinnerDiamonds = ""

        SouthDiscardedBossWinnerSpades = ""
        SouthDiscardedBossWinnerHearts = ""
        SouthDiscardedBossWinnerClubs = ""
        SouthDiscardedBossWinnerDiamonds = ""

        ' Counters for the new hand restart at zero.
        LastBossWinnerInSpades = 0
        LastBossWinnerInHearts = 0
        LastBossWinnerInClubs = 0
        LastBossWinnerInDiamonds = 0

        PlaySpadesRoundsPlayed = 0
        PlayHeartsRoundsPlayed = 0
        PlayClubsRoundsPlayed = 0
        PlayDiamondsRoundsPlayed = 0

        SelectedSouthUptownSecondSuit = ""
        SelectedSouthUptownThirdSuit = ""
        SelectedSouthUptownFourthSuit = ""

        SelectedSouthDowntownSecondSuit = ""
        SelectedSouthDowntownThirdSuit = ""
        SelectedSouthDowntownFourthSuit = ""


        SelectedSouthBumpedOnce = ""
        SelectedNorthBumpedOnce = ""
        SelectedEastBumpedOnce = ""
        SelectedWestBumpedOnce = ""

        SelectedNorthUptownSecondSuit = ""
        SelectedNorthUptownThirdSuit = ""
        SelectedNorthUptownFourthSuit = ""

        SelectedNorthDowntownSecondSuit = ""
        SelectedNorthDowntownThirdSuit = ""
        SelectedNorthDowntownFourthSuit = ""

        SelectedEastUptownSecondSuit = ""
        SelectedEastUptownThirdSuit = ""
        SelectedEastUptownFourthSuit = ""

        SelectedEastDowntownSecondSuit = ""
        SelectedEastDowntownThirdSuit = ""
        SelectedEastDowntownFourthSuit = ""

        SelectedWestUptownSecondSuit = ""
        SelectedWestUptownThirdSuit = ""
        SelectedWestUptownFourthSuit = ""

        SelectedWestDowntownSecondSuit = ""
        SelectedWestDowntownThirdSuit = ""
        SelectedWestDowntownFourthSuit = ""

        ' -1 in the Value fields marks "no card recorded", kept apart from a real card value. Suit
        ' fields use an empty string for the same purpose.
        DeclarerFirstThrowawaySuit = ""
        DeclarerFirstThrowawayValue = -1
        WestFirstThrowawaySuit = ""
        WestFirstThrowawayValue = -1
        EastFirstThrowawaySuit = ""
        EastFirstThrowawayValue = -1
        NorthFirstThrowawaySuit = ""
        NorthFirstThrowawayValue = -1
        SouthFirstThrowawaySuit = ""
        SouthFirstThrowawayValue = -1

        DeclarerLeadOtherThanTrump = ""
        DeclarerLeadOtherThanTrumpThisRound = -1
        SouthHasDiscardedOnTrump = ""
        NorthHasDiscardedOnTrump = ""
        EastHasDiscardedOnTrump = ""
        WestHasDiscardedOnTrump = ""
        DeclarerDiscardedAWinnerOnSpades = ""
        DeclarerDiscardedAWinnerOnHearts = ""
        DeclarerDiscardedAWinnerOnClubs = ""
        DeclarerDiscardedAWinnerOnDiamonds = ""
        DeclarerWinnerCountDiff = 0
        DeclarerRunInSequence = ""
        DeclarerRunInSequenceSuit1 = ""
        DeclarerRunInSequenceSuit2 = ""
        DeclarerRunInSequenceSuit3 = ""
        DeclarerHoldOneTrump = ""
        WestLastSuitPlayed = ""
        WestLastCardValuePlayed = -1
        EastLastSuitPlayed = ""
        EastLastCardValuePlayed = -1
        NorthLastSuitPlayed = ""
        NorthLastCardValuePlayed = -1
        SouthLastSuitPlayed = ""
        SouthLastCardValuePlayed = -1
        ' These three working values go back to -1, the same "nothing recorded" marker used for
        ' card values.
        OriginalR = -1
        PullThisMany = -1
        OriginalR2 = -1
        DeclarerHasFollowedSuitOnSpades = ""
        DeclarerHasFollowedSuitOnHearts = ""
        DeclarerHasFollowedSuitOnClubs = ""
        DeclarerHasFollowedSuitOnDiamonds = ""
        DeclarerSecondHighestRemainingSpadeValue = -1
        DeclarerSecondHighestRemainingHeartValue = -1
        DeclarerSecondHighestRemainingClubValue = -1
        DeclarerSecondHighestRemainingDiamondValue = -1
        DeclarerSecondLowestRemainingSpadeValue = -1
        DeclarerSecondLowestRemainingHeartValue = -1
        DeclarerSecondLowestRemainingClubValue = -1
        DeclarerSecondLowestRemainingDiamondValue = -1
        DeclarerFirstDiscardSuit = ""
        DeclarerSecondDiscardSuit = ""
        SouthMadeBid = ""
        NorthMadeBid = ""
        EastMadeBid = ""
        WestMadeBid = ""

        EastPlayedHonorCardSpade = ""
        WestPlayedHonorCardSpade = ""
        NorthPlayedHonorCardSpade = ""
        SouthPlayedHonorCardSpade = ""
        EastPlayedHonorCardHeart = ""
        WestPlayedHonorCardHeart = ""
        NorthPlayedHonorCardHeart = ""
        SouthPlayedHonorCardHeart = ""
        EastPlayedHonorCardClub = ""
        WestPlayedHonorCardClub = ""
        NorthPlayedHonorCardClub = ""
        SouthPlayedHonorCardClub = ""
        EastPlayedHonorCardDiamond = ""
        WestPlayedHonorCardDiamond = ""
        NorthPlayedHonorCardDiamond = ""
        SouthPlayedHonorCardDiamond = ""

        ' The InRound fields record the round in which an honor card was played, so -1 means "not
        ' played this hand".
        EastPlayedHonorCardSpadeInRound = -1
        WestPlayedHonorCardSpadeInRound = -1
        NorthPlayedHonorCardSpadeInRound = -1
        SouthPlayedHonorCardSpadeInRound = -1
        EastPlayedHonorCardHeartInRound = -1
        WestPlayedHonorCardHeartInRound = -1
        NorthPlayedHonorCardHeartInRound = -1
        SouthPlayedHonorCardHeartInRound = -1
        EastPlayedHonorCardClubInRound = -1
        WestPlayedHonorCardClubInRound = -1
        NorthPlayedHonorCardClubInRound = -1
        SouthPlayedHonorCardClubInRound = -1
        EastPlayedHonorCardDiamondInRound = -1
        WestPlayedHonorCardDiamondInRound = -1
        NorthPlayedHonorCardDiamondInRound = -1
        SouthPlayedHonorCardDiamondInRound = -1

        SkatedOnceOnSpades = ""
        SkatedOnceOnHearts = ""
        SkatedOnceOnClubs = ""
        SkatedOnceOnDiamonds = ""

        DeclarerFirstLeadSuit = ""
        DeclarerSecondLeadSuit = ""
        NorthBypassedSpadesOnce = ""
        NorthBypassedHeartsOnce = ""
        NorthBypassedClubsOnce = ""
        NorthBypassedDiamondsOnce = ""
        EastBypassedSpadesOnce = ""
        EastBypassedHeartsOnce = ""
        EastBypassedClubsOnce = ""
        EastBypassedDiamondsOnce = ""
        WestBypassedSpadesOnce = ""
        WestBypassedHeartsOnce = ""
        WestBypassedClubsOnce = ""
        WestBypassedDiamondsOnce = ""

        ' The declarer suit state kept in SharedCodewithJokers is reset at the same point as the
        ' fields here, so both sides start the hand together.
        Call SharedCodewithJokers.ResetDeclarerSuitsWithJokers()

        PlayHasStarted = ""

        ' ReDim without Preserve discards any earlier contents. The kitty arrays end with indexes
        ' 0 to 6, and the joker-played arrays with 0 to 13.
        ReDim DiscardedKittySuit(0)
        ReDim DiscardedKittyPosition(0)
        ReDim DiscardedKittySuit(6)
        ReDim DiscardedKittyPosition(6)
        DiscardedKittyCount = 0
        ReDim EastJokerPlayed(0)
        ReDim EastJokerPlayed(13)
        ReDim WestJokerPlayed(0)
        ReDim WestJokerPlayed(13)
        ReDim NorthJokerPlayed(0)
        ReDim NorthJokerPlayed(13)
        ReDim SouthJokerPlayed(0)
        ReDim SouthJokerPlayed(13)

        ' First and second lead suits per seat are forgotten before the first trick.
        WestFirstLead = ""
        WestSecondLead = ""
        EastFirstLead = ""
        EastSecondLead = ""
        NorthFirstLead = ""
        NorthSecondLead = ""
        SouthFirstLead = ""
        SouthSecondLead = ""

        ' PlayRound still holds the previous hand's value here; it is zeroed further down. Any
        ' value other than 11 starts a new game: board, trick and bump totals restart and
        ' PlayNextGame is raised.
        If PlayRound <> 11 Then
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
            EastWestBoard = 0
            SouthNorthBoard = 0
            SouthNorthHasBump = ""
            EastWestHasBump = ""
            PlayNextGame = "Y"
            ' The "New game started" text is skipped only when both InTournament and FirstTRound
            ' are non-empty. Msg is refreshed either way so the label repaints now.
            If InTournament = "" Or FirstTRound = "" Then
                Msg.Text = "New game started"
            End If
            Msg.Refresh()
        End If
        DiscardCount = 0
        WBN.Text = ""

        ' The four played-card slots are hidden, and every hand slot image is cleared below, so no
        ' card from the last hand stays on screen.
        SouthCard.Visible = False
        WestCard.Visible = False
        NorthCard.Visible = False
        EastCard.Visible = False


        E1.Image = Nothing
        E2.Image = Nothing
        E3.Image = Nothing
        E4.Image = Nothing
        E5.Image = Nothing
        E6.Image = Nothing
        E7.Image = Nothing
        E8.Image = Nothing
        E9.Image = Nothing
        E10.Image = Nothing
        E11.Image = Nothing
        E12.Image = Nothing

        W1.Image = Nothing
        W2.Image = Nothing
        W3.Image = Nothing
        W4.Image = Nothing
        W5.Image = Nothing
        W6.Image = Nothing
        W7.Image = Nothing
        W8.Image = Nothing
        W9.Image = Nothing
        W10.Image = Nothing
        W11.Image = Nothing
        W12.Image = Nothing

        N1.Image = Nothing
        N2.Image = Nothing
        N3.Image = Nothing
        N4.Image = Nothing
        N5.Image = Nothing
        N6.Image = Nothing
        N7.Image = Nothing
        N8.Image = Nothing
        N9.Image = Nothing
        N10.Image = Nothing
        N10.Image = Nothing
        N11.Image = Nothing
        N12.Image = Nothing

        S1.Image = Nothing
        S2.Image = Nothing
        S3.Image = Nothing
        S4.Image = Nothing
        S5.Image = Nothing
        S6.Image = Nothing
        S7.Image = Nothing
        S8.Image = Nothing
        S9.Image = Nothing
        S10.Image = Nothing
        S11.Image = Nothing
        S12.Image = Nothing

        D1.Image = Nothing
        D2.Image = Nothing
        D3.Image = Nothing
        D4.Image = Nothing
        D5.Image = Nothing
        D6.Image = Nothing

        ' Per-suit declarer behaviour flags (lead, discarded, trumped, played) restart for the new
        ' hand.
        DeclarerDiscardedSpades = ""
        DeclarerLeadSpades = ""
        DeclarerTrumpedSpades = ""
        DeclarerLeadHearts = ""
        DeclarerDiscardedHearts = ""
        DeclarerTrumpedHearts = ""
        DeclarerLeadClubs = ""
        DeclarerDiscardedClubs = ""
        DeclarerTrumpedClubs = ""
        DeclarerLeadDiamonds = ""
        DeclarerDiscardedDiamonds = ""
        DeclarerTrumpedDiamonds = ""
        DeclarerHasDiscardedOnSpades = ""
        DeclarerHasDiscardedOnHearts = ""
        DeclarerHasDiscardedOnClubs = ""
        DeclarerHasDiscardedOnDiamonds = ""
        DeclarerHasPlayedSpades = ""
        DeclarerHasPlayedHearts = ""
        DeclarerHasPlayedClubs = ""
        DeclarerHasPlayedDiamonds = ""

        ' Joker holdings and joker plays by seat, and for trump overall, go back to "not seen".
        DeclarerPlayedBigJoker = ""
        DeclarerPlayedSmallJoker = ""
        WestSmallJoker = ""
        PlayedBigJoker = ""
        PlayedSmallJoker = ""
        TrumpAlreadyPlayedBigJoker = ""
        TrumpAlreadyPlayedSmallJoker = ""
        SouthBigJoker = ""
        SouthSmallJoker = ""
        NorthBigJoker = ""
        NorthSmallJoker = ""
        EastBigJoker = ""
        EastSmallJoker = ""
        WestBigJoker = ""


        ' Void tracking: a seat counts as having cards in every suit until play shows otherwise.
        EastOutOfSpades = ""
        EastOutOfHearts = ""
        EastOutOfClubs = ""
        EastOutOfDiamonds = ""
        SouthOutOfSpades = ""
        SouthOutOfHearts = ""
        SouthOutOfClubs = ""
        SouthOutOfDiamonds = ""
        WestOutOfSpades = ""
        WestOutOfHearts = ""
        WestOutOfClubs = ""
        WestOutOfDiamonds = ""
        NorthOutOfSpades = ""
        NorthOutOfHearts = ""
        NorthOutOfClubs = ""
        NorthOutOfDiamonds = ""
        ' The trick history arrays are rebuilt with indexes 0 to 12. Index IZ stands for one
        ' trick: who led it, who won it, and each seat's suit and value played.
        ReDim RoundLeadBy(0)
        ReDim RoundWonBy(0)
        ReDim EastRoundSuitPlayed(0)
        ReDim EastRoundValuePlayed(0)
        ReDim WestRoundSuitPlayed(0)
        ReDim WestRoundValuePlayed(0)
        ReDim SouthRoundSuitPlayed(0)
        ReDim SouthRoundValuePlayed(0)
        ReDim NorthRoundSuitPlayed(0)
        ReDim NorthRoundValuePlayed(0)
        ReDim RoundLeadBy(12)
        ReDim RoundWonBy(12)
        ReDim EastRoundSuitPlayed(12)
        ReDim EastRoundValuePlayed(12)
        ReDim WestRoundSuitPlayed(12)
        ReDim WestRoundValuePlayed(12)
        ReDim SouthRoundSuitPlayed(12)
        ReDim SouthRoundValuePlayed(12)
        ReDim NorthRoundSuitPlayed(12)
        ReDim NorthRoundValuePlayed(12)
        IZ = 0
        ' Fills indexes 0 through 11 with the empty or -1 markers, one slot per trick. Slot 12 of
        ' the trick arrays and slots 12 and 13 of the joker arrays keep the defaults ReDim gave
        ' them.
        Do While IZ < 12
            RoundLeadBy(IZ) = ""
            RoundWonBy(IZ) = ""
            EastRoundSuitPlayed(IZ) = ""
            EastRoundValuePlayed(IZ) = -1
            NorthRoundSuitPlayed(IZ) = ""
            NorthRoundValuePlayed(IZ) = -1
            WestRoundSuitPlayed(IZ) = ""
            WestRoundValuePlayed(IZ) = -1
            SouthRoundSuitPlayed(IZ) = ""
            SouthRoundValuePlayed(IZ) = -1
            EastJokerPlayed(IZ) = ""
            WestJokerPlayed(IZ) = ""
            NorthJokerPlayed(IZ) = ""
            SouthJokerPlayed(IZ) = ""
            IZ = IZ + 1
        Loop

        ' Repaint after the image clears above, before the label resets and the hiding of the hand
        ' slots below.
        Me.Refresh()

        SHOWSUITS = ""
        SB.Text = ""
        SS.Text = ""
        SHD.Text = ""
        ' FirstTRound = "Y" is used up here. On that pass the message set earlier stays on screen;
        ' on every other pass Msg is blanked.
        If FirstTRound = "Y" Then
            FirstTRound = ""
        Else
            Msg.Text = ""
        End If

        ' Consumes PlayNextGame raised by the tournament branches or by the PlayRound check. The
        ' books labels read "No" and the game totals restart before dealing.
        If PlayNextGame = "Y" Then
            PlayNextGame = ""
            BTB.Text = "No"
            RTB.Text = "No"
            BTU.Text = ""
            RTU.Text = ""
            ' Only the -2 tournament state restores the held scores into BTU and RTU. Every other
            ' new game leaves them blank.
            If TournamentRound = -2 Then
                BTU.Text = HoldNorthSouthTournamentScore
                RTU.Text = HoldEastWestTournamentScore
            End If
            SouthNorthBoard = 0
            EastWestBoard = 0
            EastWestHasBump = ""
            SouthNorthHasBump = ""
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
        End If
        IZ = 0

        ' All 48 hand slots are hidden until the dealing loop at the end has run.
        S1.Visible = False
        S2.Visible = False
        S3.Visible = False
        S4.Visible = False
        S5.Visible = False
        S6.Visible = False
        S7.Visible = False
        S8.Visible = False
        S9.Visible = False
        S10.Visible = False
        S11.Visible = False
        S12.Visible = False

        N1.Visible = False
        N2.Visible = False
        N3.Visible = False
        N4.Visible = False
        N5.Visible = False
        N6.Visible = False
        N7.Visible = False
        N8.Visible = False
        N9.Visible = False
        N10.Visible = False
        N11.Visible = False
        N12.Visible = False

        W1.Visible = False
        W2.Visible = False
        W3.Visible = False
        W4.Visible = False
        W5.Visible = False
        W6.Visible = False
        W7.Visible = False
        W8.Visible = False
        W9.Visible = False
        W10.Visible = False
        W11.Visible = False
        W12.Visible = False

        E1.Visible = False
        E2.Visible = False
        E3.Visible = False
        E4.Visible = False
        E5.Visible = False
        E6.Visible = False
        E7.Visible = False
        E8.Visible = False
        E9.Visible = False
        E10.Visible = False
        E11.Visible = False
        E12.Visible = False

        Me.Refresh()


        ' Trick-play state for the new hand: no suit is broken, no lead or turn is set, and no
        ' trump has been counted.
        PlayFirstLoop = "F"
        PlaySpadesHaveBeenBroken = ""
        PlayHeartsHaveBeenBroken = ""
        PlayClubsHaveBeenBroken = ""
        PlayDiamondsHaveBeenBroken = ""
        LeadCardSuitPlayed = ""
        PlayNextRound = ""
        LastPlayLeader = ""
        LastPlayLead = ""
        LastEastPlayLead = ""
        LastWestPlayLead = ""
        LastNorthPlayLead = ""
        LastSouthPlayLead = ""
        PlayTotalTrumpCountPlayed = 0
        LastEastPlayTrump = -1
        LastWestPlayTrump = -1
        LastNorthPlayTrump = -1
        LastSouthPlayTrump = -1
        PlayLead = ""
        PlayTurn = ""
        SouthCardSuitPlayed = ""
        WestCardSuitPlayed = ""
        NorthCardSuitPlayed = ""
        EastCardSuitPlayed = ""
        ' PlayRound is zeroed only now, after the PlayRound <> 11 test above has read the previous
        ' hand's value.
        PlayRound = 0
        SpadePlayRound = 0
        HeartPlayRound = 0
        ClubPlayRound = 0
        DiamondPlayRound = 0
        LastHighestTrumpCardValuePlayed = -1
        LastTrumpWinnerWas = ""

        SouthHasTrumpedSpades = ""
        SouthHasTrumpedHearts = ""

        SouthHasTrumpedClubs = ""
        SouthHasTrumpedDiamonds = ""


        ' The last suit and value played by each seat return to the empty and -1 markers already
        ' used above.
        SouthLastSuitPlayed = ""
        SouthLastCardValuePlayed = -1
        NorthLastSuitPlayed = ""
        NorthLastCardValuePlayed = -1
        EastLastSuitPlayed = ""
        EastLastCardValuePlayed = -1
        WestLastSuitPlayed = ""
        WestLastCardValuePlayed = -1

        WestHasTrumpedSpades = ""
        WestHasTrumpedHearts = ""
        WestHasTrumpedClubs = ""
        WestHasTrumpedDiamonds = ""
        WestForceSpadesTrump = ""
        WestForceHeartsTrump = ""
        WestForceClubsTrump = ""
        WestForceDiamondsTrump = ""

        NorthHasTrumpedSpades = ""
        NorthHasTrumpedHearts = ""
        NorthHasTrumpedClubs = ""
        NorthHasTrumpedDiamonds = ""
        NorthForceSpadesTrump = ""
        NorthForceHeartsTrump = ""
        NorthForceClubsTrump = ""
        NorthForceDiamondsTrump = ""

        ' No seat is marked out of trump, and every seat's joker count restarts at zero.
        SouthOutOfTrump = ""
        WestOutOfTrump = ""
        NorthOutOfTrump = ""
        EastOutOfTrump = ""

        SouthHandJokerCount = 0
        NorthHandJokerCount = 0
        EastHandJokerCount = 0
        WestHandJokerCount = 0

        EastHasTrumpedSpades = ""
        EastHasTrumpedHearts = ""
        EastHasTrumpedClubs = ""
        EastHasTrumpedDiamonds = ""
        EastForceSpadesTrump = ""
        EastForceHeartsTrump = ""
        EastForceClubsTrump = ""
        EastForceDiamondsTrump = ""

        ' "F" marks each suit as not yet led this hand. The last card value per seat starts at 0
        ' here, unlike the -1 markers used elsewhere.
        PlaySpadesFirstTime = "F"
        PlaySpadesFirstTimeLeadBy = ""
        PlaySpadesLastCardValueByEast = 0
        PlaySpadesLastCardValueByWest = 0
        PlaySpadesLastCardValueByNorth = 0
        PlaySpadesLastCardValueBySouth = 0
        PlayHeartsFirstTime = "F"
        PlayHeartsFirstTimeLeadBy = ""
        PlayHeartsLastCardValueByEast = 0
        PlayHeartsLastCardValueByWest = 0
        PlayHeartsLastCardValueByNorth = 0
        PlayHeartsLastCardValueBySouth = 0

        ' Opponent range trackers start inverted, with highest at 1 and lowest at 13. Play code
        ' compares against these starting values and moves them as cards appear.
        WestHighestRemainingSpadeValue = 1
        WestLowestRemainingSpadeValue = 13
        WestHighestRemainingHeartValue = 1
        WestLowestRemainingHeartValue = 13
        WestHighestRemainingClubValue = 1
        WestLowestRemainingClubValue = 13
        WestHighestRemainingDiamondValue = 1
        WestLowestRemainingDiamondValue = 13

        NorthHighestRemainingSpadeValue = 1
        NorthLowestRemainingSpadeValue = 13
        NorthHighestRemainingHeartValue = 1
        NorthLowestRemainingHeartValue = 13
        NorthHighestRemainingClubValue = 1
        NorthLowestRemainingClubValue = 13
        NorthHighestRemainingDiamondValue = 1
        NorthLowestRemainingDiamondValue = 13

        EastHighestRemainingSpadeValue = 1
        EastLowestRemainingSpadeValue = 13
        EastHighestRemainingHeartValue = 1
        EastLowestRemainingHeartValue = 13
        EastHighestRemainingClubValue = 1
        EastLowestRemainingClubValue = 13
        EastHighestRemainingDiamondValue = 1
        EastLowestRemainingDiamondValue = 13

        PlayClubsFirstTime = "F"
        PlayClubsFirstTimeLeadBy = ""
        PlayClubsLastCardValueByEast = 0
        PlayClubsLastCardValueByWest = 0
        PlayClubsLastCardValueByNorth = 0
        PlayClubsLastCardValueBySouth = 0
        PlayDiamondsFirstTime = "F"
        PlayDiamondsFirstTimeLeadBy = ""
        PlayDiamondsLastCardValueByEast = 0
        PlayDiamondsLastCardValueByWest = 0
        PlayDiamondsLastCardValueByNorth = 0
        PlayDiamondsLastCardValueBySouth = 0
        PlaySouthTrumpCountPlayed = 0
        PlayWestTrumpCountPlayed = 0
        PlayEastTrumpCountPlayed = 0
        PlayNorthTrumpCountPlayed = 0
        ' The trick winner fields and the trumped marker start empty for the first trick.
        WinningHand = ""
        WinningTrumpBy = ""
        WasTrumped = ""

        ' One flag per rank and suit records which cards have fallen. All 52 are cleared, with ace
        ' to jack and four to two first, then ten to five.
        PlayedSpadesAce = ""
        PlayedSpadesKing = ""
        PlayedSpadesQueen = ""
        PlayedSpadesJack = ""
        PlayedSpadesFour = ""
        PlayedSpadesThree = ""
        PlayedSpadesTwo = ""
        PlayedHeartsAce = ""
        PlayedHeartsKing = ""
        PlayedHeartsQueen = ""
        PlayedHeartsJack = ""
        PlayedHeartsFour = ""
        PlayedHeartsThree = ""
        PlayedHeartsTwo = ""
        PlayedClubsAce = ""
        PlayedClubsKing = ""
        PlayedClubsQueen = ""
        PlayedClubsJack = ""
        PlayedClubsFour = ""
        PlayedClubsThree = ""
        PlayedClubsTwo = ""
        PlayedDiamondsAce = ""
        PlayedDiamondsKing = ""
        PlayedDiamondsQueen = ""
        PlayedDiamondsJack = ""
        PlayedDiamondsFour = ""
        PlayedDiamondsThree = ""
        PlayedDiamondsTwo = ""
        PlayedSpadesTen = ""
        PlayedSpadesNine = ""
        PlayedSpadesEight = ""
        PlayedSpadesSeven = ""
        PlayedSpadesSix = ""
        PlayedSpadesFive = ""


        PlayedHeartsTen = ""
        PlayedHeartsNine = ""
        PlayedHeartsEight = ""
        PlayedHeartsSeven = ""
        PlayedHeartsSix = ""
        PlayedHeartsFive = ""

        PlayedClubsTen = ""
        PlayedClubsNine = ""
        PlayedClubsEight = ""
        PlayedClubsSeven = ""
        PlayedClubsSix = ""
        PlayedClubsFive = ""
        PlayedDiamondsTen = ""
        PlayedDiamondsNine = ""

        PlayedDiamondsEight = ""
        PlayedDiamondsSeven = ""
        PlayedDiamondsSix = ""
        PlayedDiamondsFive = ""

        ' The same kind of tracking for the trump suit: every rank from ace to two is marked
        ' unplayed.
        TrumpAlreadyPlayedAce = ""
        TrumpAlreadyPlayedKing = ""
        TrumpAlreadyPlayedQueen = ""
        TrumpAlreadyPlayedJack = ""
        TrumpAlreadyPlayedTen = ""
        TrumpAlreadyPlayedNine = ""
        TrumpAlreadyPlayedEight = ""
        TrumpAlreadyPlayedSeven = ""
        TrumpAlreadyPlayedSix = ""
        TrumpAlreadyPlayedFive = ""
        TrumpAlreadyPlayedFour = ""
        TrumpAlreadyPlayedThree = ""
        TrumpAlreadyPlayedTwo = ""

        SouthHasTrumpedSpades = ""
        SouthHasTrumpedHearts = ""
        SouthHasTrumpedClubs = ""
        SouthHasTrumpedDiamonds = ""
        WestHasTrumpedSpades = ""
        WestHasTrumpedHearts = ""
        WestHasTrumpedClubs = ""
        WestHasTrumpedDiamonds = ""
        NorthHasTrumpedSpades = ""
        NorthHasTrumpedHearts = ""
        NorthHasTrumpedClubs = ""
        NorthHasTrumpedDiamonds = ""
        EastHasTrumpedSpades = ""
        EastHasTrumpedHearts = ""
        EastHasTrumpedClubs = ""
        EastHasTrumpedDiamonds = ""

        ' The has-led flags for every seat and suit are cleared, so each suit counts as not yet
        ' led by anyone.
        SouthHasLeadSpades = ""
        SouthHasLeadHearts = ""
        SouthHasLeadClubs = ""
        SouthHasLeadDiamonds = ""
        EastHasLeadSpades = ""
        EastHasLeadHearts = ""
        EastHasLeadClubs = ""
        EastHasLeadDiamonds = ""
        WestHasLeadSpades = ""
        WestHasLeadHearts = ""
        WestHasLeadClubs = ""
        WestHasLeadDiamonds = ""
        NorthHasLeadSpades = ""
        NorthHasLeadHearts = ""
        NorthHasLeadClubs = ""
        NorthHasLeadDiamonds = ""
        ' Trump starts at 15 rather than 13, which matches a 13-card suit plus the big and small
        ' jokers tracked in this method. Each plain suit starts with all 13 cards.
        PlayRemainingTrumpCount = 15
        PlayRemainingSpadesCount = 13
        PlayRemainingHeartsCount = 13
        PlayRemainingClubsCount = 13
        PlayRemainingDiamondsCount = 13

        DeclarerRemainingSpadesCount = 13
        DeclarerRemainingHeartsCount = 13
        DeclarerRemainingClubsCount = 13
        DeclarerRemainingDiamondsCount = 13

        ' Starting values for the overall remaining-card range per suit: highest 0 and lowest 13,
        ' but trump lowest is 0.
        PlayHighestRemainingTrumpValue = 0
        PlayHighestRemainingSpadeValue = 0
        PlayHighestRemainingHeartValue = 0
        PlayHighestRemainingClubValue = 0
        PlayHighestRemainingDiamondValue = 0
        PlayLowestRemainingSpadeValue = 13
        PlayLowestRemainingHeartValue = 13
        PlayLowestRemainingClubValue = 13
        PlayLowestRemainingDiamondValue = 13
        PlayLowestRemainingTrumpValue = 0
        PlayTrumpBigJokerPlayedThisRound = ""
        PlayTrumpSmallJokerPlayedThisRound = ""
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

        ' Declarer range trackers start at 0 for both highest and lowest, unlike the opponents' 1
        ' and 13 above.
        DeclarerHighestRemainingSpadeValue = 0
        DeclarerHighestRemainingHeartValue = 0
        DeclarerHighestRemainingClubValue = 0
        DeclarerHighestRemainingDiamondValue = 0
        DeclarerLowestRemainingSpadeValue = 0
        DeclarerLowestRemainingHeartValue = 0
        DeclarerLowestRemainingClubValue = 0
        DeclarerLowestRemainingDiamondValue = 0

        ' Declarer holding flags per card, then declarer played flags per card, all cleared before
        ' the new hand is sorted.
        DeclarerSpadesAce = ""
        DeclarerSpadesKing = ""
        DeclarerSpadesQueen = ""
        DeclarerSpadesJack = ""
        DeclarerSpadesFour = ""
        DeclarerSpadesThree = ""
        DeclarerSpadesTwo = ""
        DeclarerHeartsAce = ""
        DeclarerHeartsKing = ""
        DeclarerHeartsQueen = ""
        DeclarerHeartsJack = ""
        DeclarerHeartsFour = ""
        DeclarerHeartsThree = ""
        DeclarerHeartsTwo = ""
        DeclarerClubsAce = ""
        DeclarerClubsKing = ""
        DeclarerClubsQueen = ""
        DeclarerClubsJack = ""
        DeclarerClubsFour = ""
        DeclarerClubsThree = ""
        DeclarerClubsTwo = ""
        DeclarerDiamondsAce = ""
        DeclarerDiamondsKing = ""
        DeclarerDiamondsQueen = ""
        DeclarerDiamondsJack = ""
        DeclarerDiamondsFour = ""
        DeclarerDiamondsThree = ""
        DeclarerDiamondsTwo = ""

        DeclarerSpadesTen = ""
        DeclarerSpadesNine = ""
        DeclarerSpadesEight = ""
        DeclarerSpadesSeven = ""
        DeclarerSpadesSix = ""
        DeclarerSpadesFive = ""
        DeclarerHeartsTen = ""
        DeclarerHeartsNine = ""
        DeclarerHeartsEight = ""
        DeclarerHeartsSeven = ""
        DeclarerHeartsSix = ""
        DeclarerHeartsFive = ""
        DeclarerClubsTen = ""
        DeclarerClubsNine = ""
        DeclarerClubsEight = ""
        DeclarerClubsSeven = ""
        DeclarerClubsSix = ""
        DeclarerClubsFive = ""
        DeclarerDiamondsTen = ""
        DeclarerDiamondsNine = ""
        DeclarerDiamondsEight = ""
        DeclarerDiamondsSeven = ""
        DeclarerDiamondsSix = ""
        DeclarerDiamondsFive = ""

        DeclarerPlayedSpadesAce = ""
        DeclarerPlayedSpadesKing = ""
        DeclarerPlayedSpadesQueen = ""
        DeclarerPlayedSpadesJack = ""
        DeclarerPlayedSpadesFour = ""
        DeclarerPlayedSpadesThree = ""
        DeclarerPlayedSpadesTwo = ""
        DeclarerPlayedHeartsAce = ""
        DeclarerPlayedHeartsKing = ""
        DeclarerPlayedHeartsQueen = ""
        DeclarerPlayedHeartsJack = ""
        DeclarerPlayedHeartsFour = ""
        DeclarerPlayedHeartsThree = ""
        DeclarerPlayedHeartsTwo = ""
        DeclarerPlayedClubsAce = ""
        DeclarerPlayedClubsKing = ""
        DeclarerPlayedClubsQueen = ""
        DeclarerPlayedClubsJack = ""
        DeclarerPlayedClubsFour = ""
        DeclarerPlayedClubsThree = ""
        DeclarerPlayedClubsTwo = ""
        DeclarerPlayedDiamondsAce = ""
        DeclarerPlayedDiamondsKing = ""
        DeclarerPlayedDiamondsQueen = ""
        DeclarerPlayedDiamondsJack = ""
        DeclarerPlayedDiamondsFour = ""
        DeclarerPlayedDiamondsThree = ""
        DeclarerPlayedDiamondsTwo = ""

        DeclarerPlayedSpadesTen = ""
        DeclarerPlayedSpadesNine = ""
        DeclarerPlayedSpadesEight = ""
        DeclarerPlayedSpadesSeven = ""
        DeclarerPlayedSpadesSix = ""
        DeclarerPlayedSpadesFive = ""
        DeclarerPlayedHeartsTen = ""
        DeclarerPlayedHeartsNine = ""
        DeclarerPlayedHeartsEight = ""
        DeclarerPlayedHeartsSeven = ""
        DeclarerPlayedHeartsSix = ""
        DeclarerPlayedHeartsFive = ""
        DeclarerPlayedClubsTen = ""
        DeclarerPlayedClubsNine = ""
        DeclarerPlayedClubsEight = ""
        DeclarerPlayedClubsSeven = ""
        DeclarerPlayedClubsSix = ""
        DeclarerPlayedClubsFive = ""
        DeclarerPlayedDiamondsTen = ""
        DeclarerPlayedDiamondsNine = ""
        DeclarerPlayedDiamondsEight = ""
        DeclarerPlayedDiamondsSeven = ""
        DeclarerPlayedDiamondsSix = ""
        DeclarerPlayedDiamondsFive = ""

        ' The prior and second-highest or second-lowest remaining values all restart at 0.
        PlayPriorHighestRemainingTrumpValue = 0
        PlayPriorHighestRemainingSpadeValue = 0
        PlayPriorHighestRemainingHeartValue = 0
        PlayPriorHighestRemainingClubValue = 0
        PlayPriorHighestRemainingDiamondValue = 0
        PlayPriorLowestRemainingSpadeValue = 0
        PlayPriorLowestRemainingHeartValue = 0
        PlayPriorLowestRemainingClubValue = 0
        PlayPriorLowestRemainingDiamondValue = 0
        PlayPriorLowestRemainingTrumpValue = 0

        PlaySecondHighestRemainingTrumpValue = 0
        PlaySecondHighestRemainingSpadeValue = 0
        PlaySecondHighestRemainingHeartValue = 0
        PlaySecondHighestRemainingClubValue = 0
        PlaySecondHighestRemainingDiamondValue = 0
        PlaySecondLowestRemainingSpadeValue = 0
        PlaySecondLowestRemainingHeartValue = 0
        PlaySecondLowestRemainingClubValue = 0
        PlaySecondLowestRemainingDiamondValue = 0
        PlaySecondLowestRemainingTrumpValue = 0
        ' The do-not-discard, next-lead and discard history flags per seat and suit are cleared.
        ' Each seat's single played card and its first and second discards also return to the
        ' empty and -1 markers.
        SouthDoNotDiscardSpades = ""
        SouthDoNotDiscardHearts = ""
        SouthDoNotDiscardClubs = ""
        SouthDoNotDiscardDiamonds = ""
        WestDoNotDiscardSpades = ""
        WestDoNotDiscardHearts = ""
        WestDoNotDiscardClubs = ""
        WestDoNotDiscardDiamonds = ""
        NorthDoNotDiscardSpades = ""
        NorthDoNotDiscardHearts = ""
        NorthDoNotDiscardClubs = ""
        NorthDoNotDiscardDiamonds = ""
        EastDoNotDiscardSpades = ""
        EastDoNotDiscardHearts = ""
        EastDoNotDiscardClubs = ""
        EastDoNotDiscardDiamonds = ""
        WestNextLeadSpades = ""
        WestNextLeadHearts = ""
        WestNextLeadClubs = ""
        WestNextLeadDiamonds = ""
        NorthNextLeadSpades = ""
        NorthNextLeadHearts = ""
        NorthNextLeadClubs = ""
        NorthNextLeadDiamonds = ""
        EastNextLeadSpades = ""
        EastNextLeadHearts = ""
        EastNextLeadClubs = ""
        EastNextLeadDiamonds = ""
        SouthHasDiscardedOnSpades = ""
        SouthHasDiscardedOnHearts = ""
        SouthHasDiscardedOnClubs = ""
        SouthHasDiscardedOnDiamonds = ""
        WestHasDiscardedOnSpades = ""
        WestHasDiscardedOnHearts = ""
        WestHasDiscardedOnClubs = ""
        WestHasDiscardedOnDiamonds = ""
        NorthHasDiscardedOnSpades = ""
        NorthHasDiscardedOnHearts = ""
        NorthHasDiscardedOnClubs = ""
        NorthHasDiscardedOnDiamonds = ""
        EastHasDiscardedOnSpades = ""
        EastHasDiscardedOnHearts = ""
        EastHasDiscardedOnClubs = ""
        EastHasDiscardedOnDiamonds = ""

        SouthHasDiscardedSpades = ""
        SouthHasDiscardedHearts = ""
        SouthHasDiscardedClubs = ""
        SouthHasDiscardedDiamonds = ""
        WestHasDiscardedSpades = ""
        WestHasDiscardedHearts = ""
        WestHasDiscardedClubs = ""
        WestHasDiscardedDiamonds = ""
        NorthHasDiscardedSpades = ""
        NorthHasDiscardedHearts = ""
        NorthHasDiscardedClubs = ""
        NorthHasDiscardedDiamonds = ""
        EastHasDiscardedSpades = ""
        EastHasDiscardedHearts = ""
        EastHasDiscardedClubs = ""
        EastHasDiscardedDiamonds = ""
        SouthCardSuitPlayed = ""
        SouthCardValuePlayed = -1
        SouthFirstCardSuitDiscard = ""
        SouthFirstCardValueDiscard = -1
        SouthSecondCardSuitDiscard = ""
        SouthSecondCardValueDiscard = -1
        WestCardSuitPlayed = ""
        WestCardValuePlayed = -1
        WestFirstCardSuitDiscard = ""
        WestFirstCardValueDiscard = -1
        WestSecondCardSuitDiscard = ""
        WestSecondCardValueDiscard = -1
        NorthCardSuitPlayed = ""
        NorthCardValuePlayed = -1
        NorthFirstCardSuitDiscard = ""
        NorthFirstCardValueDiscard = -1
        NorthSecondCardSuitDiscard = ""
        NorthSecondCardValueDiscard = -1
        EastCardSuitPlayed = ""
        EastCardValuePlayed = -1
        EastFirstCardSuitDiscard = ""
        EastFirstCardValueDiscard = -1
        EastSecondCardSuitDiscard = ""
        EastSecondCardValueDiscard = -1

        ' Bid outcome cleared. WinningBidLevel is zeroed here and again below with the other bid
        ' fields.
        PlayBigJokerStatus = ""
        PlaySmallJokerStatus = ""
        WinningBidder = ""
        WinningBidLevel = 0

        ' The suit status arrays are rebuilt with indexes 0 to 15, and the loop below blanks all
        ' 16 slots.
        ReDim PlaySpadesStatus(0)
        ReDim PlayHeartsStatus(0)
        ReDim PlayClubsStatus(0)
        ReDim PlayDiamondsStatus(0)
        ReDim PlaySpadesStatus(15)
        ReDim PlayHeartsStatus(15)
        ReDim PlayClubsStatus(15)
        ReDim PlayDiamondsStatus(15)

        ReDim DeclarerSpadesStatus(0)
        ReDim DeclarerHeartsStatus(0)
        ReDim DeclarerClubsStatus(0)
        ReDim DeclarerDiamondsStatus(0)
        ReDim DeclarerSpadesStatus(15)
        ReDim DeclarerHeartsStatus(15)
        ReDim DeclarerClubsStatus(15)
        ReDim DeclarerDiamondsStatus(15)

        I = 0
        Do While I < 16
            PlaySpadesStatus(I) = ""
            PlayHeartsStatus(I) = ""
            PlayClubsStatus(I) = ""
            PlayDiamondsStatus(I) = ""
            DeclarerSpadesStatus(I) = ""
            DeclarerHeartsStatus(I) = ""
            DeclarerClubsStatus(I) = ""
            DeclarerDiamondsStatus(I) = ""
            I = I + 1
        Loop

        ' Bid display labels for all four seats are blanked. SB, SS and SHD were already cleared
        ' above.
        EB.Text = ""
        ES.Text = ""
        EHD.Text = ""
        NB.Text = ""
        NS.Text = ""
        NHD.Text = ""
        SB.Text = ""
        SS.Text = ""
        SHD.Text = ""
        WHB.Text = ""
        WS.Text = ""
        WBS.Text = ""
        WHD.Text = ""

        ' The played-card images are removed, matching the slots hidden earlier.
        SouthCard.Image = Nothing
        EastCard.Image = Nothing
        NorthCard.Image = Nothing
        WestCard.Image = Nothing

        WinningBidDirection = ""
        WinningBidLevel = 0
        WinningSuit = ""
        WBB.Text = ""
        WB.Text = ""
        WBD.Text = ""
        SS.Text = ""
        SHD.Text = ""
        NS.Text = ""
        NHD.Text = ""
        ES.Text = ""
        EHD.Text = ""
        WS.Text = ""
        WHD.Text = ""

        ' CurrentDealer cycles through 0 to 3. For example, 3 becomes 4, and the check below wraps
        ' it to 0. Each seat's selected bid and trump suit is cleared on the way.
        CurrentDealer = CurrentDealer + 1
        SelectedSouthBid = 0
        SelectedSouthTrumpSuit = ""
        SelectedEastBid = 0
        SelectedEastTrumpSuit = ""
        SelectedNorthBid = 0
        SelectedNorthTrumpSuit = ""
        SelectedWestBid = 0
        SelectedWestTrumpSuit = ""

        If CurrentDealer > 3 Then
            CurrentDealer = 0
        End If

        ' Either reload mode decides here which saved file to read. A plain reload always uses
        ' WITHJOKERSRound1.txt.
        If Reloading = "Y" Or ReplayTournamentRound = "Y" Then
            If ReplayTournamentRound = "Y" Then
                ' A replay reads one file per deal round. For example, DealRound 3 gives
                ' CheckDirectory & "\ReplayRound3.txt".
                Path = CheckDirectory & "\ReplayRound" & DealRound & ".txt"
                Response = My.Computer.FileSystem.FileExists(Path)
                ' FileExists returns False when the file is absent, which compares equal to 0
                ' here.
                If Response = 0 Then
                    ' A missing file before round 5 ends the replay. Both flags are cleared and
                    ' the method returns before any deal. From round 5 on, a missing file falls
                    ' through to a fresh shuffle instead.
                    If DealRound < 5 Then
                        MsgBox("File " & Path & " is missing.  Replay is terminated", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                        ReplayTournamentRound = ""
                        Reloading = ""

                        ' All five replay round files are deleted if present, so none of the set
                        ' is left behind after the replay ends.
                        DealPath = CheckDirectory + "\" + "ReplayRound1.txt"
                        If My.Computer.FileSystem.FileExists(DealPath) Then
                            My.Computer.FileSystem.DeleteFile(DealPath)
                        End If

                        DealPath = CheckDirectory + "\" + "ReplayRound2.txt"
                        If My.Computer.FileSystem.FileExists(DealPath) Then
                            My.Computer.FileSystem.DeleteFile(DealPath)
                        End If


                        DealPath = CheckDirectory + "\" + "ReplayRound3.txt"
                        If My.Computer.FileSystem.FileExists(DealPath) Then
                            My.Computer.FileSystem.DeleteFile(DealPath)
                        End If


                        DealPath = CheckDirectory + "\" + "ReplayRound4.txt"
                        If My.Computer.FileSystem.FileExists(DealPath) Then
                            My.Computer.FileSystem.DeleteFile(DealPath)
                        End If


                        DealPath = CheckDirectory + "\" + "ReplayRound5.txt"
                        If My.Computer.FileSystem.FileExists(DealPath) Then
                            My.Computer.FileSystem.DeleteFile(DealPath)
                        End If

                        Exit Sub
                    Else
                        GoTo NoReload
                    End If
                End If
            Else
                Path = CheckDirectory & "\" & "WITHJOKERSRound1.txt"
            End If

            ' The Using block disposes the parser even when a GoTo leaves it early. The reader
            ' takes comma-delimited rows.
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Path)
                MyReader.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
                MyReader.SetDelimiters(",")
                'Loop through all fields in the file. 
                'If any lines are corrupt, report an error and continue parsing. 
                While Not MyReader.EndOfData
                    Try
                        ' ReadFields returns one row split on commas. A malformed row raises
                        ' MalformedLineException, which is reported below while the parsing goes
                        ' on.
                        currentRow = MyReader.ReadFields()
                        'Loop through all fields in the line. 
                        For Each currentField In currentRow
                            ' When FieldNo is 0, only the first field is examined and the file is
                            ' closed at once. "A" jumps to NextStepA and anything else to
                            ' NextStepB. When FieldNo is not 0, no jump happens and the whole file
                            ' is read through.
                            If FieldNo = 0 Then
                                If currentField = "A" Then
                                    MyReader.Close()
                                    GoTo NextStepA
                                Else
                                    MyReader.Close()
                                    GoTo NextStepB
                                End If
                            End If
                        Next
                    Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                        ' The error is shown and the While moves on to the next row rather than
                        ' stopping the reload.
                        MsgBox("Error trying to reload a round.")
                    End Try
                End While
            End Using
' NextStepB is the last statement of the If, and NextStepA follows right after it. Both jumps
' reach the same following code.
NextStepB:
        End If

NextStepA:

        ' In VB And binds tighter than Or, so this is Reloading = "Y" Or (ReplayTournamentRound =
        ' "Y" And DealRound = 1). The dealer is advanced as for a real deal, and the branch then
        ' skips the shuffle, deal and save.
        If Reloading = "Y" Or ReplayTournamentRound = "Y" And DealRound = 1 Then
            Dealer = Dealer + 1
            If Dealer > 3 Then
                Dealer = 0
            End If
            Action = "D"
            Call ReloadIt()
            If PlayTournamentRules = "Y" Then
                ' Under tournament rules Reloading becomes "X", so later deals no longer match the
                ' "Y" tests above.
                Reloading = "X"
            End If
            GoTo NoDeal
        End If
        ' Later replay rounds restore their own ReplayRound file. Path is assigned before each
        ' ReloadIt call. This branch does not advance Dealer.
        If ReplayTournamentRound = "Y" Then
            If DealRound > 1 Then
                Path = CheckDirectory & "\ReplayRound" & DealRound & ".txt"
                Call ReloadIt()
                GoTo NoDeal
            End If
        End If
' The fresh-deal path. It is reached here directly, or by the jump above when a replay file from
' round 5 on is missing.
NoReload:
        ' Shuffle first, then rotate Dealer (0 to 3, wrapping like CurrentDealer), then deal.
        ' SaveRound runs after DealCards, so the saved round holds the hand just dealt.
        Call ShuffleCards(Shuffle2, Shuffle2Suit, Shuffle2Position)
        Dealer = Dealer + 1
        If Dealer > 3 Then
            Dealer = 0
        End If
        Action = "D"
        Call DealCards()
        Call SaveRound()

NoDeal:
        Me.Refresh()

        ' Both the reloaded and the freshly dealt paths meet here, so South's hand is sorted
        ' either way. The index counters are then zeroed for the animation loop.
        Call SortSouth()
        NDX = 0
        IX = 0
        IY = 0
        CTL = 0

        ' The card back follows CurrentDealer. Dealers 0 and 2 use the blue back with UsingDeck 1;
        ' dealers 1 and 3 use the red back with UsingDeck 0.
        If CurrentDealer = 0 Or CurrentDealer = 2 Then
            UsingDeck = 1
            DeckOfCards.Image = BlueBackImage.Image
            BackImage.Image = BlueBackImage.Image
        Else
            UsingDeck = 0
            DeckOfCards.Image = RedBackImage.Image
            BackImage.Image = RedBackImage.Image
        End If

        DeckOfCards.Visible = True
        BackImage.Visible = True
        FirstTime = "Y"

        ' Names, scores, bid labels and buttons are hidden so that only the deck shows while Deal
        ' runs.
        txtWestName.Visible = False
        txtEastName.Visible = False
        txtNorthName.Visible = False
        txtSouthName.Visible = False
        txtGSBlueTeamName.Visible = False
        txtGSBlueTeamName2.Visible = False
        txtGSRedTeamName.Visible = False
        txtGSRedTeamName2.Visible = False
        txtRedBooks.Visible = False
        txtBlueBooks.Visible = False
        BTB.Visible = False
        BTU.Visible = False
        RTU.Visible = False
        RTB.Visible = False

        WBB.Visible = False
        WBS.Visible = False
        WBD.Visible = False
        WBN.Visible = False
        WB.Visible = False
        PictureBox1.Visible = False
        PictureBox3.Visible = False
        PictureBox4.Visible = False
        PictureBox5.Visible = False
        PictureBox6.Visible = False
        PictureBox8.Visible = False
        PictureBox9.Visible = False
        PictureBox10.Visible = False
        PictureBox11.Visible = False
        PictureBox12.Visible = False
        PictureBox13.Visible = False

        Label1.Visible = False
        Label2.Visible = False
        Label3.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Label80.Visible = False
        Label81.Visible = False
        Label82.Visible = False
        Label96.Visible = False
        Label101.Visible = False
        Label102.Visible = False
        Label105.Visible = False
        Label106.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        Button13.Visible = False

        Msg.Visible = False
        Me.Refresh()
        I = 0
        ' Deal is called a fixed 960 times, with the form repainted once before the loop starts.
        Do While I < 960
            Call Deal()
            I = I + 1
        Loop
        ' After the loop the hidden controls are shown again, and the final Refresh puts the full
        ' table back on screen.
        txtWestName.Visible = True
        txtEastName.Visible = True
        txtNorthName.Visible = True
        txtSouthName.Visible = True
        txtGSBlueTeamName.Visible = True
        txtGSBlueTeamName2.Visible = True
        txtGSRedTeamName.Visible = True
        txtGSRedTeamName2.Visible = True
        txtRedBooks.Visible = True
        txtBlueBooks.Visible = True
        BTB.Visible = True
        BTU.Visible = True
        RTU.Visible = True
        RTB.Visible = True

        WBB.Visible = True
        WBS.Visible = True
        WBD.Visible = True
        WBN.Visible = True
        WB.Visible = True

        PictureBox1.Visible = True
        PictureBox3.Visible = True
        PictureBox4.Visible = True
        PictureBox5.Visible = True
        PictureBox6.Visible = True
        PictureBox8.Visible = True
        PictureBox9.Visible = True
        PictureBox10.Visible = True
        PictureBox11.Visible = True
        PictureBox12.Visible = True

        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label80.Visible = True
        Label81.Visible = True
        Label82.Visible = True
        Label96.Visible = True
        Label101.Visible = True
        Label102.Visible = True
        Label105.Visible = True
        Label106.Visible = True
        Button13.Visible = True
        Button5.Visible = True
        Button4.Visible = True

        Msg.Visible = True
        Me.Refresh()

    End Sub

End Class
