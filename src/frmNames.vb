' Lets the user enter the four player names, prefilled from a names file, and saves them for the
' game table. Load builds DataVariables.Path under DataVariables.CheckDirectory and, if the file
' exists, reads four lines in South, North, West, East order into the shared name variables and
' the boxes. Button4 rejects any blank box, stores the trimmed names, copies them to one of two
' table forms and rewrites the file in that same order. Button1 closes without saving.
Option Strict Off
Option Explicit On
Imports Scripting
Public Class frmNames

    Dim Rec As String
    Dim ReturnValue As Boolean
    Dim Names() As String

    Private Sub frmNames_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"

        txtSouthName.Text = ""
        txtNorthName.Text = ""
        txtWestName.Text = ""
        txtEastName.Text = ""
        ReDim Names(4)
        DataVariables.Path = DataVariables.CheckDirectory & "\BidwhistPlayerNames.txt"
        Fo = New Scripting.FileSystemObject
        ' With no file yet the boxes stay blank, and the first save creates it.
        If Not Fo.FileExists(DataVariables.Path) Then Return
        ' LineInput throws at end of file, so a file with fewer than four lines fails here.
        FileOpen(1, DataVariables.Path, OpenMode.Input)
        ' Read data from the file.

        SouthName = LineInput(1)
        NorthName = LineInput(1)
        WestName = LineInput(1)
        EastName = LineInput(1)

        FileClose(1)
        txtSouthName.Text = SouthName
        txtNorthName.Text = NorthName
        txtWestName.Text = WestName
        txtEastName.Text = EastName


    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' make sure every name box is filled in
        If Trim(txtSouthName.Text) = "" Then
            MsgBox("Please enter a name for each player", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            Exit Sub
        End If
        If Trim(txtNorthName.Text) = "" Then
            MsgBox("Please enter a name for each player", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            Exit Sub
        End If
        If Trim(txtEastName.Text) = "" Then
            MsgBox("Please enter a name for each player", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            Exit Sub
        End If
        If Trim(txtWestName.Text) = "" Then
            MsgBox("Please enter a name for each player", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            Exit Sub
        End If
        ' save the players' names
        SouthName = Trim(txtSouthName.Text)
        NorthName = Trim(txtNorthName.Text)
        EastName = Trim(txtEastName.Text)
        WestName = Trim(txtWestName.Text)

        ' print the names to the screen
        If Jokers = "Y" Then
            frmJ.txtWestName.Text = WestName
            frmJ.txtEastName.Text = EastName
            frmJ.txtNorthName.Text = NorthName
            frmJ.txtSouthName.Text = SouthName
            frmJ.txtGSBlueTeamName.Text = SouthName
            frmJ.txtGSBlueTeamName2.Text = NorthName
            frmJ.txtGSRedTeamName.Text = WestName
            frmJ.txtGSRedTeamName2.Text = EastName
        Else
            frmPlayTable.txtWestName.Text = WestName
            frmPlayTable.txtEastName.Text = EastName
            frmPlayTable.txtNorthName.Text = NorthName
            frmPlayTable.txtSouthName.Text = SouthName
            frmPlayTable.txtGSBlueTeamName.Text = SouthName
            frmPlayTable.txtGSBlueTeamName2.Text = NorthName
            frmPlayTable.txtGSRedTeamName.Text = WestName
            frmPlayTable.txtGSRedTeamName2.Text = EastName
        End If

        ' Output mode replaces the whole file, and the path is the one Load set.
        FileOpen(1, DataVariables.Path, OpenMode.Output)
        ' Write text to the file.
        PrintLine(1, SouthName)
        PrintLine(1, NorthName)
        PrintLine(1, WestName)
        PrintLine(1, EastName)

        FileClose(1)


        Fo = Nothing
        Me.Hide()

        Me.Close()
        FN = Nothing
    End Sub

    ''' <summary>
    ''' Box edits are discarded and the file is not written.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Fo = Nothing
        Me.Hide()

        Me.Close()
        FN = Nothing
    End Sub
End Class
