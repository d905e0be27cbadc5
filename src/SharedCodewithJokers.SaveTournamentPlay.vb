' Writes a finished hand to a comma-separated text file so the play can be viewed later. The file
' name depends on whether a tournament is running. The file holds, in this order: a "B" header and
' a "T" totals line, then twelve tricks of four seat records each. Next come six "O" kitty
' records, six "K" discarded-kitty records and twelve "H" records for South's sorted hand.
' Throughout, a joker is written as the value letter "A" or "B" instead of a number.
Partial Module SharedCodewithJokers

    Private Sub SaveTournamentPlay(ByRef Winner As String)

        Dim I As Integer = 0
        Dim SingleVal As String
        Dim X As String
        Dim SingleEastVal As String
        Dim EastRec As String
        Dim SouthRec As String
        Dim WestRec As String
        Dim NorthRec As String

        If InTournament = "Y" Then
            ' Round 0 is written to the same file as round 1, so Hand-1.txt covers both; round 3
            ' goes to Hand-3.txt.
            If DealRound = 0 Then
                Path = MyPlayerDirectory & "\Hand-1.txt"
            Else
                Path = MyPlayerDirectory & "\Hand-" & DealRound & ".txt"
            End If
        Else
            'The below file is the replay file
            Path = CheckDirectory & "\HandReplayWithJokersRound-" & ReplayIteration &
                "-" & RealDealRound & ".txt"
        End If

        Fo = New Scripting.FileSystemObject
        'Added aug 07, 2013 to save play for viewing

        FileOpen(1, Path, OpenMode.Output)

        'Header Record
        EastRec = "B," & WinningBidLevel & "," & PlayHandDirection & "," & PlayTrumpSuit & "," &
                     NorthSouthTournamentScore & "," & EastWestTournamentScore & "," & Winner & "," & "'N'"

        ' The header carries the winning bid level, declarer direction, trump suit, both
        ' tournament scores and Winner; Winner is written again in the "T" line below.
        PrintLine(1, EastRec)

        X = "T," & SouthNorthBoard & "," & EastWestBoard & "," & PlayTrumpSuit & "," &
             Winner & "," & TBostonCount & ",N," & SouthName
        PrintLine(1, X)
        ' One pass per trick, twelve in all; every seat record shares the trick's leader and
        ' winner fields.
        Do While I < 12
            SingleEastVal = EastRoundValuePlayed(I)
            ' A played value of 0 marks a joker: joker kind "B" is written as "A" and kind "S" as
            ' "B"; a 0 with neither kind stays "0".
            If EastRoundValuePlayed(I) = 0 Then
                If EastJokerPlayed(I) = "B" Then
                    SingleEastVal = "A"
                End If
                If EastJokerPlayed(I) = "S" Then
                    SingleEastVal = "B"
                End If
            End If
            EastRec = "E," & SelectedEastOriginalBid & "," & SelectedEastBid & "," & EastHandDirection & "," &
                RoundLeadBy(I) & "," & RoundWonBy(I) & "," &
                EastRoundSuitPlayed(I) & "," & SingleEastVal


            Dim SingleSouthVal As String = SouthRoundValuePlayed(I)
            If SouthRoundValuePlayed(I) = 0 Then
                If SouthJokerPlayed(I) = "B" Then
                    SingleSouthVal = "A"
                End If
                If SouthJokerPlayed(I) = "S" Then
                    SingleSouthVal = "B"
                End If
            End If
            SouthRec = "S," & SelectedSouthOriginalBid & "," & SelectedSouthBid & "," & SouthHandDirection & "," &
             RoundLeadBy(I) & "," & RoundWonBy(I) & "," &
             SouthRoundSuitPlayed(I) & "," & SingleSouthVal

            Dim SingleWestVal As String = WestRoundValuePlayed(I)
            If WestRoundValuePlayed(I) = 0 Then
                If WestJokerPlayed(I) = "B" Then
                    SingleWestVal = "A"
                End If
                If WestJokerPlayed(I) = "S" Then
                    SingleWestVal = "B"
                End If
            End If
            WestRec = "W," & SelectedWestOriginalBid & "," & SelectedWestBid & "," & WestHandDirection & "," &
             RoundLeadBy(I) & "," & RoundWonBy(I) & "," &
             WestRoundSuitPlayed(I) & "," & SingleWestVal

            Dim SingleNorthVal As String = NorthRoundValuePlayed(I)
            If NorthRoundValuePlayed(I) = 0 Then
                If NorthJokerPlayed(I) = "B" Then
                    SingleNorthVal = "A"
                End If
                If NorthJokerPlayed(I) = "S" Then
                    SingleNorthVal = "B"
                End If
            End If
            NorthRec = "N," & SelectedNorthOriginalBid & "," & SelectedNorthBid & "," & NorthHandDirection & "," &
             RoundLeadBy(I) & "," & RoundWonBy(I) & "," &
             NorthRoundSuitPlayed(I) & "," & SingleNorthVal
            ' The records are built East, South, West, North but written South, North, East, West,
            ' so a reader must expect that order within each trick.
            PrintLine(1, SouthRec)
            PrintLine(1, NorthRec)
            PrintLine(1, EastRec)
            PrintLine(1, WestRec)

            I = I + 1
        Loop
        'Now do the kitties

        EastRec = ""
        X = ""
        I = 0
        Do While I < 6  'Save the east/west kitty
            SingleVal = KittyPosition(I)
            ' A kitty suit of "A" or "B" marks a joker: the letter becomes the value and the
            ' shared KittySuit entry is rewritten to "J" in place, so anything reading KittySuit
            ' afterwards sees "J".
            If KittySuit(I) = "A" Then
                SingleVal = "A"
                KittySuit(I) = "J"
            End If
            If KittySuit(I) = "B" Then
                SingleVal = "B"
                KittySuit(I) = "J"
            End If
            ' The zeros and N fields fill the bid, direction, leader and winner slots so kitty
            ' lines have the same eight fields as play lines.
            EastRec = "O,0,0,N,N,N," & KittySuit(I) & "," & SingleVal

            PrintLine(1, EastRec)
            I = I + 1
        Loop

        I = 0
        Do While I < 6  'Save the east/west discarded kitty 
            SingleVal = DiscardedKittyPosition(I)
            ' AdjustDeclarerSuitsWithJokers stores a discarded joker as "J" with position 1 or 2.
            If DiscardedKittySuit(I) = "J" Then SingleVal = IIf(DiscardedKittyPosition(I) = 1, "A", "B")
            If DiscardedKittySuit(I) = "A" Then
                SingleVal = "A"
                DiscardedKittySuit(I) = "J"
            End If
            If DiscardedKittySuit(I) = "B" Then
                SingleVal = "B"
                DiscardedKittySuit(I) = "J"
            End If
            EastRec = "K,0,0,N,N,N," & DiscardedKittySuit(I) & "," & SingleVal

            PrintLine(1, EastRec)
            I = I + 1
        Loop
        I = 0  'Now save the players hand
        EastRec = "H"
        Do While I < 12
            SingleEastVal = SortedSouthHandValue(I)
            ' In the saved hand, jokers appear as value 0 with a separate joker value: 1 is
            ' written as "A" and 2 as "B".
            If SortedSouthHandValue(I) = 0 Then
                If SortedSouthHandJokerValue(I) = 1 Then
                    SingleEastVal = "A"
                End If
                If SortedSouthHandJokerValue(I) = 2 Then
                    SingleEastVal = "B"
                End If
            End If
            EastRec = "H,0,0,N,N,N," & SortedSouthHandSuit(I) & "," & SingleEastVal

            PrintLine(1, EastRec)
            I = I + 1
        Loop   'Finished the hand save
        EastRec = ""
        SouthRec = ""
        NorthRec = ""
        WestRec = ""
        ' File number 1 must be closed here, because the output mode rewrites the whole file each
        ' time this runs and the same number is reopened on the next save.
        FileClose(1)

    End Sub
End Module
