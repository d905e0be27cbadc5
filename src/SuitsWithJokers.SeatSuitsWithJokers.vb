Partial Module SuitsWithJokers
    ''' <summary>
    ''' A computer declarer in a suit contract on the jokers table takes the six-card kitty: the
    ''' 18 cards are judged and six side cards go back as on the plain table (Suits.XTakesKitty;
    ''' never a trump or a joker), then the seat's jokers go to the head of trump and the twelve
    ''' cards' flags and totals are reset. The kitty itself is left as it was.
    ''' </summary>
    Public Sub WestSuitsWithJokers()
        Suits.WestTakesKitty()
        ' ResetWestHandWithTrumpJokers reads the natural suit totals of the twelve cards.
        Suits.MarkWestHand()
        WestWithJokers.ResetWestHandWithTrumpJokers()
        WestWithJokers.ResetWestHandWithJokers()
    End Sub

    Public Sub NorthSuitsWithJokers()
        Suits.NorthTakesKitty()
        Suits.MarkNorthHand()
        NorthWithJokers.ResetNorthHandWithTrumpJokers()
        NorthWithJokers.ResetNorthHandWithJokers()
    End Sub

    Public Sub EastSuitsWithJokers()
        Suits.EastTakesKitty()
        Suits.MarkEastHand()
        EastWithJokers.ResetEastHandWithTrumpJokers()
        EastWithJokers.ResetEastHandWithJokers()
    End Sub

End Module
