' Resets the scoreboard for a new game and rebuilds the tournament table from saved hand-replay
' files. ReloadNames makes three passes over comma-delimited files in CheckDirectory. The -1 files
' of consecutive rounds give one name per B row. The -4 files give the blue and red score for each
' collected name, and optional -5 files can overwrite those scores. Each pass picks a field by its
' position in the row and reads only rows whose first field is "B".
Imports Microsoft.VisualBasic.FileIO


Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zeroes the trick and board counters, clears the bump flags and the next-game marker, and
    ''' resets the team text boxes before NextDeal deals again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)



        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        SouthNorthBoard = 0
        EastWestBoard = 0
        EastWestHasBump = ""
        SouthNorthHasBump = ""
        PlayNextGame = ""

        BTB.Text = "No"
        RTB.Text = "No"


        BTU.Text = ""
        RTU.Text = ""

        BTH.Text = ""
        RTH.Text = ""

        NextDeal()

    End Sub

    ''' <summary>
    ''' Ans comes back "N" after any failure, with the reason shown in Msg, and stays "" when every
    ''' pass completes.
    ''' </summary>
    Private Sub ReloadNames(ByRef Ans As String)


        ' Each array restarts with one slot. Every name grows all three together, so UBound always
        ' equals TNdx and the top slot stays empty.
        ReDim TournamentNames(0)
        ReDim TournamentBlueScore(0)
        ReDim TournamentRedScore(0)


        Ans = ""
        TNdx = 0
        Dim Ndx As Integer


        Dim FileCount As Integer = 0
        FieldNo = 0
        ' CheckMore stays "Y" only until the first file is read. This separates having no files at
        ' all, which is a failure, from the normal end of the round sequence.
        Dim CheckMore As String = "Y"
        Ndx = 0
        Dim lastField As String = ""

        Do While True

            ' Rounds are numbered from 0 without gaps. For example, with Round-0-1, Round-1-1 and
            ' Round-2-1 present, three files are read and the loop stops when Round-3-1 is
            ' missing.
            ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & Ndx & "-1.txt"
            If My.Computer.FileSystem.FileExists(ReplayPath) Then
            Else

                If CheckMore = "Y" Then
                    Msg.Text = "There are no reload files."
                    Ans = "N"
                    Exit Sub
                End If
                Exit Do
            End If

            ' Read in rows from the replay game file
            Using MyReader = New TextFieldParser(ReplayPath)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(",")


                ' Loop through all fields in the file.  
                ' If any lines are corrupt, report an error and stop. 
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()

                        For Each currentField In currentRow

                            ' Field 0 tags the row, and later fields are looked at only when that
                            ' tag is "B".
                            If FieldNo = 0 Then
                                lastField = currentField
                            ElseIf lastField <> "B" Then  'skip all but player names
                            ElseIf FieldNo >= 7 Then

                                ' Field 7 of a B row holds the name, and fields beyond it are
                                ' ignored. Each name adds one slot to all three arrays, so its
                                ' scores can be stored at the same index.
                                If FieldNo = 7 Then

                                    ReDim Preserve TournamentNames(UBound(TournamentNames) + 1)
                                    ReDim Preserve TournamentBlueScore(UBound(TournamentBlueScore) + 1)
                                    ReDim Preserve TournamentRedScore(UBound(TournamentRedScore) + 1)
                                    TournamentNames(TNdx) = Trim(currentField)

                                    TNdx = TNdx + 1

                                Else
                                End If
                            End If
                            ' FieldNo is the position within the current row and goes back to 0
                            ' after each row.
                            FieldNo = FieldNo + 1

                        Next
                    Catch ex As MalformedLineException
                        ' A malformed line ends the whole reload and leaves the arrays partly
                        ' filled.
                        Msg.Text = "Error trying to reload replay table."
                        Ans = "N"
                        Exit Sub
                    End Try
                    FieldNo = 0
                    FileCount = FileCount + 1
                End While
            End Using

            ' this assumes that the players did not change during the tournament

            If CheckMore = "Y" Then
                ' The first name of the first file becomes the South player.
                txtSouthName.Text = TournamentNames(0)
                SouthName = TournamentNames(0)
                CheckMore = ""
            End If


            Ndx = Ndx + 1
        Loop

        FileCount = 0
        FieldNo = 0
        I = 0
        lastField = ""

        ' Next get the scores
        Do While True

            If I = TNdx Then
                Exit Do
            End If

            ' Every round that has a name must have a -4 file, and a missing one fails the reload.
            ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & I & "-4.txt"
            If My.Computer.FileSystem.FileExists(ReplayPath) Then
            Else
                Msg.Text = "Error reloading scores."
                Ans = "N"
                Exit Sub
            End If

            ' Read in rows from the replay game file
            Using MyReader = New TextFieldParser(ReplayPath)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(",")


                ' Loop through all fields in the file.  
                ' If any lines are corrupt, report an error and stop. 
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()

                        For Each currentField In currentRow

                            If FieldNo = 0 Then
                                lastField = currentField
                            ElseIf lastField <> "B" Then
                            ElseIf FieldNo = 4 Then
                                ' Fields 4 and 5 of a B row are the blue and red scores. If a file
                                ' has several B rows, the last one wins.
                                TournamentBlueScore(I) = Trim(currentField)
                            ElseIf FieldNo = 5 Then
                                TournamentRedScore(I) = Trim(currentField)
                            Else
                            End If
                            FieldNo = FieldNo + 1
                        Next

                    Catch ex As MalformedLineException
                        Msg.Text = "Error trying to reload replay scores."
                        Ans = "N"
                        Exit Sub
                    End Try
                    FieldNo = 0
                    FileCount = FileCount + 1
                End While
            End Using

            I = I + 1
        Loop

        FileCount = 0
        FieldNo = 0
        I = 0
        lastField = ""

        ' Next get the point scores for short 4 card games
        Do While True

            If I = TNdx Then
                Exit Do
            End If

            ReplayPath = CheckDirectory & "\HandReplayWithJokersRound-" & I & "-5.txt"
            If My.Computer.FileSystem.FileExists(ReplayPath) Then
            Else
                I = I + 1

                Continue Do
            End If

            ' Read in rows from the replay game file
            Using MyReader = New TextFieldParser(ReplayPath)
                MyReader.TextFieldType = FieldType.Delimited
                MyReader.SetDelimiters(",")


                ' Loop through all fields in the file.  
                ' If any lines are corrupt, report an error and stop. 
                While Not MyReader.EndOfData
                    Try
                        currentRow = MyReader.ReadFields()

                        For Each currentField In currentRow

                            If FieldNo = 0 Then
                                lastField = currentField
                            ElseIf lastField <> "B" Then
                            ElseIf FieldNo = 4 Then
                                ' Scores found here replace those from the -4 file for the same
                                ' round.
                                TournamentBlueScore(I) = Trim(currentField)
                            ElseIf FieldNo = 5 Then
                                TournamentRedScore(I) = Trim(currentField)
                            Else
                            End If
                            FieldNo = FieldNo + 1
                        Next

                    Catch ex As MalformedLineException
                        Msg.Text = "Error trying to reload replay scores."
                        Ans = "N"
                        ' Exit Do leaves both the Using block, disposing the reader, and the loop.
                        ' The sub then ends with Ans "N", and earlier rounds keep their replaced
                        ' scores.
                        Exit Do
                    End Try
                    FieldNo = 0
                    FileCount = FileCount + 1
                End While
            End Using

            I = I + 1

        Loop

    End Sub

End Class
