Partial Module EastWithJokers
    ''' <summary>
    ''' East's twin of ResetWestHandWithTrumpJokers: lifts the jokers out of East's first 12 cards
    ''' and puts them back, big then small, at the head of the trump suit (PlayTrumpSuit), or where
    ''' trump would start when East holds none. A joker takes the trump suit, value 0 and joker
    ''' value 1 (big) or 2 (small). East's suit positions, totals (jokers counted in trump), joker
    ''' flags and suit ranges are then set again.
    ''' </summary>
    Public Sub ResetEastHandWithTrumpJokers()
        Dim Pictures As New List(Of Image), CardSuits As New List(Of String), Values As New List(Of Integer), JokerValues As New List(Of Integer)
        Dim JokerPicture(2) As Image, JokerHeld(2) As Boolean
        Dim Card, Joker, TrumpAt As Integer

        For Card = 0 To 11
            If SortedEastHandSuit(Card) = "A" Then
                JokerHeld(1) = True
                JokerPicture(1) = SortedEastHand(Card)
            ElseIf SortedEastHandSuit(Card) = "B" Then
                JokerHeld(2) = True
                JokerPicture(2) = SortedEastHand(Card)
            Else
                Pictures.Add(SortedEastHand(Card)) : CardSuits.Add(SortedEastHandSuit(Card))
                Values.Add(SortedEastHandValue(Card)) : JokerValues.Add(0)
            End If
        Next

        ' The jokers go in before the first trump, or before the first card of a later suit.
        TrumpAt = CardSuits.FindIndex(Function(CardSuit) "SHCD".IndexOf(CardSuit) >= "SHCD".IndexOf(PlayTrumpSuit))
        If TrumpAt = -1 Then TrumpAt = CardSuits.Count
        For Joker = 2 To 1 Step -1
            If JokerHeld(Joker) Then
                Pictures.Insert(TrumpAt, JokerPicture(Joker)) : CardSuits.Insert(TrumpAt, PlayTrumpSuit)
                Values.Insert(TrumpAt, 0) : JokerValues.Insert(TrumpAt, Joker)
                If Joker = 1 Then EastBigJoker = "Y" Else EastSmallJoker = "Y"
            End If
        Next

        ReDim SortedEastHand(14), SortedEastHandSuit(14), SortedEastHandValue(14), SortedEastHandJokerValue(14), EastHandDiscard(14)
        For Card = 0 To 14
            EastHandDiscard(Card) = ""
        Next
        For Card = 0 To Pictures.Count - 1
            SortedEastHand(Card) = Pictures(Card) : SortedEastHandSuit(Card) = CardSuits(Card)
            SortedEastHandValue(Card) = Values(Card) : SortedEastHandJokerValue(Card) = JokerValues(Card)
        Next

        Suits.FindSuitRange(SortedEastHandSuit, "S", EastSpadeStartAt, EastSpadeEndAt)
        Suits.FindSuitRange(SortedEastHandSuit, "H", EastHeartStartAt, EastHeartEndAt)
        Suits.FindSuitRange(SortedEastHandSuit, "C", EastClubStartAt, EastClubEndAt)
        Suits.FindSuitRange(SortedEastHandSuit, "D", EastDiamondStartAt, EastDiamondEndAt)
        EastTotalSpadeCount = CardSuits.FindAll(Function(CardSuit) CardSuit = "S").Count
        EastTotalHeartCount = CardSuits.FindAll(Function(CardSuit) CardSuit = "H").Count
        EastTotalClubCount = CardSuits.FindAll(Function(CardSuit) CardSuit = "C").Count
        EastTotalDiamondCount = CardSuits.FindAll(Function(CardSuit) CardSuit = "D").Count

        ResetEastSuitRangeWithJokers("S")
        ResetEastSuitRangeWithJokers("H")
        ResetEastSuitRangeWithJokers("C")
        ResetEastSuitRangeWithJokers("D")

        If Testing = "Y" Then
            frmJ.E1.Image = SortedEastHand(0) : frmJ.E2.Image = SortedEastHand(1) : frmJ.E3.Image = SortedEastHand(2)
            frmJ.E4.Image = SortedEastHand(3) : frmJ.E5.Image = SortedEastHand(4) : frmJ.E6.Image = SortedEastHand(5)
            frmJ.E7.Image = SortedEastHand(6) : frmJ.E8.Image = SortedEastHand(7) : frmJ.E9.Image = SortedEastHand(8)
            frmJ.E10.Image = SortedEastHand(9) : frmJ.E11.Image = SortedEastHand(10) : frmJ.E12.Image = SortedEastHand(11)
            frmJ.Refresh()
        End If
    End Sub

End Module
