' ReloadIt reads one hand's comma-separated replay file and fills one of two side-by-side panels:
' the first when SetComparativeHand is "", the second when it is "Y". The file path comes from
' shared form state (ComparativeReplayHand, StartComparativeAnalysis, SetComparativeHand, FileNo,
' ComparativeFileMaster, DataVariables.Iteration and ReplayHand), and several of these flags are
' changed as it runs, so successive calls alternate between panels and file numbers. Each row is
' routed by its first field, and per-trick arrays are filled by a shared index I. After reading,
' the bid text gets the trump and direction appended, and the board scores and winning team are
' shown. The Load handler copies player names, builds CardArray, resets the hand counters and
' calls GetReplay5Files.
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmComparison
    Inherits System.Windows.Forms.Form

#Region "Replay Hand by Hand"

    Private Sub ReloadIt()
        I = -1
        Dim Field As String
        Dim CurrentRow() As String
        Dim C As Integer
        Dim F As Integer = 0
        Dim RecordCode As String
        Dim CurrentCode As String
        Dim KFound As String
        Dim SFound As String
        Dim OFound As String
        Dim HFound As String

        C = 0
        KFound = "Y"
        SFound = "Y"
        OFound = "Y"
        HFound = "Y"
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
        CurrentCode = ""
        ' When the hand is 5, no new path is chosen and no existence check is made, so the
        ' ReplayPath left by an earlier call is reopened as is.
        If ComparativeReplayHand = 5 Then
        Else
            ' This handles a StartComparativeAnalysis value other than "" or "F". Such a value
            ' reads the file numbered by ComparativeFileMaster and moves the flag to "F". The next
            ' call then takes the "F" branch below and clears the flag, giving the sequence other
            ' value, then "F", then "".
            If StartComparativeAnalysis = "" Or StartComparativeAnalysis = "F" Then
            Else
                DataVariables.ReplayPath = DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & CStr(ComparativeFileMaster) & "-" & CStr(DataVariables.ReplayHand) & ".txt"
                StartComparativeAnalysis = "F"
                ' The jump skips the path choices below so that the ComparativeFileMaster path is
                ' not overwritten before the existence check.
                GoTo Round1
            End If

            'No need to search for the Bid2Go ® Bidwhist - EVALUATION SYSTEM  the program will already have the Start Comparative Analysis = "F" if the
            'analysis is starting for the very first time.
            If StartComparativeAnalysis = "F" Then
                StartComparativeAnalysis = ""
                DataVariables.ReplayPath = DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & CStr(FileNo) & "-" & CStr(DataVariables.ReplayHand) & ".txt"
                ' An Iteration of -1 is normalised to 0, so later calls that build paths from
                ' Iteration never produce a "-1" file number.
                If DataVariables.Iteration = -1 Then
                    DataVariables.Iteration = 0
                End If
            Else
                If SetComparativeHand = "Y" Then
                    'Set Reload path and cards to for the Original Replay round that was opened during SetReplayArrayVariables which is the same as in the
                    'variable FileNo.
                    DataVariables.ReplayPath = DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & CStr(FileNo) & "-" & CStr(DataVariables.ReplayHand) & ".txt"
                    ' The path above was built with the old ReplayHand, so this new value only
                    ' affects later calls. It is decremented again at the end of the method.
                    DataVariables.ReplayHand = ComparativeReplayHand
                Else
                    ' In the plain case, the round number in the file name is the current
                    ' Iteration, for example Iteration 2 and hand 3 give
                    ' "HandReplayWithJokersRound-2-3.txt".
                    DataVariables.ReplayPath = DataVariables.CheckDirectory & "\HandReplayWithJokersRound-" & CStr(DataVariables.Iteration) & "-" & CStr(DataVariables.ReplayHand) & ".txt"
                End If
            End If
Round1:
            ' If the file is missing, the method returns before any text box is changed, leaving
            ' the panel showing its previous hand.
            If My.Computer.FileSystem.FileExists(DataVariables.ReplayPath) Then
            Else
                Exit Sub
            End If
        End If


        ' TextFieldParser splits each line on commas. The Finally block below disposes it on every
        ' exit, including exceptions thrown by CInt.
        Dim MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(DataVariables.ReplayPath)

        Try
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")

            While Not MyReader.EndOfData
                Try
                    CurrentRow = MyReader.ReadFields
                    ' C is the column number within the current row. It is reset to 0 after each
                    ' row, outside the inner Try, so a malformed row cannot leave it offset.
                    For Each Field In CurrentRow

                        ' Column 0 is the record code. Only S, O, K and H rows advance I; B, T, N,
                        ' E and W rows reuse whatever index is current.
                        If C = 0 Then
                            RecordCode = Field
                            If RecordCode = "S" Then
                                If SFound = "Y" Then
                                    SFound = ""
                                    I = -1
                                End If
                                I = I + 1
                            ElseIf RecordCode = "O" Then
                                If OFound = "Y" Then
                                    OFound = ""
                                    I = -1
                                End If
                                I = I + 1
                            ElseIf RecordCode = "K" Then
                                If KFound = "Y" Then
                                    KFound = ""
                                    I = -1
                                End If
                                I = I + 1
                            ElseIf RecordCode = "H" Then
                                If HFound = "Y" Then
                                    HFound = ""
                                    I = -1
                                End If
                                I = I + 1
                            Else
                                'This is just a safety measure.  All other fields should be captured by this point in the overall processing.  TO at least 13.
                            End If
                        ElseIf C = 1 Then
                            ' B rows carry the bid in column 1, direction in column 2, trump in
                            ' column 3, blue and red boards in columns 4 and 5, and the winning
                            ' team in column 6. T rows carry the blue and red boards in columns 1
                            ' and 2.
                            If RecordCode = "B" Then
                                'Hand Called by this player is available in Field
                                CurrentCode = "B"
                                ' The raw bid goes to the panel being filled. The suit and
                                ' direction words are appended after the whole file is read.
                                If SetComparativeHand = "" Then
                                    txtBid1.Text = Field
                                Else
                                    txtBid2.Text = Field
                                End If
                            ElseIf RecordCode = "T" Then
                                'Set Blue Board for this round.
                                CurrentCode = "T"
                                ' CInt throws on a non-numeric field. That exception is not the
                                ' MalformedLineException caught below, so it leaves the method
                                ' after the reader is disposed.
                                BlueBoard = CInt(Field)
                            ElseIf RecordCode = "S" Then
                                CurrentCode = "S"
                            ElseIf RecordCode = "N" Then
                                CurrentCode = "N"
                            ElseIf RecordCode = "E" Then
                                CurrentCode = "E"
                            ElseIf RecordCode = "W" Then
                                CurrentCode = "W"
                            ElseIf RecordCode = "K" Then
                            ElseIf RecordCode = "O" Then
                            ElseIf RecordCode = "H" Then
                            Else
                            End If
                        ElseIf C = 2 Then
                            If RecordCode = "B" Then
                                Direction = Field
                            End If
                            ' This and the column 4 and 5 branches for B rows all assign BlueBoard
                            ' and RedBoard, so whichever of the B or T rows comes last in the file
                            ' sets the scores shown.
                            If RecordCode = "T" Then
                                RedBoard = CInt(Field)
                            ElseIf RecordCode = "K" Then
                            ElseIf RecordCode = "O" Then
                            ElseIf RecordCode = "H" Then
                            Else
                            End If
                        ElseIf C = 3 Then
                            If RecordCode = "B" Then
                                'Hand Called by this player is available in Field
                                TrumpSuit = Field
                            End If
                            If RecordCode = "T" Then
                            ElseIf RecordCode = "K" Then
                            ElseIf RecordCode = "O" Then
                            ElseIf RecordCode = "H" Then
                            Else
                            End If
                        ElseIf C = 4 Then
                            If RecordCode = "B" Then
                                'Blue Board
                                BlueBoard = CInt(Field)
                            ElseIf RecordCode = "T" Then
                            ElseIf RecordCode = "K" Then
                            ElseIf RecordCode = "O" Then
                            ElseIf RecordCode = "H" Then
                            ElseIf RecordCode = "S" Then
                                ' S rows store columns 4 and 5 in LB and WB at the current index.
                                ' N, E and W rows use column 4 only for the bidder test and store
                                ' nothing from column 5.
                                LB(I) = Field
                                If SetComparativeHand = "" Then

                                    ' The bidder name is set only from the first trick (I = 0). If
                                    ' no seat row matches its own code there, the winner box keeps
                                    ' its earlier text.
                                    If Field = "S" And I = 0 Then
                                        txtWinner1.Text = SouthName
                                        ' In a tournament replay, the south winner box shows the
                                        ' replay-hand text instead of SouthName.
                                        If DataVariables.StartReplayTournament = "Y" Then
                                            txtWinner1.Text = txtReplayHand1.Text
                                        End If
                                    End If
                                End If
                                If SetComparativeHand = "Y" Then
                                    If Field = "S" And I = 0 Then
                                        txtWinner2.Text = SouthName
                                        If DataVariables.StartReplayTournament = "Y" Then
                                            txtWinner2.Text = txtReplayHand2.Text
                                        End If
                                    End If
                                End If
                            ElseIf RecordCode = "W" Then
                                ' The bidder leads the first trick, so the first trick's row whose
                                ' column 4 repeats the row's own code names the bidder.
                                If SetComparativeHand = "" Then

                                    If Field = "W" And I = 0 Then
                                        txtWinner1.Text = WestName
                                    End If
                                End If
                                If SetComparativeHand = "Y" Then

                                    If Field = "W" And I = 0 Then
                                        txtWinner2.Text = WestName
                                    End If
                                End If
                            ElseIf RecordCode = "N" Then
                                If SetComparativeHand = "" Then

                                    If Field = "N" And I = 0 Then
                                        txtWinner1.Text = NorthName
                                    End If
                                End If
                                If SetComparativeHand = "Y" Then
                                    If Field = "N" And I = 0 Then
                                        txtWinner2.Text = NorthName
                                    End If
                                End If
                            ElseIf RecordCode = "E" Then
                                If SetComparativeHand = "" Then

                                    If Field = "E" And I = 0 Then
                                        txtWinner1.Text = EastName
                                    End If
                                End If
                                If SetComparativeHand = "Y" Then
                                    If Field = "E" And I = 0 Then
                                        txtWinner2.Text = EastName
                                    End If
                                End If
                            Else
                            End If
                        ElseIf C = 5 Then
                            If RecordCode = "B" Then
                                'Red Board
                                RedBoard = CInt(Field)
                            ElseIf RecordCode = "T" Then
                            ElseIf RecordCode = "K" Then
                            ElseIf RecordCode = "O" Then
                            ElseIf RecordCode = "H" Then
                            ElseIf RecordCode = "S" Then
                                WB(I) = Field
                            Else
                            End If
                        ElseIf C = 6 Then
                            If RecordCode = "B" Then
                                'Entire Winning Team from the hand that was played. will be in Field.
                                WinningTeam = Field
                            ElseIf RecordCode = "T" Then
                            ElseIf RecordCode = "K" Then
                                ' K, O and H rows keep a suit in column 6 (DS, KS, SS) and a card
                                ' value in column 7 (DC, KC, SC). N, E, W and S rows keep a name
                                ' in column 6 and a suit in column 7.
                                DS(I) = Field
                            ElseIf RecordCode = "O" Then
                                KS(I) = Field
                            ElseIf RecordCode = "H" Then
                                SS(I) = Field
                            ElseIf RecordCode = "S" Then
                                SName(I) = Field
                            ElseIf RecordCode = "E" Then
                                EName(I) = Field
                            ElseIf RecordCode = "N" Then
                                NName(I) = Field
                            ElseIf RecordCode = "W" Then
                                WName(I) = Field
                            End If
                        ElseIf C = 7 Then
                            If RecordCode = "B" Then
                            ElseIf RecordCode = "T" Then
                            ElseIf RecordCode = "K" Then
                                ' Jokers are coded "A" and "B" and become 14 and 15, the CardArray
                                ' slots holding "BJ" and "SJ". Their suit is forced to "T",
                                ' overwriting the column 6 value. Any other non-numeric code
                                ' throws in CInt.
                                If Field = "A" Then
                                    DC(I) = 14
                                    DS(I) = "T"
                                ElseIf Field = "B" Then
                                    DC(I) = 15
                                    DS(I) = "T"
                                Else
                                    DC(I) = CInt(Field)
                                End If
                            ElseIf RecordCode = "O" Then
                                If Field = "A" Then
                                    KC(I) = 14
                                    KS(I) = "T"
                                ElseIf Field = "B" Then
                                    KC(I) = 15
                                    KS(I) = "T"
                                Else
                                    KC(I) = CInt(Field)
                                End If
                            ElseIf RecordCode = "H" Then
                                ' Joker cards in H rows take the trump suit, or T in no trump. The B
                                ' row that holds the trump in column 3 must therefore come before
                                ' any H row; otherwise the TrumpSuit left from an earlier read is used.
                                If Field = "A" Then
                                    ' For example, with TrumpSuit "H" a joker "A" becomes SC = 14
                                    ' and SS = "H", while under no trump ("N") it becomes SS =
                                    ' "T".
                                    SC(I) = 14
                                    SS(I) = IIf(TrumpSuit = "N", "T", TrumpSuit)
                                ElseIf Field = "B" Then
                                    SC(I) = 15
                                    SS(I) = IIf(TrumpSuit = "N", "T", TrumpSuit)
                                Else
                                    SC(I) = CInt(Field)
                                End If
                            ElseIf RecordCode = "S" Then
                                SouthSuit(I) = Field
                            ElseIf RecordCode = "E" Then
                                EastSuit(I) = Field
                            ElseIf RecordCode = "N" Then
                                NorthSuit(I) = Field
                            ElseIf RecordCode = "W" Then
                                WestSuit(I) = Field
                            Else
                            End If
                        Else
                        End If
                        ' C counts every field, so a row with more than eight fields simply has
                        ' its extra columns ignored.
                        C = C + 1
                    Next

                Catch ex As Microsoft.VisualBasic.FileIO.MalformedLineException
                    ' A malformed line only sets the message. The row is skipped, and reading
                    ' continues with the next line.
                    txtMsg.Text = "Error trying to reload a round."
                    txtMsg.BackColor = Color.AliceBlue
                End Try
                C = 0
                F = F + 1
            End While
        Finally
            If Not MyReader Is Nothing Then
                MyReader.Dispose()
            End If
        End Try


        ' For example, bid "4" with trump "H" and direction "U" ends as "4 Hearts Uptown". An
        ' unrecognised trump adds no suit word. If no B row was read, the words are appended to
        ' whatever text the box already held.
        If SetComparativeHand = "" Then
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
            Else
            End If
        ElseIf SetComparativeHand = "Y" Then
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
            Else
            End If
        Else
        End If


        If SetComparativeHand = "" Then
            ' Any direction other than "U", including an empty value, is shown as Downtown.
            If Direction = "U" Then
                'Call Uptown
                txtBid1.Text = txtBid1.Text & " Uptown"
            Else
                'Call Downtown
                txtBid1.Text = txtBid1.Text & " Downtown"
            End If
        ElseIf SetComparativeHand = "Y" Then
            If Direction = "U" Then
                'Call Uptown
                txtBid2.Text = txtBid2.Text & " Uptown"
            Else
                'Call Downtown
                txtBid2.Text = txtBid2.Text & " Downtown"
            End If
        Else
        End If

        If SetComparativeHand = "" Then
            ' If the file had no B or T row, the board values left from the previously loaded hand
            ' are displayed.
            txtBlue1.Text = CStr(BlueBoard)
            txtRed1.Text = CStr(RedBoard)
        ElseIf SetComparativeHand = "Y" Then
            txtBlue2.Text = CStr(BlueBoard)
            txtRed2.Text = CStr(RedBoard)
        Else
        End If

        If SetComparativeHand = "" Then
            ' A winning team of "O" leaves the box blank, "E" shows Red, and any other value,
            ' including empty, shows Blue.
            If WinningTeam = "O" Then
                txtWH1.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH1.Text = "Red"
            Else
                txtWH1.Text = "Blue"
            End If
        ElseIf SetComparativeHand = "Y" Then
            If WinningTeam = "O" Then
                txtWH2.Text = ""
            ElseIf WinningTeam = "E" Then
                txtWH2.Text = "Red"
            Else
                txtWH2.Text = "Blue"
            End If
        Else
        End If

        ' After the second panel is filled, the flag is cleared so the next call fills the first
        ' panel. ReplayHand, which was set to ComparativeReplayHand at the start, is lowered by
        ' one unless the hand is 5. For example, comparative hand 3 leaves ReplayHand at 2.
        If SetComparativeHand = "Y" Then
            SetComparativeHand = ""
            If ComparativeReplayHand = 5 Then
            Else
                DataVariables.ReplayHand = DataVariables.ReplayHand - 1
            End If
            Exit Sub
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The seat names are copied once from the play table's text boxes when the form loads.
    ''' ReloadIt uses these copies for the winner boxes, so later edits on the play table are not
    ''' reflected.
    ''' </summary>
    Private Sub frmComparison_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM Side By Side Comparison"
        FirstTime = "Y"

        SouthName = frmPlayTable.txtSouthName.Text
        EastName = frmPlayTable.txtEastName.Text
        NorthName = frmPlayTable.txtNorthName.Text
        WestName = frmPlayTable.txtWestName.Text


        ' CardArray gets 17 slots. Slot 0 is blank, slots 1 to 13 run from A down to 2, slots 14
        ' and 15 match the joker codes 14 and 15 stored by ReloadIt, and slot 16 is left unset.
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

        ' The hand counter starts at 1 and the iteration at 0 before GetReplay5Files runs, so it
        ' sees these starting values rather than any left from an earlier showing of the form.
        DataVariables.ReplayHand = 1
        DataVariables.Iteration = 0

        GetReplay5Files()
    End Sub


End Class
