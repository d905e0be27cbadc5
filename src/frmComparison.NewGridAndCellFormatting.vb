' These methods build the comparison grids for one side of the form and turn stored suit letters
' into pictures when the grids are drawn. NewGrid first copies six bitmaps from picture boxes into
' shared fields. It then adds columns and rows to the main trick grid and to three two-column
' grids, keeping suit letters as plain strings. The CellFormatting handlers are each wired to one
' side-1 grid and the matching side-2 grid. They swap those strings for the shared bitmaps at
' paint time, so the bitmaps must be loaded by NewGrid before any grid paints its suit cells.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Windows.Forms

#End Region

Partial Public Class frmComparison
    Inherits System.Windows.Forms.Form

#Region "Attributes"

#End Region

#Region "Methods"

    ''' <summary>
    ''' Builds the four grids of one side (1 the master, 2 the alternative) from the field arrays,
    ''' which must be filled first: twelve entries for the trick arrays and SS/SC, and six for KS/KC
    ''' and DS/DC. It writes "T" back into the name arrays, so those arrays no longer hold their
    ''' original letters after a call.
    ''' </summary>
    Public Sub NewGrid(Optional ByVal Side As Integer = 1)
        ' Only Side = 2 picks the second set of grids; any other value, including the default,
        ' fills the side-1 grids.
        Dim Grid As DataGridView = DataGridView1, GridA As DataGridView = DataGridView1a, GridB As DataGridView = DataGridView1b, GridC As DataGridView = DataGridView1c
        If Side = 2 Then
            Grid = DataGridView2 : GridA = DataGridView2a : GridB = DataGridView2b : GridC = DataGridView2c
        End If

        ' The six bitmaps go into shared fields that the formatting handlers read later. If an
        ' ArgumentException is raised, a message is shown and the method returns before any column
        ' is added, so all four grids stay empty.
        Try
            Spade = CType(Me.PicSpade.Image, Bitmap)
            Heart = CType(Me.PicHeart.Image, Bitmap)
            Club = CType(Me.PicClub.Image, Bitmap)
            Diamond = CType(Me.PicDiamond.Image, Bitmap)
            Player = CType(Me.PicPlayer.Image, Bitmap)
            Trash = CType(Me.PicTrash.Image, Bitmap)
        Catch ex As ArgumentException
            MessageBox.Show("The Suit column requires Bitmap images which are missing from the system.   This display is terminated.")
            Exit Sub
        End Try

        With Grid
            ' There are ten columns: an image/text pair for each seat in the order South, West,
            ' North, East, then two text columns. The image columns receive suit-letter strings,
            ' which CellFormatting replaces with bitmaps. The handlers match on these column
            ' Names, so renaming a column stops its formatting.
            .Columns.AddRange(New DataGridViewColumn() {New DataGridViewImageColumn(), New DataGridViewTextBoxColumn(), New DataGridViewImageColumn(), New DataGridViewTextBoxColumn(), New DataGridViewImageColumn(), New DataGridViewTextBoxColumn(), New DataGridViewImageColumn(), New DataGridViewTextBoxColumn(), New DataGridViewTextBoxColumn(), New DataGridViewTextBoxColumn()})
            .Columns(0).Name = "South Suit"
            .Columns(0).HeaderText = SouthName
            .Columns(0).Width = 50
            .Columns(1).Name = "South Card"
            .Columns(1).HeaderText = " "
            .Columns(1).Width = 30
            .Columns(2).Name = "West Suit"
            .Columns(2).HeaderText = WestName
            .Columns(2).Width = 50
            .Columns(3).Name = "West Card"
            .Columns(3).HeaderText = " "
            .Columns(3).Width = 30
            .Columns(4).Name = "North Suit"
            .Columns(4).HeaderText = NorthName
            .Columns(4).Width = 50
            .Columns(5).Name = "North Card"
            .Columns(5).HeaderText = " "
            .Columns(5).Width = 30
            .Columns(6).Name = "East Suit"
            .Columns(6).HeaderText = EastName
            .Columns(6).Width = 50
            .Columns(7).Name = "East Card"
            .Columns(7).HeaderText = " "
            .Columns(7).Width = 30
            .Columns(8).Name = "Lead By"
            .Columns(8).HeaderText = "Lead"
            .Columns(8).Width = 50
            .Columns(9).Name = "Won By"
            .Columns(9).HeaderText = "Won"
            .Columns(9).Width = 50

            ' Twelve rows are built, one per index from 0 to 11, so every seat, name, LB and WB
            ' array must hold at least twelve entries.
            For I = 0 To 11
                ' For each seat, a suit value of "A" gives card text "BJ" and "B" gives "SJ",
                ' whatever the trump. When TrumpSuit is "N", an "A" or "B" in the name array also
                ' gives "BJ"/"SJ". That name entry is then overwritten with "T" so the image
                ' column shows the Trash bitmap, and the GoTo skips the numeric lookup. Otherwise
                ' the suit field must be a numeric string that CInt turns into an index into
                ' CardArray; for example "3" yields CardArray(3). A non-numeric value makes CInt
                ' throw.
                If SouthSuit(I) = "A" Then
                    SCard = "BJ"
                ElseIf SouthSuit(I) = "B" Then
                    SCard = "SJ"
                ElseIf TrumpSuit = "N" Then
                    If SName(I) = "A" Then
                        SCard = "BJ"
                        SName(I) = "T"
                        GoTo J10
                    ElseIf SName(I) = "B" Then
                        SCard = "SJ"
                        SName(I) = "T"
                        GoTo J10
                    Else
                        S = CInt(SouthSuit(I))
                        SCard = CardArray(S)
                    End If
                Else
                    S = CInt(SouthSuit(I))
                    SCard = CardArray(S)
                End If
' J10 is where South's GoTo lands; West follows the same three-way decision with WestSuit and
' WName.
J10:
                If WestSuit(I) = "A" Then
                    WCard = "BJ"
                ElseIf WestSuit(I) = "B" Then
                    WCard = "SJ"
                ElseIf TrumpSuit = "N" Then
                    If WName(I) = "A" Then
                        WCard = "BJ"
                        WName(I) = "T"
                        GoTo J11
                    ElseIf WName(I) = "B" Then
                        WCard = "SJ"
                        WName(I) = "T"
                        GoTo J11
                    Else
                        W = CInt(WestSuit(I))
                        WCard = CardArray(W)
                    End If
                Else
                    W = CInt(WestSuit(I))
                    WCard = CardArray(W)
                End If
' J11 is where West's GoTo lands; North repeats the decision with NorthSuit and NName.
J11:
                If NorthSuit(I) = "A" Then
                    NCard = "BJ"
                ElseIf NorthSuit(I) = "B" Then
                    NCard = "SJ"
                ElseIf TrumpSuit = "N" Then
                    If NName(I) = "A" Then
                        NCard = "BJ"
                        NName(I) = "T"
                        GoTo J12
                    ElseIf NName(I) = "B" Then
                        NCard = "SJ"
                        NName(I) = "T"
                        GoTo J12
                    Else
                        N = CInt(NorthSuit(I))
                        NCard = CardArray(N)
                    End If
                Else
                    N = CInt(NorthSuit(I))
                    NCard = CardArray(N)
                End If
' J12 is where North's GoTo lands; East repeats the decision with EastSuit and EName.
J12:
                If EastSuit(I) = "A" Then
                    ECard = "BJ"
                ElseIf EastSuit(I) = "B" Then
                    ECard = "SJ"
                ElseIf TrumpSuit = "N" Then
                    If EName(I) = "A" Then
                        ECard = "BJ"
                        EName(I) = "T"
                        GoTo J13
                    ElseIf EName(I) = "B" Then
                        ECard = "SJ"
                        EName(I) = "T"
                        GoTo J13
                    Else
                        E = CInt(EastSuit(I))
                        ECard = CardArray(E)
                    End If
                Else
                    E = CInt(EastSuit(I))
                    ECard = CardArray(E)
                End If
' J13 is reached by every path once all four seats have card text for row I.
J13:
                ' LB and WB hold seat letters that are mapped to the seat header names. LeadBy and
                ' Wonby are set only on a match, so a letter outside S, W, E, N leaves whatever
                ' value they held before.
                If LB(I) = "S" Then LeadBy = SouthName
                If LB(I) = "W" Then LeadBy = WestName
                If LB(I) = "E" Then LeadBy = EastName
                If LB(I) = "N" Then LeadBy = NorthName
                If WB(I) = "S" Then Wonby = SouthName
                If WB(I) = "W" Then Wonby = WestName
                If WB(I) = "E" Then Wonby = EastName
                If WB(I) = "N" Then Wonby = NorthName
                ' An "N" in a name array is also shown with the Trash image. The change to "T" is
                ' written back into the array itself, so later readers of these arrays see "T".
                If SName(I) = "N" Then SName(I) = "T"
                If WName(I) = "N" Then WName(I) = "T"
                If NName(I) = "N" Then NName(I) = "T"
                If EName(I) = "N" Then EName(I) = "T"

                ' Values follow the column order: for each seat the suit letter (later drawn as an
                ' image), then its card text, then the lead and win names.
                .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
            Next I
        End With
        ' The first small grid takes twelve rows from SS and SC. Unlike the main grid, SC is used
        ' directly as the CardArray index, and there is no trump check.
        With GridA
            .Columns.AddRange(New DataGridViewColumn() {New DataGridViewImageColumn(), New DataGridViewTextBoxColumn()})
            .Columns(0).Name = "SS"
            .Columns(0).Width = 35
            .Columns(1).Name = "SC"
            .Columns(1).Width = 30
            For I = 0 To 11

                If SS(I) = "A" Then
                    SCard = "BJ"
                ElseIf SS(I) = "B" Then
                    SCard = "SJ"
                Else
                    S = SC(I)
                    SCard = CardArray(S)
                End If
                ' The "A"/"B" test is repeated so that joker rows show "T" (the Trash image) in
                ' the suit column. SS itself is left unchanged, unlike the name arrays above.
                If SS(I) = "A" Or SS(I) = "B" Then
                    .Rows.Add("T", SCard)
                Else
                    .Rows.Add(SS(I), SCard)
                End If

            Next I

        End With
        ' The second small grid follows the same rules with KS and KC, but for six rows, so those
        ' arrays need at least six entries.
        With GridB
            .Columns.AddRange(New DataGridViewColumn() {New DataGridViewImageColumn(), New DataGridViewTextBoxColumn()})
            .Columns(0).Name = "KS"
            .Columns(0).Width = 35
            .Columns(1).Name = "KC"
            .Columns(1).Width = 30
            For I = 0 To 5

                If KS(I) = "A" Then
                    SCard = "BJ"
                ElseIf KS(I) = "B" Then
                    SCard = "SJ"
                Else
                    S = KC(I)
                    SCard = CardArray(S)
                End If
                If KS(I) = "A" Or KS(I) = "B" Then
                    .Rows.Add("T", SCard)
                Else
                    .Rows.Add(KS(I), SCard)
                End If

            Next I

        End With
        ' The third small grid follows the same rules with DS and DC over six rows.
        With GridC
            .Columns.AddRange(New DataGridViewColumn() {New DataGridViewImageColumn(), New DataGridViewTextBoxColumn()})
            .Columns(0).Name = "DS"
            .Columns(0).Width = 35
            .Columns(1).Name = "DC"
            .Columns(1).Width = 30
            For I = 0 To 5

                If DS(I) = "A" Then
                    SCard = "BJ"
                ElseIf DS(I) = "B" Then
                    SCard = "SJ"
                Else
                    S = DC(I)
                    SCard = CardArray(S)
                End If
                If DS(I) = "A" Or DS(I) = "B" Then
                    .Rows.Add("T", SCard)
                Else
                    .Rows.Add(DS(I), SCard)
                End If

            Next I

        End With
    End Sub

    ''' <summary>
    ''' This handler runs for each cell as it is formatted in either main grid. Only the four suit
    ''' columns and the two seat columns are changed; other columns keep their values.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
        Handles DataGridView1.CellFormatting, DataGridView2.CellFormatting
        Dim Grid As DataGridView = CType(sender, DataGridView)

        Dim formattedValue As String
        ' The suit column's letter becomes the cell tooltip, and the matching bitmap becomes the
        ' displayed value. A letter other than S, H, C, D or T is left as a string in the image
        ' column.
        If Grid.Columns(e.ColumnIndex).Name.Equals("South Suit") Then
            formattedValue = TryCast(e.Value, String)
            ' A non-string value, such as an empty cell, has no letter to map. Returning ends the
            ' whole handler, which is harmless because each call concerns a single column.
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            ' Setting the tooltip keeps the letter readable on hover after the picture replaces
            ' it.
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
        ' The West, North and East suit columns repeat the South logic unchanged.
        If Grid.Columns(e.ColumnIndex).Name.Equals("West Suit") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
        If Grid.Columns(e.ColumnIndex).Name.Equals("North Suit") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
        If Grid.Columns(e.ColumnIndex).Name.Equals("East Suit") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If

        ' NewGrid fills this column with seat header names, so only a value that is exactly one of
        ' the letters S, W, N or E is expanded here. A null value from TryCast matches no case and
        ' is left as it is.
        If Grid.Columns(e.ColumnIndex).Name.Equals("Lead By") Then
            Dim FV As String = TryCast(e.Value, String)

            Select Case FV
                Case "S"
                    e.Value = "South"
                Case "W"
                    e.Value = "West"
                Case "N"
                    e.Value = "North"
                Case "E"
                    e.Value = "East"
            End Select
        End If
        ' The Won By column is formatted the same way as Lead By.
        If Grid.Columns(e.ColumnIndex).Name.Equals("Won By") Then
            Dim FV As String = TryCast(e.Value, String)

            Select Case FV
                Case "S"
                    e.Value = "South"
                Case "W"
                    e.Value = "West"
                Case "N"
                    e.Value = "North"
                Case "E"
                    e.Value = "East"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The SS column of both first small grids gets the same letter-to-bitmap mapping and tooltip
    ''' as the main grid's suit columns.
    ''' </summary>
    Private Sub dataGridView1a_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1a.CellFormatting, DataGridView2a.CellFormatting
        Dim Grid As DataGridView = CType(sender, DataGridView)

        Dim formattedValue As String
        If Grid.Columns(e.ColumnIndex).Name.Equals("SS") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The KS column of both second small grids is handled the same way.
    ''' </summary>
    Private Sub dataGridView1b_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1b.CellFormatting, DataGridView2b.CellFormatting
        Dim Grid As DataGridView = CType(sender, DataGridView)

        Dim formattedValue As String
        If Grid.Columns(e.ColumnIndex).Name.Equals("KS") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
    End Sub
    ''' <summary>
    ''' The DS column of both third small grids is handled the same way.
    ''' </summary>
    Private Sub dataGridView1c_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1c.CellFormatting, DataGridView2c.CellFormatting
        Dim Grid As DataGridView = CType(sender, DataGridView)

        Dim formattedValue As String
        If Grid.Columns(e.ColumnIndex).Name.Equals("DS") Then
            formattedValue = TryCast(e.Value, String)
            If formattedValue Is Nothing Then
                Return
            End If
            Dim Cell As DataGridViewCell = Grid(e.ColumnIndex, e.RowIndex)
            Cell.ToolTipText = formattedValue

            Select Case formattedValue
                Case "S"
                    e.Value = Spade
                Case "H"
                    e.Value = Heart
                Case "C"
                    e.Value = Club
                Case "D"
                    e.Value = Diamond
                Case "T"
                    e.Value = Trash
            End Select
        End If
    End Sub

#End Region

End Class
