Partial Module EastSharedCode
    ''' <summary>
    ''' East, declarer at no trump, takes the kitty (4 cards, 6 on the jokers table) and lays away
    ''' as many. EastCheckNTControl counts the sure-winner runs (NTKeep*); the suits are ranked by
    ''' them, EastCheckCombo choosing between equals, and EastCountSureNTWinners then settles the
    ''' keep counts and the suit order. The jokers go first, then the cards below each suit's keep
    ''' count from the weakest suit on. TrumpSuit is the contract, "N".
    ''' </summary>
    Public Sub EastNo(ByVal TrumpSuit As String)
        Dim WeakFirst As String, UseThis As String = ""
        PlayTrumpSuit = TrumpSuit
        PlayHandDirection = EastHandDirection
        TakeKitty(SortedEastHand, SortedEastHandSuit, SortedEastHandValue)
        MarkEastHand()
        ReAssessEastHand()
        EastCheckNTControl(EastHandDirection, NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds)
        ' EastCheckCombo reads the suits' positions in the merged hand and may name a new
        ' TertiaryControlSuit.
        FindSuitRange(SortedEastHandSuit, "S", SpadeStartAt, SpadeEndAt)
        FindSuitRange(SortedEastHandSuit, "H", HeartStartAt, HeartEndAt)
        FindSuitRange(SortedEastHandSuit, "C", ClubStartAt, ClubEndAt)
        FindSuitRange(SortedEastHandSuit, "D", DiamondStartAt, DiamondEndAt)
        TertiaryControlSuit = ""
        WeakFirst = NTWeakFirst({NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds}, AddressOf EastCheckCombo)
        WeakestSuit = WeakFirst.Substring(0, 1)
        ThirdStrongestSuit = WeakFirst.Substring(1, 1)
        SecondStrongestSuit = WeakFirst.Substring(2, 1)
        StrongestSuit = WeakFirst.Substring(3, 1)
        HoldSelectedEastTrumpSuit = StrongestSuit
        EastCountSureNTWinners(EastHandDirection, NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds, NTSRKeepSpades, NTSRKeepHearts, NTSRKeepClubs, NTSRKeepDiamonds, UseThis)
        ' EastCountSureNTWinners names its best suit as East's trump; the contract stays no trump.
        SelectedEastTrumpSuit = TrumpSuit
        DropDiscards(SortedEastHand, SortedEastHandSuit, SortedEastHandValue, SortedEastHandJokerValue, EastHandDiscard,
                     KittyDiscards(SortedEastHandSuit, SortedEastHandValue, TrumpSuit, EastHandDirection,
                                   WeakestSuit & ThirdStrongestSuit & SecondStrongestSuit & HoldSelectedEastTrumpSuit,
                                   {NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds}))
        EastKittyDone()
    End Sub

End Module
