Imports System.Reflection

''' <summary>The computer seats' bidding on the table without jokers and on the jokers table.</summary>
Public Class BiddingTests

    Private Shared ReadOnly Mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)

    ''' <summary>Raises a control's event the way a click does, so the form's own handler runs.</summary>
    Private Shared Sub Raise(ByVal Box As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {e})
    End Sub

    ''' <summary>
    ''' Waits for South's bid dialog (either table), notes what the table shows then and closes the
    ''' dialog, which is South's pass. When South must bid instead, it bids 4 spades uptown.
    ''' </summary>
    Private Shared Function PassForSouth(ByVal Note As Func(Of String), ByVal Seen As List(Of String)) As Timer
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick, Sub()
                                    For Each Dialog As Form In Application.OpenForms
                                        If TypeOf Dialog Is Global.Bid2GoEval.frmBid Or TypeOf Dialog Is Global.Bid2GoEval.frmBidWithJokers Then
                                            Closer.Stop()
                                            Seen.Add(Note())
                                            Dialog.Close()
                                            If Dialog.Visible Then
                                                Seen.Add("South must bid")
                                                For Each Box In {"CheckBox2", "CheckBox6", "CheckBox12"}
                                                    CType(Dialog.Controls.Find(Box, True)(0), CheckBox).Checked = True
                                                Next
                                                Raise(Dialog.Controls.Find("PictureBox1", True)(0), "OnMouseUp", Mouse)
                                            End If
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Return Closer
    End Function

    ''' <summary>A seat's level, direction and suit boxes as one text.</summary>
    Private Shared Function Shows(ByVal Level As TextBox, ByVal Direction As TextBox, ByVal Suit As TextBox) As String
        Return Trim(Level.Text & " " & Direction.Text & " " & Suit.Text)
    End Function

    <Fact>
    Public Sub SeatsBidInTurnOnAPresetDealAndTheWinnerDeclares()
        InFreshFolder()
        Reloading = ""
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Raise(Table.Button2, "OnMouseUp", Mouse)
        ' Preset deal 5 laid out straight, South dealing: West, North and East bid before South.
        HandRotation = 0
        EvaluationHand = 4
        CurrentDealer = 3
        Dim Seen As New List(Of String)
        PassForSouth(Function() "W " & Shows(Table.WHB, Table.WHD, Table.WS) & ", N " & Shows(Table.NB, Table.NHD, Table.NS) &
                              ", E " & Shows(Table.EB, Table.EHD, Table.ES) & ", high " & Table.WBB.Text & " " & Table.WB.Text, Seen)
        Raise(Table.Button13, "OnMouseUp", Mouse)
        Dim Declared = PumpUntil(Function() WinningBidder <> "")
        Table.Timer1.Enabled = False
        Table.Timer2.Enabled = False

        ' East (A K 9 of spades, A J 10 8 of clubs, A K 10 7 3 of diamonds) bids 5 uptown in
        ' diamonds; West and North pass.
        Assert.Equal({"W Pass Pass, N Pass Pass, E 5 Uptown Diamonds, high East 5"}, Seen)
        Assert.True(Declared)
        Assert.Equal("E", WinningBidder)
        Assert.Equal("East", Table.WBB.Text)
        Assert.Equal(5, WinningBidLevel)
        Assert.Equal("Diamonds", WinningSuit)
        Assert.Equal("D", SelectedEastTrumpSuit)
        Assert.Equal("U", EastHandDirection)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub ASeatDoesNotBidBelowTheWinningBid()
        InFreshFolder()
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        ' West holds the Q of spades; A Q J 10 2 of hearts; A Q 4 of clubs; 10 4 3 of diamonds.
        SortedWestHandSuit = Split("S H H H H H C C C D D D")
        SortedWestHandValue = {3, 1, 3, 4, 5, 13, 1, 3, 11, 5, 11, 12}
        Jokers = "N"
        PlayHalfBid = "N"
        CurrentDealer = 3
        SouthNorthBoard = 0
        EastWestBoard = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""

        ' With nothing bid, West opens 3 in hearts, downtown.
        WinningBidLevel = 0
        Table.WBB.Text = ""
        West.WestP()
        Assert.Equal("West", Table.WBB.Text)
        Assert.Equal(3, WinningBidLevel)
        Assert.Equal("Hearts", WinningSuit)
        Assert.Equal("3 Special Hearts", Shows(Table.WHB, Table.WHD, Table.WS))

        ' South holds 4 spades: the same 3 hearts would be below it, so West passes.
        SelectedSouthBid = "4"
        SelectedSouthTrumpSuit = "S"
        SouthHandDirection = "U"
        WinningBidLevel = 4
        WinningSuit = "Spades"
        Table.WBB.Text = "South"
        West.WestP()
        Assert.Equal("3", SelectedWestOriginalBid)
        Assert.Equal("Pass Pass", Shows(Table.WHB, Table.WHD, Table.WS))
        Assert.Equal("South", Table.WBB.Text)
        Assert.Equal(4, WinningBidLevel)
        Assert.Equal("Spades", WinningSuit)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub WestDealingWeighsNorthsNoTrumpBidByNorthsOwnRules()
        InFreshFolder()
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        ' West holds only middle cards: 7 5 3 of spades, 9 7 5 of hearts, 8 6 3 of clubs,
        ' 9 7 5 of diamonds; it has no bid of its own and judges the hand downtown.
        SortedWestHandSuit = Split("S S S H H H C C C D D D")
        SortedWestHandValue = {8, 10, 12, 6, 8, 10, 7, 9, 12, 6, 8, 10}
        Jokers = "N"
        PlayHalfBid = "N"
        EastWestBoard = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""
        SelectedEastBid = 0

        ' West deals; North holds 4 No Trump uptown with South/North 5 down, so West lets it stand.
        CurrentDealer = 1
        SouthNorthBoard = -5
        SelectedNorthBid = "4"
        SelectedNorthTrumpSuit = "N"
        NorthHandDirection = "U"
        WinningBidLevel = 4
        WinningSuit = "No"
        Table.WBB.Text = "North"
        West.WestP()
        Assert.Equal("D", WestHandDirection)
        Assert.Equal("Pass Pass", Shows(Table.WHB, Table.WHD, Table.WS))
        Assert.Equal("North", Table.WBB.Text)
        Assert.Equal(4, WinningBidLevel)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub NorthDealingCountsTheWinningLevelOnce()
        InFreshFolder()
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        ' North holds only middle cards: 7 5 3 of spades, 9 7 5 of hearts, 8 6 3 of clubs,
        ' 9 7 5 of diamonds.
        SortedNorthHandSuit = Split("S S S H H H C C C D D D")
        SortedNorthHandValue = {8, 10, 12, 6, 8, 10, 7, 9, 12, 6, 8, 10}
        Jokers = "N"
        PlayHalfBid = "N"
        SouthNorthBoard = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""
        SelectedSouthBid = 0

        ' North deals; West holds 4 spades with East/West 1 up: 1 + 4 is short of 7, so North passes.
        CurrentDealer = 2
        EastWestBoard = 1
        SelectedWestBid = "4"
        SelectedWestTrumpSuit = "S"
        WinningBidLevel = 4
        WinningSuit = "Spades"
        Table.WBB.Text = "West"
        North.NorthP()
        Assert.Equal("Pass Pass", Shows(Table.NB, Table.NHD, Table.NS))
        Assert.Equal("West", Table.WBB.Text)
        Assert.Equal(4, WinningBidLevel)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub JokersTableSeatsBidOnAPresetDealAndTheWinnerDeclares()
        InFreshFolder()
        Reloading = ""
        ' Jokers were chosen last time, so the title picture opens the table with jokers.
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt", "Y" & vbCrLf)
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Raise(Table.Button2, "OnMouseUp", Mouse)
        Dim JTable = frmJ
        ' Preset jokers deal 5 laid out straight, West dealing: North and East bid before South,
        ' West after.
        HandRotation = 0
        EvaluationHand = 4
        CurrentDealer = 0
        SouthNorthBoard = 0
        EastWestBoard = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""
        Dim Seen As New List(Of String)
        PassForSouth(Function() "N " & Shows(JTable.NB, JTable.NHD, JTable.NS) & ", E " & Shows(JTable.EB, JTable.EHD, JTable.ES) &
                              ", high " & JTable.WBB.Text & " " & JTable.WB.Text, Seen)
        Raise(JTable.Button13, "OnMouseUp", Mouse)
        Dim Declared = PumpUntil(Function() WinningBidder <> "")
        JTable.Timer1.Enabled = False
        JTable.Timer2.Enabled = False

        ' North (Q J 10 4 3 of spades, A K 10 of hearts, A Q of clubs, A J of diamonds) bids 5
        ' uptown in spades; East passes before South, West after.
        Assert.Equal({"N 5 Uptown Spades, E Pass Pass, high North 5"}, Seen)
        Assert.Equal("Pass Pass", Shows(JTable.WHB, JTable.WHD, JTable.WS))
        Assert.True(Declared)
        Assert.Equal("N", WinningBidder)
        Assert.Equal("North", JTable.WBB.Text)
        Assert.Equal(5, WinningBidLevel)
        Assert.Equal("Spades", WinningSuit)
        Assert.Equal("U", NorthHandDirection)
        JTable.Close()
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub SouthWhoClosesTheBidDialogAndAnswersYesStillGetsToBidOnThePlainTable()
        InFreshFolder()
        Dim Table = PlainTableTests.StartTable()
        ' South deals: East bids 5 uptown in diamonds before South.
        Assert.Equal("high South 7 No", JokersTableTests.SouthAnswers(Table, Table.Timer1, Table.Timer2, 3, Function(Dialog) JokersTableTests.ClosesThenBids(Dialog, Table.WBB)))
    End Sub

End Class
