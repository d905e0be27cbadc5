' Lets a player join a tournament round: it reads the tournament's comma-delimited players file,
' checks that the tournament has started and that the entered player number is listed, then fills
' shared game state and opens the jokers form modally. Load and the code after the dialog closes
' put the inputs back to their defaults. Checking either type box unchecks the other, and the type
' chosen here is part of every file path built.
Imports Microsoft.VisualBasic.FileIO
Public Class frmPlayer
    Dim currentField As String
    Dim currentRow() As String
    Dim FieldNo As Integer
    Dim I As Integer

    Private Sub frmPlayer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"
        TReqStatus = ""
        txtPlayerNumber.Text = ""
        txtTournamentNumber.Text = ""
        ckTeam.CheckState = CheckState.Unchecked
        ckCutThroat.CheckState = CheckState.Checked
        ' Every players file and player directory path is built under this fixed folder.
        TournamentDirectory = "C:\TournamentMaster\"
    End Sub

    ''' <summary>
    ''' Cancel path: marks the request as cancelled with "C" and closes the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TReqStatus = "C"
        Me.Close()
        FP = Nothing
    End Sub

    Private Sub ckTeam_CheckedChanged(sender As Object, e As EventArgs) Handles ckTeam.CheckedChanged
        If ckTeam.CheckState = CheckState.Checked Then
            ckCutThroat.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub ckCutThroat_CheckedChanged(sender As Object, e As EventArgs) Handles ckCutThroat.CheckedChanged
        If ckCutThroat.CheckState = CheckState.Checked Then
            ckTeam.CheckState = CheckState.Unchecked
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim PFilName As String
        Dim TournamentNumberText As String
        Dim PF As FileIO.TextFieldParser
        Dim RowNdx As Integer

        ReDim PlayersThisRound(0)
        ReDim PlayerNamesThisRound(0)
        PNdx = 0
        txtMsg.Text = ""
        TournamentStatus = "B"
        ReDim Preserve PlayersThisRound(UBound(PlayersThisRound) + 1)
        ' Runs only once: an empty number leaves the sub and any other value leaves the loop.
        Do
            TournamentNumberText = Trim(txtTournamentNumber.Text)
            If TournamentNumberText = "" Then
                txtMsg.Text = "Please enter a valid tournament number."
                Exit Sub
            Else
                Exit Do
            End If
        Loop
        TournamentNumber = Trim(TournamentNumberText)
        If ckCutThroat.CheckState = CheckState.Checked Then
            TournamentType = "C"
        Else
            TournamentType = "T"
        End If
        ' For example, tournament 12 as cut-throat gives
        ' C:\TournamentMaster\TournamentStatus12CPlayers.txt.
        PFilName = TournamentDirectory & "TournamentStatus" & TournamentNumber & TournamentType & "Players.txt"
        If My.Computer.FileSystem.FileExists(PFilName) Then

        Else
            txtMsg.Text = "This is an invalid tournament number."
            Exit Sub
        End If

        PNdx = 0
        PF = New Microsoft.VisualBasic.FileIO.TextFieldParser(PFilName)
        Using PF
            PF.TextFieldType = FileIO.FieldType.Delimited
            PF.SetDelimiters(",")
            'Process the file one Player (row) after the next
            While PF.EndOfData = False
                Try
                    ' Fields are, in order, player number, tournament number, status and name; any
                    ' later fields are ignored. Each row overwrites TournamentNumber and
                    ' TournamentStatus, so the last row's values are the ones that hold.
                    currentRow = PF.ReadFields()
                    ' Process each field in Player
                    For Each currentField In currentRow
                        If FieldNo = 0 Then
                            ReDim Preserve PlayersThisRound(UBound(PlayersThisRound) + 1)
                            PlayersThisRound(PNdx) = currentField
                        ElseIf FieldNo = 1 Then
                            TournamentNumber = currentField
                        ElseIf FieldNo = 2 Then
                            TournamentStatus = currentField
                        ElseIf FieldNo = 3 Then
                            ReDim Preserve PlayerNamesThisRound(UBound(PlayerNamesThisRound) + 1)
                            PlayerNamesThisRound(PNdx) = currentField
                            ' PNdx advances only when a row has a name field, so a shorter row's
                            ' player number is overwritten by the next row.
                            PNdx = PNdx + 1
                        End If
                        FieldNo = FieldNo + 1
                    Next
                Catch ex As MalformedLineException

                End Try
                ' Resetting here makes the next row start at field 0, even after a malformed line.
                FieldNo = 0
                RowNdx = RowNdx + 1
            End While
        End Using
        If TournamentStatus = "B" Then
            txtMsg.Text = "The tournament hasn't started."
            Exit Sub
        End If
        If Trim(txtPlayerNumber.Text) = "" Then
            txtMsg.Text = "Please enter a valid player number."
            Exit Sub
        End If
        MyPlayerNumber = Trim(txtPlayerNumber.Text)
        I = 0
        ' Searches the first PNdx entries with an exact string match; reaching PNdx means the
        ' number was not found.
        Do
            If I = PNdx Then
                txtMsg.Text = "You are not qualified to play in this round."
                Exit Sub
            ElseIf MyPlayerNumber = PlayersThisRound(I) Then
                SouthName = PlayerNamesThisRound(I)
                Refresh()
                Exit Do
            End If
            I = I + 1
        Loop
        ' For example, player 7 in tournament 12C gives ...TournamentStatus12C-Player_7.
        MyPlayerDirectory = TournamentDirectory & "TournamentStatus" & TournamentNumber & TournamentType & "-Player_" & MyPlayerNumber
        TReqStatus = "S"
        WestName = "Left Hand Opponent"
        EastName = "Rifht Hand Opponent"
        NorthName = "Partner"

        AlreadyShowingJokers = "Y"
        MaxKittySize = 6
        HandArraySize = 18
        InTournament = "Y"
        TournamentPlayFinished = ""

        frmJ = New frmJokers
        Me.Hide()
        ' ShowDialog blocks until the jokers form closes; after that, the inputs are reset and
        ' this form is shown again.
        frmJ.ShowDialog()
        TReqStatus = ""
        txtPlayerNumber.Text = ""
        txtTournamentNumber.Text = ""
        ckTeam.CheckState = CheckState.Unchecked
        ckCutThroat.CheckState = CheckState.Checked
        Me.Show()

    End Sub


End Class
