' Chooses and plays West's card in a joker game. The heart, club and diamond routines play a card
' of a requested value, and the two spade routines pick a spade by counting past one unplayed
' card. A play marks the card "P" in WestHandDiscard, sets WestCardSuitPlayed and
' WestCardValuePlayed, passes the card to SharedCodewithJokers.RecordPlayedCardWithJokers, shows
' its image on frmJ and lowers West's counts for the suit. Finished then calls
' ResetWestSuitRangeWithJokers and RecordWestResultsWithJokers, which logs the card for PlayRound,
' flags honours and jokers and clears the rank field. Value 0 marks a joker, with
' SortedWestHandJokerValue 1 for the Big Joker and 2 for the Small.
Partial Module WestWithJokers

    ''' <summary>
    ''' Scans WestHeartStartAt to WestHeartEndAt for the first unplayed card whose value equals
    ''' CardValue and plays it. Found returns "Y" on a play and stays "" otherwise, in which case
    ''' nothing is recorded.
    ''' </summary>
    Public Sub WestPlayThisHeartWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        ' Cleared first so that every Exit Sub below reports no play.
        Found = ""
        Dim I As Integer = WestHeartStartAt
        Do
            ' Cards already marked "P" have been played and are passed over.
            If WestHandDiscard(I) = "P" Then
                'do nothing
            Else
                If SortedWestHandValue(I) <> CardValue Then
                    'do nothing
                Else
                    If SortedWestHandValue(I) = CardValue Then
                        ' For value 0 the Big Joker sets the shared and West flags and jumps
                        ' straight to PlayCard, so the Small Joker test below is not made.
                        If CardValue = 0 Then
                            If WestHandDiscard(I) <> "P" Then
                                If SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                                    BigJokerPlayed = "Y"
                                    WestPlayedBigJoker = "Y"
                                    WestBigJoker = ""
                                    GoTo PlayCard
                                End If
                            Else
                                I += 1
                            End If
                        End If
                    End If
                    ' Reached with value 0 only when the card is not the Big Joker. A Small Joker
                    ' sets its flags and falls through to PlayCard, while any other joker value
                    ' leaves with Found still "" and the card unplayed.
                    If CardValue = 0 Then
                        If WestHandDiscard(I) <> "P" Then
                            If SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                                SmallJokerPlayed = "Y"
                                WestPlayedSmallJoker = "Y"
                                WestSmallJoker = ""
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
PlayCard:
                    ' The "P" mark is what every later scan tests to skip this card.
                    WestHandDiscard(I) = "P"
                    WestCardSuitPlayed = SortedWestHandSuit(I)
                    WestCardValuePlayed = SortedWestHandValue(I)
                    ' Seat "W" identifies West to the shared recorder.
                    SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                    frmJ.WestCard.Image = SortedWestHand(I)
                    ' Both heart counters drop by one for each played card.
                    WestTotalHeartCount -= 1
                    PlayWestRemainingHeartsCount -= 1
                    Found = "Y"
                    If PlayTrumpSuit = "H" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H") Then
                        'MakeTrumps Always at this point
                    End If
                    GoTo Finished
                End If
            End If
            I += 1
            ' Passing the range end without a match exits before Finished, so no result is
            ' recorded.
            If I > WestHeartEndAt Then Exit Sub
        Loop
' Only reached after a play. For example, CardValue 2 plays the heart King, and
' RecordWestResultsWithJokers then logs it for PlayRound and clears WestHeartsKing.
Finished:
        ResetWestSuitRangeWithJokers("H")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same search and play as the heart routine, over WestClubStartAt to WestClubEndAt, lowering
    ''' the club counters and recording suit "C".
    ''' </summary>
    Public Sub WestPlayThisClubWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        Found = ""
        Dim I As Integer = WestClubStartAt
        Do
            If WestHandDiscard(I) = "P" Then
                'do nothing
            Else
                If SortedWestHandValue(I) <> CardValue Then
                    'do nothing
                Else
                    If SortedWestHandValue(I) = CardValue Then
                        ' A value 0 Big Joker sets its flags and goes directly to PlayCard.
                        If CardValue = 0 Then
                            If WestHandDiscard(I) <> "P" Then
                                If SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                                    BigJokerPlayed = "Y"
                                    WestPlayedBigJoker = "Y"
                                    WestBigJoker = ""
                                    GoTo PlayCard
                                End If
                            Else
                                I += 1
                            End If
                        End If
                    End If
                    ' A Small Joker sets its flags and is played; any other joker value exits with
                    ' Found "".
                    If CardValue = 0 Then
                        If WestHandDiscard(I) <> "P" Then
                            If SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                                SmallJokerPlayed = "Y"
                                WestPlayedSmallJoker = "Y"
                                WestSmallJoker = ""
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
PlayCard:
                    ' Marks the club as played before recording it.
                    WestHandDiscard(I) = "P"
                    WestCardSuitPlayed = SortedWestHandSuit(I)
                    WestCardValuePlayed = SortedWestHandValue(I)
                    SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                    frmJ.WestCard.Image = SortedWestHand(I)
                    WestTotalClubCount -= 1
                    PlayWestRemainingClubsCount -= 1
                    Found = "Y"
                    If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then
                        'MakeTrumps Always at this point
                    End If
                    GoTo Finished
                End If
            End If
            I += 1
            ' No club of that value means an exit with Found "" and nothing recorded.
            If I > WestClubEndAt Then Exit Sub
        Loop
Finished:
        ResetWestSuitRangeWithJokers("C")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same search and play as the heart routine, over WestDiamondStartAt to WestDiamondEndAt,
    ''' lowering the diamond counters and recording suit "D".
    ''' </summary>
    Public Sub WestPlayThisDiamondWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        Found = ""
        Dim I As Integer = WestDiamondStartAt
        Do
            If WestHandDiscard(I) = "P" Then
                'do nothing
            Else
                If SortedWestHandValue(I) <> CardValue Then
                    'do nothing
                Else
                    If SortedWestHandValue(I) = CardValue Then
                        ' A value 0 Big Joker sets its flags and goes directly to PlayCard.
                        If CardValue = 0 Then
                            If WestHandDiscard(I) <> "P" Then
                                If SortedWestHandJokerValue(I) = 1 Then 'Big Joker
                                    BigJokerPlayed = "Y"
                                    WestPlayedBigJoker = "Y"
                                    WestBigJoker = ""
                                    GoTo PlayCard
                                End If
                            Else
                                I += 1
                            End If
                        End If
                    End If
                    ' A Small Joker sets its flags and is played; any other joker value exits with
                    ' Found "".
                    If CardValue = 0 Then
                        If WestHandDiscard(I) <> "P" Then
                            If SortedWestHandJokerValue(I) = 2 Then 'Small Joker
                                SmallJokerPlayed = "Y"
                                WestPlayedSmallJoker = "Y"
                                WestSmallJoker = ""
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
PlayCard:
                    ' Marks the diamond as played before recording it.
                    WestHandDiscard(I) = "P"
                    WestCardSuitPlayed = SortedWestHandSuit(I)
                    WestCardValuePlayed = SortedWestHandValue(I)
                    SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                    frmJ.WestCard.Image = SortedWestHand(I)
                    WestTotalDiamondCount -= 1
                    PlayWestRemainingDiamondsCount -= 1
                    Found = "Y"
                    If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then
                        'MakeTrumps Always at this point
                    End If
                    GoTo Finished
                End If
            End If
            I += 1
            ' No diamond of that value means an exit with Found "" and nothing recorded.
            If I > WestDiamondEndAt Then Exit Sub
        Loop
Finished:
        ResetWestSuitRangeWithJokers("D")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Logs West's card for the current PlayRound, flags honour plays per suit, notes which joker
    ''' was played and clears the per-rank field for the card. The callers pass their shared
    ''' WestCardSuitPlayed and WestCardValuePlayed.
    ''' </summary>
    Public Sub RecordWestResultsWithJokers(ByRef CardSuit As String, ByRef CardValue As Integer)

        WestRoundSuitPlayed(PlayRound) = CardSuit
        WestRoundValuePlayed(PlayRound) = CardValue
        If CardSuit = "S" Then
            ' With PlayHandDirection "U", values 0 to 4 count as honours. For example, value 3
            ' (Queen in the mapping below) sets WestPlayedHonorCardSpade and stores PlayRound,
            ' while value 5 does not.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardSpade = "Y"
                    WestPlayedHonorCardSpadeInRound = PlayRound
                End If
            Else
                ' Otherwise a value counts only if it is below 2 or at least 11: 0 and 1, plus 11,
                ' 12 and 13, which the mapping below names Four, Three and Two. Here value 4 is
                ' not flagged.
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    WestPlayedHonorCardSpade = "Y"
                    WestPlayedHonorCardSpadeInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "H" Then
            ' Same honour rule as spades, applied to the heart flags.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardHeart = "Y"
                    WestPlayedHonorCardHeartInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    WestPlayedHonorCardHeart = "Y"
                    WestPlayedHonorCardHeartInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "C" Then
            ' Same honour rule, applied to the club flags.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardClub = "Y"
                    WestPlayedHonorCardClubInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    WestPlayedHonorCardClub = "Y"
                    WestPlayedHonorCardClubInRound = PlayRound
                End If
            End If
        ElseIf CardSuit = "D" Then
            ' Same honour rule, applied to the diamond flags.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    WestPlayedHonorCardDiamond = "Y"
                    WestPlayedHonorCardDiamondInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    WestPlayedHonorCardDiamond = "Y"
                    WestPlayedHonorCardDiamondInRound = PlayRound
                End If
            End If
        Else
            'nothing to do as card suit is not H C D or S - they are probably pooched
        End If

        ' For a joker, the flags set by the play routines choose the letter stored for this round;
        ' this routine does not clear those flags.
        If CardValue = 0 Then
            If WestPlayedBigJoker = "Y" Then
                WestJokerPlayed(PlayRound) = "B"
            End If
        End If

        ' Tested after the Big Joker, so if both West flags are "Y" the round records "S".
        If CardValue = 0 Then
            If WestPlayedSmallJoker = "Y" Then
                WestJokerPlayed(PlayRound) = "S"
            End If
        End If

        ' Any suit other than H, C or D, an unexpected one included, goes to the Spade section.
        If CardSuit = "H" Then
            GoTo Heart
        ElseIf CardSuit = "C" Then
            GoTo Club
        ElseIf CardSuit = "D" Then
            GoTo Diamond
        Else
            GoTo Spade
        End If
Spade:
        ' The suit range is reset again here, after the caller's own reset.
        ResetWestSuitRangeWithJokers("S")
        ' Ranks map as 1 Ace, 2 King, 3 Queen, 4 Jack, and so on down to 13 Two. Value 0, a joker,
        ' matches no branch and clears nothing.
        If CardValue = 1 Then
            WestSpadesAce = ""
        ElseIf CardValue = 2 Then
            WestSpadesKing = ""
        ElseIf CardValue = 3 Then
            WestSpadesQueen = ""
        ElseIf CardValue = 4 Then
            WestSpadesJack = ""
        ElseIf CardValue = 5 Then
            WestSpadesTen = ""
        ElseIf CardValue = 6 Then
            WestSpadesNine = ""
        ElseIf CardValue = 7 Then
            WestSpadesEight = ""
        ElseIf CardValue = 8 Then
            WestSpadesSeven = ""
        ElseIf CardValue = 9 Then
            WestSpadesSix = ""
        ElseIf CardValue = 10 Then
            WestSpadesFive = ""
        ElseIf CardValue = 11 Then
            WestSpadesFour = ""
        ElseIf CardValue = 12 Then
            WestSpadesThree = ""
        ElseIf CardValue = 13 Then
            WestSpadesTwo = ""
        End If
        Exit Sub
Heart:
        ' Same mapping for hearts, with each branch leaving at once.
        ResetWestSuitRangeWithJokers("H")
        If CardValue = 1 Then
            WestHeartsAce = ""
            Exit Sub
        ElseIf CardValue = 2 Then
            WestHeartsKing = ""
            Exit Sub
        ElseIf CardValue = 3 Then
            WestHeartsQueen = ""
            Exit Sub
        ElseIf CardValue = 4 Then
            WestHeartsJack = ""
            Exit Sub
        ElseIf CardValue = 5 Then
            WestHeartsTen = ""
            Exit Sub
        ElseIf CardValue = 6 Then
            WestHeartsNine = ""
            Exit Sub
        ElseIf CardValue = 7 Then
            WestHeartsEight = ""
            Exit Sub
        ElseIf CardValue = 8 Then
            WestHeartsSeven = ""
            Exit Sub
        ElseIf CardValue = 9 Then
            WestHeartsSix = ""
            Exit Sub
        ElseIf CardValue = 10 Then
            WestHeartsFive = ""
            Exit Sub
        ElseIf CardValue = 11 Then
            WestHeartsFour = ""
            Exit Sub
        ElseIf CardValue = 12 Then
            WestHeartsThree = ""
            Exit Sub
        ElseIf CardValue = 13 Then
            WestHeartsTwo = ""
            Exit Sub
        End If
        Exit Sub
Club:
        ' Same mapping for clubs.
        ResetWestSuitRangeWithJokers("C")
        If CardValue = 1 Then
            WestClubsAce = ""
        ElseIf CardValue = 2 Then
            WestClubsKing = ""
        ElseIf CardValue = 3 Then
            WestClubsQueen = ""
        ElseIf CardValue = 4 Then
            WestClubsJack = ""
        ElseIf CardValue = 5 Then
            WestClubsTen = ""
        ElseIf CardValue = 6 Then
            WestClubsNine = ""
        ElseIf CardValue = 7 Then
            WestClubsEight = ""
        ElseIf CardValue = 8 Then
            WestClubsSeven = ""
        ElseIf CardValue = 9 Then
            WestClubsSix = ""
        ElseIf CardValue = 10 Then
            WestClubsFive = ""
        ElseIf CardValue = 11 Then
            WestClubsFour = ""
        ElseIf CardValue = 12 Then
            WestClubsThree = ""
        ElseIf CardValue = 13 Then
            WestClubsTwo = ""
        End If
        Exit Sub
Diamond:
        ' Same mapping for diamonds.
        ResetWestSuitRangeWithJokers("D")
        If CardValue = 1 Then
            WestDiamondsAce = ""
        ElseIf CardValue = 2 Then
            WestDiamondsKing = ""
        ElseIf CardValue = 3 Then
            WestDiamondsQueen = ""
        ElseIf CardValue = 4 Then
            WestDiamondsJack = ""
        ElseIf CardValue = 5 Then
            WestDiamondsTen = ""
        ElseIf CardValue = 6 Then
            WestDiamondsNine = ""
        ElseIf CardValue = 7 Then
            WestDiamondsEight = ""
        ElseIf CardValue = 8 Then
            WestDiamondsSeven = ""
        ElseIf CardValue = 9 Then
            WestDiamondsSix = ""
        ElseIf CardValue = 10 Then
            WestDiamondsFive = ""
        ElseIf CardValue = 11 Then
            WestDiamondsFour = ""
        ElseIf CardValue = 12 Then
            WestDiamondsThree = ""
        ElseIf CardValue = 13 Then
            WestDiamondsTwo = ""
        End If
    End Sub

    ''' <summary>
    ''' Scans West's spades upward from WestSpadeStartAt and plays the second eligible unplayed card
    ''' it meets. SpadeCounter counts the cards passed over. A caller that sets PlayFirstOrSecond to
    ''' "F" starts it at 1, so the first eligible card is played instead.
    ''' </summary>
    Public Sub WestSpadePlaySecondHighestWithJokers()

        Dim HoldCardValue As Integer
        Dim SpadeCounter As Integer = 0
        Dim J As Integer

        ' The "F" request is consumed here, so it affects only this call.
        If PlayFirstOrSecond = "F" Then
            SpadeCounter = 1
            PlayFirstOrSecond = ""
        End If
        J = WestSpadeStartAt
Loop1:
        ' A lone spade, or a counter already at 1, goes straight to NextCard2 to be played.
        ' Otherwise a joker (0) or Ace (1) is counted and passed. For example, without "F" and
        ' with values 1, 3, 7, the Ace sets SpadeCounter to 1 and the 3 is then played.
        If WestHandDiscard(J) <> "P" Then
            If WestTotalSpadeCount = 1 Then
                GoTo NextCard2
            End If
            If SpadeCounter = 1 Then
                GoTo NextCard2 'already played 2nd best card
            End If
            If SortedWestHandValue(J) = 0 Or SortedWestHandValue(J) = 1 Then
                SpadeCounter += 1
                GoTo NextCard
            End If
        End If
        ' Played cards are passed without changing the counter.
        If WestHandDiscard(J) = "P" Then
            GoTo NextCard
        End If
        If SortedWestHandValue(J) = 0 Then 'Joker
            If WestHandDiscard(J) <> "P" Then
                If SortedWestHandJokerValue(J) = 1 Then 'Big Joker
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo PlayCard
                ElseIf SortedWestHandJokerValue(J) = 2 Then 'Small Joker
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If
            End If
        End If
        If WestTotalSpadeCount = 1 Then 'ie Only 1 card of that suit
            If SortedWestHandValue(J) = 0 Then 'ie A Joker
                If WestHandDiscard(J) <> "P" Then
                    If SortedWestHandJokerValue(J) = 1 Then 'Big Joker
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedWestHandJokerValue(J) = 2 Then 'Small Joker
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If
        Else
            ' The first ordinary card met while SpadeCounter is 0 is counted and passed. For
            ' example, values 3, 7, 9 pass the 3 and play the 7.
            If SpadeCounter = 0 Then
                SpadeCounter += 1
                GoTo NextCard
            End If
        End If
NextCard2:
        'if we make it this far then play this card
        If SortedWestHandValue(J) = 0 Then 'Joker
            If WestHandDiscard(J) <> "P" Then
                If SortedWestHandJokerValue(J) = 1 Then 'Big Joker
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo PlayCard
                ElseIf SortedWestHandJokerValue(J) = 2 Then 'Small Joker
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If
            End If
        End If
        ' With SpadeCounter 1, an Ace is passed while more than two spades remain. For example,
        ' with "F" and values 1, 3, 7 the 3 is played, but with only two spades the Ace itself is
        ' played.
        If SpadeCounter = 1 And SortedWestHandValue(J) = 1 And WestTotalSpadeCount > 2 Then 'Ace with 3 cards not first OK
            GoTo NextCard
        End If
PlayCard:
        ' Marks the spade as played and publishes it through the shared fields, the recorder and
        ' the form image.
        WestHandDiscard(J) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(J)
        WestCardValuePlayed = SortedWestHandValue(J)
        HoldCardValue = SortedWestHandValue(J)
        SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(J), SortedWestHandValue(J))
        frmJ.WestCard.Image = SortedWestHand(J)
        PlayWestRemainingSpadesCount -= 1
        ' Both spade counters drop by one.
        WestTotalSpadeCount -= 1
        If PlayTrumpSuit = "S" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S") Then
            'MakeTrumps Always at this point
        End If
        GoTo Finished
NextCard:
        J += 1
        ' The scan continues while J is within WestSpadeEndAt.
        If J <= WestSpadeEndAt Then GoTo Loop1
        ' Once the range is exhausted, an unplayed joker or Ace at WestSpadeStartAt is taken back
        ' to NextCard2 as the play.
        If SortedWestHandValue(WestSpadeStartAt) = 0 Or SortedWestHandValue(WestSpadeStartAt) = 1 Then
            If WestHandDiscard(WestSpadeStartAt) <> "P" Then
                J = WestSpadeStartAt
                GoTo NextCard2
            End If
        End If
Finished:
        ' Finished is also reached when the scan ends without a play, and it then records the
        ' current WestCardSuitPlayed and WestCardValuePlayed.
        ResetWestSuitRangeWithJokers("S")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Works like the second-highest routine but scans down from WestSpadeEndAt. The first unplayed
    ''' card is counted and passed and the next is played. With PlayFirstOrSecond "F" the counter
    ''' starts at 1, so the lowest unplayed card is played.
    ''' </summary>
    Public Sub WestSpadePlaySecondLowestWithJokers()

        Dim HoldCardValue As Integer
        Dim SpadeCounter As Integer = 0
        Dim J As Integer

        ' The "F" request is consumed, so later calls count from zero again.
        If PlayFirstOrSecond = "F" Then
            SpadeCounter = 1
            PlayFirstOrSecond = ""
        End If
        J = WestSpadeEndAt
Loop1:
        ' Played cards are passed going downward.
        If WestHandDiscard(J) = "P" Then
            GoTo NextCard
        Else
            ' A single remaining spade is always played. A joker sets its flags first, and any
            ' other card falls through to NextCard2.
            If WestTotalSpadeCount = 1 Then '1 Spade Use Joker
                If SortedWestHandValue(J) = 0 Then 'Joker
                    If WestHandDiscard(J) <> "P" Then
                        If SortedWestHandJokerValue(J) = 1 Then 'Big Joker
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedWestHandJokerValue(J) = 2 Then 'Small Joker
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If
            ElseIf SortedWestHandValue(WestSpadeStartAt) = 1 And WestHandDiscard(WestSpadeStartAt) <> "P" Then '2 Spades and one is Ace
                'do nothing as Joker not available
                GoTo NextCard2
            ElseIf SpadeCounter = 0 Then
                ' Reached only when there is no unplayed Ace at WestSpadeStartAt; such an Ace
                ' instead sends the current card straight to NextCard2, whatever the spade count.
                ' Here the lowest unplayed card is counted and passed, so values 3, 7, 9 pass the
                ' 9 and play the 7.
                SpadeCounter += 1
                GoTo NextCard
            End If
        End If
NextCard2:
        'play lowest card or second lowest card not higher than an Ace
        If SortedWestHandValue(J) = 0 Then 'Joker
            ' A joker reaching here sets its flags. The Big Joker is played at once, and the Small
            ' Joker continues to the Ace test.
            If WestHandDiscard(J) <> "P" Then
                If SortedWestHandJokerValue(J) = 1 Then 'Big Joker
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo PlayCard
                ElseIf SortedWestHandJokerValue(J) = 2 Then 'Small Joker
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If
            End If
        End If
        'do not play this Spade as second lowest Spade unless it is an Ace and not Last Spade
        If SpadeCounter = 1 And SortedWestHandValue(J) = 1 And WestTotalSpadeCount > 2 Then
            ' The passed Ace leaves SpadeCounter at 1, so the next lower-index unplayed card is
            ' played.
            GoTo NextCard
        End If
PlayCard:
        ' Marks the spade as played and publishes it through the shared fields, the recorder and
        ' the form image.
        WestHandDiscard(J) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(J)
        WestCardValuePlayed = SortedWestHandValue(J)
        HoldCardValue = SortedWestHandValue(J)
        SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(J), SortedWestHandValue(J))
        frmJ.WestCard.Image = SortedWestHand(J)
        ' Both spade counters drop by one.
        WestTotalSpadeCount -= 1
        PlayWestRemainingSpadesCount -= 1
        If PlayTrumpSuit = "S" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S") Then
            'MakeTrumps Always at this point
        End If
        GoTo Finished
NextCard:
        J -= 1
        ' Moving below WestSpadeStartAt without a play drops into Finished.
        If J >= WestSpadeStartAt Then GoTo Loop1

Finished:
        ' Resets the spade range and records the card held in the shared played-card fields.
        ResetWestSuitRangeWithJokers("S")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)

    End Sub

End Module
