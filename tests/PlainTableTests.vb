Imports System.Reflection

Public Class PlainTableTests

    ''' <summary>Raises a control's event the way a click does, so the form's own handler runs.</summary>
    Friend Shared Sub Raise(ByVal Box As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {e})
    End Sub

    Friend Shared ReadOnly Mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)

    ''' <summary>Shows the main form and clicks the title picture; the first preset deal, laid out straight, comes next.</summary>
    Friend Shared Function StartTable() As Global.Bid2GoEval.frmPlayTable
        Reloading = ""
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Raise(Table.Button2, "OnMouseUp", Mouse)
        HandRotation = 0
        EvaluationHand = 0
        Return Table
    End Function

    ''' <summary>Clicks Deal. The deal ends by starting Timer2 for the bidding, which the tests stop.</summary>
    Friend Shared Sub Deal(ByVal Table As Global.Bid2GoEval.frmPlayTable)
        Raise(Table.Button13, "OnMouseUp", Mouse)
        Table.Timer2.Enabled = False
    End Sub

    ''' <summary>Checks the sorted South hand and the S1 to S12 faces against "S2 S4 ..." (suit, value).</summary>
    Friend Shared Sub AssertSouthShows(ByVal Table As Global.Bid2GoEval.frmPlayTable, ByVal Cards As String)
        Dim Expected = Cards.Split(" "c)
        For X As Integer = 0 To 11
            Assert.Equal(Expected(X), SortedSouthHandSuit(X) & SortedSouthHandValue(X))
            ' The face comes from the hidden picture box of that card (CardS2 = King of spades).
            Assert.Same(CType(Table.Controls("Card" & Expected(X)), PictureBox).Image, CType(Table.Controls("S" & (X + 1)), PictureBox).Image)
        Next
    End Sub

    <Fact>
    Public Sub DealShowsSouthsPresetHandSortedAndTheKittyBacks()
        InFreshFolder()
        Dim Table = StartTable()
        Deal(Table)

        ' Preset deal 1, South dealing: spades, hearts, clubs, diamonds, Ace (1) first.
        AssertSouthShows(Table, "S2 S4 S5 S11 S12 H6 H7 C5 C9 C10 D6 D8")
        Assert.NotNull(Table.S1.Image)
        Assert.Equal(5, SouthTotalSpadeCount)
        Assert.Equal(9, SouthClubEndAt)
        Assert.Equal(0, CurrentDealer)
        Assert.True(Table.D4.Visible)
        Assert.Same(Table.BlueBackImage.Image, Table.D4.Image)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub SouthTakesTheKittyMarksFourDiscardsAndDiscards()
        InFreshFolder()
        Dim Table = StartTable()
        Deal(Table)
        ' Dealer 4 does not exist, so ContinueDeal2 sorts the hands and the kitty but opens no
        ' bid dialog; South's bid is then set as frmBid leaves it.
        CurrentDealer = 4
        Table.Timer2.Enabled = True
        Assert.True(PumpUntil(Function() Not Table.Timer2.Enabled))
        Table.WBB.Text = "South"
        SelectedSouthBid = "4"
        SelectedSouthTrumpSuit = "S"
        SouthHandDirection = "U"
        WinningBidLevel = 4
        CurrentDealer = 0
        Table.SetForPlay()
        Assert.Same(SortedKitty(1), Table.D2.Image)

        ' Kitty: H10 C12 D7 D13. S11 is marked and taken back.
        For Each Box As Control In {Table.S10, Table.S11, Table.S12, Table.D2, Table.D4, Table.S11}
            Raise(Box, "OnClick", EventArgs.Empty)
        Next
        Assert.Same(Table.BlueBackImage.Image, Table.D2.Image)
        Assert.Same(SortedSouthHand(10), Table.S11.Image)
        Raise(Table.Button5, "OnMouseUp", Mouse)

        AssertSouthShows(Table, "S2 S4 S5 S11 S12 H6 H7 H10 C5 C9 D6 D7")
        Assert.Equal("C10 D8 C12 D13", String.Join(" ", Enumerable.Range(0, 4).Select(Function(X) DiscardedKittySuit(X) & DiscardedKittyPosition(X))))
        Assert.Equal(3, SouthTotalHeartCount)
        Assert.Equal("P", Action)
        Assert.Equal("S", PlayLead)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub ReplayHandDealsTheLastDealAgain()
        InFreshFolder()
        ' A returning player: the data folder is already there.
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        Dim Table = StartTable()
        Deal(Table)
        AssertSouthShows(Table, "S2 S4 S5 S11 S12 H6 H7 C5 C9 C10 D6 D8")

        Table.Button9.PerformClick()
        Table.Timer2.Enabled = False
        AssertSouthShows(Table, "S2 S4 S5 S11 S12 H6 H7 C5 C9 C10 D6 D8")
        Assert.Equal("C12 D13 D7 H10", String.Join(" ", Enumerable.Range(0, 4).Select(Function(X) KittySuit(X) & KittyPosition(X))))
        Assert.Equal("D12", WestHandSuit(4) & WestHandValue(4))
        Assert.Equal(0, CurrentDealer)
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub StartReadsTheSavedOptionsBack()
        InFreshFolder()
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistGameOption.txt", "G" & vbCrLf)
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistHalfBidOption.txt", "Y" & vbCrLf)
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt", "N" & vbCrLf)
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistPlayerNames.txt", "Ann" & vbCrLf & "Bo" & vbCrLf & "Cy" & vbCrLf & "Di" & vbCrLf)
        GameOptions = ""
        PlayHalfBid = ""
        MaxKittySize = 0
        Dim Table = StartTable()

        Assert.Equal("G", GameOptions)
        Assert.Equal("Y", PlayHalfBid)
        Assert.Equal(4, MaxKittySize)
        Assert.Equal(Color.Black, Table.ToolStripTextBox8.BackColor)
        Assert.Equal(Color.Black, Table.ToolStripTextBox9.BackColor)
        Assert.True(Table.Visible)
        Assert.Equal("Ann", Table.txtSouthName.Text)
        Assert.Equal("Di", Table.txtGSRedTeamName2.Text)
        Assert.Equal("Bo", NorthName)
        SouthName = ""
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub SavedNamesWithACommaComeBackInTheirSeats()
        InFreshFolder()
        Jokers = "N"
        StartTable()
        Dim Names As New frmNames
        Try
            Names.Show()
            Names.txtSouthName.Text = "Smith, Jr"
            Names.txtNorthName.Text = "Bo"
            Names.txtWestName.Text = "Cy"
            Names.txtEastName.Text = "Di"
            Names.Button4.PerformClick()
        Finally
            Names.Dispose()
        End Try
        CloseMainTable()
        ' Enter Names opened again shows each name in its own box.
        Dim Again As New frmNames
        Try
            Again.Show()
            Assert.Equal("Smith, Jr", Again.txtSouthName.Text)
            Assert.Equal("Bo", Again.txtNorthName.Text)
            Assert.Equal("Di", Again.txtEastName.Text)
        Finally
            Again.Dispose()
        End Try
        ' The table reads the same file at start.
        Dim Table = StartTable()
        Try
            Assert.Equal("Smith, Jr", Table.txtSouthName.Text)
            Assert.Equal("Bo", Table.txtNorthName.Text)
            Assert.Equal("Di", Table.txtGSRedTeamName2.Text)
        Finally
            SouthName = ""
            CloseMainTable()
        End Try
    End Sub

End Class
