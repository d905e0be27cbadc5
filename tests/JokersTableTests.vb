Imports System.Reflection

Public Class JokersTableTests

    ''' <summary>Raises a control's event the way a click does, so the form's own handler runs.</summary>
    Friend Shared Sub Raise(ByVal Box As Control, ByVal OnEvent As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {e})
    End Sub

    Friend Shared ReadOnly Mouse As New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)

    ''' <summary>
    ''' Starts the program with jokers chosen last time: the main form's title picture opens the
    ''' table with jokers. Preset jokers deal 3, laid out straight, comes next.
    ''' </summary>
    Friend Shared Function StartJokersTable() As Global.Bid2GoEval.frmJokers
        Reloading = ""
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt", "Y" & vbCrLf)
        Dim Table = MainTable()
        Table.Show()
        Application.DoEvents()
        Raise(Table.Button2, "OnMouseUp", Mouse)
        HandRotation = 0
        EvaluationHand = 2
        CurrentDealer = -1
        Return frmJ
    End Function

    ''' <summary>Clicks Deal. The deal ends by starting Timer2 for the bidding, which the tests stop.</summary>
    Friend Shared Sub Deal(ByVal Table As Global.Bid2GoEval.frmJokers)
        Raise(Table.Button13, "OnMouseUp", Mouse)
        Table.Timer2.Enabled = False
    End Sub

    Friend Shared Sub CloseJokersTable()
        frmJ.Timer2.Enabled = False
        frmJ.Close()
        CloseMainTable()
    End Sub

    ''' <summary>Checks the sorted South hand and the S1 to S12 faces against "A0 S1 ..." (suit, value).</summary>
    Friend Shared Sub AssertSouthShows(ByVal Table As Global.Bid2GoEval.frmJokers, ByVal Cards As String)
        Dim Expected = Cards.Split(" "c)
        For X As Integer = 0 To 11
            Assert.Equal(Expected(X), SortedSouthHandSuit(X) & SortedSouthHandValue(X))
            ' A joker (value 0) shows the big (52) or small (53) joker by its JokerValue.
            Dim Face As Integer = InStr("CSHD", SortedSouthHandSuit(X)) * 13 - 14 + SortedSouthHandValue(X)
            If SortedSouthHandValue(X) = 0 Then Face = 51 + SortedSouthHandJokerValue(X)
            Assert.Same(CardDeck(Face), CType(Table.Controls("S" & (X + 1)), PictureBox).Image)
        Next
    End Sub

    <Fact>
    Public Sub DealShowsSouthsJokersHandSortedAndSixKittyBacks()
        InFreshFolder()
        Dim Table = StartJokersTable()
        Assert.Equal(6, MaxKittySize)
        Deal(Table)

        ' Preset 3, South dealing: the big joker first, then spades, hearts, clubs, diamonds.
        AssertSouthShows(Table, "A0 S1 S3 S13 H3 H13 C2 C4 C7 C10 C11 D5")
        Assert.Equal(1, SortedSouthHandJokerValue(0))
        Assert.Equal(1, SouthHandJokerCount)
        Assert.Equal(3, SouthTotalSpadeCount)
        Assert.Equal(5, SouthTotalClubCount)
        Assert.Equal("Y", SouthBigJoker)
        Assert.Equal("", SouthSmallJoker)
        For Each Box As PictureBox In {Table.D1, Table.D2, Table.D3, Table.D4, Table.D5, Table.D6}
            Assert.True(Box.Visible)
            Assert.Same(Table.BlueBackImage.Image, Box.Image)
        Next
        CloseJokersTable()
    End Sub

    <Fact>
    Public Sub SouthTakesTheKittyMarksSixDiscardsAndKeepsTheJokerInTrump()
        InFreshFolder()
        Dim Table = StartJokersTable()
        Deal(Table)
        ' Dealer 4 does not exist, so ContinueDeal2 sorts the hands and the kitty but opens no
        ' bid dialog; South's bid is then set as frmBidWithJokers leaves it.
        CurrentDealer = 4
        Table.Timer2.Enabled = True
        Assert.True(PumpUntil(Function() Not Table.Timer2.Enabled))
        Table.WBB.Text = "South"
        SelectedSouthBid = "4"
        SelectedSouthTrumpSuit = "S"
        PlayTrumpSuit = "S"
        SouthHandDirection = "U"
        WinningBidLevel = 4
        CurrentDealer = 0
        Table.SetForPlay()
        ' Kitty S9 D6 H4 H7 S10 H12, sorted.
        Assert.Equal("S9 S10 H4 H7 H12 D6", String.Join(" ", Enumerable.Range(0, 6).Select(Function(X) SortedKittySuit(X) & SortedKittyPosition(X))))
        Assert.Same(SortedKitty(5), Table.D6.Image)

        ' C2 C4 C7 from the hand, S10 H4 D6 from the kitty; C10 is marked and taken back.
        For Each Box As Control In {Table.S7, Table.S8, Table.S9, Table.S10, Table.D2, Table.D3, Table.D6, Table.S10}
            Raise(Box, "OnClick", EventArgs.Empty)
        Next
        Assert.Equal("DD", KittyDiscard(1) & KittyDiscard(2))
        Assert.Same(Table.BlueBackImage.Image, Table.D3.Image)
        Assert.Same(SortedSouthHand(9), Table.S10.Image)
        Raise(Table.Button5, "OnMouseUp", Mouse)

        ' The kept joker leads spades, the trump suit.
        AssertSouthShows(Table, "S0 S1 S3 S9 S13 H3 H7 H12 H13 C10 C11 D5")
        Assert.Equal(1, SortedSouthHandJokerValue(0))
        Assert.Equal("C2 C4 C7 S10 H4 D6", String.Join(" ", Enumerable.Range(0, 6).Select(Function(X) DiscardedKittySuit(X) & DiscardedKittyPosition(X))))
        Assert.Equal("P", Action)
        Assert.Equal("S", PlayLead)
        CloseJokersTable()
    End Sub

    <Fact>
    Public Sub ReplayHandDealsTheSameJokersDealAgain()
        InFreshFolder()
        Dim Table = StartJokersTable()
        Deal(Table)
        Dim Dealt = String.Join(" ", Enumerable.Range(0, 12).Select(Function(X) WestHandSuit(X) & WestHandValue(X) & NorthHandSuit(X) & NorthHandValue(X) & EastHandSuit(X) & EastHandValue(X)))

        Table.Button9.PerformClick()
        Table.Timer2.Enabled = False
        AssertSouthShows(Table, "A0 S1 S3 S13 H3 H13 C2 C4 C7 C10 C11 D5")
        Assert.Equal(Dealt, String.Join(" ", Enumerable.Range(0, 12).Select(Function(X) WestHandSuit(X) & WestHandValue(X) & NorthHandSuit(X) & NorthHandValue(X) & EastHandSuit(X) & EastHandValue(X))))
        Assert.Equal("S9 D6 H4 H7 S10 H12", String.Join(" ", Enumerable.Range(0, 6).Select(Function(X) KittySuit(X) & KittyPosition(X))))
        Assert.Equal("Y", WestSmallJoker)
        Assert.Equal(0, CurrentDealer)
        Assert.Equal(3, EvaluationHand)
        CloseJokersTable()
    End Sub

    <Fact>
    Public Sub UnderTournamentRulesTheDealIsKeptForTheRoundReplay()
        InFreshFolder()
        Dim Table = StartJokersTable()
        ' Round 2 of a tournament round under way.
        PlayTournamentRules = "Y"
        TournamentRound = 1
        DealRound = 2
        Deal(Table)
        PlayTournamentRules = "N"

        Dim Saved = File.ReadAllText("C:\BidwhistEvaluation\ReplayRound2.txt")
        Assert.Equal(File.ReadAllText("C:\BidwhistEvaluation\WITHJOKERSRound1.txt"), Saved)
        Assert.Contains("T,R,1", Saved)
        CloseJokersTable()
    End Sub

    <Fact>
    Public Sub EachReplayedTournamentRoundIsSavedApart()
        InFreshFolder()
        Dim Table = StartJokersTable()
        Deal(Table)
        ReplayIteration = 1
        ' The last trick of hand 4 of a replayed round, twice: North/South are set at 4, and the
        ' unequal boards end the round.
        For Each Expected As String In {"-1-4", "-2-4"}
            PlayTournamentRules = "Y"
            ReplayTournamentRound = "Y"
            TournamentRound = 3
            DealRound = 4
            SouthNorthBoard = 5
            EastWestBoard = 1
            PlayRound = 11
            WinningBidder = "S"
            PlayBidLevel = 4
            TricksWonByNorthSouth = 9
            SharedCodewithJokers.AwardTheRoundWithJokers()
            Assert.True(File.Exists("C:\BidwhistEvaluation\HandReplayWithJokersRound" & Expected & ".txt"))
        Next
        PlayTournamentRules = "N"
        ReplayTournamentRound = ""
        CloseJokersTable()
    End Sub

    <Fact>
    Public Sub StartReadsTheSavedOptionsAndNamesBack()
        InFreshFolder()
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistGameOption.txt", "G" & vbCrLf)
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistHalfBidOption.txt", "Y" & vbCrLf)
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistPlayerNames.txt", "Ann" & vbCrLf & "Bo" & vbCrLf & "Cy" & vbCrLf & "Di" & vbCrLf)
        SouthName = ""
        Dim Table = StartJokersTable()

        Assert.Equal(Color.Black, Table.ToolStripTextBox8.BackColor)
        Assert.Equal(Color.Black, Table.ToolStripTextBox9.BackColor)
        Assert.Equal("Ann", Table.txtSouthName.Text)
        Assert.Equal("Di", Table.txtGSRedTeamName2.Text)
        Assert.Equal("N", PlayTournamentRules)
        SouthName = ""
        CloseJokersTable()
    End Sub

    ''' <summary>Answers the program's next question box with Answer ("Yes" or "No").</summary>
    Friend Shared Function AnswerQuestion(ByVal Answer As String) As Timer
        Dim Answering As New Timer With {.Interval = 20}
        AddHandler Answering.Tick, Sub()
                                       For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If Open.GetType().Name = "MessageBoxForm" Then
                                               For Each Button As Button In Open.Controls.OfType(Of Button)()
                                                   If Button.Text.Replace("&", "") = Answer Then Answering.Stop() : Button.PerformClick() : Exit Sub
                                               Next
                                           End If
                                       Next
                                   End Sub
        Answering.Start()
        Return Answering
    End Function

    ''' <summary>
    ''' Deals preset deal 5 laid out straight on Table (as StartJokersTable or
    ''' PlainTableTests.StartTable leaves it) with Dealer dealing. Answer then works South's bid
    ''' dialog and returns what the test looks at.
    ''' </summary>
    Friend Shared Function SouthAnswers(ByVal Table As Form, ByVal Timer1 As Timer, ByVal Timer2 As Timer, ByVal Dealer As Integer, ByVal Answer As Func(Of Form, String)) As String
        EvaluationHand = 4
        CurrentDealer = Dealer
        SouthNorthBoard = 0
        EastWestBoard = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""
        Dim Result As String = Nothing
        Dim South As New Timer With {.Interval = 50}
        AddHandler South.Tick, Sub()
                                   For Each Dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       If Dialog.GetType().Name.StartsWith("frmBid") AndAlso Dialog.Visible Then
                                           South.Stop()
                                           Result = Answer(Dialog)
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
        South.Start()
        Try
            Raise(PlayTests.Box(Table, "Button13"), "OnMouseUp", Mouse)
            Assert.True(PumpUntil(Function() Result IsNot Nothing))
        Finally
            South.Stop()
            Timer1.Enabled = False
            Timer2.Enabled = False
            If TypeOf Table Is frmJokers Then Table.Close()
            CloseMainTable()
        End Try
        Return Result
    End Function

    ''' <summary>Checks the dialog's boxes by name, then clicks Bid when Bid is True.</summary>
    Private Shared Sub Check(ByVal Dialog As Form, ByVal Bid As Boolean, ParamArray Boxes() As String)
        For Each Name As String In Boxes
            CType(PlayTests.Box(Dialog, Name), CheckBox).Checked = True
        Next
        If Bid Then Raise(PlayTests.Box(Dialog, "PictureBox1"), "OnMouseUp", Mouse)
    End Sub

    ''' <summary>
    ''' Checks level 7, closes the dialog with its close box and answers Yes to "Would you like to
    ''' bid?", then bids 7 No Trump uptown if the dialog is still open. Returns what the table shows.
    ''' </summary>
    Friend Shared Function ClosesThenBids(ByVal Dialog As Form, ByVal WBB As TextBox) As String
        Check(Dialog, False, "CheckBox5")
        Dim Yes = AnswerQuestion("Yes")
        Dialog.Close()
        Yes.Stop()
        If Not Dialog.Visible Then Return "closed, high " & WBB.Text
        Check(Dialog, True, "CheckBox6", "CheckBox10")
        Return "high " & WBB.Text & " " & WinningBidLevel & " " & WinningSuit
    End Function

    <Fact>
    Public Sub SouthWhoClosesTheBidDialogAndAnswersYesStillGetsToBid()
        InFreshFolder()
        ' West deals: North bids 5 uptown in spades and East passes before South.
        Dim Table = StartJokersTable()
        Assert.Equal("high South 7 No", SouthAnswers(Table, Table.Timer1, Table.Timer2, 0, Function(Dialog) ClosesThenBids(Dialog, Table.WBB)))
    End Sub

    <Fact>
    Public Sub ClosingTheBidDialogAfterARefusedBidPassesForSouth()
        InFreshFolder()
        Dim Table = StartJokersTable()
        Dim Result = SouthAnswers(Table, Table.Timer1, Table.Timer2, 0,
                                  Function(Dialog)
                                      ' Spades with no level is refused; then the window's close box.
                                      Check(Dialog, True, "CheckBox12")
                                      Dim Refused = Dialog.Visible
                                      Dialog.Close()
                                      Return Refused & " " & frmJ.SHD.Text & " " & frmJ.SS.Text
                                  End Function)
        Assert.Equal("True Pass Pass", Result)
    End Sub

End Class
