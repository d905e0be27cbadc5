' Formats the replay form's grids cell by cell as they are painted. Columns holding one-letter
' suit codes have the letter replaced for display by the form's Spade, Heart, Club, Diamond or
' Trash member, and the letter itself becomes the cell's tooltip. "Lead By" and "Won By" columns
' expand the seat letters S, W, N and E to compass names. Each handler is bound through a Handles
' clause to one grid's CellFormatting event, so each grid field must be declared WithEvents. Only
' e.Value, the formatted value, is changed: the cells' stored values keep their letters, so other
' code reading the grids sees "H" rather than the symbol.
Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid calls this for each cell it is about to draw, and e.ColumnIndex selects the column
    ''' whose Name decides which If block applies. String.Equals compares exactly and
    ''' case-sensitively, so a renamed column, or one named "south suit", is simply drawn
    ''' unformatted. Only one block can match a given cell, so the order of the blocks does not
    ''' change the result.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(ByVal sender As Object, _
                                             ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting

        Dim val As String
        Dim ECell As DataGridViewCell
        Dim strName As String 'A symbol like C for club suit
        Dim val1 As String
        Dim W As DataGridViewCell
        Dim strName1 As String
        Dim val2 As String
        Dim N As DataGridViewCell
        Dim strName2 As String
        Dim val3 As String
        Dim S As DataGridViewCell
        Dim strName3 As String
        Dim str1, str2, str3, str4, str5, str6, str7, str8, str9, str10 As String

        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("South Card")) Then
            val = TryCast(e.Value, String)
            str1 = val

        End If

        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("South Suit")) Then
            ' TryCast returns Nothing for a null cell and also for DBNull or any value that is not
            ' a String. Such cells take the Return below and keep the grid's default formatting
            ' with no tooltip.
            strName = TryCast(e.Value, String)

            If strName Is Nothing Then

                ' Returning ends the whole handler, which loses nothing because no later
                ' column-name test can match this same cell.
                Return
            End If
            ' S is a local holding the South suit cell and has nothing to do with the suit letter
            ' "S" tested below. Indexing the grid by column and row gives the cell object itself,
            ' so the tooltip stays on it until the cell is formatted again.
            S = DataGridView1(e.ColumnIndex, e.RowIndex)
            ' The tooltip is taken from the raw letter before e.Value is replaced, so hovering
            ' over a cell drawn with a symbol still shows its code, e.g. "H".
            S.ToolTipText = strName

            str5 = strName

            ' Example: a stored "D" leaves this block with e.Value = Diamond while the cell's own
            ' Value stays "D". A letter outside S, H, C, D and T matches no Case and is drawn as
            ' the letter itself.
            Select Case str5

                Case "S"
                    e.Value = Spade

                Case "H"
                    e.Value = Heart

                Case "C"
                    e.Value = Club

                Case "D"
                    e.Value = Diamond

                ' "T" is the one code mapped to the form's Trash member rather than to a suit.
                Case "T"
                    e.Value = Trash


            End Select

        End If

        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("West Card")) Then
            val1 = TryCast(e.Value, String)
            str2 = val1

        End If

        ' West Suit repeats the South Suit steps on its own column: the same Nothing check, a
        ' tooltip from the raw code, then the same five-way mapping.
        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("West Suit")) Then
            strName1 = TryCast(e.Value, String)

            If strName1 Is Nothing Then

                Return
            End If
            ' W, N, S and ECell each hold one suit column's cell only for the length of this call,
            ' and nothing keeps them afterwards.
            W = DataGridView1(e.ColumnIndex, e.RowIndex)
            W.ToolTipText = strName1

            str6 = strName1

            Select Case str6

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

        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("North Card")) Then
            val2 = TryCast(e.Value, String)
            str3 = val2

        End If

        ' The North suit column follows the same path, with N as the local for its cell.
        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("North Suit")) Then
            strName2 = TryCast(e.Value, String)

            If strName2 Is Nothing Then

                Return
            End If
            N = DataGridView1(e.ColumnIndex, e.RowIndex)
            N.ToolTipText = strName2

            str7 = strName2

            Select Case str7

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

        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("East Card")) Then
            val3 = TryCast(e.Value, String)
            str4 = val3

        End If

        ' The East suit cell goes into ECell, which this handler declares in the same way as the
        ' other three cell locals.
        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("East Suit")) Then
            strName3 = TryCast(e.Value, String)

            If strName3 Is Nothing Then

                Return
            End If
            ECell = DataGridView1(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName3

            str8 = strName3

            Select Case str8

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

        ' This block has no Nothing check. A null or non-String value makes v Nothing, which
        ' matches none of the Case letters, so the cell is drawn as stored and no exception is
        ' raised.
        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("Lead By")) Then
            Dim v As String = TryCast(e.Value, String)
            str9 = v
            ' Example: "W" is displayed as "West". Only single seat initials are converted, so any
            ' other text, including a full name already stored, appears unchanged, and no tooltip
            ' is set for these columns.
            Select Case str9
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

        ' "Won By" decodes seats with the same four cases as "Lead By". A new seat code has to be
        ' added to both blocks before either column shows it in full.
        If (Me.DataGridView1.Columns(e.ColumnIndex).Name.Equals("Won By")) Then
            Dim m As String = TryCast(e.Value, String)
            str10 = m
            Select Case str10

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
    ''' DataGridView1a formats only its "SS" column, using the suit mapping and tooltip rule of the
    ''' main grids. Every other column in that grid is drawn unchanged.
    ''' </summary>
    Private Sub dataGridView1a_CellFormatting(ByVal sender As Object, _
                                             ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView1a.CellFormatting
        ' ECell is assigned only after the column name and the value's type have both passed their
        ' checks.
        Dim ECell As DataGridViewCell

        ' Only a column whose Name is exactly "SS" is affected; other names in this grid fall
        ' straight through to the end of the handler.
        If (Me.DataGridView1a.Columns(e.ColumnIndex).Name.Equals("SS")) Then
            Dim strName As String = TryCast(e.Value, String)

            ' A null, DBNull or non-String value in the SS column leaves the cell with default
            ' formatting and no tooltip.
            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView1a(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' The tooltip is already set by this point, so even a letter that matches no Case
            ' below still shows that letter on hover.
            Select Case strName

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
    ''' DataGridView1b applies the same suit formatting to its "KS" column only.
    ''' </summary>
    Private Sub dataGridView1b_CellFormatting(ByVal sender As Object, _
                                              ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView1b.CellFormatting

        Dim ECell As DataGridViewCell

        ' The match on "KS" is exact, so the column's Name in this grid's setup must stay "KS" for
        ' its symbols to appear.
        If (Me.DataGridView1b.Columns(e.ColumnIndex).Name.Equals("KS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView1b(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' Example: "C" is drawn as Club with tooltip "C"; an unexpected letter such as "X" is
            ' drawn as "X" with tooltip "X".
            Select Case strName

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
    ''' DataGridView1c does the same for its "DS" column, following the pattern of the SS and KS
    ''' handlers.
    ''' </summary>
    Private Sub dataGridView1c_CellFormatting(ByVal sender As Object, _
                                            ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView1c.CellFormatting
        Dim ECell As DataGridViewCell

        If (Me.DataGridView1c.Columns(e.ColumnIndex).Name.Equals("DS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView1c(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' The five codes and their targets are the same here as in every suit column of this
            ' form, so a code added to one handler shows up only in the grids whose handlers also
            ' list it.
            Select Case strName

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
    ''' Same column names and mappings as the DataGridView1 handler, applied to DataGridView2. Every
    ''' handler reaches its grid through the form field rather than through sender, so a copy made
    ''' for another grid must change every grid reference, including the cell lookups used for
    ''' tooltips.
    ''' </summary>
    Private Sub dataGridView2_CellFormatting(ByVal sender As Object, _
                                             ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView2.CellFormatting
        Dim val As String
        Dim ECell As DataGridViewCell
        Dim strName As String 'A symbol like C for club suit
        Dim val1 As String
        Dim W As DataGridViewCell
        Dim strName1 As String
        Dim val2 As String
        Dim N As DataGridViewCell
        Dim strName2 As String
        Dim val3 As String
        Dim S As DataGridViewCell
        Dim strName3 As String
        Dim str1, str2, str3, str4, str5, str6, str7, str8, str9, str10 As String

        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("South Card")) Then
            val = TryCast(e.Value, String)
            str1 = val

        End If

        ' South suit in the second main grid: null or non-String values return early, and anything
        ' else gets a tooltip and the symbol mapping.
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("South Suit")) Then
            strName = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ' The cell is read from DataGridView2 using the event's own indices, so the tooltip
            ' lands on the same grid that raised the event.
            S = DataGridView2(e.ColumnIndex, e.RowIndex)
            S.ToolTipText = strName

            str5 = strName

            ' Example: "S" becomes Spade here. The local named S is the cell, not this letter.
            Select Case str5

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

        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("West Card")) Then
            val1 = TryCast(e.Value, String)
            str2 = val1

        End If

        ' The West, North and East suit blocks below repeat the South steps on their own columns.
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("West Suit")) Then
            strName1 = TryCast(e.Value, String)

            If strName1 Is Nothing Then

                Return
            End If
            W = DataGridView2(e.ColumnIndex, e.RowIndex)
            W.ToolTipText = strName1

            str6 = strName1

            Select Case str6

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

        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("North Card")) Then
            val2 = TryCast(e.Value, String)
            str3 = val2

        End If

        ' North suit in DataGridView2 keeps its letter as the tooltip and swaps in the matching
        ' member for display.
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("North Suit")) Then
            strName2 = TryCast(e.Value, String)

            If strName2 Is Nothing Then

                Return
            End If
            N = DataGridView2(e.ColumnIndex, e.RowIndex)
            N.ToolTipText = strName2

            str7 = strName2

            Select Case str7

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

        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("East Card")) Then
            val3 = TryCast(e.Value, String)
            str4 = val3

        End If

        ' The East suit block is the last in this handler that can return early; the seat columns
        ' after it never return early.
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("East Suit")) Then
            strName3 = TryCast(e.Value, String)

            If strName3 Is Nothing Then

                Return
            End If
            ECell = DataGridView2(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName3

            str8 = strName3

            Select Case str8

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

        ' The seat letter becomes the compass name for display only, so sorting or reading the
        ' bound value still works with "S", "W", "N" and "E".
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("Lead By")) Then
            Dim v As String = TryCast(e.Value, String)
            str9 = v
            Select Case str9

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

        ' "Won By" uses the same mapping as "Lead By", and unknown or missing values pass through
        ' untouched.
        If (Me.DataGridView2.Columns(e.ColumnIndex).Name.Equals("Won By")) Then
            Dim m As String = TryCast(e.Value, String)
            str10 = m
            Select Case str10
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
    ''' DataGridView2a formats its "SS" column exactly as DataGridView1a does, and its other columns
    ''' are left alone.
    ''' </summary>
    Private Sub dataGridView2a_CellFormatting(ByVal sender As Object, _
                                             ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView2a.CellFormatting

        Dim ECell As DataGridViewCell

        If (Me.DataGridView2a.Columns(e.ColumnIndex).Name.Equals("SS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView2a(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' Example: "H" is displayed as Heart with tooltip "H"; a lowercase "h" matches no Case
            ' and is shown as typed.
            Select Case strName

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
    ''' DataGridView2b handles only the "KS" column, with the Nothing check, tooltip and five-way
    ''' mapping in that order.
    ''' </summary>
    Private Sub dataGridView2b_CellFormatting(ByVal sender As Object, _
                                          ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView2b.CellFormatting
        Dim ECell As DataGridViewCell

        If (Me.DataGridView2b.Columns(e.ColumnIndex).Name.Equals("KS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView2b(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' A value that reaches this point has a tooltip set even when no Case matches.
            Select Case strName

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
    ''' DataGridView2c handles only the "DS" column of the second set of grids.
    ''' </summary>
    Private Sub dataGridView2c_CellFormatting(ByVal sender As Object, _
                                       ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView2c.CellFormatting
        Dim ECell As DataGridViewCell

        If (Me.DataGridView2c.Columns(e.ColumnIndex).Name.Equals("DS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView2c(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' "T" maps to Trash here as well, so that code is displayed consistently across every
            ' DS column.
            Select Case strName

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
    ''' The third main grid's handler is the same as the first two, with every lookup directed at
    ''' DataGridView3.
    ''' </summary>
    Private Sub dataGridView3_CellFormatting(ByVal sender As Object, _
                                        ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView3.CellFormatting

        Dim val As String
        Dim ECell As DataGridViewCell
        Dim strName As String 'A symbol like C for club suit
        Dim val1 As String
        Dim W As DataGridViewCell
        Dim strName1 As String
        Dim val2 As String
        Dim N As DataGridViewCell
        Dim strName2 As String
        Dim val3 As String
        Dim S As DataGridViewCell
        Dim strName3 As String
        Dim str1, str2, str3, str4, str5, str6, str7, str8, str9, str10 As String

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("South Card")) Then
            val = TryCast(e.Value, String)
            str1 = val

        End If

        ' For the South suit in DataGridView3, a value that is not a String ends the handler
        ' before any tooltip is set.
        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("South Suit")) Then
            strName = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            S = DataGridView3(e.ColumnIndex, e.RowIndex)
            S.ToolTipText = strName

            str5 = strName

            ' Example: a stored "T" is drawn as Trash while the underlying cell value remains "T".
            Select Case str5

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

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("West Card")) Then
            val1 = TryCast(e.Value, String)
            str2 = val1

        End If

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("West Suit")) Then
            strName1 = TryCast(e.Value, String)

            If strName1 Is Nothing Then

                Return
            End If
            W = DataGridView3(e.ColumnIndex, e.RowIndex)
            W.ToolTipText = strName1

            str6 = strName1

            Select Case str6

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

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("North Card")) Then
            val2 = TryCast(e.Value, String)
            str3 = val2

        End If

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("North Suit")) Then
            strName2 = TryCast(e.Value, String)

            If strName2 Is Nothing Then

                Return
            End If
            N = DataGridView3(e.ColumnIndex, e.RowIndex)
            N.ToolTipText = strName2

            str7 = strName2

            Select Case str7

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

        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("East Card")) Then
            val3 = TryCast(e.Value, String)
            str4 = val3

        End If

        ' The East suit cell is stored in ECell, and its tooltip reflects the raw code before the
        ' symbol is substituted.
        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("East Suit")) Then
            strName3 = TryCast(e.Value, String)

            If strName3 Is Nothing Then

                Return
            End If
            ECell = DataGridView3(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName3

            str8 = strName3

            Select Case str8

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

        ' Null values in "Lead By" fall through the Select Case without a match and are drawn as
        ' empty.
        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("Lead By")) Then
            Dim v As String = TryCast(e.Value, String)
            str9 = v
            Select Case str9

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

        ' "Won By" in DataGridView3 shows full seat names only for the four single-letter codes.
        If (Me.DataGridView3.Columns(e.ColumnIndex).Name.Equals("Won By")) Then
            Dim m As String = TryCast(e.Value, String)
            str10 = m
            Select Case str10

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
    ''' DataGridView3a formats its "SS" column with the same suit mapping, tooltip and early return
    ''' as the other SS handlers.
    ''' </summary>
    Private Sub dataGridView3a_CellFormatting(ByVal sender As Object, _
                                             ByVal e As DataGridViewCellFormattingEventArgs) Handles DataGridView3a.CellFormatting
        Dim ECell As DataGridViewCell

        If (Me.DataGridView3a.Columns(e.ColumnIndex).Name.Equals("SS")) Then
            Dim strName As String = TryCast(e.Value, String)

            If strName Is Nothing Then

                Return
            End If
            ECell = DataGridView3a(e.ColumnIndex, e.RowIndex)
            ECell.ToolTipText = strName
            ' The mapping only changes what is drawn. DataGridView3a's stored letter, and the
            ' tooltip set just above, keep the original code.
            Select Case strName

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

End Class
