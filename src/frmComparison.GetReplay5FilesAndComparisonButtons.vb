Partial Public Class frmComparison

    ''' <summary>
    ''' Lists the tie-breaker files, HandReplayWithJokersRound-&lt;set&gt;-5.txt, in set order:
    ''' HandFiveFiles holds each path, HandFiveHandNumber its set number, N5 the count. Sets are
    ''' numbered from 0 and the scan stops at the first set without a hand 1 file.
    ''' </summary>
    Private Sub GetReplay5Files()
        Dim SetNo As Integer = 0
        Dim FivePath As String
        ReDim HandFiveFiles(0)
        ReDim HandFiveHandNumber(0)
        N5 = 0
        NextN5 = 0
        Do While My.Computer.FileSystem.FileExists(DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & SetNo & "-1.txt")
            FivePath = DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & SetNo & "-5.txt"
            If My.Computer.FileSystem.FileExists(FivePath) Then
                ReDim Preserve HandFiveFiles(N5)
                ReDim Preserve HandFiveHandNumber(N5)
                HandFiveFiles(N5) = FivePath
                HandFiveHandNumber(N5) = CStr(SetNo)
                N5 = N5 + 1
            End If
            SetNo = SetNo + 1
        Loop
    End Sub

    ''' <summary>
    ''' Start Comparisons: the set and hand typed in txtReplay and txtHand become the master on
    ''' side 1, and the first other set's same hand is shown on side 2.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        txtMsg.Text = ""
        txtMsg.BackColor = Color.White
        ComparativeFileMaster = Val(txtReplay.Text)
        DataVariables.ReplayHand = Val(txtHand.Text)
        ' Any hand but 5 here, so that ReloadIt builds the master's path, hand 5 included.
        ComparativeReplayHand = 0
        SetComparativeHand = ""
        StartComparativeAnalysis = "Y"
        ReloadIt()
        ' ReloadIt returns without a word when the file is missing; the grids keep what they show.
        If My.Computer.FileSystem.FileExists(DataVariables.ReplayPath) Then
        Else
            txtMsg.Text = "No replay file for that set and hand."
            txtMsg.BackColor = Color.AliceBlue
            Exit Sub
        End If
        DataGridView1.Columns.Clear()
        DataGridView1a.Columns.Clear()
        DataGridView1b.Columns.Clear()
        DataGridView1c.Columns.Clear()
        NewGrid()
        txtReplayHand1.Text = ComparativeFileMaster
        txtHand1.Text = DataVariables.ReplayHand
        ' From here on ComparativeReplayHand is the hand being compared.
        ComparativeReplayHand = DataVariables.ReplayHand
        FileNo = -1
        GetReplay5Files()
        Button6_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Show Next Alternative: side 2 steps to the next set, other than the master's, that has the
    ''' hand being compared. Side 1 stays as it is.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim Hand As Integer = ComparativeReplayHand
        Dim NextFile As Integer = FileNo + 1
        txtMsg.Text = ""
        txtMsg.BackColor = Color.White
        If Hand = 5 Then
            ' Only tied sets have a hand 5, so the list from GetReplay5Files is walked. ReloadIt
            ' reads hand 5 from ReplayPath as it stands.
            Do While NextN5 < N5 AndAlso HandFiveHandNumber(NextN5) = CStr(ComparativeFileMaster)
                NextN5 = NextN5 + 1
            Loop
            If NextN5 >= N5 Then GoTo NoMore
            FileNo = CInt(HandFiveHandNumber(NextN5))
            DataVariables.ReplayPath = HandFiveFiles(NextN5)
            NextN5 = NextN5 + 1
        Else
            If NextFile = ComparativeFileMaster Then NextFile = NextFile + 1
            If My.Computer.FileSystem.FileExists(DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & NextFile & "-" & Hand & ".txt") Then
            Else
                GoTo NoMore
            End If
            FileNo = NextFile
        End If
        DataVariables.ReplayHand = Hand
        SetComparativeHand = "Y"
        txtReplayHand2.Text = FileNo
        txtHand2.Text = Hand
        ReloadIt()
        ' A side-2 read steps ReplayHand back by one.
        DataVariables.ReplayHand = Hand
        DataGridView2.Columns.Clear()
        DataGridView2a.Columns.Clear()
        DataGridView2b.Columns.Clear()
        DataGridView2c.Columns.Clear()
        NewGrid(2)
        Exit Sub
NoMore:
        ' The last alternative stays on side 2.
        txtMsg.Text = "No more alternatives."
        txtMsg.BackColor = Color.AliceBlue
    End Sub

    ''' <summary>
    ''' Set Next Master: the master moves to its next hand (after hand 4 to the set's tie-breaker
    ''' hand when one was played, then to hand 1 of the next set) and the comparison starts again.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim NextMaster As Integer = ComparativeFileMaster
        Dim NextHand As Integer = ComparativeReplayHand + 1
        If NextHand > 5 OrElse (NextHand = 5 AndAlso Not My.Computer.FileSystem.FileExists(DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & NextMaster & "-5.txt")) Then
            NextMaster = NextMaster + 1
            NextHand = 1
        End If
        If My.Computer.FileSystem.FileExists(DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & NextMaster & "-" & NextHand & ".txt") Then
        Else
            txtMsg.Text = "No more master hands."
            txtMsg.BackColor = Color.AliceBlue
            Exit Sub
        End If
        txtReplay.Text = NextMaster
        txtHand.Text = NextHand
        Button7_Click(sender, e)
    End Sub

End Class
