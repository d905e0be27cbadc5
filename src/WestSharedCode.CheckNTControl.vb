' Measures, for each of West's four suits, how many cards West holds in one unbroken sequence from
' an end of the suit, and returns the four counts through ByRef parameters. Held cards are read
' from module-level flags named West<Suit><Rank>: a flag equal to "Y" counts as held, and any
' other value counts as not held. HandDirection picks the walk: "U" runs from the ace down through
' king, queen and on to the two, and "D" runs from the ace to the two, three and on up to the
' king. Without the ace, the king (for "U") or the two (for "D") opens the run but is not counted.
' Suits are scored in a fixed order, spades, hearts, clubs, diamonds, and the first missing card
' in a run jumps ahead to the next suit.
Partial Module WestSharedCode

    ''' <summary>
    ''' Each Keep parameter is used only as an output, because it is reset on entry and anything the
    ''' caller passed in is discarded. HandDirection is only read. Only "U" and "D" are acted on;
    ''' with any other value a suit scores 1 if its ace is held and 0 otherwise. With the ace held a
    ''' suit scores from 1 to 13. Without it a suit scores from 0 to 11, because the opening king or
    ''' two adds nothing.
    ''' </summary>
    Public Sub WestCheckNTControl(ByRef HandDirection As String, ByRef KeepSpades As Integer, ByRef KeepHearts As Integer, ByRef KeepClubs As Integer, ByRef KeepDiamonds As Integer)

        ' Every suit section below only adds to its count, so these resets are what make a suit
        ' with no qualifying run report 0 instead of the caller's earlier value.
        KeepSpades = 0
        KeepHearts = 0
        KeepClubs = 0
        KeepDiamonds = 0

        'Check Spades
        If WestSpadesAce = "Y" Then
            ' The ace is counted before the direction is checked, so it heads both walks: downward
            ' it leads king, queen and so on, and upward it leads two, three and so on. Example:
            ' an ace with no king and no two still scores 1 in either direction.
            KeepSpades = KeepSpades + 1
            ' Downward walk from the ace. Each held rank adds 1, and the first rank not held ends
            ' spades at once. Example: A K Q with no jack gives 1 + 1 + 1 = 3.
            If HandDirection = "U" Then
                ' The king is the first card after the ace on this walk. Without it the run is
                ' just the ace, and spades stay at 1.
                If WestSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    ' Jumping to hearts at a gap stops the count, so cards held below the gap
                    ' never join the run. Example: A K J with no queen stops here with 2, and the
                    ' jack is ignored.
                    GoTo Label2
                End If
                If WestSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' Each rank takes one step and one unit, so the count after a step equals the
                ' number of cards held from the ace down to that rank. Example: A down to the
                ' eight all held and no seven gives 7.
                If WestSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' Reaching this test means the ace through the three are all held, 12 so far. A
                ' held two completes the full 13-card suit. Control then passes the "D" test
                ' below, which fails for "U", and reaches the jump to hearts.
                If WestSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
            End If

            ' Upward walk from the ace: the two is checked next, then each higher rank up to the
            ' king. Example: A 2 3 with no four gives 3, and A with no two gives 1.
            If HandDirection = "D" Then
                If WestSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' As on the downward walk, the count equals the number of cards held from the ace
                ' up to the rank just checked. Example: A 2 3 4 5 6 with no seven gives 6.
                If WestSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' Reaching the king means the ace and two through queen are held, which scores 12;
                ' a held king makes 13.
                If WestSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
            End If
            ' This jump keeps an ace holder out of the no-ace blocks below. Without it, a held
            ' king or two would start a second run and add to a count that already includes the
            ' ace. A direction other than "U" or "D" also lands here, so spades end at 1.
            GoTo Label2
        End If

        ' Reached with no ace held. The king only opens this
        ' run and is not counted itself; each held card from the queen down adds 1. Example: K Q J
        ' with no ace gives 2, and K with no queen gives 0.
        If HandDirection = "U" Then
            ' Here the king is only a gate. When it is held, the queen is the first card that can
            ' score.
            If WestSpadesKing = "Y" Then
                If WestSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' The downward run with no ace is complete at the two, which gives the maximum of
                ' 11, queen through two.
                If WestSpadesTwo = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
            Else
                ' No ace and no king: no downward run exists, so spades stay at 0 and control
                ' moves on to hearts.
                GoTo Label2
            End If

        End If
        ' Upward counterpart of the block above. With no ace, a held two opens the run without
        ' scoring, and each held card from the three up adds 1. Example: 2 3 4 with no five gives
        ' 2, and 2 alone gives 0. On the "U" path this test fails, so a completed downward run
        ' falls through it to hearts.
        If HandDirection = "D" Then
            If WestSpadesTwo = "Y" Then
                ' The three is the first card that can score on this run. When it is missing, a
                ' held two is worth nothing.
                If WestSpadesThree = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFour = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesFive = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSix = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesSeven = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesEight = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesNine = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesTen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                If WestSpadesJack = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' At this point two through jack are held, worth 9 because the two is not counted.
                ' A held queen makes 10.
                If WestSpadesQueen = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
                ' The longest upward run without an ace, two through king, scores 11.
                If WestSpadesKing = "Y" Then
                    KeepSpades = KeepSpades + 1
                Else
                    GoTo Label2
                End If
            Else
                ' No ace and no two: spades stay at 0. A direction other than "U" or "D" skips
                ' both no-ace blocks and reaches hearts with spades at 0 as well.
                GoTo Label2
            End If
        End If

        'Check Hearts
Label2:
        ' Hearts repeat the spades rules exactly, with Label3 as the exit at any gap. No spades
        ' path leaves the routine, so hearts are scored whatever spades came to.
        If WestHeartsAce = "Y" Then
            KeepHearts = KeepHearts + 1
            ' Downward hearts walk from the ace. Example: A K Q J 10 with no nine gives 5.
            If HandDirection = "U" Then
                If WestHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    ' A with no king scores 1 for hearts, and the jump skips the upward block and
                    ' the no-ace blocks alike.
                    GoTo Label3
                End If
                If WestHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
            End If
            ' Upward hearts walk from the ace. Example: A 2 3 4 5 6 with no seven gives 6.
            If HandDirection = "D" Then
                If WestHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    ' Only a heart run of the ace and two through queen, without the king, ends
                    ' here at 12.
                    GoTo Label3
                End If
            End If
            ' Same guard as for spades. An ace holder must not fall into the no-ace blocks, where
            ' a held king or two would count a second run.
            GoTo Label3
        End If
        ' Without the ace, a held king opens the downward hearts run and adds nothing. Example: K
        ' Q J 10 with no nine gives 3.
        If HandDirection = "U" Then
            If WestHeartsKing = "Y" Then
                If WestHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTwo = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
            Else
                ' Neither ace nor king: hearts stay at 0.
                GoTo Label3
            End If
        End If
        ' Without the ace, a held two opens the upward hearts run and adds nothing. Example: 2 3
        ' with no four gives 1.
        If HandDirection = "D" Then
            If WestHeartsTwo = "Y" Then
                If WestHeartsThree = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFour = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsFive = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSix = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsSeven = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsEight = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsNine = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsTen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsJack = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsQueen = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
                If WestHeartsKing = "Y" Then
                    KeepHearts = KeepHearts + 1
                Else
                    GoTo Label3
                End If
            Else
                ' No ace and no two leaves hearts at 0. Any direction other than "U" or "D" also
                ' arrives at clubs with hearts at 0.
                GoTo Label3
            End If
        End If

        'Check Clubs
Label3:
        ' Clubs follow the same rules, with Label4, the start of diamonds, as the exit at any gap.
        ' Every hearts path reaches this point.
        If WestClubsAce = "Y" Then
            KeepClubs = KeepClubs + 1
            ' Downward clubs walk from the ace. Example: A K with no queen gives 2.
            If HandDirection = "U" Then
                If WestClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
            End If

            ' Upward clubs walk from the ace. Example: A 2 3 4 with no five gives 4.
            If HandDirection = "D" Then
                If WestClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
            End If
            ' Keeps a clubs ace holder out of the no-ace blocks, so the ace run is the only one
            ' counted.
            GoTo Label4
        End If

        ' Without the ace, a held king opens the downward clubs run without scoring. Example: K Q
        ' J with no ten gives 2.
        If HandDirection = "U" Then
            If WestClubsKing = "Y" Then
                If WestClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTwo = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
            Else
                ' No ace and no king leaves clubs at 0.
                GoTo Label4
            End If

        End If
        ' Without the ace, the two opens the upward clubs run without scoring. Example: 2 3 4 5
        ' with no six gives 3.
        If HandDirection = "D" Then
            If WestClubsTwo = "Y" Then
                If WestClubsThree = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFour = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsFive = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSix = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsSeven = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsEight = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsNine = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsTen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsJack = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsQueen = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
                If WestClubsKing = "Y" Then
                    KeepClubs = KeepClubs + 1
                Else
                    GoTo Label4
                End If
            Else
                ' No ace and no two leaves clubs at 0, and control goes on to diamonds.
                GoTo Label4
            End If
        End If

        'Check Diamonds
Label4:
        ' Diamonds are scored last, so a gap ends the whole routine with Exit Sub instead of
        ' jumping to a label. By this point the spades, hearts and clubs counts are already final.
        If WestDiamondsAce = "Y" Then
            KeepDiamonds = KeepDiamonds + 1
            ' Downward diamonds walk from the ace. Example: A K Q J with no ten gives 4.
            If HandDirection = "U" Then
                If WestDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    ' A with no king returns with diamonds at 1.
                    Exit Sub
                End If
                If WestDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            End If
            ' Upward diamonds walk from the ace. Example: A 2 with no three gives 2.
            If HandDirection = "D" Then
                If WestDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            End If
            ' Works like the jumps in the other suits: an ace holder leaves here, so the no-ace
            ' diamonds blocks never add a second run. A direction other than "U" or "D" also
            ' returns here, with diamonds at 1.
            Exit Sub
        End If

        ' Without the ace, a held king opens the downward diamonds run without scoring. Example: K
        ' alone gives 0, and K Q with no jack gives 1.
        If HandDirection = "U" Then
            If WestDiamondsKing = "Y" Then
                If WestDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                ' A complete downward run without the ace, queen through two, scores 11. Control
                ' then passes the "D" test below, which fails for "U", and the routine ends.
                If WestDiamondsTwo = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            Else
                ' No ace and no king leaves diamonds at 0.
                Exit Sub

            End If
        End If

        ' Without the ace, the two opens the upward diamonds run without scoring. Example: 2 3 4
        ' with no five gives 2. When HandDirection is neither "U" nor "D", both no-ace blocks are
        ' skipped and diamonds end at 0.
        If HandDirection = "D" Then
            If WestDiamondsTwo = "Y" Then
                If WestDiamondsThree = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFour = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsFive = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSix = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsSeven = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsEight = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsNine = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsTen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsJack = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                If WestDiamondsQueen = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
                ' Two through queen held and no ace already scores 10 here. A held king raises it
                ' to the maximum of 11.
                If WestDiamondsKing = "Y" Then
                    KeepDiamonds = KeepDiamonds + 1
                Else
                    Exit Sub
                End If
            Else
                ' No ace and no two leaves diamonds at 0. Nothing follows this block, so this Exit
                ' Sub and running past the End If end the call the same way.
                Exit Sub

            End If
        End If

    End Sub


End Module
