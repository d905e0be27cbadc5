' Tracks and plays East's cards. RecordEastResults logs a played card in the per-round arrays and
' flags when an honor of its suit has gone. It also blanks that card's per-card field for East
' and, when East is the winning bidder, the matching declarer field. The play routines pick a card
' from East's sorted hand by walking one suit's index range between its StartAt and EndAt markers,
' skipping cards marked "P" in EastHandDiscard. The chosen card is marked "P", stored in
' EastCardSuitPlayed and EastCardValuePlayed, passed to SharedCode.RecordPlayedCard, shown on
' frmPlayTable and counted off the suit totals. Each play routine then resets the suit range and
' calls RecordEastResults, which reads those module-level fields, so the card fields must be set
' before that call.
Partial Module East
    ''' <summary>
    ''' Suits are the letters S, H, C and D, and values run from 1 for Ace to 13 for Two, as the
    ''' field names in the branches below show. The ByRef arguments are only read here.
    ''' </summary>
    Public Sub RecordEastResults(ByRef CardSuit As String, ByRef CardValue As Integer)

        ' Stores the card at index PlayRound in both round arrays, so PlayRound must already hold
        ' the current round.
        EastRoundSuitPlayed(PlayRound) = CardSuit
        EastRoundValuePlayed(PlayRound) = CardValue

        If CardSuit = "S" Then
            ' With direction "U" the honor test is values 1 to 4 (Ace to Jack); otherwise it is
            ' value 1 or 11 to 13. A set flag stays "Y", and the InRound field holds the round of
            ' the most recent honor.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    EastPlayedHonorCardSpade = "Y"
                    EastPlayedHonorCardSpadeInRound = PlayRound
                End If
            Else
                ' The bracketed clause reduces to CardValue >= 11, so 12 sets the flag while 5
                ' does not.
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    EastPlayedHonorCardSpade = "Y"
                    EastPlayedHonorCardSpadeInRound = PlayRound
                End If
            End If

        ElseIf CardSuit = "H" Then
            ' Hearts, clubs and diamonds repeat the spade honor test, each with its own flag and
            ' round field.
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    EastPlayedHonorCardHeart = "Y"
                    EastPlayedHonorCardHeartInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    EastPlayedHonorCardHeart = "Y"
                    EastPlayedHonorCardHeartInRound = PlayRound
                End If
            End If

        ElseIf CardSuit = "C" Then
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    EastPlayedHonorCardClub = "Y"
                    EastPlayedHonorCardClubInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    EastPlayedHonorCardClub = "Y"
                    EastPlayedHonorCardClubInRound = PlayRound
                End If
            End If

        ElseIf CardSuit = "D" Then
            If PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    EastPlayedHonorCardDiamond = "Y"
                    EastPlayedHonorCardDiamondInRound = PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    EastPlayedHonorCardDiamond = "Y"
                    EastPlayedHonorCardDiamondInRound = PlayRound
                End If
            End If
        Else

        End If

        ' Routes the second part. Hearts skip the Else and reach the hearts block below. Clubs and
        ' diamonds jump to their labels. Any other suit letter, spades included, is handled inside
        ' the Else.
        If CardSuit = "H" Then
        Else
            If CardSuit = "C" Then GoTo ClubsPlayed
            If CardSuit = "D" Then GoTo DiamondsPlayed

            ' The suit range is reset before the card's field is blanked. Each branch blanks
            ' East's field and, when WinningBidder is "E", the declarer field for the same card.
            ResetEastSuitRange("S")

            ' Example: CardValue 3 blanks EastSpadesQueen. A value outside 1 to 13 blanks nothing,
            ' but the range reset has already run.
            If CardValue = 1 Then
                EastSpadesAce = ""
                If WinningBidder = "E" Then DeclarerSpadesAce = ""
            ElseIf CardValue = 2 Then
                EastSpadesKing = ""
                If WinningBidder = "E" Then DeclarerSpadesKing = ""
            ElseIf CardValue = 3 Then
                EastSpadesQueen = ""
                If WinningBidder = "E" Then DeclarerSpadesQueen = ""
            ElseIf CardValue = 4 Then
                EastSpadesJack = ""
                If WinningBidder = "E" Then DeclarerSpadesJack = ""
            ElseIf CardValue = 5 Then
                EastSpadesTen = ""
                If WinningBidder = "E" Then DeclarerSpadesTen = ""
            ElseIf CardValue = 6 Then
                EastSpadesNine = ""
                If WinningBidder = "E" Then DeclarerSpadesNine = ""
            ElseIf CardValue = 7 Then
                EastSpadesEight = ""
                If WinningBidder = "E" Then DeclarerSpadesEight = ""
            ElseIf CardValue = 8 Then
                EastSpadesSeven = ""
                If WinningBidder = "E" Then DeclarerSpadesSeven = ""
            ElseIf CardValue = 9 Then
                EastSpadesSix = ""
                If WinningBidder = "E" Then DeclarerSpadesSix = ""
            ElseIf CardValue = 10 Then
                EastSpadesFive = ""
                If WinningBidder = "E" Then DeclarerSpadesFive = ""
            ElseIf CardValue = 11 Then
                EastSpadesFour = ""
                If WinningBidder = "E" Then DeclarerSpadesFour = ""
            ElseIf CardValue = 12 Then
                EastSpadesThree = ""
                If WinningBidder = "E" Then DeclarerSpadesThree = ""
            ElseIf CardValue = 13 Then
                EastSpadesTwo = ""
                If WinningBidder = "E" Then DeclarerSpadesTwo = ""
            End If

            ' Leaving here keeps spade handling from running into the hearts block.
            Exit Sub
        End If

        ' Reached only when CardSuit is "H".
        ResetEastSuitRange("H")

        If CardValue = 1 Then
            EastHeartsAce = ""
            If WinningBidder = "E" Then DeclarerHeartsAce = ""
        ElseIf CardValue = 2 Then
            EastHeartsKing = ""
            If WinningBidder = "E" Then DeclarerHeartsKing = ""
        ElseIf CardValue = 3 Then
            EastHeartsQueen = ""
            If WinningBidder = "E" Then DeclarerHeartsQueen = ""
        ElseIf CardValue = 4 Then
            EastHeartsJack = ""
            If WinningBidder = "E" Then DeclarerHeartsJack = ""
        ElseIf CardValue = 5 Then
            EastHeartsTen = ""
            If WinningBidder = "E" Then DeclarerHeartsTen = ""
        ElseIf CardValue = 6 Then
            EastHeartsNine = ""
            If WinningBidder = "E" Then DeclarerHeartsNine = ""
        ElseIf CardValue = 7 Then
            EastHeartsEight = ""
            If WinningBidder = "E" Then DeclarerHeartsEight = ""
        ElseIf CardValue = 8 Then
            EastHeartsSeven = ""
            If WinningBidder = "E" Then DeclarerHeartsSeven = ""
        ElseIf CardValue = 9 Then
            EastHeartsSix = ""
            If WinningBidder = "E" Then DeclarerHeartsSix = ""
        ElseIf CardValue = 10 Then
            EastHeartsFive = ""
            If WinningBidder = "E" Then DeclarerHeartsFive = ""
        ElseIf CardValue = 11 Then
            EastHeartsFour = ""
            If WinningBidder = "E" Then DeclarerHeartsFour = ""
        ElseIf CardValue = 12 Then
            EastHeartsThree = ""
            If WinningBidder = "E" Then DeclarerHeartsThree = ""
        ElseIf CardValue = 13 Then
            EastHeartsTwo = ""
            If WinningBidder = "E" Then DeclarerHeartsTwo = ""
        Else
            GoTo ClubsPlayed
        End If

        ' Stops the hearts path from running into the clubs block.
        Exit Sub

ClubsPlayed:
        ' Reached by GoTo for suit "C", and from the hearts Else branch.
        ResetEastSuitRange("C")

        If CardValue = 1 Then
            EastClubsAce = ""
            If WinningBidder = "E" Then DeclarerClubsAce = ""
        ElseIf CardValue = 2 Then
            EastClubsKing = ""
            If WinningBidder = "E" Then DeclarerClubsKing = ""
        ElseIf CardValue = 3 Then
            EastClubsQueen = ""
            If WinningBidder = "E" Then DeclarerClubsQueen = ""
        ElseIf CardValue = 4 Then
            EastClubsJack = ""
            If WinningBidder = "E" Then DeclarerClubsJack = ""
        ElseIf CardValue = 5 Then
            EastClubsTen = ""
            If WinningBidder = "E" Then DeclarerClubsTen = ""
        ElseIf CardValue = 6 Then
            EastClubsNine = ""
            If WinningBidder = "E" Then DeclarerClubsNine = ""
        ElseIf CardValue = 7 Then
            EastClubsEight = ""
            If WinningBidder = "E" Then DeclarerClubsEight = ""
        ElseIf CardValue = 8 Then
            EastClubsSeven = ""
            If WinningBidder = "E" Then DeclarerClubsSeven = ""
        ElseIf CardValue = 9 Then
            EastClubsSix = ""
            If WinningBidder = "E" Then DeclarerClubsSix = ""
        ElseIf CardValue = 10 Then
            EastClubsFive = ""
            If WinningBidder = "E" Then DeclarerClubsFive = ""
        ElseIf CardValue = 11 Then
            EastClubsFour = ""
            If WinningBidder = "E" Then DeclarerClubsFour = ""
        ElseIf CardValue = 12 Then
            EastClubsThree = ""
            If WinningBidder = "E" Then DeclarerClubsThree = ""
        ElseIf CardValue = 13 Then
            EastClubsTwo = ""
            If WinningBidder = "E" Then DeclarerClubsTwo = ""
        End If

        ' Keeps the clubs path out of the diamonds block.
        Exit Sub

DiamondsPlayed:
        ' Reached only by GoTo for suit "D".
        ResetEastSuitRange("D")

        If CardValue = 1 Then
            EastDiamondsAce = ""
            If WinningBidder = "E" Then DeclarerDiamondsAce = ""
        ElseIf CardValue = 2 Then
            EastDiamondsKing = ""
            If WinningBidder = "E" Then DeclarerDiamondsKing = ""
        ElseIf CardValue = 3 Then
            EastDiamondsQueen = ""
            If WinningBidder = "E" Then DeclarerDiamondsQueen = ""
        ElseIf CardValue = 4 Then
            EastDiamondsJack = ""
            If WinningBidder = "E" Then DeclarerDiamondsJack = ""
        ElseIf CardValue = 5 Then
            EastDiamondsTen = ""
            If WinningBidder = "E" Then DeclarerDiamondsTen = ""
        ElseIf CardValue = 6 Then
            EastDiamondsNine = ""
            If WinningBidder = "E" Then DeclarerDiamondsNine = ""
        ElseIf CardValue = 7 Then
            EastDiamondsEight = ""
            If WinningBidder = "E" Then DeclarerDiamondsEight = ""
        ElseIf CardValue = 8 Then
            EastDiamondsSeven = ""
            If WinningBidder = "E" Then DeclarerDiamondsSeven = ""
        ElseIf CardValue = 9 Then
            EastDiamondsSix = ""
            If WinningBidder = "E" Then DeclarerDiamondsSix = ""
        ElseIf CardValue = 10 Then
            EastDiamondsFive = ""
            If WinningBidder = "E" Then DeclarerDiamondsFive = ""
        ElseIf CardValue = 11 Then
            EastDiamondsFour = ""
            If WinningBidder = "E" Then DeclarerDiamondsFour = ""
        ElseIf CardValue = 12 Then
            EastDiamondsThree = ""
            If WinningBidder = "E" Then DeclarerDiamondsThree = ""
        ElseIf CardValue = 13 Then
            EastDiamondsTwo = ""
            If WinningBidder = "E" Then DeclarerDiamondsTwo = ""
        Else
        End If

    End Sub
    ''' <summary>
    ''' Scans East's spade range from its start. It takes the first live card when PlayFirstOrSecond
    ''' is "F" or only one spade is left, and otherwise the second live card. When the "F" flag
    ''' decides the pick, it is cleared.
    ''' </summary>
    Public Sub EastSpadePlaySecondHighest()
        ' Counts live cards passed over. Once it reaches 1, the next live card is taken.
        Dim SecondPlayed As Integer = 0
        Dim PreviousCardValue As Integer
        Dim CardFound As Boolean = False
        Dim i As Integer = EastSpadeStartAt
        ' Example: live values 1, 2 and 5 with no flag. The ace is passed over (SecondPlayed
        ' becomes 1), then 2 is taken by the SecondPlayed = 1 test.
        Do
            ' Cards marked "P" are already played, so they are neither taken nor counted.
            If Not EastHandDiscard(i) = "P" Then
                If EastTotalSpadeCount = 1 Then
                    CardFound = True
                ElseIf SecondPlayed = 1 Then
                    CardFound = True
                ElseIf SortedEastHandValue(i) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        CardFound = True
                    Else
                        SecondPlayed = SecondPlayed + 1
                    End If
                ElseIf PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                    CardFound = True
                ElseIf SecondPlayed = 0 Then
                    SecondPlayed = SecondPlayed + 1
                Else
                    CardFound = True
                End If
                If CardFound Then Exit Do
            End If
            i = i + 1
        Loop While EastSpadeEndAt >= i

        ' If the scan ends without a pick, for instance when one live ace was passed over while
        ' EastTotalSpadeCount is above 1, an unplayed ace at the start of the range is played
        ' instead.
        If Not CardFound Then
            If SortedEastHandValue(EastSpadeStartAt) = 1 Then
                If Not EastHandDiscard(EastSpadeStartAt) = "P" Then
                    i = EastSpadeStartAt
                    CardFound = True
                End If
            End If
        End If

        ' Plays the card: marks it "P", sets the module-level played card, reports it, shows its
        ' image and takes one off both spade counters.
        If CardFound Then
            EastHandDiscard(i) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(i)
            EastCardValuePlayed = SortedEastHandValue(i)
            PreviousCardValue = SortedEastHandValue(i)
            SharedCode.RecordPlayedCard("E", SortedEastHandSuit(i), SortedEastHandValue(i))
            frmPlayTable.EastCard.Image = SortedEastHand(i)

            PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
            EastTotalSpadeCount = EastTotalSpadeCount - 1

            ' VB evaluates And before Or, so this reads PlayTrumpSuit = "S" Or
            ' (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S"). The trump range
            ' is reset only when spades are trump by either route.
            If PlayTrumpSuit = "S" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S" Then ResetEastTrumpRange()
        End If

        ' Runs whether or not a card was found, and after the "P" mark. RecordEastResults resets
        ' the same range again.
        ResetEastSuitRange("S")

        ' Passes the module-level played-card fields set above, not the local index.
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Scans from the end of the spade range toward its start. It takes the first live card when
    ''' only one spade remains, when an unplayed ace sits at the start of the range, or when
    ''' PlayFirstOrSecond is "F". Otherwise it passes over one live card and takes the next.
    ''' </summary>
    Public Sub EastSpadePlaySecondLowest()
        Dim SecondPlayed As Integer = 0
        Dim PreviousCardValue As Integer
        Dim CardFound As Boolean = False
        Dim i As Integer = EastSpadeEndAt
        ' Example: live values 2, 7 and 12 with no ace. 12 is passed over and 7 is played. With 1,
        ' 7 and 12, the ace test plays 12 at once.
        Do
            If EastHandDiscard(i) = "P" Then
            Else
                If EastTotalSpadeCount = 1 Then
                    ' Each early-take branch clears PlayFirstOrSecond, even when the flag did not
                    ' decide the pick.
                    PlayFirstOrSecond = ""
                    CardFound = True
                ElseIf SortedEastHandValue(EastSpadeStartAt) = 1 And Not EastHandDiscard(EastSpadeStartAt) = "P" Then
                    PlayFirstOrSecond = ""
                    CardFound = True
                ElseIf PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                    CardFound = True
                ElseIf SecondPlayed = 0 Then
                    SecondPlayed = SecondPlayed + 1
                Else
                    CardFound = True
                End If
                ' The card is played inside the loop, and Exit Do ends the scan. Unlike the
                ' second-highest routine, there is no ace fallback after the loop.
                If CardFound Then
                    EastHandDiscard(i) = "P"
                    EastCardSuitPlayed = SortedEastHandSuit(i)
                    EastCardValuePlayed = SortedEastHandValue(i)
                    PreviousCardValue = SortedEastHandValue(i)
                    SharedCode.RecordPlayedCard("E", SortedEastHandSuit(i), SortedEastHandValue(i))
                    frmPlayTable.EastCard.Image = SortedEastHand(i)

                    EastTotalSpadeCount = EastTotalSpadeCount - 1
                    PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1

                    ' Same precedence as the other routines: spades trump, or no selected trump
                    ' with a held spade choice.
                    If PlayTrumpSuit = "S" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S" Then ResetEastTrumpRange()
                    Exit Do
                End If
            End If
            i = i - 1
        Loop While EastSpadeStartAt <= i

        ' Runs even if no card was taken, before RecordEastResults reads the played-card fields.
        ResetEastSuitRange("S")

        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Heart counterpart of EastSpadePlaySecondHighest, using the heart range and counters and
    ''' trump letter "H". The pick rules, "F" flag handling and ace fallback are the same.
    ''' </summary>
    Public Sub EastHeartPlaySecondHighest()
        Dim SecondPlayed As Integer = 0
        Dim PreviousCardValue As Integer
        Dim CardFound As Boolean = False
        Dim i As Integer = EastHeartStartAt
        Do
            ' Live hearts only. As with spades, SecondPlayed lets one card pass before a pick.
            If Not EastHandDiscard(i) = "P" Then
                If EastTotalHeartCount = 1 Then
                    CardFound = True
                ElseIf SecondPlayed = 1 Then
                    CardFound = True
                ElseIf SortedEastHandValue(i) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        CardFound = True
                    Else
                        SecondPlayed = SecondPlayed + 1
                    End If
                ElseIf PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                    CardFound = True
                ElseIf SecondPlayed = 0 Then
                    SecondPlayed = SecondPlayed + 1
                Else
                    CardFound = True
                End If
                If CardFound Then Exit Do
            End If
            i = i + 1
        Loop While EastHeartEndAt >= i

        ' Falls back to an unplayed ace at the start of the heart range when the scan picked
        ' nothing.
        If Not CardFound Then
            If SortedEastHandValue(EastHeartStartAt) = 1 Then
                If Not EastHandDiscard(EastHeartStartAt) = "P" Then
                    i = EastHeartStartAt
                    CardFound = True
                End If
            End If
        End If

        ' Marks and reports the heart, then takes one off both heart counters.
        If CardFound Then
            EastHandDiscard(i) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(i)
            EastCardValuePlayed = SortedEastHandValue(i)
            PreviousCardValue = SortedEastHandValue(i)
            SharedCode.RecordPlayedCard("E", SortedEastHandSuit(i), SortedEastHandValue(i))
            frmPlayTable.EastCard.Image = SortedEastHand(i)

            PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
            EastTotalHeartCount = EastTotalHeartCount - 1

            ' And binds before Or, so the trump range resets when hearts are trump or when no
            ' trump is selected and the held choice is hearts.
            If PlayTrumpSuit = "H" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H" Then ResetEastTrumpRange()
        End If

        ' Heart range reset runs regardless of whether a card was found.
        ResetEastSuitRange("H")

        ' Records the heart just set in the module-level played-card fields.
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
End Module
