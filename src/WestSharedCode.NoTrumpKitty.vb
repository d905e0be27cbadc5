Partial Module WestSharedCode
    ''' <summary>
    ''' West, declarer at no trump, takes the kitty (4 cards, 6 on the jokers table) and lays away
    ''' as many: the jokers first, then the cards below the sure-winner runs WestCheckNTControl
    ''' counts (NTKeep*), from the suit with the fewest sure winners first, WestCheckCombo choosing
    ''' between equals. TrumpSuit is the contract, "N"; SelectedWestTrumpSuit stays as it is.
    ''' </summary>
    Public Sub WestNo(ByVal TrumpSuit As String)
        PlayTrumpSuit = TrumpSuit
        PlayHandDirection = WestHandDirection
        TakeKitty(SortedWestHand, SortedWestHandSuit, SortedWestHandValue)
        MarkWestHand()
        WestCheckNTControl(WestHandDirection, NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds)
        ' WestCheckCombo reads the suits' positions in the merged hand.
        FindSuitRange(SortedWestHandSuit, "S", SpadeStartAt, SpadeEndAt)
        FindSuitRange(SortedWestHandSuit, "H", HeartStartAt, HeartEndAt)
        FindSuitRange(SortedWestHandSuit, "C", ClubStartAt, ClubEndAt)
        FindSuitRange(SortedWestHandSuit, "D", DiamondStartAt, DiamondEndAt)
        Dim Keep() As Integer = {NTKeepSpades, NTKeepHearts, NTKeepClubs, NTKeepDiamonds}
        DropDiscards(SortedWestHand, SortedWestHandSuit, SortedWestHandValue, SortedWestHandJokerValue, WestHandDiscard,
                     KittyDiscards(SortedWestHandSuit, SortedWestHandValue, TrumpSuit, WestHandDirection, NTWeakFirst(Keep, AddressOf WestCheckCombo), Keep))
        WestKittyDone()
    End Sub

End Module
