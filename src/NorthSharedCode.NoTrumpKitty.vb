Partial Module NorthSharedCode
    ''' <summary>
    ''' North, declarer at no trump, takes the kitty (4 cards, 6 on the jokers table) and lays away
    ''' as many: the jokers first, then the cards below the sure-winner runs NorthCheckNTControl
    ''' counts (NTKeep*), from the suit with the fewest sure winners first, NorthCheckCombo choosing
    ''' between equals. TrumpSuit is the contract, "N"; SelectedNorthTrumpSuit stays as it is.
    ''' </summary>
    Public Sub NorthNo(ByVal TrumpSuit As String)
        PlayTrumpSuit = TrumpSuit
        PlayHandDirection = NorthHandDirection
        TakeKitty(SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue)
        MarkNorthHand()
        NorthCheckNTControl(NorthHandDirection, NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds)
        ' NorthCheckCombo reads the suits' positions in the merged hand.
        FindSuitRange(SortedNorthHandSuit, "S", SpadeStartAt, SpadeEndAt)
        FindSuitRange(SortedNorthHandSuit, "H", HeartStartAt, HeartEndAt)
        FindSuitRange(SortedNorthHandSuit, "C", ClubStartAt, ClubEndAt)
        FindSuitRange(SortedNorthHandSuit, "D", DiamondStartAt, DiamondEndAt)
        Dim Keep() As Integer = {NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds}
        DropDiscards(SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue, SortedNorthHandJokerValue, NorthHandDiscard,
                     KittyDiscards(SortedNorthHandSuit, SortedNorthHandValue, TrumpSuit, NorthHandDirection, NTWeakFirst(Keep, AddressOf NorthCheckCombo), Keep))
        NorthKittyDone()
    End Sub

End Module
