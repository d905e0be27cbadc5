' Restores a saved deal from a comma-separated text file and rebuilds the form's game state from
' it. ReloadIt runs only while a reload is pending or a tournament round is being replayed. It
' clears the hand, kitty, discard and per-suit index arrays in DataVariables, reads each tagged
' row into scores, dealer, deck, shuffle order, hands and kitty, and then refreshes the score and
' dealer displays. It then derives Shuffle2 from Shuffle1 by swapping each adjacent card pair and
' exchanging the two 27-card halves. Last, it clears the Reloading flag, so a later call does
' nothing unless a replay is requested.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Image
Imports Microsoft.Office.Interop
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    'Reload prior deal and starts afresh
    Private Sub ReloadIt()
        ' Holds the file path first; once the parser is open it is reused to hold the record tag
        ' (first field) of the current row.
        Dim Temp As String
        ' Field index within the current row: 0 is the tag, 1 and 2 are the data fields, and any
        ' further fields only advance the count.
        Dim XCount As Integer
        ' Each of these counters is the next free slot in its array and grows by one for each card
        ' row of its tag, so rows fill the arrays in file order.
        Dim SC As Integer 'South Cards
        Dim NC As Integer 'North Cards
        Dim EC As Integer 'East Cards
        Dim WC As Integer 'West Cards
        Dim KC As Integer 'Kitty Cards
        Dim S1C As Integer 'Shuffle 1 Cards
        ' Sub-tag of a "T" row, taken from field 1, that decides which tournament value field 2
        ' holds.
        Dim TmpX As String
        Dim TmpY As String
        Dim CardCount As Integer
        ' Index into DataVariables.CardDeck that is set to 0 before each GetImage call and read
        ' back as the card to store.
        Dim CardPointer As Integer
        ' Card value minus one, used to index the per-suit arrays that map a value to the hand
        ' slot holding it.
        Dim ValueNdx As Integer
        Dim O As Integer

        ' Nothing is reloaded unless a reload is pending (Reloading not empty) or a replay round
        ' is requested.
        If DataVariables.Reloading = "" And DataVariables.ReplayTournamentRound <> "Y" Then Return

        CardCount = 0
        XCount = 0
        SC = 0 'South Cards
        NC = 0 'North Cards
        EC = 0 'East Cards
        WC = 0 'West Cards
        KC = 0 'Kitty Cards
        S1C = 0 'Shuffle 1 Cards
        TmpX = ""
        TmpY = ""
        ' ReDim without Preserve discards the old contents, so each of these pairs leaves a fresh,
        ' default-filled array; the kitty arrays end with 8 slots (0-7).
        ReDim DataVariables.Kitty(0)
        ReDim DataVariables.KittyDiscard(0)
        ReDim DataVariables.KittySuit(0)
        ReDim DataVariables.KittyPosition(0)
        ReDim DataVariables.Kitty(7)
        ReDim DataVariables.KittyDiscard(7)
        ReDim DataVariables.KittySuit(7)
        ReDim DataVariables.KittyPosition(7)
        ' Hand, discard, suit and value arrays for each seat end with 19 slots (0-18), all reset
        ' to defaults.
        ReDim DataVariables.NorthHand(0)
        ReDim DataVariables.EastHand(0)
        ReDim DataVariables.WestHand(0)
        ReDim DataVariables.NorthHand(18)
        ReDim DataVariables.EastHand(18)
        ReDim DataVariables.WestHand(18)
        ReDim DataVariables.SouthHandDiscard(0)
        ReDim DataVariables.SouthHandDiscard(18)
        ReDim DataVariables.NorthHandDiscard(0)
        ReDim DataVariables.NorthHandDiscard(18)
        ReDim DataVariables.WestHandDiscard(0)
        ReDim DataVariables.WestHandDiscard(18)
        ReDim DataVariables.EastHandDiscard(0)
        ReDim DataVariables.EastHandDiscard(18)
        ReDim DataVariables.SouthHand(18)
        ReDim DataVariables.SouthHandSuit(18)
        ReDim DataVariables.SouthHandValue(18)
        ReDim DataVariables.WestHandSuit(18)
        ReDim DataVariables.WestHandValue(18)
        ReDim DataVariables.EastHandSuit(18)
        ReDim DataVariables.EastHandValue(18)
        ReDim DataVariables.NorthHandSuit(18)
        ReDim DataVariables.NorthHandValue(18)
        ' The per-suit arrays map card value minus one to the hand slot holding that card; they
        ' are rebuilt as the hand rows are read below.
        ReDim DataVariables.SouthSpades(0)
        ReDim DataVariables.SouthHearts(0)
        ReDim DataVariables.SouthDiamonds(0)
        ReDim DataVariables.SouthClubs(0)
        ReDim DataVariables.SouthSpades(18)
        ReDim DataVariables.SouthHearts(18)
        ReDim DataVariables.SouthDiamonds(18)
        ReDim DataVariables.SouthClubs(18)
        ReDim DataVariables.WestSpades(0)
        ReDim DataVariables.WestHearts(0)
        ReDim DataVariables.WestDiamonds(0)
        ReDim DataVariables.WestClubs(0)
        ReDim DataVariables.WestSpades(18)
        ReDim DataVariables.WestHearts(18)
        ReDim DataVariables.WestDiamonds(18)
        ReDim DataVariables.WestClubs(18)
        ReDim DataVariables.NorthSpades(0)
        ReDim DataVariables.NorthHearts(0)
        ReDim DataVariables.NorthDiamonds(0)
        ReDim DataVariables.NorthClubs(0)
        ReDim DataVariables.NorthSpades(18)
        ReDim DataVariables.NorthHearts(18)
        ReDim DataVariables.NorthDiamonds(18)
        ReDim DataVariables.NorthClubs(18)
        ReDim DataVariables.EastSpades(0)
        ReDim DataVariables.EastHearts(0)
        ReDim DataVariables.EastDiamonds(0)
        ReDim DataVariables.EastClubs(0)
        ReDim DataVariables.EastSpades(18)
        ReDim DataVariables.EastHearts(18)
        ReDim DataVariables.EastDiamonds(18)
        ReDim DataVariables.EastClubs(18)

        ' Marks card values 1 through 15 (indices 0-14) as not held with -1 in every suit, and
        ' blanks the matching discard slots; slots 15-18 keep their default of 0 and "".
        For O = 0 To 14
            DataVariables.SouthSpades(O) = -1
            DataVariables.SouthHandDiscard(O) = ""
        Next O
        For O = 0 To 14
            DataVariables.SouthHearts(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.SouthDiamonds(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.SouthClubs(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.WestSpades(O) = -1
            DataVariables.WestHandDiscard(O) = ""
        Next O
        For O = 0 To 14
            DataVariables.WestHearts(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.WestDiamonds(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.WestClubs(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.EastSpades(O) = -1
            DataVariables.EastHandDiscard(O) = ""
        Next O
        For O = 0 To 14
            DataVariables.EastHearts(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.EastDiamonds(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.EastClubs(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.NorthSpades(O) = -1
            DataVariables.NorthHandDiscard(O) = ""
        Next O
        For O = 0 To 14
            DataVariables.NorthHearts(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.NorthDiamonds(O) = -1
        Next O
        For O = 0 To 14
            DataVariables.NorthClubs(O) = -1
        Next O

        ' Shows every name box in the normal colours before inverting the colours of the dealer's
        ' box.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black

        ' Dealer numbers map to seats as 0 South, 1 West, 2 North, 3 East; this uses the dealer
        ' known before the file is read.
        If DataVariables.CurrentDealer = 0 Then
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If

        ' KittyCardCount is a form-level count that moves in step with KC while kitty rows are
        ' read.
        KittyCardCount = 0
        TmpY = ""
        ' A replay reads the file for the current DealRound (for example DealRound 3 gives
        ' ReplayRound3.txt); otherwise the fixed first-round file is read.
        If DataVariables.ReplayTournamentRound = "Y" Then
            Temp = DataVariables.CheckDirectory & "\ReplayRound" & DataVariables.DealRound & ".txt"
        Else
            Temp = DataVariables.CheckDirectory & "\" & "WITHJOKERSRound1.txt"
        End If
        ' The Using block closes the parser when reading ends, including when an exception leaves
        ' the block.
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
          Temp)
            ' Each line is split on commas into fields; the first field of a line is its record
            ' tag.
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()

            'Loop through all fields in the file. 
            'If any lines are corrupt, report an error and continue parsing. 
            Do While Not MyReader.EndOfData
                Try
                    ' Reads one line; a line the parser cannot split raises
                    ' MalformedLineException, which the Catch below handles.
                    currentRow = MyReader.ReadFields()
                    For Each currentField In currentRow
                        ' Field 0 is stored as the tag, and TmpX is blanked so no sub-tag carries
                        ' over from the previous row.
                        If XCount = 0 Then
                            Temp = currentField
                            TmpY = ""
                            TmpX = ""
                        ElseIf XCount = 1 Then
                            If Temp = "A" Then
                                ' During a replay beyond round 1, the board values already in
                                ' memory are kept and the file's values are ignored.
                                If DataVariables.ReplayTournamentRound = "Y" AndAlso DataVariables.DealRound > 1 Then
                                Else
                                    DataVariables.SouthNorthBoard = currentField
                                End If
                            ElseIf Temp = "B" Then
                                If DataVariables.ReplayTournamentRound = "Y" AndAlso DataVariables.DealRound > 1 Then
                                Else
                                    DataVariables.EastWestBoard = currentField
                                End If
                            ElseIf Temp = "C" Then
                                ' Field 1 of the "C" row becomes the dealer and is converted
                                ' implicitly from the text; the second dealer highlight further
                                ' down uses this value.
                                DataVariables.CurrentDealer = currentField
                            ElseIf Temp = "T" Then
                                ' Keeps the sub-tag (R, A or B) so field 2 of this "T" row can be
                                ' routed.
                                TmpX = currentField
                            ElseIf Temp = "D" Then
                                ' A "D" row gives one card of the first shuffle order: suit in
                                ' field 1, position in field 2.
                                DataVariables.Shuffle1Suit(S1C) = currentField
                            ElseIf Temp = "S" Then
                                ' Suit codes "A" and "B" mark the big and small joker; this method
                                ' only ever sets the joker flags to "Y" and never clears them.
                                DataVariables.SouthHandSuit(SC) = currentField
                                If DataVariables.SouthHandSuit(SC) = "A" Then
                                    DataVariables.SouthBigJoker = "Y"
                                ElseIf DataVariables.SouthHandSuit(SC) = "B" Then
                                    DataVariables.SouthSmallJoker = "Y"
                                End If
                            ElseIf Temp = "N" Then
                                DataVariables.NorthHandSuit(NC) = currentField
                                If DataVariables.NorthHandSuit(NC) = "A" Then
                                    DataVariables.NorthBigJoker = "Y"
                                ElseIf DataVariables.NorthHandSuit(NC) = "B" Then
                                    DataVariables.NorthSmallJoker = "Y"
                                End If
                            ElseIf Temp = "E" Then
                                DataVariables.EastHandSuit(EC) = currentField
                                If DataVariables.EastHandSuit(EC) = "A" Then
                                    DataVariables.EastBigJoker = "Y"
                                ElseIf DataVariables.EastHandSuit(EC) = "B" Then
                                    DataVariables.EastSmallJoker = "Y"
                                End If
                            ElseIf Temp = "W" Then
                                DataVariables.WestHandSuit(WC) = currentField
                                If DataVariables.WestHandSuit(WC) = "A" Then
                                    DataVariables.WestBigJoker = "Y"
                                ElseIf DataVariables.WestHandSuit(WC) = "B" Then
                                    DataVariables.WestSmallJoker = "Y"
                                End If
                            ElseIf Temp = "K" Then
                                ' A "K" row gives one kitty card: suit in field 1, position in
                                ' field 2.
                                DataVariables.KittySuit(KC) = currentField
                            End If
                        ElseIf XCount = 2 Then
                            If Temp = "A" Then
                                ' A bump value of "N" is stored as an empty string, so only "Y" or
                                ' another non-N value remains set.
                                DataVariables.SouthNorthHasBump = currentField
                                If DataVariables.SouthNorthHasBump = "N" Then DataVariables.SouthNorthHasBump = ""
                            ElseIf Temp = "B" Then
                                DataVariables.EastWestHasBump = currentField
                                If DataVariables.EastWestHasBump = "N" Then DataVariables.EastWestHasBump = ""
                            ElseIf Temp = "C" Then
                                ' The deck in use comes from field 2 of the "C" row, and FoundSet
                                ' records that such a row was read.
                                DataVariables.UsingDeck = currentField
                                DataVariables.FoundSet = "Y"
                            ElseIf Temp = "T" Then
                                If TmpX = "R" Then
                                    ' A value of -2 is kept unchanged here and handled after the
                                    ' file is read; any other value n shows round n + 1, so 0
                                    ' displays and sets round 1.
                                    DataVariables.TournamentRound = currentField
                                    If DataVariables.TournamentRound <> -2 Then
                                        TRound.Text = DataVariables.TournamentRound + 1
                                        DataVariables.DealRound = DataVariables.TournamentRound + 1
                                    End If
                                    TmpX = ""
                                End If
                                ' Sub-tags A and B carry the North-South and East-West tournament
                                ' scores; TmpX is cleared after use so each "T" row sets one
                                ' value. The DealRound test can see a value set by an earlier
                                ' "T,R" row, so row order in the file matters.
                                If Temp = "T" Then
                                    If TmpX = "A" Then
                                        If DataVariables.ReplayTournamentRound = "Y" And DataVariables.DealRound > 1 Then
                                            TmpX = ""
                                        Else
                                            DataVariables.NorthSouthTournamentScore = currentField
                                            TmpX = ""
                                        End If
                                    End If
                                End If
                                If Temp = "T" Then
                                    If TmpX = "B" Then
                                        If DataVariables.ReplayTournamentRound = "Y" And DataVariables.DealRound > 1 Then
                                            TmpX = ""
                                        Else
                                            DataVariables.EastWestTournamentScore = currentField
                                            TmpX = ""
                                        End If
                                    End If
                                End If

                            ElseIf Temp = "D" Then
                                If DataVariables.Shuffle1Suit(S1C) = "A" Or DataVariables.Shuffle1Suit(S1C) = "B" Then
                                End If
                                ' CardPointer starts at 0; after GetImage is given the suit and
                                ' position, its value picks the card from CardDeck.
                                DataVariables.Shuffle1Position(S1C) = currentField
                                CardPointer = 0
                                GetImage(DataVariables.Shuffle1Suit(S1C), DataVariables.Shuffle1Position(S1C), CardPointer)
                                DataVariables.Shuffle1(S1C) = DataVariables.CardDeck(CardPointer)
                                ' S1C counts "D" rows, so the Nth "D" row fills slot N-1 of the
                                ' Shuffle1 arrays.
                                S1C = S1C + 1
                            ElseIf Temp = "S" Then
                                ' A South row gives suit in field 1 and value in field 2; the
                                ' value is converted from text for the index below.
                                DataVariables.SouthHandValue(SC) = currentField
                                CardPointer = 0
                                GetImage(DataVariables.SouthHandSuit(SC), DataVariables.SouthHandValue(SC), CardPointer)
                                DataVariables.SouthHand(SC) = DataVariables.CardDeck(CardPointer)
                                ' Example: a row "S,H,12" read when SC is 3 stores the card in
                                ' SouthHand(3) and sets SouthHearts(11) = 3, then SC becomes 4.
                                ValueNdx = DataVariables.SouthHandValue(SC) - 1
                                If DataVariables.SouthHandSuit(SC) = "C" Then
                                    DataVariables.SouthClubs(ValueNdx) = SC
                                    SC = SC + 1
                                ElseIf DataVariables.SouthHandSuit(SC) = "S" Then
                                    DataVariables.SouthSpades(ValueNdx) = SC
                                    SC = SC + 1
                                ElseIf DataVariables.SouthHandSuit(SC) = "H" Then
                                    DataVariables.SouthHearts(ValueNdx) = SC
                                    SC = SC + 1
                                Else
                                    If DataVariables.SouthHandSuit(SC) = "D" Then DataVariables.SouthDiamonds(ValueNdx) = SC
                                    SC = SC + 1
                                End If
                            ElseIf Temp = "N" Then
                                ' North rows follow the same steps as South rows, using NC and the
                                ' North arrays.
                                DataVariables.NorthHandValue(NC) = currentField
                                CardPointer = 0
                                GetImage(DataVariables.NorthHandSuit(NC), DataVariables.NorthHandValue(NC), CardPointer)
                                DataVariables.NorthHand(NC) = DataVariables.CardDeck(CardPointer)
                                ValueNdx = DataVariables.NorthHandValue(NC) - 1
                                If DataVariables.NorthHandSuit(NC) = "C" Then
                                    DataVariables.NorthClubs(ValueNdx) = NC
                                    NC = NC + 1
                                ElseIf DataVariables.NorthHandSuit(NC) = "S" Then
                                    DataVariables.NorthSpades(ValueNdx) = NC
                                    NC = NC + 1
                                ElseIf DataVariables.NorthHandSuit(NC) = "H" Then
                                    DataVariables.NorthHearts(ValueNdx) = NC
                                    NC = NC + 1
                                Else
                                    If DataVariables.NorthHandSuit(NC) = "D" Then DataVariables.NorthDiamonds(ValueNdx) = NC
                                    NC = NC + 1
                                End If
                            ElseIf Temp = "E" Then
                                ' East rows follow the same steps as South rows, using EC and the
                                ' East arrays.
                                DataVariables.EastHandValue(EC) = currentField
                                CardPointer = 0
                                GetImage(DataVariables.EastHandSuit(EC), DataVariables.EastHandValue(EC), CardPointer)
                                DataVariables.EastHand(EC) = DataVariables.CardDeck(CardPointer)
                                ValueNdx = DataVariables.EastHandValue(EC) - 1
                                If DataVariables.EastHandSuit(EC) = "C" Then
                                    DataVariables.EastClubs(ValueNdx) = EC
                                    EC = EC + 1
                                ElseIf DataVariables.EastHandSuit(EC) = "S" Then
                                    DataVariables.EastSpades(ValueNdx) = EC
                                    EC = EC + 1
                                ElseIf DataVariables.EastHandSuit(EC) = "H" Then
                                    DataVariables.EastHearts(ValueNdx) = EC
                                    EC = EC + 1
                                Else
                                    If DataVariables.EastHandSuit(EC) = "D" Then DataVariables.EastDiamonds(ValueNdx) = EC
                                    EC = EC + 1
                                End If
                            ElseIf Temp = "W" Then
                                ' West rows follow the same steps as South rows, using WC and the
                                ' West arrays.
                                DataVariables.WestHandValue(WC) = currentField
                                CardPointer = 0
                                GetImage(DataVariables.WestHandSuit(WC), DataVariables.WestHandValue(WC), CardPointer)
                                DataVariables.WestHand(WC) = DataVariables.CardDeck(CardPointer)
                                ValueNdx = DataVariables.WestHandValue(WC) - 1
                                If DataVariables.WestHandSuit(WC) = "C" Then
                                    DataVariables.WestClubs(ValueNdx) = WC
                                    WC = WC + 1
                                ElseIf DataVariables.WestHandSuit(WC) = "S" Then
                                    DataVariables.WestSpades(ValueNdx) = WC
                                    WC = WC + 1
                                ElseIf DataVariables.WestHandSuit(WC) = "H" Then
                                    DataVariables.WestHearts(ValueNdx) = WC
                                    WC = WC + 1
                                Else
                                    If DataVariables.WestHandSuit(WC) = "D" Then DataVariables.WestDiamonds(ValueNdx) = WC
                                    WC = WC + 1
                                End If
                            ElseIf Temp = "K" Then
                                DataVariables.KittyPosition(KC) = currentField
                                CardPointer = 0
                                ' The kitty card is looked up the same way as a hand card, and its
                                ' discard slot is blanked so it starts undiscarded.
                                GetImage(DataVariables.KittySuit(KC), DataVariables.KittyPosition(KC), CardPointer)
                                DataVariables.Kitty(KC) = DataVariables.CardDeck(CardPointer)
                                DataVariables.KittyDiscard(KittyCardCount) = ""
                                KittyCardCount = KittyCardCount + 1
                                KC = KC + 1
                            End If
                        End If
                        ' Advances to the next field; fields after index 2 change nothing.
                        XCount = XCount + 1

                    Next
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' Reports the bad line and goes on with the next; none of that line's fields
                    ' are used.
                    MsgBox("Error trying to reload a round.")
                End Try
                ' Resets the field index so the next line starts at its tag even when the current
                ' line failed.
                XCount = 0
                TmpY = ""
                CardCount = CardCount + 1
            Loop
        End Using
        ' A round of -2 is stored as round 5 (TournamentRound 4): both tournament scores are kept
        ' in the Hold fields and shown as the board values.
        If DataVariables.TournamentRound = -2 Then
            DataVariables.HoldNorthSouthTournamentScore = DataVariables.NorthSouthTournamentScore
            DataVariables.HoldEastWestTournamentScore = DataVariables.EastWestTournamentScore
            DataVariables.SouthNorthBoard = DataVariables.NorthSouthTournamentScore
            DataVariables.EastWestBoard = DataVariables.EastWestTournamentScore
            TRound.Text = 5
            DataVariables.DealRound = 5
            DataVariables.TournamentRound = 4
        End If
        ' The dealer highlight is applied again because the file may have changed CurrentDealer.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black

        ' RTU shows the East-West board and BTU the South-North board; a bump label is set to
        ' "Yes" only when its flag is "Y" and is otherwise left as it was.
        RTU.Text = DataVariables.EastWestBoard
        BTU.Text = DataVariables.SouthNorthBoard
        If DataVariables.SouthNorthHasBump = "Y" Then BTB.Text = "Yes"
        If DataVariables.EastWestHasBump = "Y" Then RTB.Text = "Yes"
        If DataVariables.CurrentDealer = 0 Then
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If
        R = 0
        ' Copies the 54 cards (slots 0-53) of the first shuffle into a fresh Shuffle2. Shuffle1 is
        ' not resized here, so it must already have at least 54 slots; entries that no "D" row
        ' wrote keep their earlier content.
        ReDim DataVariables.Shuffle2(0)
        ReDim DataVariables.Shuffle2(54)
        ReDim DataVariables.Shuffle2Suit(0)
        ReDim DataVariables.Shuffle2Suit(54)
        ReDim DataVariables.Shuffle2Position(0)
        ReDim DataVariables.Shuffle2Position(54)
        Do While R < 54
            DataVariables.Shuffle2(R) = DataVariables.Shuffle1(R)
            DataVariables.Shuffle2Suit(R) = DataVariables.Shuffle1Suit(R)
            DataVariables.Shuffle2Position(R) = DataVariables.Shuffle1Position(R)
            R = R + 1
        Loop


        'I = card 1, R = card 2
        ReDim DataVariables.Shuffle3(0)
        ReDim DataVariables.Shuffle3(54)
        ReDim DataVariables.Shuffle3Suit(0)
        ReDim DataVariables.Shuffle3Suit(54)
        ReDim DataVariables.Shuffle3Position(0)
        ReDim DataVariables.Shuffle3Position(54)
        R = 0
        ' Each card at an even slot of Shuffle2 goes to the next odd slot of Shuffle3 (0 to 1, 2
        ' to 3, and so on up to 52 to 53).
        I = 1
        Do While R < 54
            DataVariables.Shuffle3(I) = DataVariables.Shuffle2(R)
            DataVariables.Shuffle3Suit(I) = DataVariables.Shuffle2Suit(R)
            DataVariables.Shuffle3Position(I) = DataVariables.Shuffle2Position(R)
            R = R + 2
            I = R + 1
        Loop
        ' Each card at an odd slot goes to the even slot before it (1 to 0, 3 to 2, up to 53 to
        ' 52), so together the two loops swap every adjacent pair.
        R = 1
        I = 0
        Do While R < 54
            DataVariables.Shuffle3(I) = DataVariables.Shuffle2(R)
            DataVariables.Shuffle3Suit(I) = DataVariables.Shuffle2Suit(R)
            DataVariables.Shuffle3Position(I) = DataVariables.Shuffle2Position(R)
            R = R + 2
            I = R - 1
        Loop

        ' Copies the pair-swapped order back into a fresh Shuffle2 for the next step.
        R = 0
        ReDim DataVariables.Shuffle2(0)
        ReDim DataVariables.Shuffle2(54)
        ReDim DataVariables.Shuffle2Suit(0)
        ReDim DataVariables.Shuffle2Suit(54)
        ReDim DataVariables.Shuffle2Position(0)
        ReDim DataVariables.Shuffle2Position(54)
        Do While R < 54
            DataVariables.Shuffle2(R) = DataVariables.Shuffle3(R)
            DataVariables.Shuffle2Suit(R) = DataVariables.Shuffle3Suit(R)
            DataVariables.Shuffle2Position(R) = DataVariables.Shuffle3Position(R)
            R = R + 1
        Loop

        ReDim DataVariables.Shuffle3(0)
        ReDim DataVariables.Shuffle3(54)
        ReDim DataVariables.Shuffle3Suit(0)
        ReDim DataVariables.Shuffle3Suit(54)
        ReDim DataVariables.Shuffle3Position(0)
        ReDim DataVariables.Shuffle3Position(54)
        ' Swaps the halves: slot k of 0-26 and slot 27 + k exchange cards, so the last 27 cards
        ' come first.
        R = 0
        I = 27
        Do While I < 54
            DataVariables.Shuffle3(I) = DataVariables.Shuffle2(R)
            DataVariables.Shuffle3Suit(I) = DataVariables.Shuffle2Suit(R)
            DataVariables.Shuffle3Position(I) = DataVariables.Shuffle2Position(R)
            DataVariables.Shuffle3(R) = DataVariables.Shuffle2(I)
            DataVariables.Shuffle3Suit(R) = DataVariables.Shuffle2Suit(I)
            DataVariables.Shuffle3Position(R) = DataVariables.Shuffle2Position(I)
            I = I + 1
            R = R + 1
        Loop

        ' Shuffle2 now holds the final order; for example, Shuffle2(0) is the card from
        ' Shuffle1(26) and Shuffle2(27) is the card from Shuffle1(1).
        R = 0
        ReDim DataVariables.Shuffle2(0)
        ReDim DataVariables.Shuffle2(54)
        ReDim DataVariables.Shuffle2Suit(0)
        ReDim DataVariables.Shuffle2Suit(54)
        ReDim DataVariables.Shuffle2Position(0)
        ReDim DataVariables.Shuffle2Position(54)
        Do While R < 54
            DataVariables.Shuffle2(R) = DataVariables.Shuffle3(R)
            DataVariables.Shuffle2Suit(R) = DataVariables.Shuffle3Suit(R)
            DataVariables.Shuffle2Position(R) = DataVariables.Shuffle3Position(R)
            R = R + 1
        Loop
        ' Clears the pending-reload flag, so the early return at the top applies next time unless
        ' a replay round is requested.
        DataVariables.Reloading = ""

    End Sub

End Class
