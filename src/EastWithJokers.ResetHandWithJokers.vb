' Rebuilds East's hand state for a joker game and, when a trump suit is set, estimates how many
' sure tricks East holds as declarer. The first 12 entries of SortedEastHandSuit and
' SortedEastHandValue become per-suit totals, per-rank "Y" flags and per-rank array marks, and
' each joker (value 0) is counted as a trump. The flags then drive a winner count for each
' non-trump suit. Those counts decide whether East can run its side suits and which suits the
' DeclarerRunInSequence fields list to cash first. PlayTrumpSuit and PlayHandDirection are read,
' and every result goes into shared state declared outside this routine, so both must be set
' before the call.
Partial Module EastWithJokers

    Public Sub ResetEastHandWithJokers()
        'Reset declarer winner counts
        DeclarerCountSpadeWinners = 0
        DeclarerCountHeartWinners = 0
        DeclarerCountClubWinners = 0
        DeclarerCountDiamondWinners = 0
        'Initialsize and assign
        Dim Counter As Integer
        Dim Suit As String
        ' N is the number of hand positions read, so the loop visits indices 0 through 11 of the
        ' sorted arrays.
        Dim N As Integer = 12
        ' CardIndex maps a card value to a rank slot, with 0 for the Ace through 12 for the Two.
        Dim CardIndex As Integer = 0
        ' The loop only ever sets flags to "Y" and never clears one, so every rank flag is emptied
        ' first; otherwise a card from a previous hand would still read as held. Ace to Two and
        ' then Ten to Five are reset in two groups, and together they cover all 13 ranks of each
        ' suit.
        EastSpadesAce = ""
        EastSpadesKing = ""
        EastSpadesQueen = ""
        EastSpadesJack = ""
        EastSpadesFour = ""
        EastSpadesThree = ""
        EastSpadesTwo = ""
        EastHeartsAce = ""
        EastHeartsKing = ""
        EastHeartsQueen = ""
        EastHeartsJack = ""
        EastHeartsFour = ""
        EastHeartsThree = ""
        EastHeartsTwo = ""
        EastClubsAce = ""
        EastClubsKing = ""
        EastClubsQueen = ""
        EastClubsJack = ""
        EastClubsFour = ""
        EastClubsThree = ""
        EastClubsTwo = ""
        EastDiamondsAce = ""
        EastDiamondsKing = ""
        EastDiamondsQueen = ""
        EastDiamondsJack = ""
        EastDiamondsFour = ""
        EastDiamondsThree = ""
        EastDiamondsTwo = ""
        EastSpadesTen = ""
        EastSpadesNine = ""
        EastSpadesEight = ""
        EastSpadesSeven = ""
        EastSpadesSix = ""
        EastSpadesFive = ""
        EastHeartsTen = ""
        EastHeartsNine = ""
        EastHeartsEight = ""
        EastHeartsSeven = ""
        EastHeartsSix = ""
        EastHeartsFive = ""
        EastClubsTen = ""
        EastClubsNine = ""
        EastClubsEight = ""
        EastClubsSeven = ""
        EastClubsSix = ""
        EastClubsFive = ""
        EastDiamondsTen = ""
        EastDiamondsNine = ""
        EastDiamondsEight = ""
        EastDiamondsSeven = ""
        EastDiamondsSix = ""
        EastDiamondsFive = ""
        'Reset the suit card counts
        EastTotalSpadeCount = 0
        EastTotalHeartCount = 0
        EastTotalClubCount = 0
        EastTotalDiamondCount = 0
        'Populate the suit cards
        Counter = 0
        CardIndex = 0
        ' Each of the 12 positions adds to at most one suit total: none for a joker in no-trump or
        ' for a suit letter outside S, H, C and D.
        Do While (Counter < N)
            Suit = SortedEastHandSuit(Counter)
            ' A value of 0 marks a joker. It goes into the total of whichever suit PlayTrumpSuit
            ' names and sets no rank flag, so it lengthens the trump suit without ever counting as
            ' a side-suit winner. With PlayTrumpSuit "N" a joker is counted in no suit at all.
            If (SortedEastHandValue(Counter) = 0) Then 'Joker card counts in the trump suit
                If (PlayTrumpSuit = "S") Then
                    EastTotalSpadeCount = EastTotalSpadeCount + 1
                End If
                If (PlayTrumpSuit = "H") Then
                    EastTotalHeartCount = EastTotalHeartCount + 1
                End If
                If (PlayTrumpSuit = "C") Then
                    EastTotalClubCount = EastTotalClubCount + 1
                End If
                If (PlayTrumpSuit = "D") Then
                    EastTotalDiamondCount = EastTotalDiamondCount + 1
                End If
            Else
                ' Values are read as 1 for the Ace through 13 for the Two, so subtracting one
                ' gives the rank slot. For example, a value of 5 gives index 4 and sets the Ten
                ' flag, and a value of 13 gives index 12, the Two.
                CardIndex = (SortedEastHandValue(Counter) - 1)
                If (CardIndex <> -1) Then
                    ' CardCount is incremented rather than assigned, and this routine never clears
                    ' it, so it adds this hand's ranks onto whatever it held on entry. It tallies
                    ' by rank across all suits.
                    CardCount(CardIndex) = CardCount(CardIndex) + 1
                    ' Only S, H, C and D are recognised; any other suit letter has already reached
                    ' CardCount but touches no suit total, array slot or flag. The per-suit arrays
                    ' such as EastSpadeCount are only ever set to 1 here, never to 0.
                    If (Suit = "S") Then
                        EastSpadeCount(CardIndex) = 1
                        EastTotalSpadeCount = EastTotalSpadeCount + 1
                        If (CardIndex = 0) Then
                            EastSpadesAce = "Y"
                        ElseIf (CardIndex = 1) Then
                            EastSpadesKing = "Y"
                        ElseIf (CardIndex = 2) Then
                            EastSpadesQueen = "Y"
                        ElseIf (CardIndex = 3) Then
                            EastSpadesJack = "Y"
                        ElseIf (CardIndex = 4) Then
                            EastSpadesTen = "Y"
                        End If
                        ' The ElseIf chain breaks into separate Ifs here, but each test checks a
                        ' different index, so one card still sets only one flag. An index above 12
                        ' matches none of them.
                        If (CardIndex = 5) Then
                            EastSpadesNine = "Y"
                        End If
                        If (CardIndex = 6) Then
                            EastSpadesEight = "Y"
                        End If
                        If (CardIndex = 7) Then
                            EastSpadesSeven = "Y"
                        End If
                        If (CardIndex = 8) Then
                            EastSpadesSix = "Y"
                        End If
                        If (CardIndex = 9) Then
                            EastSpadesFive = "Y"
                        End If
                        If (CardIndex = 10) Then
                            EastSpadesFour = "Y"
                        ElseIf (CardIndex = 11) Then
                            EastSpadesThree = "Y"
                        ElseIf (CardIndex = 12) Then
                            EastSpadesTwo = "Y"
                        Else
                        End If

                    ElseIf (Suit = "H") Then
                        ' Hearts follow the spade branch exactly: mark the array slot, add to the
                        ' suit total, then set the single rank flag that matches the index.
                        EastHeartCount(CardIndex) = 1
                        EastTotalHeartCount = EastTotalHeartCount + 1
                        If (CardIndex = 0) Then
                            EastHeartsAce = "Y"
                        ElseIf (CardIndex = 1) Then
                            EastHeartsKing = "Y"
                        ElseIf (CardIndex = 2) Then
                            EastHeartsQueen = "Y"
                        ElseIf (CardIndex = 3) Then
                            EastHeartsJack = "Y"
                        ElseIf (CardIndex = 4) Then
                            EastHeartsTen = "Y"
                        End If
                        If (CardIndex = 5) Then
                            EastHeartsNine = "Y"
                        End If
                        If (CardIndex = 6) Then
                            EastHeartsEight = "Y"
                        End If
                        If (CardIndex = 7) Then
                            EastHeartsSeven = "Y"
                        End If
                        If (CardIndex = 8) Then
                            EastHeartsSix = "Y"
                        End If
                        If (CardIndex = 9) Then
                            EastHeartsFive = "Y"
                        End If
                        If (CardIndex = 10) Then
                            EastHeartsFour = "Y"
                        ElseIf (CardIndex = 11) Then
                            EastHeartsThree = "Y"
                        ElseIf (CardIndex = 12) Then
                            EastHeartsTwo = "Y"
                        Else
                        End If
                    ElseIf (Suit = "C") Then
                        ' Clubs are recorded the same way, so a club Ace (value 1) sets
                        ' EastClubCount(0), EastClubsAce and one more club in the total.
                        EastClubCount(CardIndex) = 1
                        EastTotalClubCount = EastTotalClubCount + 1
                        If (CardIndex = 0) Then
                            EastClubsAce = "Y"
                        ElseIf (CardIndex = 1) Then
                            EastClubsKing = "Y"
                        ElseIf (CardIndex = 2) Then
                            EastClubsQueen = "Y"
                        ElseIf (CardIndex = 3) Then
                            EastClubsJack = "Y"
                        ElseIf (CardIndex = 4) Then
                            EastClubsTen = "Y"
                        End If
                        If (CardIndex = 5) Then
                            EastClubsNine = "Y"
                        End If
                        If (CardIndex = 6) Then
                            EastClubsEight = "Y"
                        End If
                        If (CardIndex = 7) Then
                            EastClubsSeven = "Y"
                        End If
                        If (CardIndex = 8) Then
                            EastClubsSix = "Y"
                        End If
                        If (CardIndex = 9) Then
                            EastClubsFive = "Y"
                        End If
                        If (CardIndex = 10) Then
                            EastClubsFour = "Y"
                        ElseIf (CardIndex = 11) Then
                            EastClubsThree = "Y"
                        ElseIf (CardIndex = 12) Then
                            EastClubsTwo = "Y"
                        Else
                        End If
                    ElseIf (Suit = "D") Then
                        ' Diamonds add to the total before marking the array slot; the two writes
                        ' are independent, so their order has no effect.
                        EastTotalDiamondCount = EastTotalDiamondCount + 1
                        EastDiamondCount(CardIndex) = 1
                        If (CardIndex = 0) Then
                            EastDiamondsAce = "Y"
                        ElseIf (CardIndex = 1) Then
                            EastDiamondsKing = "Y"
                        ElseIf (CardIndex = 2) Then
                            EastDiamondsQueen = "Y"
                        ElseIf (CardIndex = 3) Then
                            EastDiamondsJack = "Y"
                        ElseIf (CardIndex = 4) Then
                            EastDiamondsTen = "Y"
                        End If
                        If (CardIndex = 5) Then
                            EastDiamondsNine = "Y"
                        End If
                        If (CardIndex = 6) Then
                            EastDiamondsEight = "Y"
                        End If
                        If (CardIndex = 7) Then
                            EastDiamondsSeven = "Y"
                        End If
                        If (CardIndex = 8) Then
                            EastDiamondsSix = "Y"
                        End If
                        If (CardIndex = 9) Then
                            EastDiamondsFive = "Y"
                        End If
                        If (CardIndex = 10) Then
                            EastDiamondsFour = "Y"
                        ElseIf (CardIndex = 11) Then
                            EastDiamondsThree = "Y"
                        ElseIf (CardIndex = 12) Then
                            EastDiamondsTwo = "Y"
                        Else
                        End If
                    Else
                    End If
                End If
            End If
            ' The counter advances after all branches, so jokers and unrecognised suits still move
            ' the loop on and it ends after exactly 12 positions.
            Counter = Counter + 1
        Loop
        'Determine Winners Declarer
        If (PlayTrumpSuit = "N") Then
        Else
            ' Everything from here to the end sits in the Else of the no-trump test. With
            ' PlayTrumpSuit "N", the winner counts stay at the zero set at the top and no sequence
            ' field is written. The trump suit itself takes the empty Then branch, so trump
            ' winners are never counted.
            If (PlayTrumpSuit = "S") Then
            Else
                ' A side suit scores winners only when East holds its Ace, and the Ace alone
                ' counts one. PlayHandDirection then chooses which ranks extend the run, and the
                ' first missing rank ends it with a jump to ESPDone.
                If (EastSpadesAce = "Y") Then
                    DeclarerCountSpadeWinners += 1
                    ' With "U" the run continues downward through King, Queen, Jack, Ten, Nine,
                    ' Eight, Seven and Six, for at most nine winners. Example: A K Q 7 gives Ace
                    ' 1, King 2, Queen 3, and the missing Jack stops the count at 3 even though
                    ' the Seven is held.
                    If (PlayHandDirection = "U") Then
                        If (EastSpadesKing = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesQueen = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesJack = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesTen = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesNine = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesEight = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesSeven = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesSix = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                    End If
                    ' With "D" the run climbs from the Two through the Nine, again for at most
                    ' nine. Example: A 2 3 5 counts Ace, Two and Three for 3 and stops at the
                    ' missing Four. A completed "U" ladder also reaches this test, which is then
                    ' false. With any other direction only the Ace counts.
                    If (PlayHandDirection = "D") Then
                        If (EastSpadesTwo = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesThree = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesFour = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesFive = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesSix = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesSeven = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesEight = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                        If (EastSpadesNine = "Y") Then
                            DeclarerCountSpadeWinners += 1
                        Else
                            GoTo ESPDone
                        End If
                    End If
                End If
' ESPDone is the last statement inside the non-spade-trump Else, so a jump from any gap skips the
' rest of the spade ladder and carries on with hearts.
ESPDone:
            End If
            ' Hearts, clubs and diamonds repeat the spade scoring rank for rank, each with its own
            ' exit label, so a gap in one suit never cuts short the count of another.
            If (PlayTrumpSuit = "H") Then
            Else
                ' Without the heart Ace, hearts score no winners whatever else is held, and
                ' control drops straight to EHDone.
                If (EastHeartsAce = "Y") Then
                    DeclarerCountHeartWinners += 1
                    ' The "U" ladder for hearts ends at the Six, so A K Q J T 9 8 7 6 gives nine
                    ' heart winners while A K J gives two.
                    If (PlayHandDirection = "U") Then
                        If (EastHeartsKing = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsQueen = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsJack = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsTen = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsNine = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsEight = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsSeven = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsSix = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                    End If
                    ' The "D" ladder for hearts climbs Two to Nine, and Ten through King never
                    ' count under "D" even when held. For example, A K Q 2 counts only the Ace and
                    ' the Two, for two winners.
                    If (PlayHandDirection = "D") Then
                        If (EastHeartsTwo = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsThree = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsFour = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsFive = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsSix = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsSeven = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsEight = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                        If (EastHeartsNine = "Y") Then
                            DeclarerCountHeartWinners += 1
                        Else
                            GoTo EHDone
                        End If
                    End If
                End If
' Control reaches EHDone from a gap, from a finished ladder or from a missing Ace; in each case
' the club test runs next.
EHDone:
            End If
            If (PlayTrumpSuit = "C") Then
            Else
                ' Clubs score the same way. For example, under "U" with A K Q J T 9 8 7 6 all held
                ' the ladder runs to the end and gives nine club winners.
                If (EastClubsAce = "Y") Then
                    DeclarerCountClubWinners += 1
                    If (PlayHandDirection = "U") Then
                        If (EastClubsKing = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsQueen = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsJack = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsTen = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsNine = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsEight = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsSeven = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsSix = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If

                    End If
                    ' Under "D" clubs climb from the Two, and the first rank not held ends the
                    ' count at whatever total it has reached.
                    If (PlayHandDirection = "D") Then
                        If (EastClubsTwo = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsThree = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsFour = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsFive = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsSix = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsSeven = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsEight = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                        If (EastClubsNine = "Y") Then
                            DeclarerCountClubWinners += 1
                        Else
                            GoTo ECLDone
                        End If
                    End If
                End If
' ECLDone closes the club scoring, so a club gap never affects the diamond count below.
ECLDone:
            End If
            ' Diamonds are scored last. Their exit label EDIDone lies after the End If of the
            ' diamond-trump test, so diamond trumps, a missing diamond Ace and any diamond gap all
            ' reach the same point.
            If (PlayTrumpSuit = "D") Then
            Else
                If (EastDiamondsAce = "Y") Then
                    DeclarerCountDiamondWinners += 1
                    ' The diamond "U" ladder matches the other suits; A K 9 gives two winners
                    ' because the missing Queen stops it.
                    If (PlayHandDirection = "U") Then
                        If (EastDiamondsKing = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsQueen = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsJack = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsTen = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsNine = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsEight = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsSeven = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsSix = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                    End If
                    ' The diamond "D" ladder also matches; A 2 3 4 gives four winners and the
                    ' missing Five stops it.
                    If (PlayHandDirection = "D") Then
                        If (EastDiamondsTwo = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsThree = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsFour = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsFive = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsSix = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsSeven = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsEight = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                        If (EastDiamondsNine = "Y") Then
                            DeclarerCountDiamondWinners += 1
                        Else
                            GoTo EDIDone
                        End If
                    End If
                End If
            End If
EDIDone:
            ' DeclarerWinnerCountDiff will hold how many side-suit cards are not counted winners.
            ' Trump cards and jokers never enter it because the trump suit is skipped in each test
            ' below.
            DeclarerWinnerCountDiff = 0
            'Check for Not Trump Suit and if Single Suit Run in Sequence From Ace
            Counter = 0
            ' Each non-trump suit holding cards adds its total minus its winners. Example with
            ' hearts trumps: spades A K Q (3 cards, 3 winners), clubs A 5 under "U" (2 cards, 1
            ' winner) and diamonds 7 (1 card, 0 winners) give 0 + 1 + 1 = 2.
            If (PlayTrumpSuit <> "S") And (EastTotalSpadeCount > 0) Then
                DeclarerWinnerCountDiff = EastTotalSpadeCount - DeclarerCountSpadeWinners
                Counter = EastTotalSpadeCount
            End If
            If (PlayTrumpSuit <> "H") And (EastTotalHeartCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalHeartCount - DeclarerCountHeartWinners
                Counter = Counter + EastTotalHeartCount
            End If
            If (PlayTrumpSuit <> "C") And (EastTotalClubCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalClubCount - DeclarerCountClubWinners
                Counter = Counter + EastTotalClubCount
            End If
            If (PlayTrumpSuit <> "D") And (EastTotalDiamondCount > 0) Then
                DeclarerWinnerCountDiff = DeclarerWinnerCountDiff + EastTotalDiamondCount - DeclarerCountDiamondWinners
                Counter = Counter + EastTotalDiamondCount
            End If

            ' Two or fewer non-winning side cards mark East as able to run its suits, and exactly
            ' two also sets DeclarerHoldOneTrump. The example above gives 2, so both become "Y". A
            ' value of 3 or more skips to ESThree and leaves every sequence field as it was on
            ' entry.
            If DeclarerWinnerCountDiff <= 2 Then
                If DeclarerWinnerCountDiff = 2 Then DeclarerHoldOneTrump = "Y"
                DeclarerRunInSequence = "Y"
                ' First pass: each non-trump suit in which every card is a winner is queued into
                ' the next free slot, in the fixed order spades, hearts, clubs, diamonds. In the
                ' example only spades qualify, so Suit1 becomes "S". This routine never clears the
                ' three slots, so the emptiness tests see their values from before the call.
                If (EastTotalSpadeCount = DeclarerCountSpadeWinners) And (PlayTrumpSuit <> "S") And (EastTotalSpadeCount > 0) Then
                    DeclarerRunInSequenceSuit1 = "S"
                End If
                If (EastTotalHeartCount = DeclarerCountHeartWinners) And (PlayTrumpSuit <> "H") And (EastTotalHeartCount > 0) Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DeclarerRunInSequenceSuit2 = "H"
                    End If
                End If
                If (EastTotalClubCount = DeclarerCountClubWinners) And (PlayTrumpSuit <> "C") And (EastTotalClubCount > 0) Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "C"
                    ElseIf DeclarerRunInSequenceSuit2 = "" Then
                        DeclarerRunInSequenceSuit2 = "C"
                    Else
                        DeclarerRunInSequenceSuit3 = "C"
                    End If
                End If
                If (EastTotalDiamondCount = DeclarerCountDiamondWinners) And (PlayTrumpSuit <> "D") And (EastTotalDiamondCount > 0) Then
                    If DeclarerRunInSequenceSuit1 = "" Then
                        DeclarerRunInSequenceSuit1 = "D"
                    ElseIf DeclarerRunInSequenceSuit2 = "" Then
                        DeclarerRunInSequenceSuit2 = "D"
                    Else
                        DeclarerRunInSequenceSuit3 = "D"
                    End If
                End If
                'Rank the applicable suits in order of winners.
                If DeclarerRunInSequenceSuit1 = "" Then
                    ' Second pass, reached only when no suit is entirely winners: the side suits
                    ' that hold at least one winner are ordered by pairwise comparisons of winner
                    ' counts. Each trump suit has its own hand-written branch. With spade trumps,
                    ' hearts take Suit1 first whenever they have a winner.
                    If (PlayTrumpSuit = "S") Then
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DeclarerCountClubWinners > 0 Then
                            ' No heart winners: clubs lead unless diamonds have strictly more
                            ' winners, in which case diamonds take Suit1 and clubs Suit2. A tie
                            ' keeps clubs first.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "C"
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Hearts also hold winners. If hearts have at least as many as
                                ' clubs, hearts keep Suit1, and clubs and diamonds fill Suit2 and
                                ' Suit3 by their own comparison with clubs winning ties. Example:
                                ' hearts 3, clubs 2, diamonds 2 gives H, C, D.
                                If DeclarerCountHeartWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    ' Clubs have more winners than hearts, so hearts end in the
                                    ' last filled slot. Clubs come before diamonds when clubs have
                                    ' at least as many winners; otherwise diamonds lead. Example:
                                    ' hearts 2, clubs 3, diamonds 1 gives C, D, H. With no diamond
                                    ' winners the order is C, H.
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        If DeclarerCountDiamondWinners > 0 Then
                                            If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                                DeclarerRunInSequenceSuit1 = "C"
                                                DeclarerRunInSequenceSuit2 = "D"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            Else
                                                DeclarerRunInSequenceSuit1 = "D"
                                                DeclarerRunInSequenceSuit2 = "C"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        Else
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                        DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If

                        Else
                            ' This is reached only when clubs have no winners. Diamonds are
                            ' placed, and ranked against hearts when hearts hold winners.
                            If DeclarerCountDiamondWinners > 0 Then
                                ' Diamonds are placed only while Suit2 is empty. With heart
                                ' winners, hearts and diamonds are compared and hearts win a tie.
                                ' With none, diamonds stand alone in Suit1, and the jump lands
                                ' where the branch would end anyway.
                                If DeclarerRunInSequenceSuit2 = "" Then
                                    DeclarerRunInSequenceSuit1 = "D"
                                    If DeclarerCountHeartWinners > 0 Then
                                        If DeclarerCountHeartWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit1 = "H"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        GoTo ESThree
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (PlayTrumpSuit = "H") Then
                        ' With heart trumps, spades take the provisional Suit1 that hearts held
                        ' under spade trumps, and the ordering that follows puts spades where
                        ' hearts were.
                        If DeclarerCountSpadeWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "S"
                        End If
                        If DeclarerCountClubWinners > 0 Then
                            ' No spade winners: diamonds are tested before clubs are placed. Clubs
                            ' lead when they have at least as many winners; with no diamond
                            ' winners clubs stand alone in Suit1.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit1 = "C"
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    DeclarerRunInSequenceSuit1 = "C"
                                    GoTo ESThree
                                End If
                            Else
                                ' Spades at least equal to clubs keep Suit1, and clubs and
                                ' diamonds then take Suit2 and Suit3 by their counts, clubs first
                                ' on a tie.
                                If DeclarerCountSpadeWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    ' Clubs have more winners than spades, so spades end in the
                                    ' last filled slot. Example: spades 1, clubs 2, diamonds 3
                                    ' fails the club-versus-diamond test and gives D, C, S.
                                    If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                        If DeclarerCountDiamondWinners > 0 Then
                                            If DeclarerCountClubWinners >= DeclarerCountDiamondWinners Then
                                                DeclarerRunInSequenceSuit1 = "C"
                                                DeclarerRunInSequenceSuit2 = "D"
                                                DeclarerRunInSequenceSuit3 = "S"
                                            Else
                                                DeclarerRunInSequenceSuit1 = "D"
                                                DeclarerRunInSequenceSuit2 = "C"
                                                DeclarerRunInSequenceSuit3 = "S"
                                            End If
                                        Else
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "C"
                                        DeclarerRunInSequenceSuit3 = "S"
                                    End If
                                End If
                            End If
                        Else
                            ' No club winners under heart trumps: spades and diamonds are
                            ' compared, with spades winning a tie, and only while Suit2 is empty.
                            If DeclarerCountDiamondWinners > 0 Then
                                If DeclarerRunInSequenceSuit2 = "" Then
                                    DeclarerRunInSequenceSuit1 = "D"
                                    If DeclarerCountSpadeWinners > 0 Then
                                        If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        GoTo ESThree
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (PlayTrumpSuit = "C") Then
                        ' With club trumps, hearts are the provisional Suit1, and spades take the
                        ' part clubs had under spade trumps, compared against diamonds.
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DeclarerCountSpadeWinners > 0 Then
                            ' No heart winners: spades lead unless diamonds have strictly more.
                            ' Example: spades 1, diamonds 2 gives D then S.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "S"
                                If DeclarerCountDiamondWinners > 0 Then
                                    If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                        DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                End If
                            Else
                                ' Hearts at least equal to spades keep Suit1, with spades and
                                ' diamonds ordered behind them. Otherwise hearts drop to the last
                                ' filled slot.
                                If DeclarerCountHeartWinners >= DeclarerCountSpadeWinners Then
                                    If DeclarerCountDiamondWinners > 0 Then
                                        If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit2 = "S"
                                            DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "S"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                Else
                                    If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                        If DeclarerCountDiamondWinners > 0 Then
                                            If DeclarerCountSpadeWinners >= DeclarerCountDiamondWinners Then
                                                DeclarerRunInSequenceSuit1 = "S"
                                                DeclarerRunInSequenceSuit2 = "D"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            Else
                                                DeclarerRunInSequenceSuit1 = "D"
                                                DeclarerRunInSequenceSuit2 = "S"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        Else
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "D"
                                        DeclarerRunInSequenceSuit2 = "S"
                                        DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If

                        Else
                            ' No spade winners under club trumps: only hearts and diamonds can be
                            ' placed, hearts first on a tie. If neither holds a winner, Suit1
                            ' stays empty.
                            If DeclarerCountDiamondWinners > 0 Then
                                If DeclarerRunInSequenceSuit2 = "" Then
                                    DeclarerRunInSequenceSuit1 = "D"
                                    If DeclarerCountHeartWinners > 0 Then
                                        If DeclarerCountHeartWinners >= DeclarerCountDiamondWinners Then
                                            DeclarerRunInSequenceSuit1 = "H"
                                            DeclarerRunInSequenceSuit2 = "D"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "D"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        GoTo ESThree
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (PlayTrumpSuit = "D") Then
                        ' With diamond trumps, hearts are the provisional Suit1, and clubs are
                        ' compared against spades, with clubs winning ties.
                        If DeclarerCountHeartWinners > 0 Then
                            DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If DeclarerCountClubWinners > 0 Then
                            ' No heart winners: clubs lead unless spades have strictly more, in
                            ' which case the order is S, C.
                            If DeclarerRunInSequenceSuit1 = "" Then
                                DeclarerRunInSequenceSuit1 = "C"
                                If DeclarerCountSpadeWinners > 0 Then
                                    If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                        DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DeclarerRunInSequenceSuit1 = "S"
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Hearts at least equal to clubs keep Suit1. Example: hearts 2,
                                ' clubs 2, spades 3 keeps H first, then spades beat clubs for
                                ' Suit2, giving H, S, C.
                                If DeclarerCountHeartWinners >= DeclarerCountClubWinners Then
                                    If DeclarerCountSpadeWinners > 0 Then
                                        If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                            DeclarerRunInSequenceSuit2 = "C"
                                            DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DeclarerRunInSequenceSuit3 = "C"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                Else
                                    ' Clubs have more winners than hearts, so hearts end in the
                                    ' last filled slot, and clubs precede spades unless spades
                                    ' have strictly more.
                                    If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                        If DeclarerCountSpadeWinners > 0 Then
                                            If DeclarerCountClubWinners >= DeclarerCountSpadeWinners Then
                                                DeclarerRunInSequenceSuit1 = "C"
                                                DeclarerRunInSequenceSuit2 = "S"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            Else
                                                DeclarerRunInSequenceSuit1 = "S"
                                                DeclarerRunInSequenceSuit2 = "C"
                                                DeclarerRunInSequenceSuit3 = "H"
                                            End If
                                        Else
                                            DeclarerRunInSequenceSuit1 = "C"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        DeclarerRunInSequenceSuit1 = "S"
                                        DeclarerRunInSequenceSuit2 = "C"
                                        DeclarerRunInSequenceSuit3 = "H"
                                    End If
                                End If
                            End If
                        Else
                            ' No club winners under diamond trumps: spades and hearts are
                            ' compared, hearts first on a tie. If Suit2 already holds a value from
                            ' before the call, nothing is assigned.
                            If DeclarerCountSpadeWinners > 0 Then
                                If DeclarerRunInSequenceSuit2 = "" Then
                                    DeclarerRunInSequenceSuit1 = "S"
                                    If DeclarerCountHeartWinners > 0 Then
                                        If DeclarerCountHeartWinners >= DeclarerCountSpadeWinners Then
                                            DeclarerRunInSequenceSuit1 = "H"
                                            DeclarerRunInSequenceSuit2 = "S"
                                        Else
                                            DeclarerRunInSequenceSuit1 = "S"
                                            DeclarerRunInSequenceSuit2 = "H"
                                        End If
                                    Else
                                        GoTo ESThree
                                    End If
                                Else
                                    GoTo ESThree
                                End If
                            End If
                        End If
                    Else
                        ' A PlayTrumpSuit other than N, S, H, C or D reaches here. No ranking
                        ' branch applies, so Suit1 stays empty while the flags from the difference
                        ' test remain set.
                        GoTo ESThree
                    End If
                Else
                    ' A suit made up entirely of winners already sits in Suit1, so the count-based
                    ' ranking is skipped.
                    GoTo ESThree
                End If
            Else
                ' More than two non-winning side cards: East is not treated as able to run its
                ' suits, and DeclarerRunInSequence, DeclarerHoldOneTrump and the three suit slots
                ' keep their values from before the call.
                GoTo ESThree
            End If
' ESThree is the single exit of the sequence logic, so each jump to it simply ends the routine
' with the fields set so far.
ESThree:
        End If

    End Sub

End Module
