' Event handlers and helpers for the play table form. One button clears trick counts, board
' scores, bump markers and the result boxes, toggles the reload flag and deals the next hand. A
' reset helper sets the high and low card trackers. Another button shows or hides two buttons, and
' one prompts for a seat letter. A label click reads or writes ShowButtons in a display-options
' file, and that shared flag decides what the toggle button does next.
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The reload flag is turned on (with ReloadRound 1) unless it is already "Y", when it is turned
    ''' off.
    ''' </summary>
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        SouthNorthBoard = 0
        EastWestBoard = 0
        EastWestHasBump = ""
        SouthNorthHasBump = ""
        PlayNextGame = ""
        BTB.Text = "No"
        RTB.Text = "No"
        BTU.Text = ""
        RTU.Text = ""
        ' Repaints the form so the cleared boxes show before the next deal starts.
        Refresh()
        ' Load leaves Reloading "S" when the data folder already exists, so any value but "Y" turns
        ' reloading on.
        If Reloading <> "Y" Then
            Reloading = "Y"
            ReloadRound = 1
        Else
            Reloading = ""
        End If

        ' NextDeal always starts with both trick counts at zero, whichever branch ran above.
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        NextDeal()
    End Sub
    ''' <summary>
    ''' Highest and lowest markers start at 1, second-highest at 2 and second-lowest at 13. Only the
    ''' play set has trump entries.
    ''' </summary>
    Private Sub ResetHighLowValues()
        PlayHighestRemainingTrumpValue = 1
        PlayHighestRemainingSpadeValue = 1
        PlayHighestRemainingHeartValue = 1
        PlayHighestRemainingClubValue = 1
        PlayHighestRemainingDiamondValue = 1

        PlayLowestRemainingTrumpValue = 1
        PlayLowestRemainingSpadeValue = 1
        PlayLowestRemainingHeartValue = 1
        PlayLowestRemainingClubValue = 1
        PlayLowestRemainingDiamondValue = 1

        PlaySecondHighestRemainingSpadeValue = 2
        PlaySecondHighestRemainingHeartValue = 2
        PlaySecondHighestRemainingClubValue = 2
        PlaySecondHighestRemainingDiamondValue = 2

        PlaySecondLowestRemainingSpadeValue = 13
        PlaySecondLowestRemainingHeartValue = 13
        PlaySecondLowestRemainingClubValue = 13
        PlaySecondLowestRemainingDiamondValue = 13

        DeclarerHighestRemainingSpadeValue = 1
        DeclarerHighestRemainingHeartValue = 1
        DeclarerHighestRemainingClubValue = 1
        DeclarerHighestRemainingDiamondValue = 1

        DeclarerLowestRemainingSpadeValue = 1
        DeclarerLowestRemainingHeartValue = 1
        DeclarerLowestRemainingClubValue = 1
        DeclarerLowestRemainingDiamondValue = 1

        DeclarerSecondHighestRemainingSpadeValue = 2
        DeclarerSecondHighestRemainingHeartValue = 2
        DeclarerSecondHighestRemainingClubValue = 2
        DeclarerSecondHighestRemainingDiamondValue = 2

        DeclarerSecondLowestRemainingSpadeValue = 13
        DeclarerSecondLowestRemainingHeartValue = 13
        DeclarerSecondLowestRemainingClubValue = 13
        DeclarerSecondLowestRemainingDiamondValue = 13
    End Sub
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        ' Only "Y" hides the buttons. Any other value, including "A" from the label click, shows
        ' them and becomes "Y".
        If ShowButtons = "Y" Then
            ShowButtons = ""
            Button6.Visible = False
            Button6.Enabled = False
            BtnLet.Enabled = False
            BtnLet.Visible = False
        Else
            ShowButtons = "Y"
            Button6.Visible = True
            Button6.Enabled = True
            BtnLet.Enabled = True
            BtnLet.Visible = True

        End If
    End Sub
    Private Sub BtnLet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLet.Click
        Dim PromptString As String

        PromptString = "S = South; W = West; N = North; E = East; Blank means I changed my mind."
TryAgain:
        ' Loops until input is blank (Cancel gives "") or one of E, N, W, S in either case.
        ' PlayLet keeps the case as typed, so "s" stays "s". Whitespace-only input is stored as
        ' "".
        PlayLet = InputBox(PromptString, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM", "")
        If PlayLet = "" Then Exit Sub
        If Trim(PlayLet) = "" Then PlayLet = "" : Exit Sub
        If UCase(PlayLet) = "E" Then Exit Sub
        If UCase(PlayLet) = "N" Then Exit Sub
        If UCase(PlayLet) = "W" Then Exit Sub
        If UCase(PlayLet) = "S" Then Exit Sub
        GoTo TryAgain
    End Sub
    Private Sub Label6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        Dim WhoSaid As String
        Dim Path As String

        ' Only two phrases continue, and "Your Creator" also sets ShowButtons to "A" before the
        ' file step.
        WhoSaid = InputBox("What is it?", "Bid 2 Go® Bidwhist - EVALUATION SYSTEM", "")
        If WhoSaid = "" Then Exit Sub
        If WhoSaid = "Your Creator" Then
            ShowButtons = "A"
        ElseIf WhoSaid <> "I am what I am" Then
            Exit Sub
        End If
        Path = "C:\InstHiddenBidwhistProd"
        ' Nothing further happens unless this fixed folder exists.
        If My.Computer.FileSystem.DirectoryExists(Path) Then
        Else
            Exit Sub
        End If

        Path = Path & "\DisplayOptions.txt"
        ' With no options file, the current ShowButtons is saved and ShowControls is left
        ' unchanged.
        If My.Computer.FileSystem.FileExists(Path) Then
        Else
            Using writer As New System.IO.StreamWriter(Path)
                writer.Write(ShowButtons)
                writer.Close()
            End Using
            Exit Sub
        End If

        ' When the file exists, its first value replaces ShowButtons, overriding any "A" set
        ' above, and is then copied to ShowControls.
        FileOpen(1, Path, OpenMode.Input)

        Input(1, ShowButtons)
        FileClose(1)
        ShowControls = ShowButtons
    End Sub
End Class
