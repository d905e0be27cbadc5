Partial Module WestWithJokers
    ''' <summary>
    ''' West's turn in the bidding on the jokers table, the twin of West.WestP: the hand is
    ''' counted with the jokers kept apart, judged with them by West.JudgeWestHand,
    ''' WestShouldIBidWithJokers rules on the bid, and West bids or passes on frmJ.
    ''' </summary>
    Public Sub WestPWithJokers()
        Dim Ans As String = ""
        Dim HoldPlayTrumpSuit As String = PlayTrumpSuit
        ReDim CardCount(12), WestSpadeCount(12), WestHeartCount(12), WestClubCount(12), WestDiamondCount(12)
        ' Under trump "N" the reset adds a joker to no suit, so the suit lengths stay as dealt.
        PlayTrumpSuit = "N"
        ResetWestHandWithJokers()
        PlayTrumpSuit = HoldPlayTrumpSuit
        WestHandJokerCount = 0
        If WestBigJoker = "Y" Then WestHandJokerCount += 1
        If WestSmallJoker = "Y" Then WestHandJokerCount += 1
        JudgeWestHand(WestHandJokerCount)
        WestShouldIBidWithJokers(Ans)
        If SeatBidOrPass("West", WestName, Ans, SelectedWestBid, SelectedWestTrumpSuit, WestHandDirection, {frmJ.WHB, frmJ.WHD, frmJ.WS}, {frmJ.WBB, frmJ.WBN, frmJ.WB, frmJ.WBS, frmJ.WBD}) Then WestMadeBid = "Y"
    End Sub

End Module
