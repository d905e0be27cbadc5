Partial Public Class frmPlayTable

    ''' <summary>
    ''' Starts the next deal. The last deal's play state is cleared, the dealer moves on one seat, and
    ''' the next preset evaluation deal is taken (or, after Replay Hand, the saved round is reloaded).
    ''' South's hand is sorted and the deal is animated; the last card dealt shows the kitty backs and
    ''' starts Timer2, which goes on to the bidding.
    ''' </summary>
    Public Sub NextDeal()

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

        DeclarerFirstThrowawaySuit = ""
        ' -1 is the reset value for these card-value fields, while the matching suit fields reset
        ' to "".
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

        Call SharedCode.ResetDeclarerSuits()

        PlayHasStarted = ""

        ' AdjustDeclarerSuits records the declarer's kitty discards here.
        ReDim DiscardedKittySuit(6)
        ReDim DiscardedKittyPosition(6)
        DiscardedKittyCount = 0

        WestFirstLead = ""
        WestSecondLead = ""
        EastFirstLead = ""
        EastSecondLead = ""
        NorthFirstLead = ""
        NorthSecondLead = ""
        SouthFirstLead = ""
        SouthSecondLead = ""

        ' PlayRound still holds the previous hand's value here, because it is zeroed further down.
        ' A deal that was played out (PlayRound 11) keeps the game going; any other starts a new game.
        If PlayRound <> 11 Then
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
            EastWestBoard = 0
            SouthNorthBoard = 0
            SouthNorthHasBump = ""
            EastWestHasBump = ""
            PlayNextGame = "Y"
            Msg.Text = "New game started"
            Msg.Refresh()
        End If
        DiscardCount = 0
        WBN.Text = ""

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
        ' Indices 0-11 get "" or -1. Index 12 of the round arrays keeps the default ReDim value.
        IZ = 0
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
            IZ = IZ + 1
        Loop

        Me.Refresh()

        SHOWSUITS = ""
        SB.Text = ""
        SS.Text = ""
        SHD.Text = ""
        Msg.Text = ""

        ' PlayNextGame "Y" starts a new game: the bump flags show "No" again and the boards, bumps
        ' and trick counts start from zero.
        If PlayNextGame = "Y" Then
            PlayNextGame = ""
            BTB.Text = "No"
            RTB.Text = "No"
            BTU.Text = ""
            RTU.Text = ""
            SouthNorthBoard = 0
            EastWestBoard = 0
            EastWestHasBump = ""
            SouthNorthHasBump = ""
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
        End If
        IZ = 0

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

        SouthOutOfTrump = ""
        WestOutOfTrump = ""
        NorthOutOfTrump = ""
        EastOutOfTrump = ""


        EastHasTrumpedSpades = ""
        EastHasTrumpedHearts = ""
        EastHasTrumpedClubs = ""
        EastHasTrumpedDiamonds = ""
        EastForceSpadesTrump = ""
        EastForceHeartsTrump = ""
        EastForceClubsTrump = ""
        EastForceDiamondsTrump = ""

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
        WinningHand = ""
        WinningTrumpBy = ""
        WasTrumped = ""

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
        PlayRemainingTrumpCount = 13
        PlayRemainingSpadesCount = 13
        PlayRemainingHeartsCount = 13
        PlayRemainingClubsCount = 13
        PlayRemainingDiamondsCount = 13

        DeclarerRemainingSpadesCount = 13
        DeclarerRemainingHeartsCount = 13
        DeclarerRemainingClubsCount = 13
        DeclarerRemainingDiamondsCount = 13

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

        DeclarerHighestRemainingSpadeValue = 0
        DeclarerHighestRemainingHeartValue = 0
        DeclarerHighestRemainingClubValue = 0
        DeclarerHighestRemainingDiamondValue = 0
        DeclarerLowestRemainingSpadeValue = 0
        DeclarerLowestRemainingHeartValue = 0
        DeclarerLowestRemainingClubValue = 0
        DeclarerLowestRemainingDiamondValue = 0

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

        WinningBidder = ""
        WinningBidLevel = 0

        ReDim PlaySpadesStatus(15)
        ReDim PlayHeartsStatus(15)
        ReDim PlayClubsStatus(15)
        ReDim PlayDiamondsStatus(15)

        ReDim DeclarerSpadesStatus(15)
        ReDim DeclarerHeartsStatus(15)
        ReDim DeclarerClubsStatus(15)
        ReDim DeclarerDiamondsStatus(15)

        I = 0
        ' I < 16 covers all sixteen slots, 0-15, of every status array.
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

        ' CurrentDealer cycles 0-3: 3 becomes 4 and then wraps to 0. A preset deal in the Alternate
        ' layout and a reloaded round set their own dealer.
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

        ' Action "D" until the bidding: a click on a card only names it.
        Action = "D"
        ' Replay Hand sets Reloading, and the saved round is read back from Round<ReloadRound>.txt.
        ' Otherwise the next preset evaluation deal is taken.
        If Reloading = "Y" Then
            Call ReloadIt()
        Else
            Call DealCards()
        End If
        Me.Refresh()

        ' South's hand is sorted once the cards are in place, whether they were reloaded or dealt,
        ' and before the animation.
        Call SortSouth()
        NDX = 0
        IX = 0
        IY = 0
        CTL = 0

        ' Dealers 0 and 2 use the blue back and set UsingDeck to 1. Dealers 1 and 3 use the red
        ' back and set UsingDeck to 0, so the deck colour alternates every hand.
        If CurrentDealer = 0 Or CurrentDealer = 2 Then
            UsingDeck = 1
            DeckOfCards.Image = BlueBackImage.Image
            BackImage.Image = BlueBackImage.Image
        Else
            UsingDeck = 0
            DeckOfCards.Image = RedBackImage.Image
            BackImage.Image = RedBackImage.Image
        End If
        ' Each deal is kept for Replay Hand; a reloaded round is written back unchanged.
        Call SaveRound()

        DeckOfCards.Visible = True
        BackImage.Visible = True
        FirstTime = "Y"

        ' Everything hidden here is shown again after the animation loop, so any control added to
        ' this list needs a matching line below.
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
        ' Deal runs a fixed 960 times whatever the hand. Labels and buttons stay hidden until the
        ' loop ends.
        Do While I < 960
            Call Deal()
            I = I + 1
        Loop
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

        ' Msg was hidden during the animation and is shown again here, followed by a final
        ' repaint.
        Msg.Visible = True
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Writes the deal to Round1.txt in the layout ReloadIt reads, as DealCardsOLd did, so that
    ''' Replay Hand deals the same cards again. The preset deals have no shuffle, so the D lines list
    ''' the cards as they were dealt: the kitty, then South, North, East and West one card each.
    ''' </summary>
    Private Sub SaveRound()
        Path = CheckDirectory & "\" & "Round1.txt"
        FileOpen(1, Path, OpenMode.Output)

        ' An empty bump flag is written as "N", so every A and B line has three fields.
        Dim Bump As String = SouthNorthHasBump
        If Bump = "" Then Bump = "N"
        PrintLine(1, "A," & SouthNorthBoard & "," & Bump)
        Bump = EastWestHasBump
        If Bump = "" Then Bump = "N"
        PrintLine(1, "B," & EastWestBoard & "," & Bump)
        PrintLine(1, "C," & CurrentDealer & "," & UsingDeck)

        For I = 0 To 3
            PrintLine(1, "K," & KittySuit(I) & "," & KittyPosition(I))
            PrintLine(1, "D," & KittySuit(I) & "," & KittyPosition(I))
        Next I
        For I = 0 To 11
            PrintLine(1, "S," & SouthHandSuit(I) & "," & SouthHandValue(I))
            PrintLine(1, "N," & NorthHandSuit(I) & "," & NorthHandValue(I))
            PrintLine(1, "E," & EastHandSuit(I) & "," & EastHandValue(I))
            PrintLine(1, "W," & WestHandSuit(I) & "," & WestHandValue(I))
            PrintLine(1, "D," & SouthHandSuit(I) & "," & SouthHandValue(I))
            PrintLine(1, "D," & NorthHandSuit(I) & "," & NorthHandValue(I))
            PrintLine(1, "D," & EastHandSuit(I) & "," & EastHandValue(I))
            PrintLine(1, "D," & WestHandSuit(I) & "," & WestHandValue(I))
        Next I

        FileClose(1)
    End Sub

    ''' <summary>
    ''' Runs once the title picture is clicked. The saved options are read back, the deck and the
    ''' arrays the plain table uses are set up, and then the jokers table or the plain table starts.
    ''' </summary>
    Private Sub StartNow()
        ' Load writes each option file only when it is missing, so the files always exist here.
        ' The chosen box of each pair shows tan on black, as the toolstrip handlers colour them.
        Path = CheckDirectory & "\" & "BidwhistGameOption.txt"
        FileOpen(1, Path, OpenMode.Input)
        Input(1, GameOptions)
        FileClose(1)
        If GameOptions = "G" Then
            ToolStripTextBox7.BackColor = Color.Tan
            ToolStripTextBox7.ForeColor = Color.Black
            ToolStripTextBox8.BackColor = Color.Black
            ToolStripTextBox8.ForeColor = Color.Tan
        Else
            ToolStripTextBox7.BackColor = Color.Black
            ToolStripTextBox7.ForeColor = Color.Tan
            ToolStripTextBox8.BackColor = Color.Tan
            ToolStripTextBox8.ForeColor = Color.Black
        End If

        Path = CheckDirectory & "\" & "BidwhistHalfBidOption.txt"
        FileOpen(1, Path, OpenMode.Input)
        Input(1, PlayHalfBid)
        FileClose(1)
        If PlayHalfBid = "Y" Then
            ToolStripTextBox9.BackColor = Color.Black
            ToolStripTextBox9.ForeColor = Color.Tan
            ToolStripTextBox10.BackColor = Color.Tan
            ToolStripTextBox10.ForeColor = Color.Black
        Else
            ToolStripTextBox10.BackColor = Color.Black
            ToolStripTextBox10.ForeColor = Color.Tan
            ToolStripTextBox9.BackColor = Color.Tan
            ToolStripTextBox9.ForeColor = Color.Black
        End If

        Path = CheckDirectory & "\" & "BidwhistJokerOption.txt"
        FileOpen(1, Path, OpenMode.Input)
        Input(1, Jokers)
        FileClose(1)

        ' Names saved by Enter Names, shown where its Save shows them on this table.
        Path = CheckDirectory & "\BidwhistPlayerNames.txt"
        If My.Computer.FileSystem.FileExists(Path) Then
            FileOpen(1, Path, OpenMode.Input)
            SouthName = LineInput(1)
            NorthName = LineInput(1)
            WestName = LineInput(1)
            EastName = LineInput(1)
            FileClose(1)
            txtWestName.Text = WestName
            txtEastName.Text = EastName
            txtNorthName.Text = NorthName
            txtSouthName.Text = SouthName
            txtGSBlueTeamName.Text = SouthName
            txtGSBlueTeamName2.Text = NorthName
            txtGSRedTeamName.Text = WestName
            txtGSRedTeamName2.Text = EastName
        End If

        ' The deck in GetImage's order: clubs 0-12, spades 13-25, hearts 26-38, diamonds 39-51,
        ' each from the Ace (1) to the Two (13), then the big (52) and small (53) jokers.
        ReDim CardDeck(53)
        ReDim CardSuit(53)
        ReDim CardPosition(53)
        For X As Integer = 0 To 51
            CardSuit(X) = Mid("CSHD", X \ 13 + 1, 1)
            CardPosition(X) = X Mod 13 + 1
            CardDeck(X) = CType(Controls("Card" & CardSuit(X) & CardPosition(X)), PictureBox).Image
        Next X
        CardDeck(52) = CardBJ.Image
        CardSuit(52) = "A"
        CardDeck(53) = CardSJ.Image
        CardSuit(53) = "B"

        ' Card names by value, for SetSelection.
        VX = New String() {"", "Ace", "King", "Queen", "Jack", "Ten", "Nine", "Eight", "Seven", "Six", "Five", "Four", "Three", "Two"}

        ' Counts by card value (0 = Ace ... 12 = Two) that ResetXHand and MergeHand add to.
        ReDim CardCount(13)
        ReDim WestSpadeCount(13), WestHeartCount(13), WestClubCount(13), WestDiamondCount(13)
        ReDim NorthSpadeCount(13), NorthHeartCount(13), NorthClubCount(13), NorthDiamondCount(13)
        ReDim EastSpadeCount(13), EastHeartCount(13), EastClubCount(13), EastDiamondCount(13)
        ' MergeHand files each card of South's hand and the kitty by its value, 0 to 13.
        ReDim MergedWorkSpadeHand(13), MergedWorkHeartHand(13), MergedWorkClubHand(13), MergedWorkDiamondHand(13)
        ReDim MergedWorkSpadeSource(13), MergedWorkHeartSource(13), MergedWorkClubSource(13), MergedWorkDiamondSource(13)
        ReDim MergedWorkSpadeSuit(13), MergedWorkHeartSuit(13), MergedWorkClubSuit(13), MergedWorkDiamondSuit(13)
        ReDim MergedWorkSpadeValue(13), MergedWorkHeartValue(13), MergedWorkClubValue(13), MergedWorkDiamondValue(13)
        ' ReloadIt reads the saved deck lines into Shuffle1.
        ReDim Shuffle1(54)
        ReDim Shuffle1Suit(54)
        ReDim Shuffle1Position(54)

        If Jokers = "Y" Then
            ToolStripTextBox11.BackColor = Color.Black
            ToolStripTextBox11.ForeColor = Color.Tan
            ToolStripTextBox12.BackColor = Color.Tan
            ToolStripTextBox12.ForeColor = Color.Black
            PlayWithJokers()
        Else
            MaxKittySize = 4
            HandArraySize = 16
            BeginForReal()
        End If
    End Sub

    ''' <summary>
    ''' Shows the table without jokers again, ready for Deal. Called by StartNow and by the jokers
    ''' table when "Without Jokers" is chosen there.
    ''' </summary>
    Public Sub BeginForReal()
        ToolStripTextBox12.BackColor = Color.Black
        ToolStripTextBox12.ForeColor = Color.Tan
        ToolStripTextBox11.BackColor = Color.Tan
        ToolStripTextBox11.ForeColor = Color.Black
        ToolStrip1.Enabled = True

        ' A new game: the totals are cleared as Button1 does.
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        SouthNorthBoard = 0
        EastWestBoard = 0
        EastWestHasBump = ""
        SouthNorthHasBump = ""
        PlayNextGame = ""
        BTB.Text = "No"
        RTB.Text = "No"
        BTU.Text = ""
        RTU.Text = ""

        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Sorts twelve cards into the Sorted arrays in the order SortKitty and MergeHand use: spades,
    ''' hearts, clubs, diamonds, each from value 1 (Ace) up, so that a suit range reads highest
    ''' first. Count, StartAt and EndAt get each suit's card count and its first and last sorted
    ''' slot (index 0 spades ... 3 diamonds; -1 when the suit is void).
    ''' </summary>
    Private Sub SortHand(ByRef Hand() As Image, ByRef HandSuit() As String, ByRef HandValue() As Integer,
                         ByRef SortedHand() As Image, ByRef SortedHandSuit() As String, ByRef SortedHandValue() As Integer,
                         ByRef Count() As Integer, ByRef StartAt() As Integer, ByRef EndAt() As Integer)
        ' 17 slots (0 to 16), as MergeHand makes them, so the hand with the kitty still fits.
        ReDim SortedHand(16)
        ReDim SortedHandSuit(16)
        ReDim SortedHandValue(16)
        ReDim Count(3)
        ReDim StartAt(3)
        ReDim EndAt(3)

        Dim Slot As Integer = 0
        For SuitNo As Integer = 0 To 3
            StartAt(SuitNo) = -1
            EndAt(SuitNo) = -1
            For Value As Integer = 1 To 13
                For X As Integer = 0 To 11
                    If HandSuit(X) = Mid("SHCD", SuitNo + 1, 1) And HandValue(X) = Value Then
                        SortedHand(Slot) = Hand(X)
                        SortedHandSuit(Slot) = HandSuit(X)
                        SortedHandValue(Slot) = HandValue(X)
                        If StartAt(SuitNo) = -1 Then StartAt(SuitNo) = Slot
                        EndAt(SuitNo) = Slot
                        Count(SuitNo) = Count(SuitNo) + 1
                        Slot = Slot + 1
                    End If
                Next X
            Next Value
        Next SuitNo
    End Sub

    Private Sub SortSouth()
        Dim Count() As Integer = Nothing, StartAt() As Integer = Nothing, EndAt() As Integer = Nothing
        SortHand(SouthHand, SouthHandSuit, SouthHandValue, SortedSouthHand, SortedSouthHandSuit, SortedSouthHandValue, Count, StartAt, EndAt)
        SouthTotalSpadeCount = Count(0) : SouthSpadeStartAt = StartAt(0) : SouthSpadeEndAt = EndAt(0)
        SouthTotalHeartCount = Count(1) : SouthHeartStartAt = StartAt(1) : SouthHeartEndAt = EndAt(1)
        SouthTotalClubCount = Count(2) : SouthClubStartAt = StartAt(2) : SouthClubEndAt = EndAt(2)
        SouthTotalDiamondCount = Count(3) : SouthDiamondStartAt = StartAt(3) : SouthDiamondEndAt = EndAt(3)
    End Sub

    ''' <summary>
    ''' Sorts East's hand, sets its suit counts and ranges, clears its played marks and works out
    ''' the highest and lowest card of each suit. SortNorth and SortWest do the same.
    ''' </summary>
    Private Sub SortEast()
        Dim Count() As Integer = Nothing, StartAt() As Integer = Nothing, EndAt() As Integer = Nothing
        SortHand(EastHand, EastHandSuit, EastHandValue, SortedEastHand, SortedEastHandSuit, SortedEastHandValue, Count, StartAt, EndAt)
        EastTotalSpadeCount = Count(0) : EastSpadeStartAt = StartAt(0) : EastSpadeEndAt = EndAt(0)
        EastTotalHeartCount = Count(1) : EastHeartStartAt = StartAt(1) : EastHeartEndAt = EndAt(1)
        EastTotalClubCount = Count(2) : EastClubStartAt = StartAt(2) : EastClubEndAt = EndAt(2)
        EastTotalDiamondCount = Count(3) : EastDiamondStartAt = StartAt(3) : EastDiamondEndAt = EndAt(3)
        ReDim EastHandDiscard(16)
        ResetEastSuitRange("S")
        ResetEastSuitRange("H")
        ResetEastSuitRange("C")
        ResetEastSuitRange("D")
    End Sub

    Private Sub SortNorth()
        Dim Count() As Integer = Nothing, StartAt() As Integer = Nothing, EndAt() As Integer = Nothing
        SortHand(NorthHand, NorthHandSuit, NorthHandValue, SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue, Count, StartAt, EndAt)
        NorthTotalSpadeCount = Count(0) : NorthSpadeStartAt = StartAt(0) : NorthSpadeEndAt = EndAt(0)
        NorthTotalHeartCount = Count(1) : NorthHeartStartAt = StartAt(1) : NorthHeartEndAt = EndAt(1)
        NorthTotalClubCount = Count(2) : NorthClubStartAt = StartAt(2) : NorthClubEndAt = EndAt(2)
        NorthTotalDiamondCount = Count(3) : NorthDiamondStartAt = StartAt(3) : NorthDiamondEndAt = EndAt(3)
        ReDim NorthHandDiscard(16)
        ResetNorthSuitRange("S")
        ResetNorthSuitRange("H")
        ResetNorthSuitRange("C")
        ResetNorthSuitRange("D")
    End Sub

    Private Sub SortWest()
        Dim Count() As Integer = Nothing, StartAt() As Integer = Nothing, EndAt() As Integer = Nothing
        SortHand(WestHand, WestHandSuit, WestHandValue, SortedWestHand, SortedWestHandSuit, SortedWestHandValue, Count, StartAt, EndAt)
        WestTotalSpadeCount = Count(0) : WestSpadeStartAt = StartAt(0) : WestSpadeEndAt = EndAt(0)
        WestTotalHeartCount = Count(1) : WestHeartStartAt = StartAt(1) : WestHeartEndAt = EndAt(1)
        WestTotalClubCount = Count(2) : WestClubStartAt = StartAt(2) : WestClubEndAt = EndAt(2)
        WestTotalDiamondCount = Count(3) : WestDiamondStartAt = StartAt(3) : WestDiamondEndAt = EndAt(3)
        ReDim WestHandDiscard(16)
        ResetWestSuitRange("S")
        ResetWestSuitRange("H")
        ResetWestSuitRange("C")
        ResetWestSuitRange("D")
    End Sub

    ''' <summary>
    ''' South won the bid and has marked four discards: MergeHand puts the kept hand and kitty cards
    ''' into SortedSouthHand, and S1 to S12 show the new hand.
    ''' </summary>
    Private Sub MergeSouth()
        MergeHand("S", SouthHand, SouthHandSuit, SouthHandValue, SortedSouthHand, SortedSouthHandSuit, SortedSouthHandValue, SouthHandDiscard)
        ' The marks belonged to the slots before the merge.
        ReDim SouthHandDiscard(13)
        S1.Image = SortedSouthHand(0)
        S2.Image = SortedSouthHand(1)
        S3.Image = SortedSouthHand(2)
        S4.Image = SortedSouthHand(3)
        S5.Image = SortedSouthHand(4)
        S6.Image = SortedSouthHand(5)
        S7.Image = SortedSouthHand(6)
        S8.Image = SortedSouthHand(7)
        S9.Image = SortedSouthHand(8)
        S10.Image = SortedSouthHand(9)
        S11.Image = SortedSouthHand(10)
        S12.Image = SortedSouthHand(11)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' South's 10th, 11th and 12th cards (indexes 9, 10 and 11) follow the same steps as S9_Click.
    ''' </summary>
    Private Sub S10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S10.Click, S11.Click, S12.Click
        Dim Box As PictureBox = sender

        Msg.Text = ""
        ' S10 is index 9, S11 index 10, S12 index 11.
        I = CInt(Mid(Box.Name, 2)) - 1

        If Action = "P" Then
            If SouthPlay = "P" Then
                TimerInterval = 300
                If PlayLead = "S" Then
                    SouthCard.Image = Nothing
                    WestCard.Image = Nothing
                    NorthCard.Image = Nothing
                    EastCard.Image = Nothing
                    SouthCard.Refresh()
                    WestCard.Refresh()
                    NorthCard.Refresh()
                    EastCard.Refresh()
                Else
                    Msg.Text = ""
                    ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
                    If Answer = "N" Then Exit Sub
                End If
                SouthPlay = ""

                SouthCard.Image = Box.Image
                If UsingDeck = 0 Then
                    Box.Image = RedBackImage.Image
                Else
                    Box.Image = BlueBackImage.Image
                End If
                Box.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                Box.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    Box.Image = RedBackImage.Image
                Else
                    Box.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    ''' <summary>
    ''' The kitty cards D1 to D4 are sorted kitty indexes 0 to 3. While South discards (Action "B")
    ''' a click marks the card for the discard or takes the mark back; otherwise it names the card.
    ''' </summary>
    Private Sub D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D1.Click, D2.Click, D3.Click, D4.Click
        Dim Box As PictureBox = sender

        I = CInt(Mid(Box.Name, 2)) - 1
        If Action = "B" Then
            If KittyDiscard(I) = "D" Then
                KittyDiscard(I) = ""
                Box.Image = SortedKitty(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    Box.Image = RedBackImage.Image
                Else
                    Box.Image = BlueBackImage.Image
                End If
                KittyDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If
        Card = SortedKittySuit(I)
        Pos = SortedKittyPosition(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub

End Class
