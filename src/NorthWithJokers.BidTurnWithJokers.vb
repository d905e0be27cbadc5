Partial Module NorthWithJokers
    ''' <summary>
    ''' North's turn in the bidding on the jokers table, as WestWithJokers.WestPWithJokers.
    ''' </summary>
    Public Sub NorthPWithJokers()
        Dim Ans As String = ""
        Dim HoldPlayTrumpSuit As String = PlayTrumpSuit
        ReDim CardCount(12), NorthSpadeCount(12), NorthHeartCount(12), NorthClubCount(12), NorthDiamondCount(12)
        ' Under trump "N" the reset adds a joker to no suit, so the suit lengths stay as dealt.
        PlayTrumpSuit = "N"
        ResetNorthHandWithJokers()
        PlayTrumpSuit = HoldPlayTrumpSuit
        NorthHandJokerCount = 0
        If NorthBigJoker = "Y" Then NorthHandJokerCount += 1
        If NorthSmallJoker = "Y" Then NorthHandJokerCount += 1
        JudgeNorthHand(NorthHandJokerCount)
        NorthShouldIBidWithJokers(Ans)
        If SeatBidOrPass("North", NorthName, Ans, SelectedNorthBid, SelectedNorthTrumpSuit, NorthHandDirection, {frmJ.NB, frmJ.NHD, frmJ.NS}, {frmJ.WBB, frmJ.WBN, frmJ.WB, frmJ.WBS, frmJ.WBD}) Then NorthMadeBid = "Y"
    End Sub

End Module
