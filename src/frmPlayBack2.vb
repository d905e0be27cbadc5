''' <summary>
''' Shows a finished hand of play as tables: a trick-by-trick grid of the four players' cards with
''' who led and who won, plus South's sorted hand, the kitty and the discards. On load the form
''' reads the players' names and the bid from shared state and loads the suit images. Four Show…
''' helpers then copy the shared play arrays into form fields, and NewGrid turns those fields into
''' grid rows. Each grid's CellFormatting handler replaces a suit letter with its bitmap as the cell
''' is drawn. The helpers must run before NewGrid, and the images must be loaded before any row is
''' formatted.
''' </summary>
Public Class frmPlayBack2
    Dim Msg As String
    Dim Suit As String
    Dim Descr As String
    Dim Playround As Integer
    Dim Spade As Bitmap
    Dim Heart As Bitmap
    Dim Club As Bitmap
    Dim Diamond As Bitmap
    Dim Player As Bitmap
    Dim Trash As Bitmap

    Dim ISAName As String
    Dim PassedAName As String
    Dim EastName As String
    Dim WestName As String
    Dim NorthName As String
    Dim SouthName As String

    Dim I As Integer
    ''' <summary>
    ''' Rank labels indexed by card value, counting down from the ace: 1 gives "A", 5 gives "10", 13
    ''' gives "2", and 14 and 15 give the two joker labels. Index 0 is a blank for a missing card.
    ''' </summary>
    Dim CardArray() As String
    ''' <summary>
    ''' Per-player trick arrays filled by ShowHands. The …Name arrays hold the suit letter played in
    ''' each round, and the …Suit arrays hold the card value. For South a joker marker "A" or "B"
    ''' goes in SouthSuit, but for West, North and East it goes in the Name array; NewGrid checks
    ''' each player's marker in the matching place.
    ''' </summary>
    Dim SName() As String
    Dim SouthSuit() As String
    Dim NName() As String
    Dim NorthSuit() As String
    Dim EName() As String
    Dim EastSuit() As String
    Dim WName() As String
    Dim WestSuit() As String
    Dim Card() As Integer

    ''' <summary>
    ''' Leader and winner letters for each round, copied from RoundLeadBy and RoundWonBy.
    ''' </summary>
    Dim LB() As String
    Dim WB() As String

    ''' <summary>
    ''' Kept between loop passes, so a round whose letter matches no player shows the previous
    ''' round's name.
    ''' </summary>
    Dim LeadBy As String
    Dim Wonby As String

    ''' <summary>
    ''' Scratch indexes into CardArray, set from the value arrays by implicit conversion.
    ''' </summary>
    Dim S As Integer
    Dim E As Integer
    Dim W As Integer
    Dim N As Integer

    ''' <summary>
    ''' Scratch rank labels for the row being built; NewGrid reuses SCard for the South-hand, kitty
    ''' and discard grids.
    ''' </summary>
    Dim SCard As String
    Dim NCard As String
    Dim WCard As String
    Dim ECard As String
    Dim KCard As String
    Dim DCard As String

    Dim Direction As String
    Dim Bid As String

    ''' <summary>
    ''' Suit and value pairs for South's sorted hand (SS/SC), the kitty (KS/KC) and the discards
    ''' (DS/DC), filled by ShowSouthHand, ShowKitty and ShowDiscards.
    ''' </summary>
    Dim SS() As String
    Dim SC() As Integer
    Dim KS() As String
    Dim KC() As Integer
    Dim DS() As String
    Dim DC() As Integer

    ''' <summary>
    ''' Builds the bid caption, loads the suit bitmaps and the rank table, then fills the data
    ''' arrays and the grids in that order. If the images fail to load, it returns before any grid
    ''' is built.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"

        ' The names come from the table form's text boxes, so that form must already hold them;
        ' they become column headers and the Lead/Won text.
        SouthName = frmPlayTable.txtSouthName.Text
        EastName = frmPlayTable.txtEastName.Text
        NorthName = frmPlayTable.txtNorthName.Text
        WestName = frmPlayTable.txtWestName.Text


        ' Only one of these four tests can match. If WinningBidder is none of the letters, the box
        ' keeps its earlier text and the level is appended to it.
        If WinningBidder = "S" Then
            txtBid.Text = SouthName
        End If
        If WinningBidder = "N" Then
            txtBid.Text = NorthName
        End If
        If WinningBidder = "E" Then
            txtBid.Text = EastName
        End If
        If WinningBidder = "W" Then
            txtBid.Text = WestName
        End If
        ' Example: bidder "N", level 4, trump "H", direction not "D" gives the North name followed
        ' by "  4 Hearts Up Town".
        txtBid.Text = txtBid.Text & "  " & WinningBidLevel & " "

        ' Trump "N" is labelled No Trump, and direction "D" then reads "Down Town". With a suit
        ' trump the same "D" reads "Special".
        If PlayTrumpSuit = "N" Then
            txtBid.Text = txtBid.Text & "No Trump "
            If PlayHandDirection = "D" Then
                txtBid.Text = txtBid.Text & "Down Town"
            Else
                txtBid.Text = txtBid.Text & "Up Town"
            End If
        Else
            If PlayTrumpSuit = "S" Then
                txtBid.Text = txtBid.Text & "Spades "
            End If
            If PlayTrumpSuit = "H" Then
                txtBid.Text = txtBid.Text & "Hearts "
            End If
            If PlayTrumpSuit = "C" Then
                txtBid.Text = txtBid.Text & "Clubs "
            End If
            If PlayTrumpSuit = "D" Then
                txtBid.Text = txtBid.Text & "Diamonds "
            End If
            If PlayHandDirection = "D" Then
                txtBid.Text = txtBid.Text & "Special"
            Else
                txtBid.Text = txtBid.Text & "Up Town"
            End If
        End If

        ' The bitmaps come from picture boxes on the form. The formatting handlers read these
        ' fields, so they must be set before any grid row is drawn.
        Try
            'Get the SUIT images
            Spade = PicSpade.Image
            Heart = PicHeart.Image
            Club = PicClub.Image
            Diamond = PicDiamond.Image
            Trash = PicTrash.Image
        Catch ex As ArgumentException
            MessageBox.Show("The Suit column requires Bitmap images which are missing from the system.   This display is terminated.")
            Exit Sub
        End Try

        ' ReDim with 16 gives indexes 0 to 16; index 16 is left unset and no lookup here reaches
        ' it.
        ReDim CardArray(16)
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

        ' These helpers only fill arrays and must finish before NewGrid, which reads every array
        ' they create.
        ShowHands()
        ShowSouthHand()
        ShowKitty()
        ShowDiscards()
        NewGrid()
    End Sub
    ''' <summary>
    ''' Adds columns and rows to the four grids from the arrays the Show… helpers filled. It is
    ''' meant to run once, since every call appends another set of columns.
    ''' </summary>
    Sub NewGrid()
        'Create the Grid
        On Error GoTo err_handler

        ' Columns are paired as an image column for the suit and a text column for the rank, in
        ' seat order South, West, North, East, followed by the leader and the winner.
        With DataGridView1
            .Columns.AddRange( _
                New DataGridViewColumn() _
                   {New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn(), _
                    New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn(), _
                    New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn(), _
                    New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn(), _
                    New DataGridViewTextBoxColumn(), _
                    New DataGridViewTextBoxColumn()})

            'Explicitly name the columns.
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

            ' Twelve rounds, one row each; the arrays were sized with 13 slots, so slot 12 is
            ' never read.
            For I = 0 To 11 Step 1

                ' For South the joker marker sits in SouthSuit, so "A" or "B" here picks the joker
                ' label while SName keeps the suit letter that was recorded.
                If SouthSuit(I) = "A" Then
                    SCard = "BJ"
                Else
                    If SouthSuit(I) = "B" Then
                        SCard = "SJ"
                    Else
                        ' In No Trump a joker marker in SName becomes suit "T", which the
                        ' formatter draws as the Trash image; the GoTo skips the value lookup.
                        If PlayTrumpSuit = "N" Then
                            If SName(I) = "A" Then
                                SCard = "BJ"
                                SName(I) = "T"
                                GoTo SouthCardSet
                            Else
                                If SName(I) = "B" Then
                                    SCard = "SJ"
                                    SName(I) = "T"
                                    GoTo SouthCardSet
                                End If
                            End If
                        End If
                        ' Implicit string to Integer conversion. A value of "5" gives CardArray(5)
                        ' = "10", and a Nothing entry converts to 0, which gives the blank label.
                        S = SouthSuit(I)
                        SCard = CardArray(S)
                    End If
                End If
SouthCardSet:
                'Set the West Displays
                If WName(I) = "A" Then
                    WCard = "BJ"
                    WName(I) = PlayTrumpSuit
                Else
                    If WName(I) = "B" Then
                        WCard = "SJ"
                        WName(I) = PlayTrumpSuit
                    Else
                        ' A marker of "A" or "B" is already caught above, so these nested checks
                        ' find nothing and control falls to the value lookup.
                        If PlayTrumpSuit = "N" Then
                            If WName(I) = "A" Then
                                WCard = "BJ"
                                WName(I) = "T"
                                GoTo WestCardSet
                            Else
                                If WName(I) = "B" Then
                                    WCard = "SJ"
                                    WName(I) = "T"
                                    GoTo WestCardSet
                                End If
                            End If
                        End If

                        W = WestSuit(I)
                        WCard = CardArray(W)
                    End If
                End If
WestCardSet:
                'Set the North Displays
                If NName(I) = "A" Then
                    NCard = "BJ"
                    NName(I) = PlayTrumpSuit
                Else
                    If NName(I) = "B" Then
                        NCard = "SJ"
                        NName(I) = PlayTrumpSuit
                    Else
                        If PlayTrumpSuit = "N" Then
                            If NName(I) = "A" Then
                                NCard = "BJ"
                                NName(I) = "T"
                                GoTo NorthCardSet
                            Else
                                If NName(I) = "B" Then
                                    NCard = "SJ"
                                    NName(I) = "T"
                                    GoTo NorthCardSet
                                End If
                            End If
                        End If
                        N = NorthSuit(I)
                        NCard = CardArray(N)
                    End If
                End If
NorthCardSet:
                'Set the East Displays
                If EName(I) = "A" Then
                    ECard = "BJ"
                    EName(I) = PlayTrumpSuit
                Else
                    If EName(I) = "B" Then
                        ECard = "SJ"
                        EName(I) = PlayTrumpSuit
                    Else
                        If PlayTrumpSuit = "N" Then
                            If EName(I) = "A" Then
                                ECard = "BJ"
                                EName(I) = "T"
                                GoTo EastCardSet
                            Else
                                If EName(I) = "B" Then
                                    ECard = "SJ"
                                    EName(I) = "T"
                                    GoTo EastCardSet
                                End If
                            End If
                        End If
                        E = EastSuit(I)
                        ECard = CardArray(E)
                    End If
                End If
EastCardSet:
                'Set the LeadBy
                If LB(I) = "S" Then
                    LeadBy = SouthName
                End If
                If LB(I) = "W" Then
                    LeadBy = WestName
                End If
                If LB(I) = "E" Then
                    LeadBy = EastName
                End If
                If LB(I) = "N" Then
                    LeadBy = NorthName
                End If
                'Set the WonBy
                If WB(I) = "S" Then
                    Wonby = SouthName
                End If
                If WB(I) = "W" Then
                    Wonby = WestName
                End If
                If WB(I) = "E" Then
                    Wonby = EastName
                End If
                If WB(I) = "N" Then
                    Wonby = NorthName
                End If

                ' Suit "N" has no image, so No Trump cards are shown with the Trash image via "T".
                If SName(I) = "N" Then
                    SName(I) = "T"
                End If
                If WName(I) = "N" Then
                    WName(I) = "T"
                End If
                If NName(I) = "N" Then
                    NName(I) = "T"
                End If
                If EName(I) = "N" Then
                    EName(I) = "T"
                End If

                ' The order of the values must match the column order set above; the suit letters
                ' are turned into images later by dataGridView1_CellFormatting.
                .Rows.Add(SName(I), SCard, WName(I), WCard, NName(I), NCard, EName(I), ECard, LeadBy, Wonby)
            Next
        End With

        ' South's sorted hand: a joker marker is shown as suit "T" with its label, and any other
        ' card is looked up by value in SC.
        With DataGridView1a
            .Columns.AddRange( _
                New DataGridViewColumn() _
                   {New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn()})

            'Explicitly name the columns.
            .Columns(0).Name = "SS"
            .Columns(0).Width = 35
            .Columns(1).Name = "SC"
            .Columns(1).Width = 30

            'Populate the rows
            For I = 0 To 11 Step 1
                If SS(I) = "A" Then
                    SCard = "BJ"
                    SS(I) = "T"
                    GoTo SouthHandCardSet
                Else
                    If SS(I) = "B" Then
                        SCard = "SJ"
                        SS(I) = "T"
                        GoTo SouthHandCardSet
                    End If
                End If

                S = SC(I)
                SCard = CardArray(S)
SouthHandCardSet:
                .Rows.Add(SS(I), SCard)
            Next
        End With

        ' The kitty grid has six rows. Joker markers get their labels directly, and other cards
        ' are looked up by KC in CardArray.
        With DataGridView1b
            .Columns.AddRange( _
                New DataGridViewColumn() _
                   {New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn()})
            'Explicitly name the columns.
            .Columns(0).Name = "KS"
            .Columns(0).Width = 35
            .Columns(1).Name = "KC"
            .Columns(1).Width = 30

            'Populate the rows
            For I = 0 To 5 Step 1
                If KS(I) = "A" Then
                    SCard = "BJ"
                Else
                    If KS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = KC(I)
                        SCard = CardArray(S)
                    End If
                End If

                ' Markers are written as "T" in the row, so the formatter draws the Trash image,
                ' while KS itself keeps "A" or "B".
                If KS(I) = "A" Or KS(I) = "B" Then
                    .Rows.Add("T", SCard)
                Else
                    .Rows.Add(KS(I), SCard)
                End If
            Next
        End With

        ' Discards follow the kitty rules. A joker discard at position 0 has DS left as Nothing
        ' and DC 15, so the row shows "SJ" next to an empty suit cell, because the formatter
        ' returns early on Nothing.
        With DataGridView1c
            .Columns.AddRange( _
            New DataGridViewColumn() _
                   {New DataGridViewImageColumn(), _
                    New DataGridViewTextBoxColumn()})
            'Explicitly name the columns.
            .Columns(0).Name = "DS"
            .Columns(0).Width = 35
            .Columns(1).Name = "DC"
            .Columns(1).Width = 30

            For I = 0 To 5 Step 1
                If DS(I) = "A" Then
                    SCard = "BJ"
                Else
                    If DS(I) = "B" Then
                        SCard = "SJ"
                    Else
                        S = DC(I)
                        SCard = CardArray(S)
                    End If
                End If
                If DS(I) = "A" Or DS(I) = "B" Then
                    .Rows.Add("T", SCard)
                Else
                    .Rows.Add(DS(I), SCard)
                End If
            Next
        End With

        Exit Sub

' Any runtime error in NewGrid jumps here and the method ends quietly, so the grids keep only the
' columns and rows already added.
err_handler:
    End Sub

    ''' <summary>
    ''' Runs for each cell drawn in the trick grid. For the four suit columns it stores the letter
    ''' as the cell's tooltip and swaps the value for the matching bitmap; a letter with no match is
    ''' left as text.
    ''' </summary>
    Private Sub dataGridView1_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1.CellFormatting
        'Format the Suit columns into pics and the last two columns into "real" names
        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("South Card") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim cardSouth As String = stringValue
        End If

        ' A cell that is not a String, such as an empty cell, ends the handler before any tooltip
        ' or image is set.
        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("South Suit") Then
            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim suitS As String = stringValue
            If suitS = "S" Then
                e.Value = Spade
            ElseIf suitS = "H" Then
                e.Value = Heart
            ElseIf suitS = "C" Then
                e.Value = Club
            ElseIf suitS = "D" Then
                e.Value = Diamond
            ElseIf suitS = "T" Then
                e.Value = Trash
            End If
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("West Card") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim cardWest As String = stringValue
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("West Suit") Then
            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim suitW As String = stringValue
            If suitW = "S" Then
                e.Value = Spade
            ElseIf suitW = "H" Then
                e.Value = Heart
            ElseIf suitW = "C" Then
                e.Value = Club
            ElseIf suitW = "D" Then
                e.Value = Diamond
            ElseIf suitW = "T" Then
                e.Value = Trash
            End If
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("North Card") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim cardNorth As String = stringValue
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("North Suit") Then
            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim suitN As String = stringValue
            If suitN = "S" Then
                e.Value = Spade
            ElseIf suitN = "H" Then
                e.Value = Heart
            ElseIf suitN = "C" Then
                e.Value = Club
            ElseIf suitN = "D" Then
                e.Value = Diamond
            ElseIf suitN = "T" Then
                e.Value = Trash
            End If
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("East Card") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim cardEast As String = stringValue
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("East Suit") Then
            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim suitE As String = stringValue
            If suitE = "S" Then
                e.Value = Spade
            ElseIf suitE = "H" Then
                e.Value = Heart
            ElseIf suitE = "C" Then
                e.Value = Club
            ElseIf suitE = "D" Then
                e.Value = Diamond
            ElseIf suitE = "T" Then
                e.Value = Trash
            End If
        End If

        ' NewGrid stores player names here, so a cell changes only when its text is exactly one of
        ' the four seat letters.
        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("Lead By") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim SLeadBy As String = stringValue

            If SLeadBy = "S" Then
                e.Value = "South"
            ElseIf SLeadBy = "W" Then
                e.Value = "West"
            ElseIf SLeadBy = "N" Then
                e.Value = "North"
            ElseIf SLeadBy = "E" Then
                e.Value = "East"
            End If
        End If

        If DataGridView1.Columns(e.ColumnIndex).Name.Equals("Won By") Then
            Dim stringValue As String = TryCast(e.Value, String)
            Dim SWonBy As String = stringValue

            If SWonBy = "S" Then
                e.Value = "South"
            ElseIf SWonBy = "W" Then
                e.Value = "West"
            ElseIf SWonBy = "N" Then
                e.Value = "North"
            ElseIf SWonBy = "E" Then
                e.Value = "East"
            End If
        End If

    End Sub
    ''' <summary>
    ''' Formats the suit column of South's hand grid the same way: the letter becomes the tooltip,
    ''' and S, H, C, D or T become their images.
    ''' </summary>
    Private Sub dataGridView1a_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1a.CellFormatting

        If DataGridView1a.Columns(e.ColumnIndex).Name.Equals("SS") Then

            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1a(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim FormatS As String = stringValue
            If FormatS = "S" Then
                e.Value = Spade
            ElseIf FormatS = "H" Then
                e.Value = Heart
            ElseIf FormatS = "C" Then
                e.Value = Club
            ElseIf FormatS = "D" Then
                e.Value = Diamond
            ElseIf FormatS = "T" Then
                e.Value = Trash
            End If


        End If

    End Sub
    ''' <summary>
    ''' Formats the suit column of the kitty grid: the tooltip keeps the letter and the cell shows
    ''' the suit bitmap.
    ''' </summary>
    Private Sub dataGridView1b_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1b.CellFormatting

        If DataGridView1b.Columns(e.ColumnIndex).Name.Equals("KS") Then

            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1b(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim FormatK As String = stringValue
            If FormatK = "S" Then
                e.Value = Spade
            ElseIf FormatK = "H" Then
                e.Value = Heart
            ElseIf FormatK = "C" Then
                e.Value = Club
            ElseIf FormatK = "D" Then
                e.Value = Diamond
            ElseIf FormatK = "T" Then
                e.Value = Trash
            End If

        End If

    End Sub
    ''' <summary>
    ''' Formats the suit column of the discard grid with the same letter-to-image mapping as the
    ''' other grids.
    ''' </summary>
    Private Sub dataGridView1c_CellFormatting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) _
    Handles DataGridView1c.CellFormatting

        If DataGridView1c.Columns(e.ColumnIndex).Name.Equals("DS") Then

            Dim stringValue As String = TryCast(e.Value, String)
            If stringValue Is Nothing Then
                Return
            End If
            Dim cell As DataGridViewCell = DataGridView1c(e.ColumnIndex, e.RowIndex)

            ' Add the string as tooltip text.
            cell.ToolTipText = stringValue

            Dim FormatD As String = stringValue
            If FormatD = "S" Then
                e.Value = Spade
            ElseIf FormatD = "H" Then
                e.Value = Heart
            ElseIf FormatD = "C" Then
                e.Value = Club
            ElseIf FormatD = "D" Then
                e.Value = Diamond
            ElseIf FormatD = "T" Then
                e.Value = Trash
            End If

        End If

    End Sub
    ''' <summary>
    ''' Copies the twelve rounds of play from the shared round arrays into the form's per-player
    ''' arrays, turning a zero card value into a joker marker.
    ''' </summary>
    Private Sub ShowHands()

        I = 0

        ' Each array is recreated with 13 slots, although only indexes 0 to 11 are filled.
        ReDim LB(12)
        ReDim WB(12)

        ReDim SName(12)
        ReDim SouthSuit(12)
        ReDim NName(12)
        ReDim NorthSuit(12)
        ReDim EName(12)
        ReDim EastSuit(12)
        ReDim WName(12)
        ReDim WestSuit(12)

        On Error GoTo err_handler

        Do Until I = 12
            SName(I) = SouthRoundSuitPlayed(I)
            ' A value of 0 is read as a joker: code "B" gives marker "A" and code "S" gives marker
            ' "B". Any other code leaves SouthSuit(I) as Nothing, which later converts to the
            ' blank label.
            If SouthRoundValuePlayed(I) = 0 Then
                If SouthJokerPlayed(I) = "B" Then
                    SouthSuit(I) = "A"
                End If
                If SouthJokerPlayed(I) = "S" Then
                    SouthSuit(I) = "B"
                End If
            Else
                SouthSuit(I) = SouthRoundValuePlayed(I)
            End If
            ' For the other seats the marker overwrites the suit letter, and the value slot stays
            ' Nothing for that round.
            WName(I) = WestRoundSuitPlayed(I)
            If WestRoundValuePlayed(I) = 0 Then
                If WestJokerPlayed(I) = "B" Then
                    WName(I) = "A"
                End If
                If WestJokerPlayed(I) = "S" Then
                    WName(I) = "B"
                End If
            Else
                WestSuit(I) = WestRoundValuePlayed(I)
            End If
            NName(I) = NorthRoundSuitPlayed(I)
            If NorthRoundValuePlayed(I) = 0 Then
                If NorthJokerPlayed(I) = "B" Then
                    NName(I) = "A"
                End If
                If NorthJokerPlayed(I) = "S" Then
                    NName(I) = "B"
                End If
            Else
                NorthSuit(I) = NorthRoundValuePlayed(I)
            End If
            EName(I) = EastRoundSuitPlayed(I)
            If EastRoundValuePlayed(I) = 0 Then
                If EastJokerPlayed(I) = "B" Then
                    EName(I) = "A"
                End If
                If EastJokerPlayed(I) = "S" Then
                    EName(I) = "B"
                End If
            Else
                EastSuit(I) = EastRoundValuePlayed(I)
            End If
            ' The leader and winner letters are copied unchanged; NewGrid maps them to names.
            LB(I) = RoundLeadBy(I)
            WB(I) = RoundWonBy(I)

            I = I + 1
        Loop
        Exit Sub

' An error in the loop, such as a shared array shorter than twelve, ends the copy quietly and
' leaves the later slots as Nothing.
err_handler:
    End Sub
    ''' <summary>
    ''' Fills SS and SC from South's sorted hand. A zero value with joker value 1 or 2 becomes
    ''' marker "A" or "B", and otherwise the sorted suit is used.
    ''' </summary>
    Private Sub ShowSouthHand()
        I = 0
        ReDim SS(12)
        ReDim SC(12)

        On Error GoTo err_handler

        Do Until I = 12
            If SortedSouthHandValue(I) = 0 Then
                If SortedSouthHandJokerValue(I) = 1 Then
                    SS(I) = "A"
                End If
                If SortedSouthHandJokerValue(I) = 2 Then
                    SS(I) = "B"
                End If
            Else
                SS(I) = SortedSouthHandSuit(I)
            End If
            ' The value is stored even for jokers, so SC holds 0 there; NewGrid never looks up a
            ' marked card by value.
            SC(I) = SortedSouthHandValue(I)

            I = I + 1
        Loop
        Exit Sub

err_handler:
    End Sub
    ''' <summary>
    ''' Fills DS and DC from the six discarded kitty cards, giving suit "J" entries a joker marker
    ''' and a rank index.
    ''' </summary>
    Private Sub ShowDiscards()
        ReDim DS(6)
        ReDim DC(6)
        I = 0

        On Error GoTo err_handler

        Do Until I = 6
            ' Suit "J" at position 1 becomes marker "A" with index 14 ("BJ"), and position 2
            ' becomes "B" with index 15 ("SJ").
            If DiscardedKittySuit(I) = "J" Then
                If DiscardedKittyPosition(I) = 1 Then
                    DS(I) = "A"
                    DC(I) = 14
                    GoTo NextD
                Else
                    If DiscardedKittyPosition(I) = 2 Then
                        DS(I) = "B"
                        DC(I) = 15
                        GoTo NextD
                    Else
                        ' Position 0 sets only the index, so DS(I) stays Nothing. A "J" at any
                        ' other position falls through and is stored as given.
                        If DiscardedKittyPosition(I) = 0 Then
                            DC(I) = 15
                            GoTo NextD
                        End If
                    End If
                End If
            End If

            ' An ordinary discard keeps its suit letter, and its position is used directly as the
            ' CardArray index.
            DS(I) = DiscardedKittySuit(I)
            DC(I) = DiscardedKittyPosition(I)
NextD:
            I = I + 1
        Loop
        Exit Sub

err_handler:
    End Sub

    ''' <summary>
    ''' Fills KS and KC from the six sorted kitty cards. Suit "A" or "B" is kept as the marker with
    ''' index 14 or 15, and any other card keeps its suit and position.
    ''' </summary>
    Private Sub ShowKitty()
        ReDim KS(6)
        ReDim KC(6)
        I = 0

        On Error GoTo err_handler

        Do Until I = 6
            If SortedKittySuit(I) = "A" Then
                KS(I) = "A"
                KC(I) = 14
            Else
                If SortedKittySuit(I) = "B" Then
                    KS(I) = "B"
                    KC(I) = 15
                Else
                    KS(I) = SortedKittySuit(I)
                    KC(I) = SortedKittyPosition(I)
                End If
            End If

            I = I + 1
        Loop
        Exit Sub

' An error in this loop ends it quietly, so the remaining kitty slots stay Nothing or 0.
err_handler:
    End Sub

End Class
