Partial Module North
    ''' <summary>
    ''' North's turn in the bidding on the table without jokers, as West.WestP: North counts and
    ''' judges its hand once, NorthShouldIBid rules on the bid, and North bids or passes in
    ''' NB/NHD/NS.
    ''' </summary>
    Public Sub NorthP()
        Dim Ans As String = ""
        ' ResetNorthHand only adds to these counts, so each turn starts them from zero.
        ReDim CardCount(12), NorthSpadeCount(12), NorthHeartCount(12), NorthClubCount(12), NorthDiamondCount(12)
        ResetNorthHand()
        JudgeNorthHand(0)
        NorthShouldIBid(Ans)
        If SeatBidOrPass("North", NorthName, Ans, SelectedNorthBid, SelectedNorthTrumpSuit, NorthHandDirection, {frmPlayTable.NB, frmPlayTable.NHD, frmPlayTable.NS}, {frmPlayTable.WBB, frmPlayTable.WBN, frmPlayTable.WB, frmPlayTable.WBS, frmPlayTable.WBD}) Then NorthMadeBid = "Y"
    End Sub

    ''' <summary>
    ''' Judges North's hand on either table, as West.JudgeWestHand does West's.
    ''' </summary>
    Friend Sub JudgeNorthHand(ByVal JokerCount As Integer)
        Dim Up(), Down() As Integer
        Dim Bid As Integer
        NorthOriginalSpadeCount = NorthTotalSpadeCount
        NorthOriginalHeartCount = NorthTotalHeartCount
        NorthOriginalClubCount = NorthTotalClubCount
        NorthOriginalDiamondCount = NorthTotalDiamondCount
        ' Each call keeps the scores of the direction it does not rank.
        SelectedNorthTrumpSuit = ""
        NorthHandDirection = "U"
        ReAssessNorthHand()
        Down = {SpadeDowntownCnt, HeartDowntownCnt, ClubDowntownCnt, DiamondDowntownCnt}
        NorthHandDirection = "D"
        ReAssessNorthHand()
        Up = {SpadeUptownCnt, HeartUptownCnt, ClubUptownCnt, DiamondUptownCnt}
        ChooseSeatBid(Up, Down, {NorthTotalSpadeCount, NorthTotalHeartCount, NorthTotalClubCount, NorthTotalDiamondCount}, JokerCount, SelectedNorthTrumpSuit, HoldSelectedNorthTrumpSuit, NorthHandDirection, Bid)
        SelectedNorthBid = Bid
        SelectedNorthOriginalBid = Bid
    End Sub

End Module
