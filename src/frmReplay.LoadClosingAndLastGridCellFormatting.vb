' Prepares the replay window when it loads and turns single-letter codes in its grids into display
' values. On load it fills the card rank table and copies the four player names from frmPlayTable.
' It then walks hands 1 to 4, setting ReplayHand and calling ReloadIt and NewGrid for each. Next
' it checks for a fifth-hand replay file; if one exists, it opens a frmReplay2 window held in FR5
' and sets DisplayingTieBreaker to "Y" so the load and closing handlers know to close it later.
' The CellFormatting handlers run per painted cell and swap suit letters for the Spade, Heart,
' Club, Diamond or Trash values, and seat letters for seat names, changing only what is displayed,
' not the stored cell data.
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    Private Sub Form2_Load(ByVal sender As Object, ByVal args As System.EventArgs) Handles MyBase.Load
        ' FileString holds the five pieces that are joined into the path of the fifth-hand replay
        ' file.
        Dim FileString(4) As String
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM Tournament Replay"
        ' The seat names are copied from frmPlayTable's text boxes only when this form loads, so
        ' later edits there show up only after a reload.
        SouthName = frmPlayTable.txtSouthName.Text
        EastName = frmPlayTable.txtEastName.Text
        NorthName = frmPlayTable.txtNorthName.Text
        WestName = frmPlayTable.txtWestName.Text
        Me.txtMsg.Text = ""
        txtMsg.BackColor = Color.White
        ' New String(16) declares 17 slots, indexes 0 to 16, but only 0 to 15 are filled, so index
        ' 16 stays Nothing. Index 0 is a blank, ranks run from ace at 1 down to two at 13, and the
        ' two jokers sit at 14 and 15; for example CardArray(5) is "10".
        CardArray = New String(16) {}
        CardArray(0) = " "
        CardArray(1) = "A"
        CardArray(2) = "K"
        CardArray(3) = "Q"
        CardArray(4) = "J"
        CardArray(5) = "10"
        CardArray(6) = "9"
        CardArray(7) = "8"
        CardArray(8) = "7"
        CardArray(9) = "6"
        CardArray(10) = "5"
        CardArray(11) = "4"
        CardArray(12) = "3"
        CardArray(13) = "2"
        CardArray(14) = "BJ"
        CardArray(15) = "SJ"

        ' Iteration stays 0 here and becomes the round number in the replay file name built below.
        Iteration = 0
        ReplayHand = 1
        ' If an earlier load left the second replay window open, it is closed and released before
        ' this load may open a new one, so repeated loads do not leave an older window behind.
        If DisplayingTieBreaker = "Y" Then
            DisplayingTieBreaker = ""
            FR5.Close()
            FR5 = Nothing
        End If
        ' Each hand repeats the same steps: set ReplayHand, show the number, then call ReloadIt
        ' and NewGrid. Hand 1 is shown in Label2, while hands 2 to 4 use their own text boxes.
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
        ' Refresh repaints the four loaded hands before the file check and before any second
        ' window appears.
        Me.Refresh()

        ' With Iteration 0 and ReplayHand 5, the joined path is CheckDirectory followed by
        ' \HandReplayWithJokersRound-0-5.txt.
        ReplayHand = 5
        FileString(0) = CheckDirectory & "\HandReplayWithJokersRound-"
        FileString(1) = Iteration
        FileString(2) = "-"
        FileString(3) = ReplayHand
        FileString(4) = ".txt"

        ReplayPath = String.Concat(FileString)
        'a tournament has been played
        If My.Computer.FileSystem.FileExists(ReplayPath) = True Then
            ' This flag is the only record that FR5 is open; both the load handler and the closing
            ' handler test it before closing FR5.
            DisplayingTieBreaker = "Y"
            FR5 = New frmReplay2
            FR5.Show()
        End If

    End Sub

    ''' <summary>
    ''' Closing this form also closes the second replay window when the flag says it is open, so FR5
    ''' does not stay on screen after the form is gone.
    ''' </summary>
    Private Sub frmReplay_FormClosing(ByVal sender As Object, ByVal args As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DisplayingTieBreaker = "Y" Then
            FR5.Close()
            FR5 = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Runs for every cell painted in DataGridView3b but acts only on the KS column.
    ''' </summary>
    Private Sub dataGridView3b_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView3b.CellFormatting
        If DataGridView3b.Columns(args.ColumnIndex).Name.Equals("KS") Then
            Dim strName As String = TryCast(args.Value, String)
            ' Non-string values, including empty cells, give Nothing from TryCast and are left as
            ' they are.
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView3b(args.ColumnIndex, args.RowIndex)
            ' The tooltip keeps the raw letter, so hovering over the cell shows the code behind
            ' the replaced value.
            Cell.ToolTipText = strName

            ' Any letter other than S, H, C, D or T falls through and is displayed as the original
            ' text.
            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Uses the same letter-to-suit mapping and tooltip as the KS handler, applied to the DS column
    ''' of DataGridView3c.
    ''' </summary>
    Private Sub dataGridView3c_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView3c.CellFormatting
        If DataGridView3c.Columns(args.ColumnIndex).Name.Equals("DS") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView3c(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Formats DataGridView4's trick rows: each of the four suit columns gets the suit mapping, and
    ''' the Lead By and Won By columns get seat names. Each branch compares the column name, so at
    ''' most one branch does any work for a given cell.
    ''' </summary>
    Private Sub dataGridView4_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView4.CellFormatting
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("South Card") Then
            Dim SN = TryCast(args.Value, String)
            Select Case SN
            End Select
        End If
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("South Suit") Then
            Dim strName As String = TryCast(args.Value, String)
            ' Return leaves the whole handler, which is harmless because no later branch matches
            ' this same column.
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("West Card") Then
            Dim val = TryCast(args.Value, String)
            Select Case val
            End Select
        End If
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("West Suit") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName

                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("North Card") Then
            Dim val = TryCast(args.Value, String)
            Select Case val
            End Select
        End If
        'NORTH SUIT
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("North Suit") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName

                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
        'EAST card
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("East Card") Then
            Dim val = TryCast(args.Value, String)
            Select Case val
            End Select
        End If
        'EAST SUIT
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("East Suit") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName

                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
        ' Lead By maps seat letters to full names. Unlike the suit columns it sets no tooltip, and
        ' an unknown letter or Nothing is shown unchanged.
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("Lead By") Then
            Dim Lead As String = TryCast(args.Value, String)
            Select Case Lead
                Case "S"
                    args.Value = "South"
                Case "W"
                    args.Value = "West"
                Case "N"
                    args.Value = "North"
                Case "E"
                    args.Value = "East"
            End Select
        End If
        ' Won By uses the same seat mapping as Lead By; for example, a stored "N" is displayed as
        ' North.
        If DataGridView4.Columns(args.ColumnIndex).Name.Equals("Won By") Then
            Dim WonBy As String = TryCast(args.Value, String)
            Select Case WonBy
                Case "S"
                    args.Value = "South"
                Case "W"
                    args.Value = "West"
                Case "N"
                    args.Value = "North"
                Case "E"
                    args.Value = "East"
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Applies the suit mapping, with the raw letter kept as a tooltip, to the SS column of
    ''' DataGridView4a.
    ''' </summary>
    Private Sub dataGridView4a_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView4a.CellFormatting
        If DataGridView4a.Columns(args.ColumnIndex).Name.Equals("SS") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4a(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Uses the same mapping for the KS column of DataGridView4b, matching the DataGridView3b
    ''' handler.
    ''' </summary>
    Private Sub dataGridView4b_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView4b.CellFormatting
        If DataGridView4b.Columns(args.ColumnIndex).Name.Equals("KS") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4b(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Uses the same mapping for the DS column of DataGridView4c, matching the DataGridView3c
    ''' handler.
    ''' </summary>
    Private Sub dataGridView4c_CellFormatting(ByVal sender As Object, ByVal args As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView4c.CellFormatting
        If DataGridView4c.Columns(args.ColumnIndex).Name.Equals("DS") Then
            Dim strName As String = TryCast(args.Value, String)
            If strName Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = DataGridView4c(args.ColumnIndex, args.RowIndex)
            Cell.ToolTipText = strName

            Select Case strName
                Case "S"
                    args.Value = Spade
                Case "H"
                    args.Value = Heart
                Case "C"
                    args.Value = Club
                Case "D"
                    args.Value = Diamond
                Case "T"
                    args.Value = Trash
            End Select
        End If
    End Sub
End Class
