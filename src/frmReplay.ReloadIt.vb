Imports Bid2GoEval.DataVariables
Imports Microsoft.VisualBasic.FileIO


Partial Public Class frmReplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The results are the shared arrays and values below plus the form's boxes. Only ReplayHand
    ''' values 1 to 4 reach any text box; with any other value the arrays still load, but nothing is
    ''' displayed. TrumpSuit and Direction are not reset here, so they keep their values from before
    ''' this call unless a B row sets them.
    ''' </summary>
    Private Sub ReloadIt()
        ' Cnt is the 0-based column number of the current field within the current row. Each
        ' branch below tests it together with RecordCode.
        Dim Tmp, RecordCode, Item As String, Cnt As Integer
        Dim CurrentRow() As String
        Dim HFound, KFound, OFound, SFound As String

        I = -1
        Dim LineNo As Integer = 0
        Cnt = 0
        KFound = "Y"
        SFound = "Y"
        OFound = "Y"
        HFound = "Y"
        ' These are cleared so that values from a previously reloaded hand cannot show through
        ' when the file lacks B or T rows.
        BlueBoard = 0
        RedBoard = 0
        WinningTeam = ""
        ReDim LB(0)
        ReDim WB(0)
        ReDim SName(0)
        ReDim SouthSuit(0)
        ReDim NName(0)
        ReDim NorthSuit(0)
        ReDim EName(0)
        ReDim EastSuit(0)
        ReDim WName(0)
        ReDim WestSuit(0)
        ReDim SS(0)
        ReDim SC(0)
        ReDim KS(0)
        ReDim KC(0)
        ReDim DS(0)
        ReDim DC(0)
        ' Each array is recreated with 13 empty slots, indices 0 to 12. ReDim without Preserve
        ' drops the old contents. A 14th row in one group would give I = 13 and raise
        ' IndexOutOfRangeException, which the Catch below does not handle.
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
        ReDim SS(12)
        ReDim SC(12)
        ReDim KS(12)
        ReDim KC(12)
        ReDim DS(12)
        ReDim DC(12)
        RecordCode = ""
        Item = ""
        ' For example, Iteration 2 and ReplayHand 3 give the file
        ' HandReplayWithJokersRound-2-3.txt inside CheckDirectory.
        ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Iteration & "-" & ReplayHand & ".txt"
        ' If the file is missing, the arrays and scores have already been cleared, but every text
        ' box keeps its earlier text.
        If My.Computer.FileSystem.FileExists(ReplayPath) Then
        Else
            GoTo AllDone
        End If
        ' Using disposes the parser and closes the file, even when an exception leaves the loop.
        Using MyReader As New _
                                       Microsoft.VisualBasic.FileIO.TextFieldParser(ReplayPath)
            MyReader.TextFieldType = FieldType.Delimited
            MyReader.SetDelimiters(",")
            While Not MyReader.EndOfData
                Try
                    ' ReadFields splits one line on commas. A line it cannot parse raises
                    ' MalformedLineException, which is handled below without stopping the loop.
                    CurrentRow = MyReader.ReadFields()
                    For Each Tmp In CurrentRow
                        If Cnt = 0 Then
                            ' RecordCode is kept for every later field of the same row; the
                            ' branches for columns 1 to 7 read it.
                            RecordCode = Tmp
                            If RecordCode = "S" Then
                                If SFound = "Y" Then
                                    SFound = ""
                                    I = -1
                                End If
                                I += 1
                            ElseIf RecordCode = "O" Then
                                If OFound = "Y" Then
                                    OFound = ""
                                    I = -1
                                End If
                                I += 1
                            ElseIf RecordCode = "K" Then
                                If KFound = "Y" Then
                                    KFound = ""
                                    I = -1
                                End If
                                I += 1
                            ElseIf RecordCode = "H" Then
                                If HFound = "Y" Then
                                    HFound = ""
                                    I = -1
                                End If
                                I += 1
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 1 Then

                            ' Column 1: a B row carries the bid text and a T row carries the Blue
                            ' board score. The other codes store nothing at this column.
                            If RecordCode = "B" Then
                                Item = "B"

                                If ReplayHand = 1 Then
                                    txtBid1.Text = Tmp
                                End If

                                If ReplayHand = 2 Then
                                    txtBid2.Text = Tmp
                                End If
                                If ReplayHand = 3 Then
                                    txtBid3.Text = Tmp
                                End If
                                If ReplayHand = 4 Then
                                    txtBid4.Text = Tmp
                                End If

                            ElseIf RecordCode = "T" Then
                                Item = "T"
                                ' A non-numeric value raises InvalidCastException. The Catch below
                                ' handles only MalformedLineException, so this exception leaves
                                ' ReloadIt.
                                BlueBoard = CType(Tmp, Integer)
                            ElseIf RecordCode = "S" Then
                                Item = "S"
                            ElseIf RecordCode = "N" Then
                                Item = "N"
                            ElseIf RecordCode = "E" Then
                                Item = "E"
                            ElseIf RecordCode = "W" Then
                                Item = "W"
                            ElseIf RecordCode = "K" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "H" Then

                                GoTo SkipIt
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 2 Then
                            ' Column 2: this If stands apart from the chain below, so a B row
                            ' still sets Direction before that chain's Else sends it to SkipIt.
                            If RecordCode = "B" Then
                                Direction = Tmp
                            End If
                            If RecordCode = "T" Then
                                RedBoard = CType(Tmp, Integer)
                            ElseIf RecordCode = "K" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "H" Then
                                GoTo SkipIt
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 3 Then
                            If RecordCode = "B" Then
                                ' TrumpSuit is read later by the H rows' column 7 and by the
                                ' suffix added to the bid box. The B row must therefore come
                                ' before the H rows for those to see this value.
                                TrumpSuit = Tmp
                            ElseIf RecordCode = "T" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "K" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "H" Then
                                GoTo SkipIt
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 4 Then
                            If RecordCode = "B" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "T" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "K" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "H" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "S" Then
                                ' Column 4 of an S row is kept in LB. The bidder leads the
                                ' first trick, so the first trick's S, N, E or W row whose
                                ' column 4 repeats its own letter fills the Bidder label.
                                LB(I) = Tmp
                                If ReplayHand = 1 Then
                                    If Tmp = "S" And I = 0 Then
                                        txtWinner1.Text = SouthName
                                    End If
                                End If
                                If ReplayHand = 2 Then
                                    If Tmp = "S" And I = 0 Then
                                        txtWinner2.Text = SouthName
                                    End If
                                End If
                                If ReplayHand = 3 Then
                                    If Tmp = "S" And I = 0 Then
                                        txtWinner3.Text = SouthName
                                    End If
                                End If
                                If ReplayHand = 4 Then
                                    If Tmp = "S" And I = 0 Then
                                        txtWinner4.Text = SouthName
                                    End If
                                End If
                            ElseIf RecordCode = "W" Then
                                ' W, N and E rows never move I. Here I = 0 holds only while the
                                ' latest S, O, K or H row was the first of its group, normally the
                                ' first S row just above.
                                If ReplayHand = 1 Then
                                    If Tmp = "W" And I = 0 Then
                                        txtWinner1.Text = WestName
                                    End If
                                End If
                                If ReplayHand = 2 Then
                                    If Tmp = "W" And I = 0 Then
                                        txtWinner2.Text = WestName
                                    End If
                                End If
                                If ReplayHand = 3 Then
                                    If Tmp = "W" And I = 0 Then
                                        txtWinner3.Text = WestName
                                    End If
                                End If
                                If ReplayHand = 4 Then
                                    If Tmp = "W" And I = 0 Then
                                        txtWinner4.Text = WestName
                                    End If
                                End If
                            ElseIf RecordCode = "N" Then
                                If ReplayHand = 1 Then
                                    If Tmp = "N" And I = 0 Then
                                        txtWinner1.Text = NorthName
                                    End If
                                End If
                                If ReplayHand = 2 Then
                                    If Tmp = "N" And I = 0 Then
                                        txtWinner2.Text = NorthName
                                    End If
                                End If
                                If ReplayHand = 3 Then
                                    If Tmp = "N" And I = 0 Then
                                        txtWinner3.Text = NorthName
                                    End If
                                End If
                                If ReplayHand = 4 Then
                                    If Tmp = "N" And I = 0 Then
                                        txtWinner4.Text = NorthName
                                    End If
                                End If
                            ElseIf RecordCode = "E" Then
                                If ReplayHand = 1 Then
                                    If Tmp = "E" And I = 0 Then
                                        txtWinner1.Text = EastName
                                    End If
                                End If
                                If ReplayHand = 2 Then
                                    If Tmp = "E" And I = 0 Then
                                        txtWinner2.Text = EastName
                                    End If
                                End If
                                If ReplayHand = 3 Then
                                    If Tmp = "E" And I = 0 Then
                                        txtWinner3.Text = EastName
                                    End If
                                End If
                                If ReplayHand = 4 Then
                                    If Tmp = "E" And I = 0 Then
                                        txtWinner4.Text = EastName
                                    End If
                                End If
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 5 Then

                            If RecordCode = "B" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "T" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "K" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "H" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "S" Then
                                ' Column 5 of an S row is kept in WB at the same slot as its
                                ' column 4 value in LB.
                                WB(I) = Tmp
                            Else
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 6 Then
                            ' Column 6 carries the winning side for a B row. For K, O and H rows
                            ' it carries a suit letter; for S, E, N and W rows it carries a player
                            ' name.
                            If RecordCode = "B" Then
                                WinningTeam = Tmp
                                GoTo SkipIt
                            ElseIf RecordCode = "T" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "K" Then
                                ' DS(I) set here can be overwritten by column 7 of the same row
                                ' when that value is "A" or "B".
                                DS(I) = Tmp
                                GoTo SkipIt
                            ElseIf RecordCode = "O" Then
                                KS(I) = Tmp
                            ElseIf RecordCode = "H" Then
                                SS(I) = Tmp
                            ElseIf RecordCode = "S" Then
                                SName(I) = Tmp
                                GoTo SkipIt
                            ElseIf RecordCode = "E" Then
                                EName(I) = Tmp
                                GoTo SkipIt
                            ElseIf RecordCode = "N" Then
                                NName(I) = Tmp
                                GoTo SkipIt
                            ElseIf RecordCode = "W" Then
                                WName(I) = Tmp
                                GoTo SkipIt
                            End If
                        ElseIf Cnt = 7 Then
                            If RecordCode = "B" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "T" Then
                                GoTo SkipIt
                            ElseIf RecordCode = "K" Then
                                ' Column 7 is a rank. "A" maps to 14 and "B" to 15, and both also
                                ' set the suit to "T". Any other value is parsed as an integer.
                                ' For example, the row K,…,H,9 gives DS(I) = "H" and DC(I) = 9.
                                If Tmp = "A" Then
                                    DC(I) = 14
                                    DS(I) = "T"
                                ElseIf Tmp = "B" Then
                                    DC(I) = 15
                                    DS(I) = "T"
                                Else
                                    DC(I) = CType(Tmp, Integer)
                                End If
                            ElseIf RecordCode = "O" Then
                                If Tmp = "A" Then
                                    KC(I) = 14
                                    KS(I) = "T"
                                ElseIf Tmp = "B" Then
                                    KC(I) = 15
                                    KS(I) = "T"
                                Else
                                    KC(I) = CType(Tmp, Integer)
                                End If
                            ElseIf RecordCode = "H" Then
                                If Tmp = "A" Then
                                    SC(I) = 14

                                    ' For H rows, an "A" or "B" takes the trump suit instead of
                                    ' "T". Example: with TrumpSuit "D", the value A gives SC(I) =
                                    ' 14 and SS(I) = "D"; with TrumpSuit "N" it gives SS(I) = "T".
                                    If TrumpSuit = "N" Then
                                        SS(I) = "T"
                                    Else
                                        SS(I) = TrumpSuit
                                    End If
                                ElseIf Tmp = "B" Then
                                    SC(I) = 15

                                    If TrumpSuit = "N" Then
                                        SS(I) = "T"
                                    Else
                                        SS(I) = TrumpSuit
                                    End If
                                Else
                                    ' As in the other rank branches, a value other than A or B
                                    ' that is not numeric raises an uncaught InvalidCastException.
                                    SC(I) = CType(Tmp, Integer)
                                End If
                            ElseIf RecordCode = "S" Then
                                ' For S, E, N and W rows, column 7 holds a suit value, stored at
                                ' the same slot as the name from column 6.
                                SouthSuit(I) = Tmp
                            ElseIf RecordCode = "E" Then
                                EastSuit(I) = Tmp
                            ElseIf RecordCode = "N" Then
                                NorthSuit(I) = Tmp
                            ElseIf RecordCode = "W" Then
                                WestSuit(I) = Tmp
                            Else
                                GoTo SkipIt
                            End If
                        End If
' Every GoTo SkipIt ends the handling of only the current field; the For Each still moves on to
' the next field with Cnt increased. Fields from column 8 onward match no branch and are ignored.
SkipIt:
                        Cnt = Cnt + 1
                    Next
                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' The bad line is skipped and reading continues, so several bad lines produce
                    ' one message box each.
                    MsgBox("Error trying to reload a round.")
                End Try
                ' Cnt must return to 0 here, including after a caught error. Otherwise the next
                ' row's first field would not be read as a record code.
                Cnt = 0
                LineNo = LineNo + 1
            End While
        End Using
        ' The suit word is added after the bid read from column 1. Any TrumpSuit other than S, H,
        ' C, D or N adds nothing. If no B row was read, the word is added to whatever text the bid
        ' box already held.
        If ReplayHand = 1 Then
            If TrumpSuit = "S" Then
                txtBid1.Text = txtBid1.Text & " Spades"
            ElseIf TrumpSuit = "H" Then
                txtBid1.Text = txtBid1.Text & " Hearts"
            ElseIf TrumpSuit = "C" Then
                txtBid1.Text = txtBid1.Text & " Clubs"
            ElseIf TrumpSuit = "D" Then
                txtBid1.Text = txtBid1.Text & " Diamonds"
            ElseIf TrumpSuit = "N" Then
                txtBid1.Text = txtBid1.Text & " No"
            End If
        ElseIf ReplayHand = 2 Then
            If TrumpSuit = "S" Then
                txtBid2.Text = txtBid2.Text & " Spades"
            ElseIf TrumpSuit = "H" Then
                txtBid2.Text = txtBid2.Text & " Hearts"
            ElseIf TrumpSuit = "C" Then
                txtBid2.Text = txtBid2.Text & " Clubs"
            ElseIf TrumpSuit = "D" Then
                txtBid2.Text = txtBid2.Text & " Diamonds"
            ElseIf TrumpSuit = "N" Then
                txtBid2.Text = txtBid2.Text & " No"
            End If
        ElseIf ReplayHand = 3 Then
            If TrumpSuit = "S" Then
                txtBid3.Text = txtBid3.Text & " Spades"
            ElseIf TrumpSuit = "H" Then
                txtBid3.Text = txtBid3.Text & " Hearts"
            ElseIf TrumpSuit = "C" Then
                txtBid3.Text = txtBid3.Text & " Clubs"
            ElseIf TrumpSuit = "D" Then
                txtBid3.Text = txtBid3.Text & " Diamonds"
            ElseIf TrumpSuit = "N" Then
                txtBid3.Text = txtBid3.Text & " No"
            End If
        ElseIf ReplayHand = 4 Then
            If TrumpSuit = "S" Then
                txtBid4.Text = txtBid4.Text & " Spades"
            ElseIf TrumpSuit = "H" Then
                txtBid4.Text = txtBid4.Text & " Hearts"
            ElseIf TrumpSuit = "C" Then
                txtBid4.Text = txtBid4.Text & " Clubs"
            ElseIf TrumpSuit = "D" Then
                txtBid4.Text = txtBid4.Text & " Diamonds"
            ElseIf TrumpSuit = "N" Then
                txtBid4.Text = txtBid4.Text & " No"
            End If
        End If

        'Replay Direction

        If ReplayHand = 1 Then
            ' Only "U" gives Uptown. Any other value, including an empty one, adds Downtown.
            If Direction = "U" Then
                txtBid1.Text = txtBid1.Text & " Uptown"
            Else
                txtBid1.Text = txtBid1.Text & " Downtown"
            End If
        ElseIf ReplayHand = 2 Then
            If Direction = "U" Then
                txtBid2.Text = txtBid2.Text & " Uptown"
            Else
                txtBid2.Text = txtBid2.Text & " Downtown"
            End If
        ElseIf ReplayHand = 3 Then
            If Direction = "U" Then
                txtBid3.Text = txtBid3.Text & " Uptown"
            Else
                txtBid3.Text = txtBid3.Text & " Downtown"
            End If
        ElseIf ReplayHand = 4 Then
            If Direction = "U" Then
                txtBid4.Text = txtBid4.Text & " Uptown"
            Else
                txtBid4.Text = txtBid4.Text & " Downtown"
            End If
        End If


        ' The Integer scores become the box text through implicit conversion. A file without a T
        ' row shows 0 for both scores, because both were cleared above.
        If ReplayHand = 1 Then
            txtBlue1.Text = BlueBoard
            txtRed1.Text = RedBoard
        ElseIf ReplayHand = 2 Then
            txtBlue2.Text = BlueBoard
            txtRed2.Text = RedBoard
        ElseIf ReplayHand = 3 Then
            txtBlue3.Text = BlueBoard
            txtRed3.Text = RedBoard
        ElseIf ReplayHand = 4 Then
            txtBlue4.Text = BlueBoard
            txtRed4.Text = RedBoard
        End If

        'Replay Winning Team
        If ReplayHand = 1 Then
            ' "O" blanks the box and "E" shows Red. Every other value, including the empty string
            ' left when no B row has a column 6, shows Blue.
            If WinningTeam = "O" Then
                txtWH1.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH1.Text = "Red"
            Else
                txtWH1.Text = "Blue"
            End If
        ElseIf ReplayHand = 2 Then
            If WinningTeam = "O" Then
                txtWH2.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH2.Text = "Red"
            Else
                txtWH2.Text = "Blue"
            End If
        ElseIf ReplayHand = 3 Then
            If WinningTeam = "O" Then
                txtWH3.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH3.Text = "Red"
            Else
                txtWH3.Text = "Blue"
            End If
        ElseIf ReplayHand = 4 Then
            If WinningTeam = "O" Then
                txtWH4.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH4.Text = "Red"
            Else
                txtWH4.Text = "Blue"
            End If
        End If

' Reached either after the display steps or directly when the replay file is missing.
AllDone:
    End Sub

End Class
