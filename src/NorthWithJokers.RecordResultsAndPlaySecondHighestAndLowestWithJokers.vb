' Records the card North has just played and picks North's second-highest or second-lowest card in
' a suit for a game that uses jokers. Each pick routine walks North's sorted hand over the suit's
' index range, skipping cards marked "P", and passes over exactly one playable card unless the
' one-shot PlayFirstOrSecond flag is "F". The chosen card is marked "P", stored in
' NorthCardSuitPlayed and NorthCardValuePlayed, shown on frmJ, and its suit counts are lowered.
' Each pick routine then calls RecordNorthResultsWithJokers, which logs the card for the current
' PlayRound, sets honor and joker flags, and clears the matching card field. All state is shared
' through DataVariables, so PlayRound and the suit ranges must be set before any of these routines
' run.
Option Strict Off
Option Explicit On
Partial Module NorthWithJokers
    ''' <summary>
    ''' Card values follow the mapping cleared below: 1 is the Ace, 2 the King and so on down to 13
    ''' for the Two, with 0 for a joker. The card is written into the per-round arrays, then the
    ''' honor and joker flags are set, and last the card's named field is blanked.
    ''' </summary>
    Public Sub RecordNorthResultsWithJokers(ByRef CardSuit As String, ByRef CardValue As Integer)

        ' PlayRound indexes both arrays, so the caller must set it before calling, or an earlier
        ' round's entry is overwritten.
        DataVariables.NorthRoundSuitPlayed(DataVariables.PlayRound) = CardSuit
        DataVariables.NorthRoundValuePlayed(DataVariables.PlayRound) = CardValue

        ' With direction "U", values 0 to 4 (joker, Ace, King, Queen, Jack) count as honors. In
        ' every other direction, 0, 1 and 11 to 13 count instead. Each suit records whether an
        ' honor was played and in which round.
        If CardSuit = "S" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.NorthPlayedHonorCardSpade = "Y"
                    DataVariables.NorthPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            Else
                ' Worked example: a Four (11) in a direction other than "U" meets the condition 11
                ' >= 11 and is flagged, but in "U" direction 11 <= 4 is false. A joker (0) is
                ' flagged in either direction. A suit letter other than S, H, C or D sets no honor
                ' flag.
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    DataVariables.NorthPlayedHonorCardSpade = "Y"
                    DataVariables.NorthPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "H" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.NorthPlayedHonorCardHeart = "Y"
                    DataVariables.NorthPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    DataVariables.NorthPlayedHonorCardHeart = "Y"
                    DataVariables.NorthPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "C" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.NorthPlayedHonorCardClub = "Y"
                    DataVariables.NorthPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    DataVariables.NorthPlayedHonorCardClub = "Y"
                    DataVariables.NorthPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "D" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.NorthPlayedHonorCardDiamond = "Y"
                    DataVariables.NorthPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or (CardValue > 1 And CardValue >= 11) Then
                    DataVariables.NorthPlayedHonorCardDiamond = "Y"
                    DataVariables.NorthPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            End If
        Else

        End If

        ' These flags were set by the pick routines before this call. The small-joker check runs
        ' second, so if both flags are "Y", "S" is what stays stored for the round.
        If CardValue = 0 Then
            If DataVariables.NorthPlayedBigJoker = "Y" Then
                DataVariables.NorthJokerPlayed(DataVariables.PlayRound) = "B"
            End If
        End If

        If CardValue = 0 Then
            If DataVariables.NorthPlayedSmallJoker = "Y" Then
                DataVariables.NorthJokerPlayed(DataVariables.PlayRound) = "S"
            End If
        End If

        ' Hearts fall through to the hearts block, while clubs and diamonds jump to their labels.
        ' Spades and any other suit letter are handled in the Else block.
        If CardSuit = "H" Then

        ElseIf CardSuit = "C" Then
            GoTo LabelClubs
        ElseIf CardSuit = "D" Then
            GoTo LabelDiamonds
        Else

            ' ResetNorthSuitRangeWithJokers runs before the card field is blanked. A value of 0 or
            ' one outside 1 to 13 blanks no field.
            ResetNorthSuitRangeWithJokers("S")
            If CardValue = 1 Then
                DataVariables.NorthSpadesAce = ""
            ElseIf CardValue = 2 Then
                DataVariables.NorthSpadesKing = ""
            ElseIf CardValue = 3 Then
                DataVariables.NorthSpadesQueen = ""
            ElseIf CardValue = 4 Then
                DataVariables.NorthSpadesJack = ""
            ElseIf CardValue = 5 Then
                DataVariables.NorthSpadesTen = ""
            ElseIf CardValue = 6 Then
                DataVariables.NorthSpadesNine = ""
            ElseIf CardValue = 7 Then
                DataVariables.NorthSpadesEight = ""
            ElseIf CardValue = 8 Then
                DataVariables.NorthSpadesSeven = ""
            ElseIf CardValue = 9 Then
                DataVariables.NorthSpadesSix = ""
            ElseIf CardValue = 10 Then
                DataVariables.NorthSpadesFive = ""
            ElseIf CardValue = 11 Then
                DataVariables.NorthSpadesFour = ""
            ElseIf CardValue = 12 Then
                DataVariables.NorthSpadesThree = ""
            ElseIf CardValue = 13 Then
                DataVariables.NorthSpadesTwo = ""
            End If

            ' Needed because the hearts block follows directly, and running into it would also
            ' blank a heart with the same value.
            Exit Sub

        End If

        ResetNorthSuitRangeWithJokers("H")
        If CardValue = 1 Then
            DataVariables.NorthHeartsAce = ""
        ElseIf CardValue = 2 Then
            DataVariables.NorthHeartsKing = ""
        ElseIf CardValue = 3 Then
            DataVariables.NorthHeartsQueen = ""
        ElseIf CardValue = 4 Then
            DataVariables.NorthHeartsJack = ""
        ElseIf CardValue = 5 Then
            DataVariables.NorthHeartsTen = ""
        ElseIf CardValue = 6 Then
            DataVariables.NorthHeartsNine = ""
        ElseIf CardValue = 7 Then
            DataVariables.NorthHeartsEight = ""
        ElseIf CardValue = 8 Then
            DataVariables.NorthHeartsSeven = ""
        ElseIf CardValue = 9 Then
            DataVariables.NorthHeartsSix = ""
        ElseIf CardValue = 10 Then
            DataVariables.NorthHeartsFive = ""
        ElseIf CardValue = 11 Then
            DataVariables.NorthHeartsFour = ""
        ElseIf CardValue = 12 Then
            DataVariables.NorthHeartsThree = ""
        ElseIf CardValue = 13 Then
            DataVariables.NorthHeartsTwo = ""
        End If
        ' Stops control from falling into the clubs block under LabelClubs.
        Exit Sub

LabelClubs:
        ResetNorthSuitRangeWithJokers("C")
        If CardValue = 1 Then
            DataVariables.NorthClubsAce = ""
        ElseIf CardValue = 2 Then
            DataVariables.NorthClubsKing = ""
        ElseIf CardValue = 3 Then
            DataVariables.NorthClubsQueen = ""
        ElseIf CardValue = 4 Then
            DataVariables.NorthClubsJack = ""
        ElseIf CardValue = 5 Then
            DataVariables.NorthClubsTen = ""
        ElseIf CardValue = 6 Then
            DataVariables.NorthClubsNine = ""
        ElseIf CardValue = 7 Then
            DataVariables.NorthClubsEight = ""
        ElseIf CardValue = 8 Then
            DataVariables.NorthClubsSeven = ""
        ElseIf CardValue = 9 Then
            DataVariables.NorthClubsSix = ""
        ElseIf CardValue = 10 Then
            DataVariables.NorthClubsFive = ""
        ElseIf CardValue = 11 Then
            DataVariables.NorthClubsFour = ""
        ElseIf CardValue = 12 Then
            DataVariables.NorthClubsThree = ""
        ElseIf CardValue = 13 Then
            DataVariables.NorthClubsTwo = ""
        End If
        ' Stops control from falling into the diamonds block under LabelDiamonds.
        Exit Sub

LabelDiamonds:
        ResetNorthSuitRangeWithJokers("D")
        If CardValue = 1 Then
            DataVariables.NorthDiamondsAce = ""
        ElseIf CardValue = 2 Then
            DataVariables.NorthDiamondsKing = ""
        ElseIf CardValue = 3 Then
            DataVariables.NorthDiamondsQueen = ""
        ElseIf CardValue = 4 Then
            DataVariables.NorthDiamondsJack = ""
        ElseIf CardValue = 5 Then
            DataVariables.NorthDiamondsTen = ""
        ElseIf CardValue = 6 Then
            DataVariables.NorthDiamondsNine = ""
        ElseIf CardValue = 7 Then
            DataVariables.NorthDiamondsEight = ""
        ElseIf CardValue = 8 Then
            DataVariables.NorthDiamondsSeven = ""
        ElseIf CardValue = 9 Then
            DataVariables.NorthDiamondsSix = ""
        ElseIf CardValue = 10 Then
            DataVariables.NorthDiamondsFive = ""
        ElseIf CardValue = 11 Then
            DataVariables.NorthDiamondsFour = ""
        ElseIf CardValue = 12 Then
            DataVariables.NorthDiamondsThree = ""
        ElseIf CardValue = 13 Then
            DataVariables.NorthDiamondsTwo = ""
        Else

        End If

    End Sub
    ''' <summary>
    ''' Scans the spade range from NorthSpadeStartAt upward and plays the second playable card it
    ''' meets. SpadesPlayedCount counts the cards skipped so far. A lone spade, or PlayFirstOrSecond
    ''' = "F", plays the first unplayed card instead. Worked example: with unplayed spades King(2),
    ''' Jack(4), Eight(7), Five(10), no jokers and an empty flag, the King is skipped (count becomes
    ''' 1) and the Jack is played.
    ''' </summary>
    Public Sub NorthSpadePlaySecondHighestWithJokers()

        Dim ThisNorthCardValuePlayed As Integer
        Dim SpadesPlayedCount As Integer
        SpadesPlayedCount = 0
        Dim I As Integer

        I = DataVariables.NorthSpadeStartAt

LabelR:
        ' Once one card has been skipped, or when only one spade remains, the current unplayed
        ' card goes straight to LabelL to be played.
        If DataVariables.NorthHandDiscard(I) <> "P" Then
            If DataVariables.NorthTotalSpadeCount = 1 Then
                GoTo LabelL
            Else

                If SpadesPlayedCount = 1 Then
                    GoTo LabelL
                End If

            End If

            ' A joker or Ace met first is played only when the flag is "F"; the flag is cleared so
            ' it affects only this one pick. Otherwise it becomes the skipped card.
            If DataVariables.SortedNorthHandValue(I) = 0 Or DataVariables.SortedNorthHandValue(I) = 1 Then
                If DataVariables.PlayFirstOrSecond = "F" Then
                    DataVariables.PlayFirstOrSecond = ""
                    GoTo LabelL
                Else
                    SpadesPlayedCount += +1
                    GoTo LabelK
                End If
            End If
        End If

        ' Cards already marked "P" are never counted or played; the scan just moves on.
        If DataVariables.NorthHandDiscard(I) = "P" Then
            GoTo LabelK
        Else
            If DataVariables.SortedNorthHandValue(I) = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                    End If
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    End If
                End If
            End If
        End If

        'Here add the Special Skip condition for the last spade (fix for the incorrect play problem) 1.71
        If DataVariables.NorthTotalSpadeCount = 1 Then
            If DataVariables.SortedNorthHandValue(I) = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo LabelI
                    End If
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo LabelI
                    End If
                End If
            End If
        Else
            ' For an ordinary card, "F" is consumed and the card is played at LabelL. With no
            ' flag, the first card met is skipped.
            If DataVariables.PlayFirstOrSecond = "F" Then
                DataVariables.PlayFirstOrSecond = ""
            Else
                If SpadesPlayedCount = 0 Then
                    SpadesPlayedCount += +1
                    GoTo LabelK
                End If

            End If
        End If

LabelL:

        ' A joker reaching this point is played. Its big or small status comes from
        ' SortedNorthHandJokerValue, and both the shared and North flags are set while North's
        ' joker field is blanked.
        If DataVariables.SortedNorthHandValue(I) = 0 Then
            If DataVariables.NorthHandDiscard(I) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.NorthPlayedBigJoker = "Y"
                    DataVariables.NorthBigJoker = ""
                    GoTo LabelI
                End If
                If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.NorthPlayedSmallJoker = "Y"
                    DataVariables.NorthSmallJoker = ""
                    GoTo LabelI
                End If
            End If
        End If

        ' An Ace reached after one skip is also passed over when more than two spades remain.
        ' Worked example: with joker, Ace, King, the joker is skipped, the Ace is skipped here,
        ' and the King is played.
        If SpadesPlayedCount = 1 And DataVariables.SortedNorthHandValue(I) = 1 And DataVariables.NorthTotalSpadeCount > 2 Then
            GoTo LabelK
        End If

LabelI:


LabelJ:
        ' Marking "P" removes the card from every later scan of North's hand.
        DataVariables.NorthHandDiscard(I) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
        ThisNorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
        ' The played card is also passed to the shared recorder as North ("N") before the face
        ' image is shown on frmJ.
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
        ' Both spade counts drop by one, so the NorthTotalSpadeCount = 1 checks see the reduced
        ' hand on the next pick.
        DataVariables.PlayNorthRemainingSpadesCount = DataVariables.PlayNorthRemainingSpadesCount - 1
        DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount - 1
        If DataVariables.PlayTrumpSuit = "S" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "S") Then

        End If

        GoTo LabelH

' Moves to the next index. Past NorthSpadeEndAt, the scan stops looking for a second card.
LabelK:
        I += 1
        If DataVariables.NorthSpadeEndAt >= I Then
            GoTo LabelR
        End If

        ' Fallback when the scan passes the end: if the card at the range start is an unplayed
        ' joker or Ace, it is the card that was skipped, so it is played instead.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthSpadeStartAt) = 0 Or DataVariables.SortedNorthHandValue(DataVariables.NorthSpadeStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthSpadeStartAt) <> "P" Then
                I = DataVariables.NorthSpadeStartAt
                GoTo LabelL
            End If
        End If

LabelH:
        ' Runs after a card has been played, and also when the scan ends without one, in which
        ' case the recorder gets whatever NorthCardSuitPlayed and NorthCardValuePlayed already
        ' hold.
        ResetNorthSuitRangeWithJokers("S")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Mirrors the second-highest routine but scans from NorthSpadeEndAt downward and skips the
    ''' first playable card met. Worked example: with unplayed spades King(2), Jack(4), Eight(7),
    ''' Five(10), a range-start card that is not an Ace and an empty flag, the Five is skipped and
    ''' the Eight is played.
    ''' </summary>
    Public Sub NorthSpadePlaySecondLowestWithJokers()

        Dim ThisNorthCardValuePlayed As Integer
        Dim SpadesPlayedCount As Integer
        SpadesPlayedCount = 0
        Dim I As Integer
        I = DataVariables.NorthSpadeEndAt

LabelR:

        ' A card already marked "P" skips the whole block and reaches LabelK, which steps to the
        ' next lower index.
        If DataVariables.NorthHandDiscard(I) = "P" Then

        Else

            ' With a single spade left, a joker is played at once. Any other card falls through
            ' LabelL to LabelI, so the lone spade is always played.
            If DataVariables.NorthTotalSpadeCount = 1 Then
                If DataVariables.SortedNorthHandValue(I) = 0 Then
                    If DataVariables.NorthHandDiscard(I) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo LabelI
                        End If
                        If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                            GoTo LabelI
                        End If
                    End If
                End If
            Else

                If DataVariables.NorthTotalSpadeCount = 1 Then
                    GoTo LabelL
                End If

                ' If the card at the range start is an unplayed Ace, the flag is cleared and the
                ' current card is played without a skip. Worked example: with Ace(1), Jack(4),
                ' Eight(7), Five(10), the Five is played.
                If DataVariables.SortedNorthHandValue(DataVariables.NorthSpadeStartAt) = 1 And DataVariables.NorthHandDiscard(DataVariables.NorthSpadeStartAt) <> "P" Then
                    DataVariables.PlayFirstOrSecond = ""
                Else
                    ' Without the Ace case, "F" plays the current card, and an empty flag skips it
                    ' once.
                    If DataVariables.PlayFirstOrSecond = "F" Then
                        DataVariables.PlayFirstOrSecond = ""
                    Else
                        If SpadesPlayedCount = 0 Then
                            SpadesPlayedCount += +1
                            GoTo LabelK
                        End If
                    End If
                End If

            End If

LabelL:

            ' The small joker sets its flags but has no jump. It still reaches LabelI through the
            ' lines below, because value 0 fails the Ace test.
            If DataVariables.SortedNorthHandValue(I) = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo LabelI
                    End If
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""

                    End If
                End If
            End If

            ' Unlike the second-highest play, an Ace reached after one skip is the second lowest
            ' here and is played, since passing over it would reach a higher card.
            If SpadesPlayedCount = 1 And DataVariables.SortedNorthHandValue(I) = 1 And DataVariables.NorthTotalSpadeCount > 2 Then
                GoTo LabelI
            End If

LabelI:


LabelJ:
            ' Same play sequence as the second-highest routine. The card is marked "P", stored,
            ' recorded for "N", shown, and both spade counts are reduced.
            DataVariables.NorthHandDiscard(I) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            ThisNorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
            DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount - 1
            DataVariables.PlayNorthRemainingSpadesCount = DataVariables.PlayNorthRemainingSpadesCount - 1
            If DataVariables.PlayTrumpSuit = "S" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "S") Then

            End If

            GoTo LabelH

        End If

LabelK:
        I -= 1
        If I >= DataVariables.NorthSpadeStartAt Then
            GoTo LabelR
        End If
LabelH:
        'Record the Results of the north hand card play
        ResetNorthSuitRangeWithJokers("S")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Hearts version of the second-highest pick. It scans NorthHeartStartAt to NorthHeartEndAt
    ''' upward and skips one playable card, or none when the flag is "F" or only one heart remains.
    ''' It updates the heart counts and passes "H" to the range reset.
    ''' </summary>
    Public Sub NorthHeartPlaySecondHighestWithJokers()

        Dim ThisNorthCardValuePlayed As Integer
        Dim HeartsPlayedCount As Integer
        HeartsPlayedCount = 0
        Dim I As Integer

        I = DataVariables.NorthHeartStartAt

LabelR:
        If DataVariables.NorthHandDiscard(I) <> "P" Then
            If DataVariables.NorthTotalHeartCount = 1 Then
                GoTo LabelL
            Else

                If HeartsPlayedCount = 1 Then
                    GoTo LabelL
                End If

            End If

            If DataVariables.SortedNorthHandValue(I) = 0 Or DataVariables.SortedNorthHandValue(I) = 1 Then
                If DataVariables.PlayFirstOrSecond = "F" Then
                    DataVariables.PlayFirstOrSecond = ""
                    GoTo LabelL
                Else
                    ' Assigning 1 rather than adding has the same effect, since this point is
                    ' reached only while HeartsPlayedCount is still 0.
                    HeartsPlayedCount = 1
                    GoTo LabelK
                End If
            End If
        End If

        If DataVariables.NorthHandDiscard(I) = "P" Then
            GoTo LabelK
        Else
            If DataVariables.SortedNorthHandValue(I) = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo LabelI
                    End If
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo LabelI
                    End If
                End If
            End If
        End If

        'Here add the Special Skip condition for the last Heart (fix for the incorrect play problem) 1.71
        If DataVariables.NorthTotalHeartCount = 1 Then
            If DataVariables.SortedNorthHandValue(I) = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo LabelI
                    End If
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo LabelI
                    End If
                End If
            End If
        Else
            If DataVariables.PlayFirstOrSecond = "F" Then
                DataVariables.PlayFirstOrSecond = ""
            Else
                If HeartsPlayedCount = 0 Then
                    HeartsPlayedCount = 1
                    GoTo LabelK
                End If

            End If
        End If

LabelL:

        ' The small joker sets its flags and falls through. Value 0 fails the Ace test below, so
        ' it is still played at LabelI.
        If DataVariables.SortedNorthHandValue(I) = 0 Then
            If DataVariables.NorthHandDiscard(I) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.NorthPlayedBigJoker = "Y"
                    DataVariables.NorthBigJoker = ""
                    GoTo LabelI
                End If
                If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.NorthPlayedSmallJoker = "Y"
                    DataVariables.NorthSmallJoker = ""
                End If
            End If
        End If


        ' As with spades, an Ace met after one skip is passed over when more than two hearts
        ' remain.
        If HeartsPlayedCount = 1 And DataVariables.SortedNorthHandValue(I) = 1 And DataVariables.NorthTotalHeartCount > 2 Then
            GoTo LabelK
        End If

LabelI:


LabelJ:
        ' The chosen heart is marked "P", stored, recorded for "N" and shown on frmJ.
        DataVariables.NorthHandDiscard(I) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
        ThisNorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
        ' Both heart counts drop by one for the next pick.
        DataVariables.PlayNorthRemainingHeartsCount = DataVariables.PlayNorthRemainingHeartsCount - 1
        DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount - 1
        If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then

        End If

        GoTo LabelH

LabelK:
        I += 1
        If DataVariables.NorthHeartEndAt >= I Then
            GoTo LabelR
        End If

        ' Same fallback as spades: an unplayed joker or Ace at the range start is played when
        ' nothing later was chosen.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthHeartStartAt) = 0 Or DataVariables.SortedNorthHandValue(DataVariables.NorthHeartStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthHeartStartAt) <> "P" Then
                I = DataVariables.NorthHeartStartAt
                GoTo LabelL
            End If
        End If

LabelH:
        ' Resets the heart range, then records the card through RecordNorthResultsWithJokers,
        ' which also clears its named heart field.
        ResetNorthSuitRangeWithJokers("H")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)


    End Sub

End Module
