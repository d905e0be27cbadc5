Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Score sheet of the tournament sets played on the jokers table, read from the saved replay
''' files. The constructor only builds the layout, since DataVariables creates one at start-up;
''' the files are read when the sheet is shown.
''' </summary>
Partial Public Class frmShowScores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One row per set, from set 0 to the first set without a hand 1 file. As ReloadNames reads
    ''' them, the B row's fields 4 and 5 of hand 4 hold the set's Blue and Red tournament scores,
    ''' and a tie-breaker's hand 5 file, when there is one, overrides them; its field 6 names the
    ''' team that won the tie-breaker.
    ''' </summary>
    Private Sub frmShowScores_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SetNo As Integer = 0
        Dim Hand As Integer
        Dim HandPath As String
        Dim Row() As String
        Dim BlueScore, RedScore, TieWinner As String
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM Tournament Scores"
        DataGridView1.Rows.Clear()
        Do While My.Computer.FileSystem.FileExists(CheckDirectory & "\HandReplayWithJokersRound-" & SetNo & "-1.txt")
            BlueScore = ""
            RedScore = ""
            TieWinner = ""
            For Hand = 4 To 5
                HandPath = CheckDirectory & "\HandReplayWithJokersRound-" & SetNo & "-" & Hand & ".txt"
                If My.Computer.FileSystem.FileExists(HandPath) Then
                    Using MyReader As New TextFieldParser(HandPath)
                        MyReader.SetDelimiters(",")
                        ' The B row is the first row of the file.
                        Row = MyReader.ReadFields()
                        If Row(0) = "B" Then
                            BlueScore = Trim(Row(4))
                            RedScore = Trim(Row(5))
                            If Hand = 5 Then TieWinner = IIf(Row(6) = "E", "Red", "Blue")
                        End If
                    End Using
                End If
            Next
            DataGridView1.Rows.Add(SetNo, BlueScore, RedScore, TieWinner)
            SetNo = SetNo + 1
        Loop
        If SetNo = 0 Then
            txtMsg.Text = "There are no reload files."
        Else
            txtMsg.Text = "No more replay sets."
        End If
        txtMsg.BackColor = Color.AliceBlue
    End Sub

End Class
