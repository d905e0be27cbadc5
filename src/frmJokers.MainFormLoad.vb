' Prepares the evaluation form when it loads and then hands control to StartNow. Which buttons
' show is decided by the shared flags From4, ShowButtons and InTournament, which are all read here
' before From4 is cleared and From6 is set to "Y". Book and score labels are moved onto the
' positions of the BJ and RJ controls. Tournament replay state is reset before play begins.
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PassOnTextBoxClicks(ToolStrip1)
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"
        Button12.Enabled = False
        EvaluationHand = 0
        ' When From4 is "Y", an empty ShowButtons hides and disables the five buttons, while "A"
        ' or "Y" shows and enables them; any other value leaves them as they were.
        If From4 = "Y" Then


            If ShowButtons = "" Then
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
                Refresh()
            Else

                If ShowButtons = "A" Then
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
                If ShowButtons = "Y" Then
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

                Refresh()
            End If
        Else
            ' Outside the From4 path an empty ShowButtons changes nothing here, so the five
            ' buttons keep whatever state they already had.
            If ShowButtons = "A" Then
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
            If ShowButtons = "Y" Then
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

            Refresh()
        End If
        Button14.Enabled = False
        If InTournament = "" Then
            CanReplayTournamentSets = ""
            StartReplayTournament = ""
            lblTournament.Visible = False
            Button14.Visible = False
        Else
            lblTournament.Visible = True
            ' This runs after the ShowButtons blocks, so in a tournament Button11 ends up hidden
            ' even when ShowButtons is "A" or "Y".
            Button11.Visible = False
            GoingBack = "Y"

        End If
        ' CheckDirectory gets a trailing backslash so file names can be appended straight onto
        ' TournamentDirectory.
        TournamentDirectory = CheckDirectory & "\TournamentMaster\"

        ToolStripLabel1.Enabled = False
        ToolStripLabel1.Visible = False


        Label6.Visible = False
        Label7.Visible = False
        BTH.Visible = False
        RTH.Visible = False
        PlayLet = ""
        ' Each label or text box takes only the Top and Left of its matching BJ or RJ control,
        ' which puts it at that control's position; sizes are not copied.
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
        ReplayTournamentRound = ""
        ReplayTournamentDeal = 1
        Refresh()
        ' From4 is cleared only after every check above has read it, so a later load takes the
        ' else path unless From4 is set to "Y" again.
        From4 = ""
        From6 = "Y"
        If ShowButtons = "A" Then
            ToolStripTextBox2.Enabled = True
            ToolStripTextBox2.Visible = True
            CanReplayTournamentSets = "Y"
        End If
        If ShowButtons = "Y" Then
            ToolStripTextBox2.Enabled = True
            ToolStripTextBox2.Visible = True
            CanReplayTournamentSets = "Y"
        End If
        ' Only the exact value "Y" hides the toolbar; any other non-empty InTournament still shows
        ' lblTournament but leaves ToolStrip1 visible.
        If InTournament = "Y" Then
            ToolStrip1.Visible = False
            ToolStrip1.Enabled = False
        End If
        ' StartNow is called last, once all visibility, position and flag setup is finished.
        StartNow()

    End Sub
End Class
