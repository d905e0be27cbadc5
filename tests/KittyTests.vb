Imports System.Reflection

''' <summary>
''' A computer seat that wins the bid takes the kitty and lays away as many cards, on both tables.
''' Cards read "H13": suit, then value (1 = Ace ... 13 = Two; 0 = a joker placed in trump).
''' </summary>
Public Class KittyTests

    Private Shared ReadOnly Mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)

    ''' <summary>Raises a control's event the way a click does, so the form's own handler runs.</summary>
    Private Shared Sub Raise(ByVal Box As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {e})
    End Sub

    ''' <summary>
    ''' Starts the program on the plain table, or on the jokers table when Jokers is "Y", with the
    ''' given preset deal and layout next; the first deal is South's.
    ''' </summary>
    Private Shared Sub OpenTable(ByVal Jokers As String, ByVal Preset As Integer, ByVal Rotation As Integer)
        InFreshFolder()
        Reloading = ""
        PlayLead = ""
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt", Jokers & vbCrLf)
        MainTable().Show()
        Application.DoEvents()
        Raise(MainTable().Button2, "OnMouseUp", Mouse)
        EvaluationHand = Preset
        HandRotation = Rotation
        CurrentDealer = -1
    End Sub

    ''' <summary>Clicks Deal and passes in South's bid dialog; returns once the declarer has led.</summary>
    Private Shared Sub DealAndPass(ByVal Deal As Control)
        Dim Clicker As New Timer With {.Interval = 20}
        AddHandler Clicker.Tick, Sub()
                                     For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         If Open.Visible And TypeOf Open Is frmBid Then Raise(CType(Open, frmBid).PictureBox2, "OnMouseUp", Mouse)
                                         If Open.Visible And TypeOf Open Is frmBidWithJokers Then Raise(CType(Open, frmBidWithJokers).PictureBox2, "OnMouseUp", Mouse)
                                     Next
                                 End Sub
        Clicker.Start()
        Raise(Deal, "OnMouseUp", Mouse)
        Dim Led As Boolean = PumpUntil(Function() PlayLead <> "")
        Clicker.Stop()
        Assert.True(Led)
    End Sub

    ''' <summary>
    ''' Clicks Deal and lets the deal finish with no bidding (dealer 4 opens no dialog). West's bid
    ''' is then set as WestP leaves it, and SetForPlay goes on as after the bidding.
    ''' </summary>
    Private Shared Sub DealAndWestBids(ByVal Deal As Control, ByVal Dealing As Timer, ByVal WBB As TextBox, ByVal SetForPlay As Action, ByVal Trump As String)
        Raise(Deal, "OnMouseUp", Mouse)
        CurrentDealer = 4
        Assert.True(PumpUntil(Function() Not Dealing.Enabled))
        WBB.Text = "West"
        WinningBidLevel = 4
        SelectedWestBid = "4"
        SelectedWestTrumpSuit = Trump
        WestHandDirection = "U"
        CurrentDealer = 0
        SetForPlay()
        Assert.Equal("W", PlayLead)
    End Sub

    ''' <summary>Stops the play the first lead started and closes the tables.</summary>
    Private Shared Sub CloseTables()
        MainTable().Timer1.Enabled = False
        If Jokers = "Y" Then
            frmJ.Timer1.Enabled = False
            frmJ.Timer2.Enabled = False
            frmJ.Close()
        End If
        CloseMainTable()
    End Sub

    Private Shared Function Cards(ByVal Suits() As String, ByVal Values() As Integer, ByVal Count As Integer) As String
        Return String.Join(" ", Enumerable.Range(0, Count).Select(Function(X) Suits(X) & Values(X)))
    End Function

    Private Shared Function Discards() As String
        Return Cards(DiscardedKittySuit, DiscardedKittyPosition, DiscardedKittyCount)
    End Function

    <Fact>
    Public Sub WestWinsHeartsTakesTheKittyAndKeepsEveryTrump()
        OpenTable("N", 0, 0)
        Dim Table = MainTable()
        DealAndPass(Table.Button13)
        Assert.Equal("West", Table.WBB.Text)
        Assert.Equal("HD", SelectedWestTrumpSuit & WestHandDirection)

        ' Kitty H10 C12 D7 D13. Downtown, the lone Q of spades goes, then the Q of clubs, then
        ' the lowest kept side cards, the 10 and 8 of diamonds; every heart stays.
        Assert.Equal("H1 H3 H4 H5 H10 H13 C1 C11 C12 D11 D12 D13", Cards(SortedWestHandSuit, SortedWestHandValue, 12))
        Assert.Equal("S3 C3 D5 D7", Discards())
        For X As Integer = 0 To 11
            Assert.Same(CType(Table.Controls("Card" & SortedWestHandSuit(X) & SortedWestHandValue(X)), PictureBox).Image, SortedWestHand(X))
        Next
        Assert.Equal(-1, WestSpadeStartAt)
        Assert.Equal(6, WestClubStartAt)
        Assert.Equal(11, WestDiamondEndAt)
        CloseTables()
    End Sub

    <Fact>
    Public Sub EastWinsNoTrumpTakesTheKittyAndStaysAtNoTrump()
        OpenTable("N", 2, 0)
        Dim Table = MainTable()
        DealAndPass(Table.Button13)
        Assert.Equal("East", Table.WBB.Text)

        ' EastCountSureNTWinners names a best suit as East's trump; the contract stays no trump.
        Assert.Equal("N", SelectedEastTrumpSuit)
        Assert.Equal("N", PlayTrumpSuit)
        Assert.Equal("S1 S2 S5 S8 S12 H1 C1 C2 C7 C11 D1 D5", Cards(SortedEastHandSuit, SortedEastHandValue, 12))
        Assert.Equal("H11 H6 D9 D8", Discards())
        Assert.Equal(11, EastDiamondEndAt)
        CloseTables()
    End Sub

    <Fact>
    Public Sub JokersTableWestWinsSpadesAndPutsTheKittysJokerAtTheHeadOfTrump()
        OpenTable("Y", 1, 1)
        Dim Table = frmJ
        DealAndPass(Table.Button13)
        Assert.Equal("West", Table.WBB.Text)
        Assert.Equal("S", SelectedWestTrumpSuit)

        ' The big joker came in the kitty; six side cards go back.
        Assert.Equal("S0 S1 S2 S6 S11 S12 S13 H2 H3 C2 C3 D2", Cards(SortedWestHandSuit, SortedWestHandValue, 12))
        Assert.Equal(1, SortedWestHandJokerValue(0))
        Assert.Same(CardDeck(52), SortedWestHand(0))
        Assert.Equal("D6 C12 C5 H6 H5 D3", Discards())
        Assert.Equal(6, WestSpadeEndAt)
        Assert.Equal("S13 C2 C5 D6 A0 H6", Cards(KittySuit, KittyPosition, 6))
        CloseTables()
    End Sub

    <Fact>
    Public Sub JokersTableEastsJokerGoesToTheHeadOfTheTrumpWestNames()
        OpenTable("Y", 3, 0)
        Dim Table = frmJ
        DealAndWestBids(Table.Button13, Table.Timer2, Table.WBB, AddressOf Table.SetForPlay, "C")

        ' East was dealt the big joker: A0 H6 H7 H8 H9 C3 C9 C11 D2 D5 D10 D11.
        Assert.Equal("H6 H7 H8 H9 C0 C3 C9 C11 D2 D5 D10 D11", Cards(SortedEastHandSuit, SortedEastHandValue, 12))
        Assert.Equal(1, SortedEastHandJokerValue(4))
        Assert.Equal("Y", EastBigJoker)
        Assert.Equal(4, EastClubStartAt)
        Assert.Equal(7, EastClubEndAt)
        Assert.Equal(4, EastTotalClubCount)
        Assert.Equal(-1, EastSpadeStartAt)
        Assert.Equal(0, EastHighestRemainingTrumpValue)
        ' West's own small joker heads its clubs, and no club or joker went back.
        Assert.Equal("C0 C1 C2 C4 C6 C12 D1 D3 D4 D6 D12 D13", Cards(SortedWestHandSuit, SortedWestHandValue, 12))
        Assert.Equal("H13 H10 H2 S7 S6 S2", Discards())
        CloseTables()
    End Sub

    <Fact>
    Public Sub JokersTableNoTrumpDeclarerLaysTheJokersAwayFirst()
        OpenTable("Y", 0, 0)
        Dim Table = frmJ
        DealAndWestBids(Table.Button13, Table.Timer2, Table.WBB, AddressOf Table.SetForPlay, "N")

        ' Both jokers came in the kitty and are recorded as J1 (big) and J2 (small).
        Assert.Equal({"J1", "J2"}, Enumerable.Range(0, 2).Select(Function(X) DiscardedKittySuit(X) & DiscardedKittyPosition(X)).OrderBy(Function(Card) Card))
        Assert.Equal(6, DiscardedKittyCount)
        Assert.Equal("S1 S8 S9 H3 H5 H6 C2 C4 C6 C9 C11 C12", Cards(SortedWestHandSuit, SortedWestHandValue, 12))
        Assert.Equal("N", SelectedWestTrumpSuit)
        Assert.Equal("N", PlayTrumpSuit)
        CloseTables()
    End Sub

End Class
