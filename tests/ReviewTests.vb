''' <summary>
''' The review windows read back the replay files that the jokers table saves under tournament
''' rules. The tests write those files themselves, in the layout SaveTournamentPlay writes.
''' </summary>
Public Class ReviewTests

    ''' <summary>
    ''' Writes HandReplayWithJokersRound-SetNo-Hand.txt under CheckDirectory: a B header, a T line,
    ''' 12 tricks of S, N, E and W records, 6 O (kitty), 6 K (discards) and 12 H (South's hand).
    ''' Leader leads trick 1 (the bidder); North wins every trick and leads the rest. South's
    ''' first card and first hand card are the big joker; every other card played is a club.
    ''' </summary>
    Friend Shared Sub WriteHand(ByVal SetNo As Integer, ByVal Hand As Integer, ByVal Trump As String, ByVal Blue As Integer,
                                ByVal Red As Integer, ByVal Winner As String, Optional ByVal Leader As String = "S")
        Dim Lines As New List(Of String)
        Lines.Add("B,4,U," & Trump & "," & Blue & "," & Red & "," & Winner & ",'N'")
        Lines.Add("T," & Blue & "," & Red & "," & Trump & "," & Winner & ",0,N,Player")
        For I As Integer = 0 To 11
            Dim LeadBy As String = If(I = 0, Leader, "N")
            For Each Seat As String In New String() {"S", "N", "E", "W"}
                Dim Suit As String = "C", Value As String = CStr(I + 1)
                ' A joker played in no trump keeps its A or B suit and has card 0.
                If Seat = "S" AndAlso I = 0 Then
                    If Trump = "N" Then Suit = "A" : Value = "0" Else Suit = Trump : Value = "A"
                End If
                Lines.Add(Seat & ",4,4,U," & LeadBy & ",N," & Suit & "," & Value)
            Next
        Next
        For I As Integer = 1 To 6
            Lines.Add("O,0,0,N,N,N,D," & I)
        Next
        For I As Integer = 1 To 6
            Lines.Add("K,0,0,N,N,N,H," & I)
        Next
        Lines.Add("H,0,0,N,N,N,A,A")
        For I As Integer = 2 To 12
            Lines.Add("H,0,0,N,N,N,S," & I)
        Next
        File.WriteAllLines(CheckDirectory & "\HandReplayWithJokersRound-" & SetNo & "-" & Hand & ".txt", Lines)
    End Sub

    ''' <summary>A fresh folder as the program's CheckDirectory, with no replay files yet.</summary>
    Friend Shared Sub FreshReplayFolder()
        InFreshFolder()
        CheckDirectory = "C:\BidwhistEvaluation"
        Directory.CreateDirectory(CheckDirectory)
        StartReplayTournament = ""
    End Sub

    ''' <summary>Writes hands 1-4 of each set; Trump is one letter per set.</summary>
    Friend Shared Sub WriteSets(ByVal Trumps As String)
        For SetNo As Integer = 0 To Trumps.Length - 1
            For Hand As Integer = 1 To 4
                WriteHand(SetNo, Hand, Trumps(SetNo), SetNo * 10 + Hand, Hand, "S", If(Hand = 1, "W", "S"))
            Next
        Next
    End Sub

    Private Shared Function Icon(ByVal Grid As DataGridView, ByVal Column As String) As Object
        Return Grid.Rows(0).Cells(Column).FormattedValue
    End Function

    <Fact>
    Public Sub ReplayWindowShowsEachSetAndItsTieBreakerThenSaysNoMore()
        FreshReplayFolder()
        WriteSets("HS")
        WriteHand(0, 5, "N", 4, 4, "E", "W")
        Dim WestName As String = MainTable().txtWestName.Text

        FR1 = New frmReplay
        FR1.Show()
        Application.DoEvents()
        Assert.Equal("4 Hearts Uptown", FR1.txtBid1.Text)
        Assert.Equal("4 Hearts Uptown", FR1.txtBid4.Text)
        Assert.Equal(WestName, FR1.txtWinner1.Text)
        Assert.Equal("BJ", FR1.DataGridView1.Rows(0).Cells("South Card").Value)
        Assert.IsAssignableFrom(Of Image)(Icon(FR1.DataGridView4, "West Suit"))
        ' The tie-breaker window shows hand 5 of set 0.
        Dim Tie As frmReplay2 = FR5
        Assert.True(Tie.Visible)
        Assert.Equal("5", Tie.Label2.Text)
        Assert.Equal("4 No Uptown", Tie.txtBid1.Text)
        Assert.Equal("Red", Tie.txtWH1.Text)
        Assert.Equal(WestName, Tie.txtWinner1.Text)
        Assert.Equal(12, Tie.DataGridView1.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow))
        Assert.Equal("BJ", Tie.DataGridView1.Rows(0).Cells("South Card").Value)
        Assert.Equal("K", Tie.DataGridView1.Rows(1).Cells("East Card").Value)
        Assert.Equal("BJ", Tie.DataGridView1a.Rows(0).Cells(1).Value)
        Assert.IsAssignableFrom(Of Image)(Icon(Tie.DataGridView1, "South Suit"))
        Assert.IsAssignableFrom(Of Image)(Tie.DataGridView1c.Rows(0).Cells(0).FormattedValue)

        FR1.Button4.PerformClick()
        Application.DoEvents()
        Assert.Equal("4 Spades Uptown", FR1.txtBid1.Text)
        Assert.Equal("", FR1.txtMsg.Text)
        Assert.True(Tie.IsDisposed)

        FR1.Button4.PerformClick()
        Application.DoEvents()
        Assert.Equal("No more replay Replay Hands.", FR1.txtMsg.Text)
        FR1.Close()
        ' The windows take the seat names from the play table's default instance.
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub ScoreSheetListsEachSetsScoresThenSaysNoMore()
        FreshReplayFolder()
        WriteSets("HS")
        ' Set 0 is tied after hand 4 and South's side wins the tie-breaker.
        WriteHand(0, 4, "H", 9, 9, "O")
        WriteHand(0, 5, "H", 9, 9, "S")

        frmS = New frmShowScores
        frmS.Show()
        Application.DoEvents()
        Dim Rows = frmS.DataGridView1.Rows
        Assert.Equal(2, Rows.Count)
        Assert.Equal(New Object() {0, "9", "9", "Blue"}, Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value).ToArray())
        Assert.Equal(New Object() {1, "14", "4", ""}, Rows(1).Cells.Cast(Of DataGridViewCell).Select(Function(C) C.Value).ToArray())
        Assert.Equal("No more replay sets.", frmS.txtMsg.Text)
        frmS.Close()
    End Sub

    <Fact>
    Public Sub ComparisonShowsMasterBesideEachOtherSetsSameHand()
        FreshReplayFolder()
        WriteSets("HSD")
        WriteHand(0, 5, "N", 4, 4, "E")
        WriteHand(2, 5, "C", 4, 4, "S")

        FC = New frmComparison
        FC.Show()
        Application.DoEvents()
        FC.txtReplay.Text = "1"
        FC.txtHand.Text = "2"
        FC.Button7.PerformClick()
        Application.DoEvents()
        Assert.Equal(New String() {"1", "2", "4 Spades Uptown", "12"}, {FC.txtReplayHand1.Text, FC.txtHand1.Text, FC.txtBid1.Text, FC.txtBlue1.Text})
        Assert.Equal(New String() {"0", "2", "4 Hearts Uptown", "2"}, {FC.txtReplayHand2.Text, FC.txtHand2.Text, FC.txtBid2.Text, FC.txtBlue2.Text})
        Assert.IsAssignableFrom(Of Image)(Icon(FC.DataGridView2, "North Suit"))
        Assert.IsAssignableFrom(Of Image)(Icon(FC.DataGridView2a, "SS"))

        FC.Button6.PerformClick()
        Assert.Equal(New String() {"2", "4 Diamonds Uptown"}, {FC.txtReplayHand2.Text, FC.txtBid2.Text})
        FC.Button6.PerformClick()
        Assert.Equal("No more alternatives.", FC.txtMsg.Text)
        Assert.Equal("2", FC.txtReplayHand2.Text)

        ' Hand 5 exists only in sets 0 and 2.
        FC.txtReplay.Text = "0"
        FC.txtHand.Text = "5"
        FC.Button7.PerformClick()
        Application.DoEvents()
        Assert.Equal(New String() {"0", "5", "4 No Uptown"}, {FC.txtReplayHand1.Text, FC.txtHand1.Text, FC.txtBid1.Text})
        ' South's joker in a no trump hand is drawn as the trash icon.
        Assert.IsAssignableFrom(Of Image)(Icon(FC.DataGridView1a, "SS"))
        Assert.Equal(New String() {"2", "5", "4 Clubs Uptown"}, {FC.txtReplayHand2.Text, FC.txtHand2.Text, FC.txtBid2.Text})
        FC.Button6.PerformClick()
        Assert.Equal("No more alternatives.", FC.txtMsg.Text)
        FC.Close()
        CloseMainTable()
    End Sub

    <Fact>
    Public Sub ComparisonNextMasterGoesThroughTieBreakerToNextSetThenSaysNoMore()
        FreshReplayFolder()
        WriteSets("HS")
        WriteHand(0, 5, "C", 4, 4, "E")

        FC = New frmComparison
        FC.Show()
        Application.DoEvents()
        FC.txtReplay.Text = "0"
        FC.txtHand.Text = "4"
        FC.Button7.PerformClick()
        FC.Button8.PerformClick()
        Assert.Equal(New String() {"0", "5", "4 Clubs Uptown"}, {FC.txtReplayHand1.Text, FC.txtHand1.Text, FC.txtBid1.Text})
        FC.Button8.PerformClick()
        Application.DoEvents()
        Assert.Equal(New String() {"1", "1", "4 Spades Uptown"}, {FC.txtReplayHand1.Text, FC.txtHand1.Text, FC.txtBid1.Text})
        Assert.Equal(New String() {"0", "1", "4 Hearts Uptown"}, {FC.txtReplayHand2.Text, FC.txtHand2.Text, FC.txtBid2.Text})
        FC.Button8.PerformClick()
        FC.Button8.PerformClick()
        FC.Button8.PerformClick()
        Assert.Equal("4", FC.txtHand1.Text)
        FC.Button8.PerformClick()
        Assert.Equal("No more master hands.", FC.txtMsg.Text)
        Assert.Equal("4", FC.txtHand1.Text)
        FC.Close()
        CloseMainTable()
    End Sub

End Class
