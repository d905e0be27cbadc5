' Event handlers and helpers for the joker card-game form: a card-to-image-index lookup, the
' tournament-rules toggle, replay control, input prompts and button visibility. The tournament
' toggle rearranges score controls and keeps its on/off state in a text file under CheckDirectory,
' then reads it back before any deal starts. Replay mode shares ReplayTournamentRound,
' ReplayTournamentDeal and Reloading with NextDeal, and stopping replay removes the saved replay
' files. Hidden developer buttons depend on ShowButtons, which Button12 toggles and Label8 can
' reload from a settings file.
Imports System.IO

Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
#Region "Methods"
    ''' <summary>
    ''' Maps a suit letter and a value from 1 to 13 to an image index: C gives 0–12, S gives 13–25,
    ''' H gives 26–38 and D gives 39–51, which is the suit offset plus Value − 1. For example, H
    ''' with 5 gives 26 + 4 = 30. A and B give 52 and 53 whatever the value. For any other suit, or
    ''' a value outside 1–13, NDX is not assigned, so the caller's previous value stays.
    ''' </summary>
    Private Sub GetImage(ByRef Suit As String, ByRef Value As Integer, ByRef NDX As Integer)
        If Suit = "A" Then
            NDX = 52
        ElseIf Suit = "B" Then
            NDX = 53
        ElseIf Suit = "C" Then
            If Value = 1 Then
                NDX = 0
            ElseIf Value = 2 Then
                NDX = 1
            ElseIf Value = 3 Then
                NDX = 2
            ElseIf Value = 4 Then
                NDX = 3
            ElseIf Value = 5 Then
                NDX = 4
            ElseIf Value = 6 Then
                NDX = 5
            ElseIf Value = 7 Then
                NDX = 6
            ElseIf Value = 8 Then
                NDX = 7
            ElseIf Value = 9 Then
                NDX = 8
            ElseIf Value = 10 Then
                NDX = 9
            ElseIf Value = 11 Then
                NDX = 10
            ElseIf Value = 12 Then
                NDX = 11
            ElseIf Value = 13 Then
                NDX = 12
            End If
        ElseIf Suit = "S" Then
            If Value = 1 Then
                NDX = 13
            ElseIf Value = 2 Then
                NDX = 14
            ElseIf Value = 3 Then
                NDX = 15
            ElseIf Value = 4 Then
                NDX = 16
            ElseIf Value = 5 Then
                NDX = 17
            ElseIf Value = 6 Then
                NDX = 18
            ElseIf Value = 7 Then
                NDX = 19
            ElseIf Value = 8 Then
                NDX = 20
            ElseIf Value = 9 Then
                NDX = 21
            ElseIf Value = 10 Then
                NDX = 22
            ElseIf Value = 11 Then
                NDX = 23
            ElseIf Value = 12 Then
                NDX = 24
            ElseIf Value = 13 Then
                NDX = 25
            End If
        ElseIf Suit = "H" Then
            If Value = 1 Then
                NDX = 26
            ElseIf Value = 2 Then
                NDX = 27
            ElseIf Value = 3 Then
                NDX = 28
            ElseIf Value = 4 Then
                NDX = 29
            ElseIf Value = 5 Then
                NDX = 30
            ElseIf Value = 6 Then
                NDX = 31
            ElseIf Value = 7 Then
                NDX = 32
            ElseIf Value = 8 Then
                NDX = 33
            ElseIf Value = 9 Then
                NDX = 34
            ElseIf Value = 10 Then
                NDX = 35
            ElseIf Value = 11 Then
                NDX = 36
            ElseIf Value = 12 Then
                NDX = 37
            ElseIf Value = 13 Then
                NDX = 38
            End If
        ElseIf Suit = "D" Then
            If Value = 1 Then
                NDX = 39
            ElseIf Value = 2 Then
                NDX = 40
            ElseIf Value = 3 Then
                NDX = 41
            ElseIf Value = 4 Then
                NDX = 42
            ElseIf Value = 5 Then
                NDX = 43
            ElseIf Value = 6 Then
                NDX = 44
            ElseIf Value = 7 Then
                NDX = 45
            ElseIf Value = 8 Then
                NDX = 46
            ElseIf Value = 9 Then
                NDX = 47
            ElseIf Value = 10 Then
                NDX = 48
            ElseIf Value = 11 Then
                NDX = 49
            ElseIf Value = 12 Then
                NDX = 50
            ElseIf Value = 13 Then
                NDX = 51
            End If
        End If

    End Sub
    Private Sub ToolStripTextBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click
        BTU.Text = ""
        RTU.Text = ""
        ' When rules are already on, this branch resets the round and trick state and shows round
        ' 1 (0 + 1). It then falls through to the non-tournament layout below, which switches the
        ' rules off and saves N.
        If PlayTournamentRules = "Y" Then
            ToolStripTextBox2.BackColor = Color.Tan
            ToolStripTextBox2.ForeColor = Color.Black
            TournamentRound = 0
            TRound.Text = TournamentRound + 1
            TricksWonByNorthSouth = 0
            TricksWonByEastWest = 0
            EastWestBoard = 0
            SouthNorthBoard = 0
            SouthNorthHasBump = ""
            EastWestHasBump = ""
            PlayNextGame = "Y"
            Msg.Multiline = False
            Tlabel.Visible = False
            TRound.Visible = False
            Refresh()
            'creating new FileSystemObject object
            Fo = New Scripting.FileSystemObject
        Else
            ' Turning rules on moves the blue and red score controls to the BB and RB marker
            ' positions and shows the extra tournament labels.
            Label105.Top = BB3.Top
            Label105.Left = BB3.Left
            BTU.Top = BB4.Top
            BTU.Left = BB4.Left

            Label3.Top = BB1.Top
            Label3.Left = BB1.Left
            txtBlueBooks.Top = BB2.Top
            txtBlueBooks.Left = BB2.Left

            Label102.Top = RB3.Top
            Label102.Left = RB3.Left
            RTU.Top = RB4.Top
            RTU.Left = RB4.Left

            Label1.Top = RB1.Top
            Label1.Left = RB1.Left
            txtRedBooks.Top = RB2.Top
            txtRedBooks.Left = RB2.Left
            Label6.Visible = True
            Label7.Visible = True
            BTH.Visible = True
            RTH.Visible = True
            Refresh()
            'creating new FileSystemObject object
            Fo = New Scripting.FileSystemObject
            NorthSouthTournamentScore = 0
            EastWestTournamentScore = 0
            TournamentRound = 0
            Path = CheckDirectory & "\" & "TournamentRules.txt"
            ' The file's existence decides the outcome. If it is present, Y is written and control
            ' jumps to 21. If it is absent, control falls through to the non-tournament layout,
            ' and the file is created with N in it.
            If My.Computer.FileSystem.FileExists(Path) Then
                PlayTournamentRules = "Y"
                ' Save control's contents as text in the text file.
                'creating new FileSystemObject object
                Fo = New Scripting.FileSystemObject
                FileOpen(1, Path, OpenMode.Output)
                PrintLine(1, PlayTournamentRules)
                FileClose(1)
                GoTo 21
            End If
        End If
        ' Common path for switching tournament rules off. It hides the tournament labels and moves
        ' the score controls to the BJ and RJ marker positions.
        Label6.Visible = False
        Label7.Visible = False
        BTH.Visible = False
        RTH.Visible = False
        Label105.Top = BJ3.Top
        Label105.Left = BJ3.Left
        BTU.Top = BJ4.Top
        BTU.Left = BJ4.Left

        Label3.Top = BJ1.Top
        Label3.Left = BJ1.Left
        txtBlueBooks.Top = BJ2.Top
        txtBlueBooks.Left = BJ2.Left

        Label102.Top = RJ3.Top
        Label102.Left = RJ3.Left
        RTU.Top = RJ4.Top
        RTU.Left = RJ4.Left

        Label1.Top = RJ1.Top
        Label1.Left = RJ1.Left
        txtRedBooks.Top = RJ2.Top
        txtRedBooks.Left = RJ2.Left
        Refresh()
        PlayTournamentRules = "N"
        Path = CheckDirectory & "\" & "TournamentRules.txt"
        'creating new FileSystemObject object
        Fo = New Scripting.FileSystemObject
        ' Save control's contents as text in the text file.
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, PlayTournamentRules)
        FileClose(1)
        Fo = Nothing
        Exit Sub
21:     Msg.Multiline = True
        Path = CheckDirectory & "\" & "TournamentRules.txt"
        ' If file exists, load contents for editing.
        FileOpen(1, Path, OpenMode.Input)
        Input(1, PlayTournamentRules)
        FileClose(1)
        'clearing directory object
        Fo = Nothing
        If PlayTournamentRules = "N" Then
            Exit Sub
        End If
        ' The rules check runs before NextDeal, so the first deal already starts under tournament
        ' rules.
        CheckForTournamentRules()
        NextDeal()
    End Sub
    Private Sub BtnLet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLet.Click
        Dim Msg As String
        ' Loops until the input is blank, spaces only or one of the four seat letters in either
        ' case. Anything else shows the prompt again. A Cancel on InputBox returns an empty string
        ' and ends the loop.
        While True
            Msg = "S = South; W = West; N = North; E = East; Blank means I changed my mind."
            PlayLet = InputBox(Msg, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            If PlayLet = "" Then
                Exit While
            End If
            ' Spaces-only input is stored as an empty string, so later code sees one value for no
            ' choice. A seat letter is kept as typed, possibly lowercase.
            If Trim(PlayLet) = "" Then
                PlayLet = ""
                Exit While
            End If
            If UCase(PlayLet) = "E" Then
                Exit While
            End If
            If UCase(PlayLet) = "N" Then
                Exit While
            End If
            If UCase(PlayLet) = "W" Then
                Exit While
            End If
            If UCase(PlayLet) = "S" Then
                Exit While
            End If
        End While
    End Sub
    ''' <summary>
    ''' Toggles replay mode. An empty ReplayTournamentRound means replay is off. Trick counts and
    ''' bumps are cleared in both directions before switching.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        SouthNorthHasBump = ""
        EastWestHasBump = ""
        ReplayIteration = 1
        ' Starting replay sets deal and round to 1 and Reloading to Y before NextDeal, so the
        ' first replayed deal is reloaded from deal 1.
        If ReplayTournamentRound = "" Then
            ReplayTournamentRound = "Y"
            ReplayTournamentDeal = 1
            DealRound = 1
            Reloading = "Y"
            Button2.Text = "Stop Replay Tournament Round"
            Me.Refresh()
            NextDeal()
        Else
            ' Stopping replay deletes the saved round files first, so a later replay cannot pick
            ' up old deals.
            DeleteReplayFiles()
            ReplayTournamentRound = ""
            ReplayTournamentDeal = 1
            Reloading = ""
            Button2.Text = "Start Replay Tournament Round"
            Me.Refresh()
        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        frmS = New frmShowScores
        frmS.Show()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Fc = New frmComparison
        Fc.Show()
    End Sub
    Private Sub DeleteReplayFiles()
        Dim entries As String()
        Dim item As String
        Dim ex As Exception
        Try
            ' Matches every file in CheckDirectory whose name starts with
            ' HandReplayWithJokersRound. Any exception in the listing or deletion shows the
            ' message below, and files already deleted stay deleted.
            entries = Directory.GetFiles(CheckDirectory & "\", "HandReplayWithJokersRound*")
            For Each item In entries
                If My.Computer.FileSystem.FileExists(item) Then
                    My.Computer.FileSystem.DeleteFile(item)
                End If
            Next
        Catch ex
            GoTo 21
        End Try
        Exit Sub
21:     MsgBox("Read Error")
    End Sub
#End Region
    Private Sub ToolStripLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        Msg.Text = ""
        ' ShowDialog blocks until the player form closes, so TReqStatus and SouthName are read
        ' only after the player's choice is made.
        FP = New frmPlayer
        FP.ShowDialog()
        ' TReqStatus will be C if cancelled.
        If TReqStatus = "C" Then
        Else
            txtSouthName.Text = SouthName
            Me.Button13.Enabled = True
            Msg.Text = "Please start play."
        End If
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Toggles the five developer buttons together. Any ShowButtons value other than Y,
        ' including A set through Label8, counts as hidden, so the next click shows them.
        If ShowButtons = "Y" Then
            ShowButtons = ""
            BtnLet.Visible = False
            BtnLet.Enabled = False
            Button11.Visible = False
            Button11.Enabled = False
            Button2.Visible = False
            Button2.Enabled = False
            Button10.Visible = False
            Button10.Enabled = False
            Button6.Visible = False
            Button6.Enabled = False
        Else
            ShowButtons = "Y"
            BtnLet.Visible = True
            BtnLet.Enabled = True
            Button11.Visible = True
            Button11.Enabled = True
            Button2.Visible = True
            Button2.Enabled = True
            Button10.Visible = True
            Button10.Enabled = True
            Button6.Visible = True
            Button6.Enabled = True
        End If
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        Me.Close()
    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        Dim FldrStr As String
        ' Any answer other than the two fixed phrases exits without change. Only the first phrase
        ' sets ShowButtons to A, and the second leaves it as it is.
        Dim P = InputBox("What is it?", "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
        If P = "" Then
            Exit Sub
        End If
        If P = "Your Creator" Then
            ShowButtons = "A"
        ElseIf P = "I am what I am" Then
        Else
            Exit Sub
        End If
        FldrStr = "C:\InstHiddenBidwhistProd"
        ' Nothing is saved or loaded unless the fixed install folder already exists.
        If My.Computer.FileSystem.DirectoryExists(FldrStr) Then
        Else
            Exit Sub
        End If
        FldrStr = FldrStr & "\" & "DisplayOptions.txt"
        ' On the first use, the current ShowButtons is written to the settings file and the method
        ' returns without updating ShowControls.
        If My.Computer.FileSystem.FileExists(FldrStr) Then
        Else
            ' Save control's contents as text in the text file.
            Using S As New IO.StreamWriter(FldrStr)
                S.Write(ShowButtons)
                S.Close()
            End Using
            Exit Sub
        End If
        ' If file exists, load contents for editing.
        FileOpen(1, FldrStr, OpenMode.Input)
        ' When the file exists, its stored value replaces ShowButtons, which overrides an A set
        ' just above, and is copied into ShowControls.
        Input(1, ShowButtons)
        FileClose(1)
        ShowControls = ShowButtons
    End Sub
    Private Sub txtBoston_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBoston.TextChanged
    End Sub
End Class
