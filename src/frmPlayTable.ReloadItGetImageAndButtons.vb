' Restores a saved round of the card game from a comma-delimited file in CheckDirectory, and holds
' the play table buttons for reload mode, the kitty view, jokers, hands and playback.
' Button6_Click_1 turns reload mode on by setting Reloading and ReloadRound. ReloadIt then does
' work only while Reloading is set. It reads Round<n>.txt one record at a time, treating column 0
' as a record type, and turns each suit and value pair into a CardDeck slot through GetImage. It
' fills the seat hands, per-suit lookup arrays, kitty and Shuffle1 deck order, then copies
' Shuffle1 into Shuffle2 and clears Reloading. All state lives in form-level fields shared with
' the rest of the class.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    'reloading members

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Testing uses "Y" for on and the empty string for off, the same two-value flag convention
        ' as Reloading and ShowingKitty, so each click flips it.
        If Testing = "Y" Then
            Testing = ""
        Else
            Testing = "Y"
        End If
    End Sub
    ''' <summary>
    ''' The menu entry only forwards to PlayWithJokers, so the joker setup lives in one place.
    ''' </summary>
    Private Sub ToolStripTextBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox11.Click
        'Play With Jokers
        PlayWithJokers()
    End Sub
    ''' <summary>
    ''' Sets From4 in every case. When jokers are not already being shown, it switches the shared
    ''' game sizes to joker play, writes the option to disk and hands control to frmJokers.
    ''' </summary>
    Private Sub PlayWithJokers()
        From4 = "Y"
        ' The empty Then branch makes a repeat request a no-op while AlreadyShowingJokers is "Y",
        ' so frmJokers is not opened twice.
        If AlreadyShowingJokers = "Y" Then
        Else
            Jokers = "Y"
            ' These shared sizes are read by other code. Six kitty cards and an 18-slot hand array
            ' replace the sizes used without jokers.
            MaxKittySize = 6
            HandArraySize = 18
            Path = CheckDirectory + "\BidwhistJokerOption.txt"
            Fo = New Scripting.FileSystemObjectClass()
            ' OpenMode.Output creates or truncates the file, so after FileClose it holds just the
            ' one line with the current Jokers value. File number 1 must not already be open
            ' elsewhere, or FileOpen raises an error.
            FileOpen(1, Path, OpenMode.Output)
            PrintLine(1, Jokers)
            FileClose(1)
            Fo = Nothing
            ' Hiding the form instead of closing it keeps this form and all its field state alive
            ' while frmJokers is on screen.
            frmJ = New frmJokers
            Me.Hide()
            frmJ.Show()
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds a whole round from Round&lt;ReloadRound&gt;.txt. It runs only while Reloading is
    ''' non-empty and always clears Reloading when it finishes reading, so each reload request is
    ''' used once.
    ''' </summary>
    Private Sub ReloadIt()
        ' An empty Reloading means no reload was asked for. This makes ReloadIt safe to call
        ' unconditionally.
        If Reloading = "" Then
            Exit Sub
        End If
        ' SIndex, WIndex, EIndex and NIndex count the cards placed so far in each seat's hand.
        ' KIndex counts kitty cards and DIndex counts cards of the stored deck order. Each one
        ' advances only when the second column of a matching record is read.
        Dim SIndex As Integer
        Dim WIndex As Integer
        Dim EIndex As Integer
        Dim NIndex As Integer
        Dim KIndex As Integer
        Dim DIndex As Integer
        Dim SNDX As Integer
        Dim ndx As Integer
        Dim Field As String

        SIndex = 0 'south
        WIndex = 0 'west 
        EIndex = 0
        NIndex = 0
        KIndex = 0
        DIndex = 0
        Field = ""
        ' FieldNo is the column number within the current row. It is reset to 0 after every row,
        ' so a row's type letter is always column 0.
        FieldNo = 0
        ' FoundSet becomes "Y" only when a C record supplies its deck column, which lets callers
        ' tell whether the file carried that record.
        FoundSet = ""
        ' ReDim without Preserve throws the old contents away. Going to 0 and then to 7 leaves
        ' eight fresh default slots (indexes 0 to 7) for the kitty arrays.
        ReDim Kitty(0)
        ReDim KittyDiscard(0)
        ReDim KittySuit(0)
        ReDim KittyPosition(0)
        ReDim Kitty(7)
        ReDim KittyDiscard(7)
        ReDim KittySuit(7)
        ReDim KittyPosition(7)

        ' Each hand array gets 14 slots (0 to 13) freshly defaulted, so no card from an earlier
        ' round survives the reload.
        ReDim NorthHand(13)
        ReDim EastHand(13)
        ReDim WestHand(13)
        ReDim SouthHandDiscard(0)
        ReDim SouthHandDiscard(13)
        ReDim NorthHandDiscard(0)
        ReDim NorthHandDiscard(13)
        ReDim WestHandDiscard(0)
        ReDim WestHandDiscard(13)
        ReDim EastHandDiscard(0)
        ReDim EastHandDiscard(13)
        ReDim SouthHand(13)
        ReDim SouthHandSuit(13)
        ReDim SouthHandValue(13)
        ReDim WestHandSuit(13)
        ReDim WestHandValue(13)
        ReDim EastHandSuit(13)
        ReDim EastHandValue(13)
        ReDim NorthHandSuit(13)
        ReDim NorthHandValue(13)

        ' Per-suit lookup arrays are indexed by card value minus 1. They hold the position of that
        ' card in the seat's hand, with -1 meaning the seat does not hold it. They are rebuilt
        ' from scratch for every seat.
        ReDim SouthSpades(0)
        ReDim SouthHearts(0)
        ReDim SouthDiamonds(0)
        ReDim SouthClubs(0)
        ReDim SouthSpades(13)
        ReDim SouthHearts(13)
        ReDim SouthDiamonds(13)
        ReDim SouthClubs(13)

        ReDim WestSpades(0)
        ReDim WestHearts(0)
        ReDim WestDiamonds(0)
        ReDim WestClubs(0)
        ReDim WestSpades(13)
        ReDim WestHearts(13)
        ReDim WestDiamonds(13)
        ReDim WestClubs(13)

        ReDim NorthSpades(0)
        ReDim NorthHearts(0)
        ReDim NorthDiamonds(0)
        ReDim NorthClubs(0)
        ReDim NorthSpades(13)
        ReDim NorthHearts(13)
        ReDim NorthDiamonds(13)
        ReDim NorthClubs(13)

        ReDim EastSpades(0)
        ReDim EastHearts(0)
        ReDim EastDiamonds(0)
        ReDim EastClubs(0)
        ReDim EastSpades(13)
        ReDim EastHearts(13)
        ReDim EastDiamonds(13)
        ReDim EastClubs(13)

        ' Indexes 0 to 12 cover card values 1 to 13. The discard array of the same seat is cleared
        ' to empty strings over the same range in the first loop.
        For ndx = 0 To 12
            SouthSpades(ndx) = -1
            SouthHandDiscard(ndx) = ""
        Next
        For ndx = 0 To 12
            SouthHearts(ndx) = -1
        Next
        For ndx = 0 To 12
            SouthDiamonds(ndx) = -1
        Next
        For ndx = 0 To 12
            SouthClubs(ndx) = -1
        Next
        For ndx = 0 To 12
            WestSpades(ndx) = -1
            WestHandDiscard(ndx) = ""
        Next
        For ndx = 0 To 12
            WestHearts(ndx) = -1
        Next
        For ndx = 0 To 12
            WestDiamonds(ndx) = -1
        Next
        For ndx = 0 To 12
            WestClubs(ndx) = -1
        Next
        For ndx = 0 To 12
            EastSpades(ndx) = -1
            EastHandDiscard(ndx) = ""
        Next
        For ndx = 0 To 12
            EastHearts(ndx) = -1
        Next
        For ndx = 0 To 12
            EastDiamonds(ndx) = -1
        Next
        For ndx = 0 To 12
            EastClubs(ndx) = -1
        Next
        For ndx = 0 To 12
            NorthSpades(ndx) = -1
            NorthHandDiscard(ndx) = ""
        Next
        For ndx = 0 To 12
            NorthHearts(ndx) = -1
        Next
        For ndx = 0 To 12
            NorthDiamonds(ndx) = -1
        Next
        For ndx = 0 To 12
            NorthClubs(ndx) = -1
        Next
        ' Every name box is reset to black on tan, and only the dealer's box is inverted. Seats
        ' are numbered 0 South, 1 West, 2 North, 3 East. Here the dealer is the one held before
        ' the file is read, and the highlight is redone after loading.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black
        If CurrentDealer = 0 Then
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If

        If CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If

        ' KittyCardCount restarts at zero and is raised once per K record, in step with KIndex.
        KittyCardCount = 0
        ' With ReloadRound = 1 this names Round1.txt inside CheckDirectory.
        Path = CheckDirectory + "\Round" + CStr(ReloadRound) + ".txt"

        ' The Using block disposes the parser even if reading throws. Fields are split on commas
        ' only.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(Path)
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")

            ' Each record is a type letter followed by two values. A is the South/North board and
            ' bump flag, B is the same for East/West, and C is dealer then deck. D is suit then
            ' position for the next deck card, S/N/E/W are suit then value for the next card of
            ' that seat, and K is suit then position for the next kitty card. Unknown letters and
            ' columns past 2 are read but ignored.
            While Not MyReader.EndOfData
                Try
                    currentRow = MyReader.ReadFields()
                    For Each currentField In currentRow
                        ' Field keeps the record type across the inner loop, because currentField
                        ' changes with every column.
                        If FieldNo = 0 Then 'type of data record is first (column 0)
                            Field = currentField
                        Else
                            If FieldNo = 1 Then
                                ' Column 1 either holds a single value (A, B, C) or stores a
                                ' card's suit letter. That suit is only used when column 2 of the
                                ' same row arrives.
                                If Field = "A" Then 'South North bump
                                    SouthNorthBoard = currentField
                                Else
                                    If Field = "B" Then 'EastWestbump
                                        EastWestBoard = currentField
                                    Else
                                        If Field = "C" Then
                                            CurrentDealer = currentField
                                        Else
                                            If Field = "D" Then 'shuffle1
                                                ' The suit is parked at DIndex without advancing it,
                                                ' so column 2 of this row fills the same slot.
                                                Shuffle1Suit(DIndex) = currentField
                                            Else
                                                If Field = "S" Then
                                                    SouthHandSuit(SIndex) = currentField
                                                Else
                                                    If Field = "N" Then
                                                        NorthHandSuit(NIndex) = currentField
                                                    Else
                                                        If Field = "E" Then
                                                            EastHandSuit(EIndex) = currentField
                                                        Else
                                                            If Field = "W" Then
                                                                WestHandSuit(WIndex) = currentField
                                                            Else
                                                                If Field = "K" Then
                                                                    KittySuit(KIndex) = currentField
                                                                Else
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            Else
                                ' Column 2 finishes the record, and for card records this is where
                                ' the card image is looked up and the counter moves on.
                                If FieldNo = 2 Then
                                    If Field = "A" Then
                                        SouthNorthHasBump = currentField
                                        ' "N" is normalised to the empty string, so later code
                                        ' only ever compares the bump flags against "Y".
                                        If SouthNorthHasBump = "N" Then
                                            SouthNorthHasBump = ""
                                        End If
                                    Else
                                        If Field = "B" Then
                                            EastWestHasBump = currentField
                                            If EastWestHasBump = "N" Then
                                                EastWestHasBump = ""
                                            End If

                                        Else
                                            ' Only this branch sets FoundSet. A file without a C
                                            ' record leaves UsingDeck and CurrentDealer at their
                                            ' earlier values.
                                            If Field = "C" Then
                                                UsingDeck = currentField
                                                FoundSet = "Y"
                                            Else
                                                If Field = "D" Then
                                                    ' For example, D,H,5 stores suit H and position 5.
                                                    ' GetImage maps this to 26 + 5 - 1 = 30, so
                                                    ' Shuffle1(DIndex) becomes CardDeck(30). D records
                                                    ' must appear in deck order, and the Shuffle2 copy
                                                    ' at the end expects 52 of them.
                                                    Shuffle1Position(DIndex) = currentField

                                                    SNDX = 0
                                                    ' SNDX is reset first because GetImage leaves NDX
                                                    ' untouched for an unknown suit or a value outside 1
                                                    ' to 13. Such a card therefore falls back to
                                                    ' CardDeck(0) rather than reusing the previous card.
                                                    GetImage(Shuffle1Suit(DIndex), Shuffle1Position(DIndex), SNDX)
                                                    Shuffle1(DIndex) = CardDeck(SNDX)
                                                    DIndex = DIndex + 1
                                                Else
                                                    If Field = "S" Then
                                                        SouthHandValue(SIndex) = currentField
                                                        SNDX = 0
                                                        GetImage(SouthHandSuit(SIndex), SouthHandValue(SIndex), SNDX)
                                                        SouthHand(SIndex) = CardDeck(SNDX)
                                                        ' For example, if S,H,12 is the third South record
                                                        ' (SIndex = 2), GetImage gives 26 + 11 = 37, so
                                                        ' SouthHand(2) = CardDeck(37) and SouthHearts(11) =
                                                        ' 2. A value below 1 or above 14 gives an index
                                                        ' outside the 0 to 13 lookup array and throws, which
                                                        ' the MalformedLineException handler does not catch.
                                                        Dim SNDXI As Integer = SouthHandValue(SIndex) - 1 'index into
                                                        ' Every branch advances SIndex, including the
                                                        ' fall-through for an unknown suit. The hand
                                                        ' position therefore moves once per S record
                                                        ' whatever its suit, and only the lookup entry is
                                                        ' skipped.
                                                        If SouthHandSuit(SIndex) = "C" Then
                                                            SouthClubs(SNDXI) = SIndex
                                                            SIndex = SIndex + 1
                                                        Else
                                                            If SouthHandSuit(SIndex) = "S" Then
                                                                SouthSpades(SNDXI) = SIndex
                                                                SIndex = SIndex + 1
                                                            Else
                                                                If SouthHandSuit(SIndex) = "H" Then
                                                                    SouthHearts(SNDXI) = SIndex
                                                                    SIndex = SIndex + 1
                                                                Else
                                                                    If SouthHandSuit(SIndex) = "D" Then
                                                                        SouthDiamonds(SNDXI) = SIndex
                                                                    End If
                                                                    ' This increment sits outside the diamonds test, so
                                                                    ' a suit letter other than C, S, H or D still uses
                                                                    ' up a hand slot.
                                                                    SIndex = SIndex + 1
                                                                End If
                                                            End If
                                                        End If
                                                    Else
                                                        ' North, East and West follow the same steps as
                                                        ' South. Store the value, look up the card image,
                                                        ' record the hand position in the suit lookup at
                                                        ' value minus 1, then advance that seat's counter
                                                        ' once.
                                                        If Field = "N" Then
                                                            NorthHandValue(NIndex) = currentField
                                                            SNDX = 0
                                                            GetImage(NorthHandSuit(NIndex), NorthHandValue(NIndex), SNDX)
                                                            NorthHand(NIndex) = CardDeck(SNDX)
                                                            Dim SNDXI As Integer = NorthHandValue(NIndex) - 1
                                                            If NorthHandSuit(NIndex) = "C" Then
                                                                NorthClubs(SNDXI) = NIndex
                                                                NIndex = NIndex + 1
                                                            Else
                                                                If NorthHandSuit(NIndex) = "S" Then
                                                                    NorthSpades(SNDXI) = NIndex
                                                                    NIndex = NIndex + 1
                                                                Else
                                                                    If NorthHandSuit(NIndex) = "H" Then
                                                                        NorthHearts(SNDXI) = NIndex
                                                                        NIndex = NIndex + 1
                                                                    Else
                                                                        If NorthHandSuit(NIndex) = "D" Then
                                                                            NorthDiamonds(SNDXI) = NIndex
                                                                        End If
                                                                        NIndex = NIndex + 1
                                                                    End If
                                                                End If
                                                            End If
                                                        Else
                                                            ' East records fill EastHand and East's suit lookups
                                                            ' using EIndex, exactly as North does with NIndex.
                                                            If Field = "E" Then
                                                                EastHandValue(EIndex) = currentField
                                                                SNDX = 0
                                                                GetImage(EastHandSuit(EIndex), EastHandValue(EIndex), SNDX)
                                                                EastHand(EIndex) = CardDeck(SNDX)
                                                                Dim SNDXI As Integer = EastHandValue(EIndex) - 1
                                                                If EastHandSuit(EIndex) = "C" Then
                                                                    EastClubs(SNDXI) = EIndex
                                                                    EIndex = EIndex + 1
                                                                Else
                                                                    If EastHandSuit(EIndex) = "S" Then
                                                                        EastSpades(SNDXI) = EIndex
                                                                        EIndex = EIndex + 1
                                                                    Else
                                                                        If EastHandSuit(EIndex) = "H" Then
                                                                            EastHearts(SNDXI) = EIndex
                                                                            EIndex = EIndex + 1
                                                                        Else
                                                                            If EastHandSuit(EIndex) = "D" Then
                                                                                EastDiamonds(SNDXI) = EIndex
                                                                            End If
                                                                            EIndex = EIndex + 1
                                                                        End If
                                                                    End If
                                                                End If
                                                            Else
                                                                ' West records use WIndex. Holding more than 14
                                                                ' cards for one seat would run past the 0 to 13 hand
                                                                ' arrays.
                                                                If Field = "W" Then
                                                                    WestHandValue(WIndex) = currentField
                                                                    SNDX = 0
                                                                    GetImage(WestHandSuit(WIndex), WestHandValue(WIndex), SNDX)
                                                                    WestHand(WIndex) = CardDeck(SNDX)
                                                                    Dim SNDXI As Integer = WestHandValue(WIndex) - 1
                                                                    If WestHandSuit(WIndex) = "C" Then
                                                                        WestClubs(SNDXI) = WIndex
                                                                        WIndex = WIndex + 1
                                                                    Else
                                                                        If WestHandSuit(WIndex) = "S" Then
                                                                            WestSpades(SNDXI) = WIndex
                                                                            WIndex = WIndex + 1
                                                                        Else
                                                                            If WestHandSuit(WIndex) = "H" Then
                                                                                WestHearts(SNDXI) = WIndex
                                                                                WIndex = WIndex + 1
                                                                            Else
                                                                                If WestHandSuit(WIndex) = "D" Then
                                                                                    WestDiamonds(SNDXI) = WIndex
                                                                                End If
                                                                                WIndex = WIndex + 1
                                                                            End If
                                                                        End If
                                                                    End If
                                                                Else
                                                                    ' K records store a position rather than a value,
                                                                    ' but GetImage maps it the same way. With only eight
                                                                    ' kitty slots (0 to 7), a ninth K record would
                                                                    ' overflow Kitty.
                                                                    If Field = "K" Then
                                                                        KittyPosition(KIndex) = currentField
                                                                        SNDX = 0
                                                                        GetImage(KittySuit(KIndex), KittyPosition(KIndex), SNDX)
                                                                        Kitty(KIndex) = CardDeck(SNDX)
                                                                        ' KittyDiscard is cleared at KittyCardCount, which
                                                                        ' equals KIndex here because both start at zero and
                                                                        ' rise together.
                                                                        KittyDiscard(KittyCardCount) = ""
                                                                        KittyCardCount = KittyCardCount + 1
                                                                        KIndex = KIndex + 1
                                                                    Else
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        ' FieldNo moves on for every column, including ignored ones, so the column
                        ' tests stay aligned with the row.
                        FieldNo = FieldNo + 1
                    Next
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' A malformed line only shows a message. The loop carries on with the next
                    ' line, and FieldNo is still reset below.
                    MsgBox("Error trying to reload a round.")
                End Try
                ' Resetting here makes the next row start at column 0 even when the previous row
                ' was cut short by an error.
                FieldNo = 0
            End While
        End Using
        ' Clearing the flag makes later calls return at once until reload mode is switched on
        ' again.
        Reloading = ""

        ' The dealer highlight is redone because CurrentDealer may have been replaced by a C
        ' record during the read.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black
        ' RTU shows the East/West board and BTU the South/North board, both taken from the A and B
        ' records.
        RTU.Text = CStr(EastWestBoard)
        BTU.Text = CStr(SouthNorthBoard)
        ' There is no Else, so the label is only ever set to "Yes" here. Text set earlier is not
        ' cleared when the loaded flag is empty.
        If SouthNorthHasBump = "Y" Then
            BTB.Text = "Yes"
        End If
        If EastWestHasBump = "Y" Then
            RTB.Text = "Yes"
        End If
        ' Same numbering as before the read: 0 South, 1 West, 2 North, 3 East. Any other dealer
        ' value leaves no box highlighted.
        If CurrentDealer = 0 Then
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If
        ' Shuffle2 and its suit and position arrays are recreated with 55 slots (0 to 54). Only
        ' the first 52 are copied from Shuffle1, so slots 52 to 54 keep their defaults.
        R = 0
        ReDim Shuffle2(0)
        ReDim Shuffle2(54)
        ReDim Shuffle2Suit(0)
        ReDim Shuffle2Suit(54)
        ReDim Shuffle2Position(0)
        ReDim Shuffle2Position(54)
        ' R is a form-level counter that ends at 52 after this loop. The copy assumes the file
        ' held 52 D records. Fewer records leave the later Shuffle2 entries as whatever Shuffle1
        ' still held.
        Do While R < 52
            Shuffle2(R) = Shuffle1(R)
            Shuffle2Suit(R) = Shuffle1Suit(R)
            Shuffle2Position(R) = Shuffle1Position(R)
            R = R + 1
        Loop

    End Sub
    ''' <summary>
    ''' Maps a suit letter and a value from 1 to 13 to a CardDeck index as suit base + value - 1.
    ''' The bases are clubs 0, spades 13, hearts 26 and diamonds 39, so ("D", 13) gives 51. NDX is
    ''' written only on a match and left as passed in otherwise, which is why callers preset it to
    ''' 0.
    ''' </summary>
    Private Sub GetImage(ByRef Suit As String, ByRef Value As Integer, ByRef NDX As Integer)
        ' Clubs take indexes 0 to 12, value 1 at index 0.
        If Suit = "C" Then
            If Value = 1 Then
                NDX = 0
                Exit Sub
            End If
            If Value = 2 Then
                NDX = 1
                Exit Sub
            End If
            If Value = 3 Then
                NDX = 2
                Exit Sub
            End If
            If Value = 4 Then
                NDX = 3
                Exit Sub
            End If
            If Value = 5 Then
                NDX = 4
                Exit Sub
            End If
            If Value = 6 Then
                NDX = 5
                Exit Sub
            End If
            If Value = 7 Then
                NDX = 6
                Exit Sub
            End If
            If Value = 8 Then
                NDX = 7
                Exit Sub
            End If
            If Value = 9 Then
                NDX = 8
                Exit Sub
            End If
            If Value = 10 Then
                NDX = 9
                Exit Sub
            End If
            If Value = 11 Then
                NDX = 10
                Exit Sub
            End If
            If Value = 12 Then
                NDX = 11
                Exit Sub
            End If
            If Value = 13 Then
                NDX = 12
                Exit Sub
            End If
        End If
        ' Spades take indexes 13 to 25, so ("S", 1) gives 13.
        If Suit = "S" Then
            If Value = 1 Then
                NDX = 13
                Exit Sub
            End If
            If Value = 2 Then
                NDX = 14
                Exit Sub
            End If
            If Value = 3 Then
                NDX = 15
                Exit Sub
            End If
            If Value = 4 Then
                NDX = 16
                Exit Sub
            End If
            If Value = 5 Then
                NDX = 17
                Exit Sub
            End If
            If Value = 6 Then
                NDX = 18
                Exit Sub
            End If
            If Value = 7 Then
                NDX = 19
                Exit Sub
            End If
            If Value = 8 Then
                NDX = 20
                Exit Sub
            End If
            If Value = 9 Then
                NDX = 21
                Exit Sub
            End If
            If Value = 10 Then
                NDX = 22
                Exit Sub
            End If
            If Value = 11 Then
                NDX = 23
                Exit Sub
            End If
            If Value = 12 Then
                NDX = 24
                Exit Sub
            End If
            If Value = 13 Then
                NDX = 25
                Exit Sub
            End If
        End If
        ' Hearts take indexes 26 to 38, so ("H", 10) gives 35.
        If Suit = "H" Then
            If Value = 1 Then
                NDX = 26
                Exit Sub
            End If
            If Value = 2 Then
                NDX = 27
                Exit Sub
            End If
            If Value = 3 Then
                NDX = 28
                Exit Sub
            End If
            If Value = 4 Then
                NDX = 29
                Exit Sub
            End If
            If Value = 5 Then
                NDX = 30
                Exit Sub
            End If
            If Value = 6 Then
                NDX = 31
                Exit Sub
            End If
            If Value = 7 Then
                NDX = 32
                Exit Sub
            End If
            If Value = 8 Then
                NDX = 33
                Exit Sub
            End If
            If Value = 9 Then
                NDX = 34
                Exit Sub
            End If
            If Value = 10 Then
                NDX = 35
                Exit Sub
            End If
            If Value = 11 Then
                NDX = 36
                Exit Sub
            End If
            If Value = 12 Then
                NDX = 37
                Exit Sub
            End If
            If Value = 13 Then
                NDX = 38
                Exit Sub
            End If
        End If
        ' Diamonds take indexes 39 to 51, the last block of the 52 card images.
        If Suit = "D" Then
            If Value = 1 Then
                NDX = 39
                Exit Sub
            End If
            If Value = 2 Then
                NDX = 40
                Exit Sub
            End If
            If Value = 3 Then
                NDX = 41
                Exit Sub
            End If
            If Value = 4 Then
                NDX = 42
                Exit Sub
            End If
            If Value = 5 Then
                NDX = 43
                Exit Sub
            End If
            If Value = 6 Then
                NDX = 44
                Exit Sub
            End If
            If Value = 7 Then
                NDX = 45
                Exit Sub
            End If
            If Value = 8 Then
                NDX = 46
                Exit Sub
            End If
            If Value = 9 Then
                NDX = 47
                Exit Sub
            End If
            If Value = 10 Then
                NDX = 48
                Exit Sub
            End If
            If Value = 11 Then
                NDX = 49
                Exit Sub
            End If
            If Value = 12 Then
                NDX = 50
                Exit Sub
            End If
            If Value = 13 Then
                NDX = 51
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' Toggles reload mode. Turning it on always starts from round 1, and turning it off cancels a
    ''' pending reload before ReloadIt runs.
    ''' </summary>
    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If Reloading = "" Then
            Reloading = "Y"
            ReloadRound = 1
        Else
            Reloading = ""
        End If
    End Sub
    ''' <summary>
    ''' Toggles the kitty display. When it is open, this hides TextBox1 and D1 to D4 and brings back
    ''' the four played-card boxes. When it is closed, it sets the flag and lets ShowKitty draw it.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The flag is checked before it is set, so each click alternates between opening and
        ' closing the kitty view.
        If ShowingKitty = "Y" Then
            TextBox1.Visible = False

            D1.Visible = False
            D2.Visible = False
            D3.Visible = False
            D4.Visible = False

            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            ShowingKitty = ""
            ' Refresh repaints at once so the kitty cards vanish before any further play. Exit Sub
            ' keeps the code below from reopening the view.
            Me.Refresh()
            Exit Sub
        End If
        ' The flag is set before ShowKitty runs, so ShowKitty and the next click both see the
        ' kitty as showing.
        ShowingKitty = "Y"
        ShowKitty()


    End Sub

    ''' <summary>
    ''' Hand display is left entirely to ShowHands.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Call ShowHands()

    End Sub

    ''' <summary>
    ''' Each click creates a new frmPlayBack2 and stores it in frmPB2, replacing the reference to
    ''' any playback form opened earlier.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        frmPB2 = New frmPlayBack2
        frmPB2.Show()
    End Sub
End Class
