Partial Module EastWithJokers
    ''' <summary>
    ''' East's turn in the bidding on the jokers table, as WestWithJokers.WestPWithJokers.
    ''' </summary>
    Public Sub EastPWithJokers()
        Dim Ans As String = ""
        Dim HoldPlayTrumpSuit As String = PlayTrumpSuit
        ReDim CardCount(12), EastSpadeCount(12), EastHeartCount(12), EastClubCount(12), EastDiamondCount(12)
        ' Under trump "N" the reset adds a joker to no suit, so the suit lengths stay as dealt.
        PlayTrumpSuit = "N"
        ResetEastHandWithJokers()
        PlayTrumpSuit = HoldPlayTrumpSuit
        EastHandJokerCount = 0
        If EastBigJoker = "Y" Then EastHandJokerCount += 1
        If EastSmallJoker = "Y" Then EastHandJokerCount += 1
        JudgeEastHand(EastHandJokerCount)
        EastShouldIBidWithJokers(Ans)
        If SeatBidOrPass("East", EastName, Ans, SelectedEastBid, SelectedEastTrumpSuit, EastHandDirection, {frmJ.EB, frmJ.EHD, frmJ.ES}, {frmJ.WBB, frmJ.WBN, frmJ.WB, frmJ.WBS, frmJ.WBD}) Then EastMadeBid = "Y"
    End Sub

End Module
