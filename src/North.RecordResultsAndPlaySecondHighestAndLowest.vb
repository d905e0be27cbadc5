' Plays one card from North's hand in spades, hearts or clubs, then records it. Each picker scans
' that suit's slice of the sorted hand, from NorthXStartAt to NorthXEndAt, and skips entries
' marked "P" in NorthHandDiscard. It picks either the second live card or the first, depending on
' how many cards of the suit are left, whether a live value 1 is present, and the shared flag
' PlayFirstOrSecond. The pickers then mark the card played, show its image on frmPlayTable and
' lower the suit counters. Last, they call ResetNorthSuitRange and hand the suit and value to
' RecordNorthResults. That routine logs the card for PlayRound, raises the suit's honor flag when
' the value qualifies, and blanks the field named for that rank.
Partial Module North

    ''' <summary>
    ''' Receives the suit letter and value of the card North has just played. Both parameters are
    ''' ByRef but are only read. Every picker below calls it last, passing NorthCardSuitPlayed and
    ''' NorthCardValuePlayed.
    ''' </summary>
    Public Sub RecordNorthResults(ByRef CardSuit As String, ByRef CardValue As Integer)


        ' PlayRound indexes both round arrays, so it must already hold the current round. A second
        ' call in the same round overwrites the entry.
        NorthRoundSuitPlayed(PlayRound) = CardSuit
        NorthRoundValuePlayed(PlayRound) = CardValue

        ' Only S, H, C and D can set an honor flag; any other letter passes through this block
        ' untouched.
        If CardSuit = "S" Then
            ' When PlayHandDirection is "U", values 1 to 4 count as honors: value 4 sets the flag
            ' and value 5 does not.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    NorthPlayedHonorCardSpade = "Y"
                    ' The flag stays "Y", and a later qualifying card of this suit replaces the
                    ' stored round.
                    NorthPlayedHonorCardSpadeInRound = PlayRound
                End If
            Else
                ' And binds tighter than Or, so this reads CardValue < 2 Or (CardValue > 1 And
                ' CardValue >= 11), which lets values 1, 11, 12 and 13 qualify. For 12, the first
                ' part is false and the second is true, so the flag is set. For 5, both parts are
                ' false.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    NorthPlayedHonorCardSpade = "Y"
                    NorthPlayedHonorCardSpadeInRound = PlayRound
                End If
            End If
        Else
            If CardSuit = "H" Then
                If PlayHandDirection = "U" Then
                    If CardValue <= 4 Then
                        NorthPlayedHonorCardHeart = "Y"
                        NorthPlayedHonorCardHeartInRound = PlayRound
                    End If
                Else
                    ' Same precedence as the spade test, so values 1, 11, 12 and 13 qualify.
                    If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                        NorthPlayedHonorCardHeart = "Y"
                        NorthPlayedHonorCardHeartInRound = PlayRound
                    End If
                End If
            Else
                If CardSuit = "C" Then
                    If PlayHandDirection = "U" Then
                        If CardValue <= 4 Then
                            NorthPlayedHonorCardClub = "Y"
                            NorthPlayedHonorCardClubInRound = PlayRound
                        End If
                    Else
                        If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                            NorthPlayedHonorCardClub = "Y"
                            NorthPlayedHonorCardClubInRound = PlayRound
                        End If
                    End If
                Else
                    If CardSuit = "D" Then
                        If PlayHandDirection = "U" Then
                            If CardValue <= 4 Then
                                NorthPlayedHonorCardDiamond = "Y"
                                NorthPlayedHonorCardDiamondInRound = PlayRound
                            End If
                        Else
                            If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                                NorthPlayedHonorCardDiamond = "Y"
                                NorthPlayedHonorCardDiamondInRound = PlayRound
                            End If
                        End If
                    Else
                    End If
                End If
            End If
        End If

        ' Routes to the suit's removal section. H falls into the heart block below, C and D jump
        ' to their labels, and every other letter, S included, is handled as a spade.
        If CardSuit = "H" Then
        Else
            If CardSuit = "C" Then GoTo ClubsPlayed
            If CardSuit = "D" Then GoTo DiamondsPlayed

            ' In all four sections the suit range is reset before the card's named field is
            ' blanked.
            Call ResetNorthSuitRange("S")

            ' Each value maps to the spade field named for a rank, 1 to Ace down to 13 to Two, and
            ' setting it to "" marks that card gone. A value outside 1 to 13 blanks nothing.
            If CardValue = 1 Then
                NorthSpadesAce = ""
            Else
                If CardValue = 2 Then
                    NorthSpadesKing = ""
                Else
                    If CardValue = 3 Then
                        NorthSpadesQueen = ""
                    Else
                        If CardValue = 4 Then
                            NorthSpadesJack = ""
                        Else
                            If CardValue = 5 Then
                                NorthSpadesTen = ""
                            Else
                                If CardValue = 6 Then
                                    NorthSpadesNine = ""
                                Else
                                    If CardValue = 7 Then
                                        NorthSpadesEight = ""
                                    Else
                                        If CardValue = 8 Then
                                            NorthSpadesSeven = ""
                                        Else
                                            If CardValue = 9 Then
                                                NorthSpadesSix = ""
                                            Else
                                                If CardValue = 10 Then
                                                    NorthSpadesFive = ""
                                                Else
                                                    If CardValue = 11 Then
                                                        NorthSpadesFour = ""
                                                    Else
                                                        If CardValue = 12 Then
                                                            NorthSpadesThree = ""
                                                        Else
                                                            If CardValue = 13 Then
                                                                NorthSpadesTwo = ""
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
            End If
            ' Exiting here keeps the spade path from running into the heart section below.
            Exit Sub
        End If

        ' Hearts use flat tests, each with its own Exit Sub, so once a value matches no later test
        ' and no club code runs.
        Call ResetNorthSuitRange("H")
        If CardValue = 1 Then
            NorthHeartsAce = ""
            Exit Sub
        End If
        If CardValue = 2 Then
            NorthHeartsKing = ""
            Exit Sub
        End If
        If CardValue = 3 Then
            NorthHeartsQueen = ""
            Exit Sub
        End If
        If CardValue = 4 Then
            NorthHeartsJack = ""
            Exit Sub
        End If
        If CardValue = 5 Then
            NorthHeartsTen = ""
            Exit Sub
        End If
        If CardValue = 6 Then
            NorthHeartsNine = ""
            Exit Sub
        End If
        If CardValue = 7 Then
            NorthHeartsEight = ""
            Exit Sub
        End If
        If CardValue = 8 Then
            NorthHeartsSeven = ""
            Exit Sub
        End If
        If CardValue = 9 Then
            NorthHeartsSix = ""
            Exit Sub
        End If
        If CardValue = 10 Then
            NorthHeartsFive = ""
            Exit Sub
        End If
        If CardValue = 11 Then
            NorthHeartsFour = ""
            Exit Sub
        End If
        If CardValue = 12 Then
            NorthHeartsThree = ""
            Exit Sub
        End If
        If CardValue = 13 Then
            NorthHeartsTwo = ""
            Exit Sub
        End If

' Reached by the GoTo for suit C.
ClubsPlayed:
        Call ResetNorthSuitRange("C")

        If CardValue = 1 Then
            NorthClubsAce = ""
        Else
            If CardValue = 2 Then
                NorthClubsKing = ""
            Else
                If CardValue = 3 Then
                    NorthClubsQueen = ""
                Else
                    If CardValue = 4 Then
                        NorthClubsJack = ""
                    Else
                        If CardValue = 5 Then
                            NorthClubsTen = ""
                        Else
                            If CardValue = 6 Then
                                NorthClubsNine = ""
                            Else
                                If CardValue = 7 Then
                                    NorthClubsEight = ""
                                Else
                                    If CardValue = 8 Then
                                        NorthClubsSeven = ""
                                    Else
                                        If CardValue = 9 Then
                                            NorthClubsSix = ""
                                        Else
                                            If CardValue = 10 Then
                                                NorthClubsFive = ""
                                            Else
                                                If CardValue = 11 Then
                                                    NorthClubsFour = ""
                                                Else
                                                    If CardValue = 12 Then
                                                        NorthClubsThree = ""
                                                    Else
                                                        If CardValue = 13 Then
                                                            NorthClubsTwo = ""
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
        End If
        ' Stops the club path before the diamond label, so the diamond section is reached only
        ' through its GoTo.
        Exit Sub

DiamondsPlayed:
        Call ResetNorthSuitRange("D")

        If CardValue = 1 Then
            NorthDiamondsAce = ""
        Else
            If CardValue = 2 Then
                NorthDiamondsKing = ""
            Else
                If CardValue = 3 Then
                    NorthDiamondsQueen = ""
                Else
                    If CardValue = 4 Then
                        NorthDiamondsJack = ""
                    Else
                        If CardValue = 5 Then
                            NorthDiamondsTen = ""
                        Else
                            If CardValue = 6 Then
                                NorthDiamondsNine = ""
                            Else
                                If CardValue = 7 Then
                                    NorthDiamondsEight = ""
                                Else
                                    If CardValue = 8 Then
                                        NorthDiamondsSeven = ""
                                    Else
                                        If CardValue = 9 Then
                                            NorthDiamondsSix = ""
                                        Else
                                            If CardValue = 10 Then
                                                NorthDiamondsFive = ""
                                            Else
                                                If CardValue = 11 Then
                                                    NorthDiamondsFour = ""
                                                Else
                                                    If CardValue = 12 Then
                                                        NorthDiamondsThree = ""
                                                    Else
                                                        If CardValue = 13 Then
                                                            NorthDiamondsTwo = ""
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
        End If


    End Sub

    ''' <summary>
    ''' Walks North's spade slice upward from NorthSpadeStartAt and plays the second live card it
    ''' meets. It plays the first live card instead when only one spade is left, or when
    ''' PlayFirstOrSecond is "F", which is then cleared. Example: with live values 2, 5, 9 and no
    ''' flag, 2 raises TempCounter to 1 and 5 is played.
    ''' </summary>
    Public Sub NorthSpadePlaySecondHighest()
        Dim DummyCardValue As Integer
        ' TempCounter counts live cards passed over; a card is always chosen by the time it
        ' reaches 1 and another live card appears.
        Dim TempCounter As Integer = 0, CurrentIndex As Integer

        CurrentIndex = NorthSpadeStartAt
        Do
            ' This block exits on the card to play in two cases: it is the only spade left, or a
            ' card has already been skipped. A value 1 is played at once under flag "F"; otherwise
            ' it is counted as the skipped card.
            If NorthHandDiscard(CurrentIndex) <> "P" Then
                If NorthTotalSpadeCount = 1 Then
                    Exit Do
                ElseIf TempCounter = 1 Then
                    Exit Do
                ElseIf SortedNorthHandValue(CurrentIndex) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        Exit Do
                    Else
                        TempCounter = TempCounter + 1
                        ' Jumping past the second block keeps the ace from being counted twice.
                        ' With live values 1, 3, 7 and no flag, the ace is skipped and 3 is
                        ' played.
                        GoTo SPDS2H2
                    End If
                End If
            End If

            ' A live non-ace card reaching here with TempCounter 0 is played under "F". Otherwise
            ' it is counted and skipped.
            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalSpadeCount = 1 Then
                    Exit Do
                Else
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        Exit Do
                    Else
                        If TempCounter = 0 Then
                            TempCounter = TempCounter + 1
                        Else
                            Exit Do
                        End If
                    End If
                End If
            End If

SPDS2H2:
            ' Past the slice end, a live value 1 at NorthSpadeStartAt is played as a fallback.
            ' Failing that, GoTo SPDS2H1 skips every play step, so nothing is marked and
            ' RecordNorthResults gets whatever NorthCardSuitPlayed and NorthCardValuePlayed
            ' already hold.
            CurrentIndex = CurrentIndex + 1
            If CurrentIndex <= NorthSpadeEndAt Then
            Else
                If SortedNorthHandValue(NorthSpadeStartAt) = 1 Then
                    If NorthHandDiscard(NorthSpadeStartAt) <> "P" Then
                        CurrentIndex = NorthSpadeStartAt
                        Exit Do
                    End If
                End If
                GoTo SPDS2H1
            End If
        Loop

        ' Marking "P" removes the card from every later scan, since each loop passes over "P"
        ' entries.
        NorthHandDiscard(CurrentIndex) = "P"

        NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
        NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
        DummyCardValue = SortedNorthHandValue(CurrentIndex)
        ' RecordPlayedCard receives seat "N" with the card's raw suit and value. The same index
        ' supplies the image for the North slot on the table form.
        Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
        frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

        ' NorthTotalSpadeCount is what the one-card test reads on the next call, so it must drop
        ' with each play.
        PlayNorthRemainingSpadesCount = PlayNorthRemainingSpadesCount - 1
        NorthTotalSpadeCount = NorthTotalSpadeCount - 1

        ' Parsed as PlayTrumpSuit = "S" Or (SelectedNorthTrumpSuit = "N" And
        ' HoldSelectedNorthTrumpSuit = "S"). ResetNorthTrumpRange runs only when either test names
        ' spades.
        If PlayTrumpSuit = "S" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "S" Then
            Call ResetNorthTrumpRange()
        End If

' Both the play path and the no-card jump land here. RecordNorthResults then resets the range of
' the recorded suit once more.
SPDS2H1:
        Call ResetNorthSuitRange("S")

        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Walks the spade slice downward from NorthSpadeEndAt and normally plays the second live card
    ''' met. It plays the first live card instead when one spade is left, when a live value 1 sits
    ''' at NorthSpadeStartAt, or when PlayFirstOrSecond is "F". Example: with live values 2, 6, 11
    ''' and no ace, 11 is skipped and 6 is played; with live 1, 6, 11, 11 is played at once.
    ''' </summary>
    Public Sub NorthSpadePlaySecondLowest()

        Dim DummyCardValue As Integer
        Dim TempCounter As Integer = 0
        Dim CurrentIndex As Integer

        CurrentIndex = NorthSpadeEndAt
        Do
            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalSpadeCount = 1 Then
                Else
                    ' A live ace at the slice start makes the lowest live card the one played. The
                    ' flag is cleared here whether or not it held "F".
                    If SortedNorthHandValue(NorthSpadeStartAt) = 1 And NorthHandDiscard(NorthSpadeStartAt) <> "P" Then
                        PlayFirstOrSecond = ""
                    Else
                        If PlayFirstOrSecond = "F" Then
                            PlayFirstOrSecond = ""
                        Else
                            ' On the second live card TempCounter is already 1, so this test fails
                            ' and the card falls through to be played.
                            If TempCounter = 0 Then
                                TempCounter = TempCounter + 1
                                GoTo NSSL1
                            End If
                        End If
                    End If
                End If

                ' The play steps run inside the loop and finish with Exit Do, so at most one card
                ' is marked per call.
                NorthHandDiscard(CurrentIndex) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
                NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
                DummyCardValue = SortedNorthHandValue(CurrentIndex)
                Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
                frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

                NorthTotalSpadeCount = NorthTotalSpadeCount - 1
                PlayNorthRemainingSpadesCount = PlayNorthRemainingSpadesCount - 1

                If PlayTrumpSuit = "S" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "S" Then
                    Call ResetNorthTrumpRange()
                End If
                Exit Do
            End If
NSSL1:
            ' Dropping below NorthSpadeStartAt with nothing played leaves the previous suit and
            ' value for RecordNorthResults, as in the highest routine.
            CurrentIndex = CurrentIndex - 1
            If CurrentIndex >= NorthSpadeStartAt Then
            Else
                Exit Do
            End If
        Loop

        Call ResetNorthSuitRange("S")
        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Same scan as the spade second-highest routine, but over NorthHeartStartAt to
    ''' NorthHeartEndAt. It uses NorthTotalHeartCount for the one-card test, plus the heart counters
    ''' and trump letter H.
    ''' </summary>
    Public Sub NorthHeartPlaySecondHighest()

        Dim DummyCardValue As Integer
        Dim TempCounter As Integer = 0, CurrentIndex As Integer

        CurrentIndex = NorthHeartStartAt
        Do
            If NorthHandDiscard(CurrentIndex) <> "P" Then
                If NorthTotalHeartCount = 1 Then
                    Exit Do
                ElseIf TempCounter = 1 Then
                    Exit Do
                ElseIf SortedNorthHandValue(CurrentIndex) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        Exit Do
                    Else
                        TempCounter = TempCounter + 1
                        ' Skips the second block so the ace is counted only once.
                        GoTo NHSH2
                    End If
                End If
            End If

            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalHeartCount = 1 Then
                    Exit Do
                Else
                    ' First live non-ace heart: played under "F", otherwise counted and skipped.
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        Exit Do
                    Else
                        If TempCounter = 0 Then
                            TempCounter = TempCounter + 1
                        Else
                            Exit Do
                        End If
                    End If
                End If
            End If

NHSH2:
            CurrentIndex = CurrentIndex + 1
            If CurrentIndex <= NorthHeartEndAt Then
            Else
                ' Fallback as in spades: a live value 1 at NorthHeartStartAt is played; otherwise
                ' NHSH1 bypasses every play step.
                If SortedNorthHandValue(NorthHeartStartAt) = 1 Then
                    If NorthHandDiscard(NorthHeartStartAt) <> "P" Then
                        CurrentIndex = NorthHeartStartAt
                        Exit Do
                    End If
                End If
                GoTo NHSH1
            End If
        Loop

        NorthHandDiscard(CurrentIndex) = "P"

        NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
        NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
        DummyCardValue = SortedNorthHandValue(CurrentIndex)
        Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
        frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

        PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
        ' NorthTotalHeartCount feeds the one-card test of every later heart call.
        NorthTotalHeartCount = NorthTotalHeartCount - 1

        ' Same precedence as the spade test, so heart trump or the N/H selection pair triggers
        ' ResetNorthTrumpRange.
        If PlayTrumpSuit = "H" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H" Then
            Call ResetNorthTrumpRange()
        End If

NHSH1:
        Call ResetNorthSuitRange("H")

        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Mirror of the spade second-lowest scan, walking the heart slice from NorthHeartEndAt down to
    ''' NorthHeartStartAt.
    ''' </summary>
    Public Sub NorthHeartPlaySecondLowest()
        Dim DummyCardValue As Integer
        Dim TempCounter As Integer = 0, CurrentIndex As Integer

        CurrentIndex = NorthHeartEndAt
        Do
            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalHeartCount = 1 Then
                Else
                    ' A live value 1 at the slice start makes the first live heart from the bottom
                    ' the one played, and clears the flag.
                    If SortedNorthHandValue(NorthHeartStartAt) = 1 And NorthHandDiscard(NorthHeartStartAt) <> "P" Then
                        PlayFirstOrSecond = ""
                    Else
                        If PlayFirstOrSecond = "F" Then
                            PlayFirstOrSecond = ""
                        Else
                            ' The first live heart is skipped only when TempCounter is 0; the next
                            ' live one is played.
                            If TempCounter = 0 Then
                                TempCounter = TempCounter + 1
                                GoTo NHSL1
                            End If
                        End If
                    End If

                End If

                NorthHandDiscard(CurrentIndex) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
                NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
                DummyCardValue = SortedNorthHandValue(CurrentIndex)
                Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
                frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

                NorthTotalHeartCount = NorthTotalHeartCount - 1
                PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1

                If PlayTrumpSuit = "H" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H" Then
                    Call ResetNorthTrumpRange()
                End If
                Exit Do
            End If
NHSL1:
            ' Scanning past NorthHeartStartAt without a play leaves the previous suit and value
            ' for RecordNorthResults.
            CurrentIndex = CurrentIndex - 1
            If CurrentIndex >= NorthHeartStartAt Then
            Else
                Exit Do
            End If
        Loop

        Call ResetNorthSuitRange("H")

        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Picks the same card as the spade version, but consumes PlayFirstOrSecond before the scan.
    ''' "F" presets TempCounter to 1, so the first live club is taken, ace or not. Unlike spades,
    ''' the flag is cleared even when only one club is left.
    ''' </summary>
    Public Sub NorthClubPlaySecondHighest()

        Dim DummyCardValue As Integer
        Dim TempCounter As Integer = 0, CurrentIndex As Integer


        ' With TempCounter preset to 1, the TempCounter = 1 test fires on the first live card.
        If PlayFirstOrSecond = "F" Then
            TempCounter = 1
            PlayFirstOrSecond = ""
        End If
        CurrentIndex = NorthClubStartAt
        Do
            If NorthHandDiscard(CurrentIndex) <> "P" Then
                If NorthTotalClubCount = 1 Then
                    Exit Do
                ElseIf TempCounter = 1 Then
                    Exit Do
                ElseIf SortedNorthHandValue(CurrentIndex) = 1 Then
                    TempCounter = TempCounter + 1
                    GoTo NCSH2
                End If
            End If

            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalClubCount = 1 Then
                    Exit Do
                Else
                    ' With no flag check, the first live non-ace club is always skipped here, and
                    ' the next live one is played.
                    If TempCounter = 0 Then
                        TempCounter = TempCounter + 1
                    Else
                        Exit Do
                    End If
                End If
            End If

NCSH2:
            CurrentIndex = CurrentIndex + 1
            If CurrentIndex <= NorthClubEndAt Then
            Else
                ' Fallback as in spades: a live value 1 at NorthClubStartAt is played; otherwise
                ' NCSH1 bypasses every play step.
                If SortedNorthHandValue(NorthClubStartAt) = 1 Then
                    If NorthHandDiscard(NorthClubStartAt) <> "P" Then
                        CurrentIndex = NorthClubStartAt
                        Exit Do
                    End If
                End If
                GoTo NCSH1
            End If
        Loop

        NorthHandDiscard(CurrentIndex) = "P"

        NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
        NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
        DummyCardValue = SortedNorthHandValue(CurrentIndex)
        Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
        frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

        PlayNorthRemainingClubsCount = PlayNorthRemainingClubsCount - 1
        NorthTotalClubCount = NorthTotalClubCount - 1

        ' ResetNorthTrumpRange runs when clubs are trump, or when the N/C selection pair holds.
        If PlayTrumpSuit = "C" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "C" Then
            Call ResetNorthTrumpRange()
        End If

NCSH1:
        Call ResetNorthSuitRange("C")

        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Plays the second live club walking down from NorthClubEndAt. It plays the first live club
    ''' when one club is left, when a live value 1 sits at NorthClubStartAt, or when
    ''' PlayFirstOrSecond was "F", which is read and cleared before the scan. Example: with live 3,
    ''' 8, 12 and no flag, 12 is skipped and 8 is played; with the flag, 12 is played.
    ''' </summary>
    Public Sub NorthClubPlaySecondLowest()

        Dim DummyCardValue As Integer
        Dim TempCounter As Integer = 0, CurrentIndex As Integer

        ' TempCounter 1 makes the TempCounter = 0 test fail, so the lowest live club is played.
        If PlayFirstOrSecond = "F" Then
            TempCounter = 1
            PlayFirstOrSecond = ""
        End If

        CurrentIndex = NorthClubEndAt
        Do
            If NorthHandDiscard(CurrentIndex) = "P" Then
            Else
                If NorthTotalClubCount = 1 Then
                Else
                    ' Here a live ace leaves PlayFirstOrSecond untouched, unlike the spade and
                    ' heart versions.
                    If SortedNorthHandValue(NorthClubStartAt) = 1 And NorthHandDiscard(NorthClubStartAt) <> "P" Then
                    Else
                        If TempCounter = 0 Then
                            TempCounter = TempCounter + 1
                            GoTo NCSL1
                        End If
                    End If
                End If

                NorthHandDiscard(CurrentIndex) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(CurrentIndex)
                NorthCardValuePlayed = SortedNorthHandValue(CurrentIndex)
                DummyCardValue = SortedNorthHandValue(CurrentIndex)
                Call RecordPlayedCard("N", SortedNorthHandSuit(CurrentIndex), SortedNorthHandValue(CurrentIndex))
                frmPlayTable.NorthCard.Image = SortedNorthHand(CurrentIndex)

                NorthTotalClubCount = NorthTotalClubCount - 1
                PlayNorthRemainingClubsCount = PlayNorthRemainingClubsCount - 1

                If PlayTrumpSuit = "C" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "C" Then
                    Call ResetNorthTrumpRange()
                End If
                Exit Do
            End If
NCSL1:
            ' Scanning past NorthClubStartAt without a play leaves the previous suit and value for
            ' RecordNorthResults.
            CurrentIndex = CurrentIndex - 1
            If CurrentIndex >= NorthClubStartAt Then
            Else
                Exit Do
            End If
        Loop

        ' RecordNorthResults then logs the club for PlayRound and blanks its named club field.
        Call ResetNorthSuitRange("C")
        Call RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

End Module
