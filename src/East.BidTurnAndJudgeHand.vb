Partial Module East
    ''' <summary>
    ''' East's turn in the bidding on the table without jokers, as West.WestP: East counts and
    ''' judges its hand once, EastShouldIBid rules on the bid, and East bids or passes in
    ''' EB/EHD/ES.
    ''' </summary>
    Public Sub EastP()
        Dim Ans As String = ""
        ' ResetEastHand only adds to these counts, so each turn starts them from zero.
        ReDim CardCount(12), EastSpadeCount(12), EastHeartCount(12), EastClubCount(12), EastDiamondCount(12)
        ResetEastHand()
        JudgeEastHand(0)
        EastShouldIBid(Ans)
        If SeatBidOrPass("East", EastName, Ans, SelectedEastBid, SelectedEastTrumpSuit, EastHandDirection, {frmPlayTable.EB, frmPlayTable.EHD, frmPlayTable.ES}, {frmPlayTable.WBB, frmPlayTable.WBN, frmPlayTable.WB, frmPlayTable.WBS, frmPlayTable.WBD}) Then EastMadeBid = "Y"
    End Sub

    ''' <summary>
    ''' Judges East's hand on either table, as West.JudgeWestHand does West's.
    ''' </summary>
    Friend Sub JudgeEastHand(ByVal JokerCount As Integer)
        Dim Up(), Down() As Integer
        Dim Bid As Integer
        EastOriginalSpadeCount = EastTotalSpadeCount
        EastOriginalHeartCount = EastTotalHeartCount
        EastOriginalClubCount = EastTotalClubCount
        EastOriginalDiamondCount = EastTotalDiamondCount
        ' Each call keeps the scores of the direction it does not rank.
        SelectedEastTrumpSuit = ""
        EastHandDirection = "U"
        ReAssessEastHand()
        Down = {SpadeDowntownCnt, HeartDowntownCnt, ClubDowntownCnt, DiamondDowntownCnt}
        EastHandDirection = "D"
        ReAssessEastHand()
        Up = {SpadeUptownCnt, HeartUptownCnt, ClubUptownCnt, DiamondUptownCnt}
        ChooseSeatBid(Up, Down, {EastTotalSpadeCount, EastTotalHeartCount, EastTotalClubCount, EastTotalDiamondCount}, JokerCount, SelectedEastTrumpSuit, HoldSelectedEastTrumpSuit, EastHandDirection, Bid)
        SelectedEastBid = Bid
        SelectedEastOriginalBid = Bid
    End Sub

End Module
