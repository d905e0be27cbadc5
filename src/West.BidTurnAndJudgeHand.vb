Partial Module West
    ''' <summary>
    ''' West's turn in the bidding on the table without jokers: West counts and judges its hand
    ''' once, WestShouldIBid rules on the bid against the bids already made, and West bids or
    ''' passes in WHB/WHD/WS. A bid West takes is recorded where the rest of the deal reads it.
    ''' </summary>
    Public Sub WestP()
        Dim Ans As String = ""
        ' ResetWestHand only adds to these counts, so each turn starts them from zero.
        ReDim CardCount(12), WestSpadeCount(12), WestHeartCount(12), WestClubCount(12), WestDiamondCount(12)
        ResetWestHand()
        JudgeWestHand(0)
        WestShouldIBid(Ans)
        If SeatBidOrPass("West", WestName, Ans, SelectedWestBid, SelectedWestTrumpSuit, WestHandDirection, {frmPlayTable.WHB, frmPlayTable.WHD, frmPlayTable.WS}, {frmPlayTable.WBB, frmPlayTable.WBN, frmPlayTable.WB, frmPlayTable.WBS, frmPlayTable.WBD}) Then WestMadeBid = "Y"
    End Sub

    ''' <summary>
    ''' Judges West's hand once its flags and suit lengths are counted (ResetWestHand, or
    ''' ResetWestHandWithJokers with the jokers kept out of the suits), on either table. Sets the
    ''' suit lengths as dealt, SelectedWestTrumpSuit, HoldSelectedWestTrumpSuit,
    ''' WestHandDirection, SelectedWestBid and SelectedWestOriginalBid (0 when West has no bid of
    ''' its own).
    ''' </summary>
    Friend Sub JudgeWestHand(ByVal JokerCount As Integer)
        Dim Up(), Down() As Integer
        Dim Bid As Integer
        WestOriginalSpadeCount = WestTotalSpadeCount
        WestOriginalHeartCount = WestTotalHeartCount
        WestOriginalClubCount = WestTotalClubCount
        WestOriginalDiamondCount = WestTotalDiamondCount
        ' ReAssessWestHand scores every suit uptown and downtown, then ranks the suits for
        ' WestHandDirection only, which overwrites that direction's scores. With no trump chosen
        ' yet, one call each way leaves both sets as scored.
        SelectedWestTrumpSuit = ""
        WestHandDirection = "U"
        ReAssessWestHand()
        Down = {SpadeDowntownCnt, HeartDowntownCnt, ClubDowntownCnt, DiamondDowntownCnt}
        WestHandDirection = "D"
        ReAssessWestHand()
        Up = {SpadeUptownCnt, HeartUptownCnt, ClubUptownCnt, DiamondUptownCnt}
        ChooseSeatBid(Up, Down, {WestTotalSpadeCount, WestTotalHeartCount, WestTotalClubCount, WestTotalDiamondCount}, JokerCount, SelectedWestTrumpSuit, HoldSelectedWestTrumpSuit, WestHandDirection, Bid)
        SelectedWestBid = Bid
        SelectedWestOriginalBid = Bid
    End Sub

    ''' <summary>
    ''' Chooses a computer seat's bid, for every seat on both tables, from its suit scores as
    ''' ReAssess...Hand gives them (0 to 18 a suit, in the order S, H, C, D, one set for each
    ''' direction), its suit lengths and its jokers. The direction is the one whose scores add up
    ''' higher; that sum is TotalEvaluateCnt. Trump is the longest suit, the better scored one on
    ''' a tie; Hold keeps it for a no trump bid, and its length with the jokers is
    ''' EvaluateStrongestCount. A hand with no joker and no suit longer than four goes no trump
    ''' when three suits are headed by an Ace or better (a score of 8 or more). The level counts a
    ''' trick for every 6 points, the trumps and the jokers, less 6: 29 points with six spades
    ''' give 4 + 6 - 6 = 4. It is at most 7; below the opening level (3, or 4 with jokers) the
    ''' seat has no bid of its own and Bid is 0.
    ''' </summary>
    Friend Sub ChooseSeatBid(ByVal Up() As Integer, ByVal Down() As Integer, ByVal Lengths() As Integer, ByVal JokerCount As Integer, ByRef Trump As String, ByRef Hold As String, ByRef Direction As String, ByRef Bid As Integer)
        Dim Scores() As Integer = Up
        Dim UpTotal, DownTotal, Best, Headed, I As Integer
        For I = 0 To 3
            UpTotal += Up(I)
            DownTotal += Down(I)
        Next
        Direction = "U"
        TotalEvaluateCnt = UpTotal
        If DownTotal > UpTotal Then
            Direction = "D"
            TotalEvaluateCnt = DownTotal
            Scores = Down
        End If
        For I = 0 To 3
            If Lengths(I) > Lengths(Best) Or (Lengths(I) = Lengths(Best) And Scores(I) > Scores(Best)) Then Best = I
            If Scores(I) >= 8 Then Headed += 1
        Next
        Hold = Mid("SHCD", Best + 1, 1)
        Trump = Hold
        EvaluateStrongestCount = Lengths(Best) + JokerCount
        If JokerCount = 0 And Lengths(Best) <= 4 And Headed >= 3 Then Trump = "N"
        Bid = TotalEvaluateCnt \ 6 + EvaluateStrongestCount + JokerCount - 6
        If Bid > 7 Then Bid = 7
        If Bid < If(Jokers = "Y", 4, 3) Then Bid = 0
    End Sub

    ''' <summary>
    ''' Ends a computer seat's turn in the bidding, on either table. Ans is the seat's ShouldIBid
    ''' answer: "" passes; "Y" bids, at least the lowest bid that tops the winning one; "M" bids
    ''' the seat's own level only if that tops it, since a seat must not bid below the winning
    ''' bid. Topping follows frmBid: a higher level, or at the same level no trump over a suit, or
    ''' with half bids a suit in the other direction (not over a downtown no trump); nothing tops
    ''' a 7. SeatBoxes (level, direction, suit) show the bid or "Pass". A bid the seat takes is
    ''' recorded as frmBid records South's: WinningBidLevel, WinningSuit ("No" for no trump),
    ''' WinningBidDirection and WinningBoxes (WBB = the seat, WBN, WB, WBS, WBD); the result is
    ''' then True.
    ''' </summary>
    Friend Function SeatBidOrPass(ByVal Seat As String, ByVal Name As String, ByVal Ans As String, ByRef Bid As String, ByVal Trump As String, ByVal Direction As String, ByVal SeatBoxes() As TextBox, ByVal WinningBoxes() As TextBox) As Boolean
        Dim HolderTrump As String = ""
        Dim HolderDirection As String = ""
        Dim Lowest As Integer
        Select Case WinningBoxes(0).Text
            Case "South"
                HolderTrump = SelectedSouthTrumpSuit
                HolderDirection = SouthHandDirection
            Case "West"
                HolderTrump = SelectedWestTrumpSuit
                HolderDirection = WestHandDirection
            Case "North"
                HolderTrump = SelectedNorthTrumpSuit
                HolderDirection = NorthHandDirection
            Case "East"
                HolderTrump = SelectedEastTrumpSuit
                HolderDirection = EastHandDirection
        End Select
        If WinningBidLevel = 0 Then
            Lowest = If(Jokers = "Y", 4, 3)
        ElseIf (Trump = "N" And HolderTrump <> "N") Or (Trump <> "N" And PlayHalfBid = "Y" And Direction <> HolderDirection And Not (HolderTrump = "N" And HolderDirection = "D")) Then
            Lowest = WinningBidLevel
        Else
            Lowest = WinningBidLevel + 1
        End If
        If Ans = "Y" And Val(Bid) < Lowest Then Bid = Lowest
        If Ans = "" Or Val(Bid) < Lowest Or Val(Bid) > 7 Then
            SeatBoxes(0).Text = ""
            SeatBoxes(1).Text = "Pass"
            SeatBoxes(2).Text = "Pass"
            Return False
        End If
        WinningBidLevel = Bid
        WinningSuit = Choose(InStr("SHCDN", Trump), "Spades", "Hearts", "Clubs", "Diamonds", "No")
        If Direction = "D" Then
            WinningBidDirection = If(Trump = "N", "Downtown", "Special")
        Else
            WinningBidDirection = "Uptown"
        End If
        SeatBoxes(0).Text = Bid
        SeatBoxes(1).Text = WinningBidDirection
        SeatBoxes(2).Text = WinningSuit
        WinningBoxes(0).Text = Seat
        WinningBoxes(1).Text = Name
        WinningBoxes(2).Text = Bid
        WinningBoxes(3).Text = WinningSuit
        WinningBoxes(4).Text = WinningBidDirection
        Return True
    End Function
End Module
