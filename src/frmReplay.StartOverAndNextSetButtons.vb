' Two button handlers that clear the replay form's sixteen grids and redisplay hands 1 to 4 of a
' round. One handler restarts at round 0 and the other moves to the next round. Both share the
' Iteration and ReplayHand counters, and ReplayHand is changed before each ReloadIt and NewGrid
' pair. After hand 4, each handler looks for a hand-5 file. If it exists, a second replay window
' is opened and tracked by FR5 and the DisplayingTieBreaker flag, and the next click closes that
' window.
Imports Microsoft.Office.Interop

Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        txtMsg.Text = ""
        txtMsg.BackColor = Color.White
        DataGridView1.Columns.Clear()
        DataGridView1a.Columns.Clear()
        DataGridView1b.Columns.Clear()
        DataGridView1c.Columns.Clear()
        DataGridView2.Columns.Clear()
        DataGridView2a.Columns.Clear()
        DataGridView2b.Columns.Clear()
        DataGridView2c.Columns.Clear()
        DataGridView3.Columns.Clear()
        DataGridView3a.Columns.Clear()
        DataGridView3b.Columns.Clear()
        DataGridView3c.Columns.Clear()
        DataGridView4.Columns.Clear()
        DataGridView4a.Columns.Clear()
        DataGridView4b.Columns.Clear()
        DataGridView4c.Columns.Clear()

        ' Rewinds to round 0. No file check is made here, so hand 1 of round 0 is loaded without
        ' testing whether its file exists.
        Iteration = 0
        ReplayHand = 1
        ' Any tie-breaker window from the round shown before is closed and cleared before new
        ' hands load.
        If DisplayingTieBreaker = "Y" Then
            DisplayingTieBreaker = ""
            FR5.Close()
            FR5 = Nothing
        End If
        ' Hand 1 is shown in Label2, while hands 2 to 4 use their own text boxes.
        Label2.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 2
        txtReplayHand2.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 3
        txtReplayHand3.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 4
        txtReplayHand4.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 5
        ' Hand 5 is only checked for, not loaded. For example, Iteration 2 gives
        ' HandReplayWithJokersRound-2-5.txt under CheckDirectory.
        ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Iteration & "-" & ReplayHand & ".txt"
        If My.Computer.FileSystem.FileExists(ReplayPath) Then
            txtMsg.Text = "A tie breaker hand was played on this round."
            txtMsg.BackColor = Color.AliceBlue
            DisplayingTieBreaker = "Y"
            FR5 = New frmReplay2
            FR5.Show()
        Else
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtMsg.Text = ""
        txtMsg.BackColor = Color.White
        DataGridView1.Columns.Clear()
        DataGridView1a.Columns.Clear()
        DataGridView1b.Columns.Clear()
        DataGridView1c.Columns.Clear()
        DataGridView2.Columns.Clear()
        DataGridView2a.Columns.Clear()
        DataGridView2b.Columns.Clear()
        DataGridView2c.Columns.Clear()
        DataGridView3.Columns.Clear()
        DataGridView3a.Columns.Clear()
        DataGridView3b.Columns.Clear()
        DataGridView3c.Columns.Clear()
        DataGridView4.Columns.Clear()
        DataGridView4a.Columns.Clear()
        DataGridView4b.Columns.Clear()
        DataGridView4c.Columns.Clear()
        ' Moves on one round, then checks the hand-1 file of that round before anything else
        ' changes.
        Iteration = Iteration + 1
        ReplayHand = 1
        ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Iteration & "-" & ReplayHand & ".txt"
        If My.Computer.FileSystem.FileExists(ReplayPath) Then
        Else
            ' The grids are already cleared and Iteration stays raised when the handler exits
            ' here.
            txtMsg.Text = "No more replay Replay Hands."
            txtMsg.BackColor = Color.AliceBlue
            Exit Sub
        End If
        ' This runs only after the file check passes, so on the last round any open tie-breaker
        ' window stays open.
        If DisplayingTieBreaker = "Y" Then
            DisplayingTieBreaker = ""
            FR5.Close()
            FR5 = Nothing
        End If
        Label2.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 2
        txtReplayHand2.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 3
        txtReplayHand3.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 4
        txtReplayHand4.Text = ReplayHand
        ReloadIt()
        NewGrid()
        ReplayHand = 5
        ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Iteration & "-" & ReplayHand & ".txt"
        If My.Computer.FileSystem.FileExists(ReplayPath) Then
            txtMsg.Text = "A tie breaker hand was played on this round."
            txtMsg.BackColor = Color.AliceBlue
            DisplayingTieBreaker = "Y"
            FR5 = New frmReplay2
            FR5.Show()
        Else
        End If

    End Sub

End Class
