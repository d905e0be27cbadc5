' Deals a shuffled 52-card deck, held in the Shuffle1 arrays, into four 12-card hands and a
' four-card kitty, then records the deal in a text file. DealCardsOLd first resets every hand,
' suit-index and discard array on the form and highlights the dealer's name box. It then picks
' each seat's position within a round of four from CurrentDealer and walks the deck round by
' round, taking one kitty card before rounds 3, 5, 7 and 10. Finally it writes header, kitty, hand
' and full-deck lines to Round1.txt. Closing the form ends the program.
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads Shuffle1, Shuffle1Suit and Shuffle1Position at indices 0 through 51, so all three must
    ''' be filled before the call. CurrentDealer should be 0 to 3; any other value keeps the default
    ''' offsets (South 0, North 1, West 2, East 3) and highlights no name box.
    ''' </summary>
    Private Sub DealCardsOLd()
        ' ReDim without Preserve discards the old contents, so each size-0 then size-7 pair ends
        ' with a fresh eight-slot array; the deal below fills only slots 0 to 3.
        ReDim Kitty(0)
        ReDim KittyDiscard(0)
        ReDim KittySuit(0)
        ReDim KittyPosition(0)

        ReDim Kitty(7)
        ReDim KittyDiscard(7)
        ReDim KittySuit(7)
        ReDim KittyPosition(7)

        ' Each hand gets 14 slots (0 to 13), but the deal fills only slots 0 to 11.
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

        ' Each suit array maps a card value minus one to the hand slot holding that card; -1 means
        ' the seat has no such card.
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


        Dim i As Short = 0
        ' Each loop covers indices 0 to 12, so index 13 keeps the default from the ReDim. The same
        ' loops clear each seat's discard slots 0 to 12 to "".
        Do While i < 13
            SouthSpades(i) = -1
            SouthHandDiscard(i) = ""
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            SouthHearts(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            SouthDiamonds(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            SouthClubs(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            WestSpades(i) = -1
            WestHandDiscard(i) = ""
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            WestHearts(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            WestDiamonds(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            WestClubs(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            EastSpades(i) = -1
            EastHandDiscard(i) = ""
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            EastHearts(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            EastDiamonds(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            EastClubs(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            NorthSpades(i) = -1
            NorthHandDiscard(i) = ""
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            NorthHearts(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            NorthDiamonds(i) = -1
            i = i + 1
        Loop

        i = 0
        Do While i < 13
            NorthClubs(i) = -1
            i = i + 1
        Loop


        'Deal The Round
        Dim SouthToDeal As Integer = 0
        Dim NorthToDeal As Integer = 1
        Dim WestToDeal As Short = 2
        Dim EastToDeal As Integer = 3
        Dim a As String
        Dim b As String
        Dim sLine As String
        Dim sLine2 As String
        Dim KittyLine As String

        ' All four name boxes are reset to tan on black before the dealer's box is switched to
        ' black on tan, so only one box shows as dealer.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan

        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black


        ' Each branch gives each seat a fixed offset 0 to 3 within a round of four cards. With
        ' dealer 1, for example, West takes the first card of each round, North the second, East
        ' the third and South the fourth.
        If CurrentDealer = 0 Then
            'us
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan

            SouthToDeal = 0
            NorthToDeal = 1
            WestToDeal = 2
            EastToDeal = 3
        End If

        If CurrentDealer = 1 Then
            'west is dealer
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
            SouthToDeal = 3
            NorthToDeal = 1
            WestToDeal = 0
            EastToDeal = 2
        End If

        If CurrentDealer = 2 Then
            'North
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
            SouthToDeal = 0
            NorthToDeal = 3
            WestToDeal = 2
            EastToDeal = 1
        End If

        If CurrentDealer = 3 Then
            'East
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
            SouthToDeal = 1
            NorthToDeal = 2
            WestToDeal = 0
            EastToDeal = 3
        End If

        Dim j, k, l, m As Integer
        i = CShort(0)

        Dim kk As Short


        Dim Cnt As Short = 0
        i = 0
        KittyCardCount = 0

        ' Traced with dealer 0: round 0 deals cards 0 to 3, and Cnt becomes 4. At round 3, Cnt is
        ' 12, so card 12 goes to the kitty and the players get cards 13 to 16. The last round
        ' deals cards 48 to 51, so 48 hand cards plus 4 kitty cards use the whole deck.
        Do While i < 12
            ' The kitty card is the next undealt card, taken before this round's four hand cards,
            ' and Cnt moves past it so the seat offsets still land on four distinct cards.
            If i = 3 Then
                Kitty(KittyCardCount) = Shuffle1(Cnt)
                KittySuit(KittyCardCount) = Shuffle1Suit(Cnt)
                KittyPosition(KittyCardCount) = Shuffle1Position(Cnt)
                KittyDiscard(KittyCardCount) = ""
                KittyCardCount = KittyCardCount + 1
                Cnt = Cnt + CShort(1)
            End If

            If i = 5 Then
                Kitty(KittyCardCount) = Shuffle1(Cnt)
                KittySuit(KittyCardCount) = Shuffle1Suit(Cnt)
                KittyPosition(KittyCardCount) = Shuffle1Position(Cnt)
                KittyDiscard(KittyCardCount) = ""
                KittyCardCount = KittyCardCount + 1
                Cnt = Cnt + CShort(1)
            End If
            If i = 7 Then
                Kitty(KittyCardCount) = Shuffle1(Cnt)
                KittySuit(KittyCardCount) = Shuffle1Suit(Cnt)
                KittyPosition(KittyCardCount) = Shuffle1Position(Cnt)
                KittyDiscard(KittyCardCount) = ""
                KittyCardCount = KittyCardCount + 1
                Cnt = Cnt + CShort(1)
            End If
            If i = 10 Then
                Kitty(KittyCardCount) = Shuffle1(Cnt)
                KittySuit(KittyCardCount) = Shuffle1Suit(Cnt)
                KittyPosition(KittyCardCount) = Shuffle1Position(Cnt)
                KittyDiscard(KittyCardCount) = ""
                KittyCardCount = KittyCardCount + 1
                Cnt = Cnt + CShort(1)
            End If
            ' Each seat's card is its offset past the current round's base Cnt. Cnt then advances
            ' by 4 after the round.
            j = EastToDeal + Cnt
            k = NorthToDeal + Cnt
            m = WestToDeal + Cnt
            l = SouthToDeal + Cnt

            EastHand(i) = Shuffle1(j)
            EastHandSuit(i) = Shuffle1Suit(j)
            EastHandValue(i) = Shuffle1Position(j)


            ' A card's value minus one is the slot in its suit array. For example, a heart with
            ' value 3 dealt into hand slot 5 sets EastHearts(2) to 5. The value must be at least 1
            ' and at most 14 to stay inside the array.
            kk = EastHandValue(i) - 1
            If EastHandSuit(i) = "C" Then
                EastClubs(kk) = i
            ElseIf EastHandSuit(i) = "S" Then
                EastSpades(kk) = i
            ElseIf EastHandSuit(i) = "H" Then
                EastHearts(kk) = i
            Else
                EastDiamonds(kk) = i
            End If

            NorthHand(i) = Shuffle1(k)
            NorthHandSuit(i) = Shuffle1Suit(k)
            NorthHandValue(i) = Shuffle1Position(k)

            kk = NorthHandValue(i) - 1
            If NorthHandSuit(i) = "C" Then
                NorthClubs(kk) = i
            ElseIf NorthHandSuit(i) = "S" Then
                NorthSpades(kk) = i
            ElseIf NorthHandSuit(i) = "H" Then
                NorthHearts(kk) = i
            Else
                NorthDiamonds(kk) = i
            End If


            WestHand(i) = Shuffle1(m)
            WestHandValue(i) = Shuffle1Position(m)
            WestHandSuit(i) = Shuffle1Suit(m)

            kk = WestHandValue(i) - 1
            If WestHandSuit(i) = "C" Then
                WestClubs(kk) = i
            ElseIf WestHandSuit(i) = "S" Then
                WestSpades(kk) = i
            ElseIf WestHandSuit(i) = "H" Then
                WestHearts(kk) = i
            Else
                WestDiamonds(kk) = i
            End If


            SouthHand(i) = Shuffle1(l)
            SouthHandSuit(i) = Shuffle1Suit(l)
            SouthHandValue(i) = Shuffle1Position(l)


            kk = SouthHandValue(i) - 1
            ' East, North and West file any suit other than C, S or H under Diamonds. South tests
            ' for "D" explicitly, so a card with any other suit letter leaves no entry in South's
            ' suit arrays.
            If SouthHandSuit(i) = "C" Then
                SouthClubs(kk) = i
            ElseIf SouthHandSuit(i) = "S" Then
                SouthSpades(kk) = i
            ElseIf SouthHandSuit(i) = "H" Then
                SouthHearts(kk) = i
            ElseIf SouthHandSuit(i) = "D" Then
                SouthDiamonds(kk) = i
            End If


            i = i + 1

            Cnt = Cnt + CShort(4)
        Loop


        Dim sLine3 As String
        Dim sLine4 As String

        sLine = ""
        sLine4 = ""
        sLine3 = ""
        sLine2 = ""
        KittyLine = ""
        b = ""
        i = 0


        ' FileOpen in Output mode creates Round1.txt or overwrites it, so each deal replaces the
        ' previous record. File number 1 must not already be open when this runs.
        Path = CheckDirectory & "\" & "Round1.txt"

        Fo = New Scripting.FileSystemObjectClass

        'create file
        FileOpen(1, Path, OpenMode.Output)

        ' An empty bump flag is written as "N", so every A and B line has three fields.
        a = SouthNorthHasBump
        If (SouthNorthHasBump = "") Then a = "N"
        sLine = "A," & SouthNorthBoard & "," & a
        PrintLine(1, sLine)

        a = EastWestHasBump
        If (EastWestHasBump = "") Then a = "N"
        sLine = "B," & EastWestBoard & "," & a
        PrintLine(1, sLine)

        ' Lines are comma-separated with a one-letter tag first: A for the South/North board, B
        ' for the East/West board, C for dealer and deck.
        sLine = "C," & CurrentDealer & "," & UsingDeck
        PrintLine(1, sLine)

        ' For i from 0 to 3 a K line comes first. For i from 0 to 11, S, N, E and W lines follow
        ' in that order. Every pass ends with a D line for deck card i. The file therefore holds 3
        ' header lines, 4 kitty lines, 48 hand lines and 52 deck lines, or 107 in all.
        Do While i < 52
            If i < 4 Then
                KittyLine = "K," & KittySuit(i) & "," & KittyPosition(i)
                PrintLine(1, KittyLine)
            End If

            If i < 12 Then
                sLine = "S," & SouthHandSuit(i) & "," & SouthHandValue(i)
                sLine3 = "N," & NorthHandSuit(i) & "," & NorthHandValue(i)
                sLine2 = "E," & EastHandSuit(i) & "," & EastHandValue(i)
                sLine4 = "W," & WestHandSuit(i) & "," & WestHandValue(i)

                PrintLine(1, sLine)
                PrintLine(1, sLine3)
                PrintLine(1, sLine2)
                PrintLine(1, sLine4)
            End If

            b = "D," & Shuffle1Suit(i) & "," & Shuffle1Position(i) 'would never know these values on automated game - drawn from array
            PrintLine(1, b)
            i = i + 1
        Loop

        FileClose(1)

        Fo = Nothing
        sLine = ""
        sLine4 = ""
        sLine3 = ""
        sLine2 = ""
        KittyLine = ""
        b = ""
    End Sub

    ''' <summary>
    ''' End stops the whole application at once when this form closes, without running any code that
    ''' would follow.
    ''' </summary>
    Private Sub frmPlayTable_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        End
    End Sub

End Class
