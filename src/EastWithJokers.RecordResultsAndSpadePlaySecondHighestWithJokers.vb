' Two procedures keep East's hand in a game with jokers up to date once a card has been chosen.
' Both work only through the shared DataVariables fields. EastSpadePlaySecondHighestWithJokers
' walks East's sorted spade range, skips the first usable card, and plays the next one, with a few
' exceptions for aces, jokers and a lead flag. It then marks that card played, shows its image,
' lowers the spade counts and calls RecordEastResultsWithJokers. RecordEastResultsWithJokers logs
' the card for the current round, sets per-suit honor flags, records which joker was used and
' blanks the card's per-rank holding field. Because the joker flags are set before the record
' call, the record step can tell a big joker from a small one.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Partial Module EastWithJokers


    ''' <summary>
    ''' Records one East card. CardSuit is one of "S", "H", "C" or "D", and CardValue runs 1 (ace)
    ''' to 13 (two), with 0 standing for a joker. Neither ByRef argument is changed here, so
    ''' callers' fields come back as they went in. The card is written to the round history, flagged
    ''' as an honor if it qualifies, and then removed from East's per-rank holding fields through
    ''' the suit dispatch further down.
    ''' </summary>
    Public Sub RecordEastResultsWithJokers(ByRef CardSuit As String, ByRef CardValue As Integer)

        ' Both history arrays are indexed by PlayRound, so PlayRound must already point at the
        ' current round and lie inside the arrays' bounds.
        DataVariables.EastRoundSuitPlayed(DataVariables.PlayRound) = CardSuit
        DataVariables.EastRoundValuePlayed(DataVariables.PlayRound) = CardValue

        ' The honor test is the same for all four suits and depends only on PlayHandDirection. A
        ' flag once set to "Y" is not cleared here, and the InRound field keeps the latest round
        ' that qualified.
        If CardSuit = "S" Then
            ' With direction "U", any value up to 4 counts, which covers 1 to 4 (ace to jack) and
            ' also 0.
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.EastPlayedHonorCardSpade = "Y"
                    DataVariables.EastPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            Else
                ' And binds tighter than Or, so this reads CardValue < 2 Or (CardValue > 1 And
                ' CardValue >= 11), which is true for values below 2 or from 11 up. For example,
                ' 12 passes, while 5 fails both halves.
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    DataVariables.EastPlayedHonorCardSpade = "Y"
                    DataVariables.EastPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "H" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.EastPlayedHonorCardHeart = "Y"
                    DataVariables.EastPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    DataVariables.EastPlayedHonorCardHeart = "Y"
                    DataVariables.EastPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "C" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.EastPlayedHonorCardClub = "Y"
                    DataVariables.EastPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    DataVariables.EastPlayedHonorCardClub = "Y"
                    DataVariables.EastPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf CardSuit = "D" Then
            If DataVariables.PlayHandDirection = "U" Then
                If CardValue <= 4 Then
                    DataVariables.EastPlayedHonorCardDiamond = "Y"
                    DataVariables.EastPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            Else
                If CardValue < 2 Or CardValue > 1 And CardValue >= 11 Then
                    DataVariables.EastPlayedHonorCardDiamond = "Y"
                    DataVariables.EastPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            End If
        End If


        ' A value of 0 means the card was a joker. Which joker it was comes from the flags that
        ' the play routine sets just before it calls this method.
        If CardValue = 0 Then
            If DataVariables.EastPlayedBigJoker = "Y" Then
                DataVariables.EastJokerPlayed(DataVariables.PlayRound) = "B"
            End If
        End If

        ' This check runs after the big-joker check, so if both East joker flags are "Y", the
        ' stored marker ends up as "S".
        If CardValue = 0 Then
            If DataVariables.EastPlayedSmallJoker = "Y" Then
                DataVariables.EastJokerPlayed(DataVariables.PlayRound) = "S"
            End If
        End If

        ' These empty branches route the suit to its block: "H" falls to the hearts code at the
        ' end, "C" reaches the clubs block and "D" reaches the diamonds block. Any other suit
        ' string, not only "S", lands in the spades block.
        If CardSuit = "H" Then

        Else
            If CardSuit = "C" Then

            Else
                If CardSuit = "D" Then

                Else
                    ' Each suit block first resets East's range for that suit and then blanks the
                    ' holding field for the played rank. Its Exit Sub keeps control from running
                    ' into the blocks that follow.
                    ResetEastSuitRangeWithJokers("S")
                    ' Ranks map downward, so 1 is ace, 2 king, 3 queen and so on to 13 for the
                    ' two. A value outside 1 to 13, such as a joker's 0, blanks no field in this
                    ' suit.
                    If CardValue = 1 Then
                        DataVariables.EastSpadesAce = ""
                        ' When East is the winning bidder, the declarer's copy of the holding is
                        ' blanked too, so both views of East's hand stay in step.
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesAce = ""
                        End If
                    ElseIf CardValue = 2 Then
                        DataVariables.EastSpadesKing = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesKing = ""
                        End If
                    ElseIf CardValue = 3 Then
                        DataVariables.EastSpadesQueen = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesQueen = ""
                        End If
                    ElseIf CardValue = 4 Then
                        DataVariables.EastSpadesJack = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesJack = ""
                        End If
                    ElseIf CardValue = 5 Then
                        DataVariables.EastSpadesTen = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesTen = ""
                        End If
                    ElseIf CardValue = 6 Then
                        DataVariables.EastSpadesNine = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesNine = ""
                        End If
                    ElseIf CardValue = 7 Then
                        DataVariables.EastSpadesEight = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesEight = ""
                        End If
                    ElseIf CardValue = 8 Then
                        DataVariables.EastSpadesSeven = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesSeven = ""
                        End If
                    ElseIf CardValue = 9 Then
                        DataVariables.EastSpadesSix = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesSix = ""
                        End If
                    ElseIf CardValue = 10 Then
                        DataVariables.EastSpadesFive = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesFive = ""
                        End If
                    ElseIf CardValue = 11 Then
                        DataVariables.EastSpadesFour = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesFour = ""
                        End If
                    ElseIf CardValue = 12 Then
                        DataVariables.EastSpadesThree = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesThree = ""
                        End If
                    ElseIf CardValue = 13 Then
                        DataVariables.EastSpadesTwo = ""
                        If DataVariables.WinningBidder = "E" Then
                            DataVariables.DeclarerSpadesTwo = ""
                        End If
                    End If
                    ' Leaving here matters, because without it the spade path would fall into the
                    ' diamonds, clubs and hearts blocks below and blank their fields as well.
                    Exit Sub
                End If
                ' Reached only when CardSuit is "D". It uses the same rank-to-field mapping as
                ' spades, with the declarer mirror applied when WinningBidder is "E".
                ResetEastSuitRangeWithJokers("D")
                If CardValue = 1 Then
                    DataVariables.EastDiamondsAce = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsAce = ""
                    End If
                ElseIf CardValue = 2 Then
                    DataVariables.EastDiamondsKing = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsKing = ""
                    End If
                ElseIf CardValue = 3 Then
                    DataVariables.EastDiamondsQueen = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsQueen = ""
                    End If
                ElseIf CardValue = 4 Then
                    DataVariables.EastDiamondsJack = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsJack = ""
                    End If
                ElseIf CardValue = 5 Then
                    DataVariables.EastDiamondsTen = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsTen = ""
                    End If
                ElseIf CardValue = 6 Then
                    DataVariables.EastDiamondsNine = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsNine = ""
                    End If
                ElseIf CardValue = 7 Then
                    DataVariables.EastDiamondsEight = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsEight = ""
                    End If
                ElseIf CardValue = 8 Then
                    DataVariables.EastDiamondsSeven = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsSeven = ""
                    End If
                ElseIf CardValue = 9 Then
                    DataVariables.EastDiamondsSix = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsSix = ""
                    End If
                ElseIf CardValue = 10 Then
                    DataVariables.EastDiamondsFive = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsFive = ""
                    End If
                ElseIf CardValue = 11 Then
                    DataVariables.EastDiamondsFour = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsFour = ""
                    End If
                ElseIf CardValue = 12 Then
                    DataVariables.EastDiamondsThree = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsThree = ""
                    End If
                ElseIf CardValue = 13 Then
                    DataVariables.EastDiamondsTwo = ""
                    If DataVariables.WinningBidder = "E" Then
                        DataVariables.DeclarerDiamondsTwo = ""
                    End If
                End If

                ' Stops the diamonds path before the clubs and hearts blocks.
                Exit Sub
            End If
            ' Reached only when CardSuit is "C", with the same mapping and the same declarer
            ' mirror.
            ResetEastSuitRangeWithJokers("C")
            If CardValue = 1 Then
                DataVariables.EastClubsAce = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsAce = ""
                End If
            ElseIf CardValue = 2 Then
                DataVariables.EastClubsKing = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsKing = ""
                End If
            ElseIf CardValue = 3 Then
                DataVariables.EastClubsQueen = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsQueen = ""
                End If
            ElseIf CardValue = 4 Then
                DataVariables.EastClubsJack = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsJack = ""
                End If
            ElseIf CardValue = 5 Then
                DataVariables.EastClubsTen = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsTen = ""
                End If
            ElseIf CardValue = 6 Then
                DataVariables.EastClubsNine = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsNine = ""
                End If
            ElseIf CardValue = 7 Then
                DataVariables.EastClubsEight = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsEight = ""
                End If
            ElseIf CardValue = 8 Then
                DataVariables.EastClubsSeven = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsSeven = ""
                End If
            ElseIf CardValue = 9 Then
                DataVariables.EastClubsSix = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsSix = ""
                End If
            ElseIf CardValue = 10 Then
                DataVariables.EastClubsFive = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsFive = ""
                End If
            ElseIf CardValue = 11 Then
                DataVariables.EastClubsFour = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsFour = ""
                End If
            ElseIf CardValue = 12 Then
                DataVariables.EastClubsThree = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsThree = ""
                End If
            ElseIf CardValue = 13 Then
                DataVariables.EastClubsTwo = ""
                If DataVariables.WinningBidder = "E" Then
                    DataVariables.DeclarerClubsTwo = ""
                End If
            End If

            ' Stops the clubs path before the hearts block.
            Exit Sub
        End If
        ' Reached only when CardSuit is "H". Unlike the other suits, a value outside 1 to 13 here
        ' also triggers a reset of the club range in the final Else.
        ResetEastSuitRangeWithJokers("H")
        If CardValue = 1 Then
            DataVariables.EastHeartsAce = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsAce = ""
            End If
        ElseIf CardValue = 2 Then
            DataVariables.EastHeartsKing = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsKing = ""
            End If
        ElseIf CardValue = 3 Then
            DataVariables.EastHeartsQueen = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsQueen = ""
            End If
        ElseIf CardValue = 4 Then
            DataVariables.EastHeartsJack = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsJack = ""
            End If
        ElseIf CardValue = 5 Then
            DataVariables.EastHeartsTen = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsTen = ""
            End If
        ElseIf CardValue = 6 Then
            DataVariables.EastHeartsNine = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsNine = ""
            End If
        ElseIf CardValue = 7 Then
            DataVariables.EastHeartsEight = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsEight = ""
            End If
        ElseIf CardValue = 8 Then
            DataVariables.EastHeartsSeven = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsSeven = ""
            End If
        ElseIf CardValue = 9 Then
            DataVariables.EastHeartsSix = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsSix = ""
            End If
        ElseIf CardValue = 10 Then
            DataVariables.EastHeartsFive = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsFive = ""
            End If
        ElseIf CardValue = 11 Then
            DataVariables.EastHeartsFour = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsFour = ""
            End If
        ElseIf CardValue = 12 Then
            DataVariables.EastHeartsThree = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsThree = ""
            End If
        ElseIf CardValue = 13 Then
            DataVariables.EastHeartsTwo = ""
            If DataVariables.WinningBidder = "E" Then
                DataVariables.DeclarerHeartsTwo = ""
            End If
        Else
            ResetEastSuitRangeWithJokers("C")
        End If
    End Sub

    ''' <summary>
    ''' Picks one spade for East from SortedEastHand between EastSpadeStartAt and EastSpadeEndAt.
    ''' Normally it passes over the first unplayed card and plays the next one. For example, with
    ''' unplayed values 1, 2, 3, 5, no "F" flag and four spades, index one is skipped and the king
    ''' (2) is played. If PlayFirstOrSecond is "F", the first eligible card is played instead and
    ''' the flag is cleared.
    ''' </summary>
    Public Sub EastSpadePlaySecondHighestWithJokers()

        ' Counts cards passed over. The code only ever raises it from 0 to 1, and once it is 1 the
        ' next unplayed card goes straight to the play step.
        Dim SkippedCount As Integer = 0
        Dim CardIndex As Integer = 0

        SkippedCount = 0
        ' The loop relies on the spade slots being contiguous and sorted, running from
        ' EastSpadeStartAt up to EastSpadeEndAt.
        CardIndex = DataVariables.EastSpadeStartAt
CardIndexLoop:

        ' Cards marked "P" in EastHandDiscard have already been played and are passed over at
        ' every step.
        If DataVariables.EastHandDiscard(CardIndex) <> "P" Then

            ' With only one spade left, there is nothing to choose, so that card is played
            ' straight away.
            If DataVariables.EastTotalSpadeCount = 1 Then GoTo PlayOnly1SpadeForEach

            If SkippedCount = 1 Then GoTo PlayOnly1SpadeForEach

            ' A joker (0) or an ace (1) is played only when East has the "F" lead flag. Otherwise
            ' it is the card that gets skipped, so the next unplayed spade is played in its place.
            If DataVariables.SortedEastHandValue(CardIndex) = 0 Or DataVariables.SortedEastHandValue(CardIndex) = 1 Then
                If DataVariables.PlayFirstOrSecond = "F" Then
                    DataVariables.PlayFirstOrSecond = ""
                    GoTo PlayOnly1SpadeForEach
                Else
                    SkippedCount = SkippedCount + 1
                    GoTo GoLoopCount
                End If
            End If

        End If

        ' Reached for played cards, and skips them without touching SkippedCount.
        If DataVariables.EastHandDiscard(CardIndex) = "P" Then GoTo GoLoopCount

        ' With Option Strict Off this compares the Integer value with False, which holds only when
        ' the value is 0. The same holds for the other "= False" tests on SortedEastHandValue and
        ' SkippedCount.
        If DataVariables.SortedEastHandValue(CardIndex) = False Then
            If DataVariables.EastHandDiscard(CardIndex) <> "P" Then
                ' Joker value 1 marks the big joker and 2 the small joker. Each sets the global
                ' flag and East's own flag, and clears East's holding field before the card is
                ' played.
                If DataVariables.SortedEastHandJokerValue(CardIndex) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                    GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                ElseIf DataVariables.SortedEastHandJokerValue(CardIndex) = 2 Then
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.EastPlayedSmallJoker = "Y"
                    DataVariables.EastSmallJoker = ""
                    GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                End If
            End If
        End If

        ' This runs only for a card that is unplayed, is not a joker or ace, and arrives while
        ' SkippedCount is 0 and more than one spade remains.
        If DataVariables.EastTotalSpadeCount = 1 Then
            If DataVariables.SortedEastHandValue(CardIndex) = False Then

                ' Saturday add code to test for joker = false 
                If DataVariables.EastHandDiscard(CardIndex) <> "P" Then
                    If DataVariables.SortedEastHandJokerValue(CardIndex) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                        GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                    ElseIf DataVariables.SortedEastHandJokerValue(CardIndex) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                        GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                    End If
                End If
            End If

        Else
            ' With the "F" flag, the flag is consumed and this card is played, so the lead case
            ' plays the first usable spade.
            If DataVariables.PlayFirstOrSecond = "F" Then
                DataVariables.PlayFirstOrSecond = ""
            Else
                ' Without the flag, the first usable non-ace spade is skipped. The next unplayed
                ' card then reaches the play step through the SkippedCount = 1 check at the loop
                ' head.
                If SkippedCount = False Then
                    SkippedCount = SkippedCount + 1
                    GoTo GoLoopCount
                End If
            End If
        End If


' The shared play step. Jokers are identified and flagged here before the card is committed at
' EastDonePlaySpadeSuit2ndHighWithJokers.
PlayOnly1SpadeForEach:

        If DataVariables.SortedEastHandValue(CardIndex) = False Then

            ' Saturday add code to test for joker = false 

            If DataVariables.EastHandDiscard(CardIndex) <> "P" Then
                If DataVariables.SortedEastHandJokerValue(CardIndex) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                    GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                ElseIf DataVariables.SortedEastHandJokerValue(CardIndex) = 2 Then
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.EastPlayedSmallJoker = "Y"
                    DataVariables.EastSmallJoker = ""
                End If
            End If
        End If

        ' After one card has been skipped, an ace is also passed over while more than two spades
        ' remain. For example, with values 2, 1, 3, the king is skipped, the ace is passed and the
        ' 3 is played.
        If SkippedCount = 1 And DataVariables.SortedEastHandValue(CardIndex) = 1 And DataVariables.EastTotalSpadeCount > 2 Then
            GoTo GoLoopCount
        End If

' Commits the card at CardIndex. Marking it "P" first keeps later scans from choosing it again.
EastDonePlaySpadeSuit2ndHighWithJokers:
        DataVariables.EastHandDiscard(CardIndex) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(CardIndex)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(CardIndex)
        Dim CardValue As Integer = DataVariables.SortedEastHandValue(CardIndex)
        ' Passes East's seat code with the suit and value to the shared recorder before the form
        ' image is swapped.
        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(CardIndex), _
            DataVariables.SortedEastHandValue(CardIndex))
        ' Shows the chosen card's image in East's slot on the frmJ form.
        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(CardIndex)
        ' Both spade counters drop by one. EastTotalSpadeCount feeds the single-spade and
        ' more-than-two tests on the next call.
        DataVariables.PlayEastRemainingSpadesCount = DataVariables.PlayEastRemainingSpadesCount - 1
        DataVariables.EastTotalSpadeCount = DataVariables.EastTotalSpadeCount - 1
        ' Jumps past the fallback checks so that the reset and the round recording run exactly
        ' once per play.
        GoTo EastDonePlaySpadeSuit
' Advances the scan. When the range runs out without a play, the fallbacks below look only at the
' first spade slot.
GoLoopCount:
        CardIndex = CardIndex + 1
        If CardIndex <= DataVariables.EastSpadeEndAt Then GoTo CardIndexLoop

        ' Fallback when the scan found nothing: if the first slot is an unplayed joker, that joker
        ' is played. If its joker value is neither 1 nor 2, it goes through the shared play step.
        If DataVariables.SortedEastHandValue(DataVariables.EastSpadeStartAt) = False Then

            ' Saturday add code to test for joker = false 

            If DataVariables.EastHandDiscard(DataVariables.EastSpadeStartAt) <> "P" Then
                CardIndex = DataVariables.EastSpadeStartAt
                If DataVariables.SortedEastHandJokerValue(CardIndex) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                    GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                ElseIf DataVariables.SortedEastHandJokerValue(CardIndex) = 2 Then
                    DataVariables.SmallJokerPlayed = "Y"
                    DataVariables.EastPlayedSmallJoker = "Y"
                    DataVariables.EastSmallJoker = ""
                    GoTo EastDonePlaySpadeSuit2ndHighWithJokers
                Else
                    GoTo PlayOnly1SpadeForEach
                End If
            End If
        End If

        ' This test repeats the one above and only reaches the play step under the same
        ' conditions.
        If DataVariables.SortedEastHandValue(DataVariables.EastSpadeStartAt) = False Then

            ' Saturday add code to test for joker = false 

            If DataVariables.EastHandDiscard(DataVariables.EastSpadeStartAt) <> "P" Then
                CardIndex = DataVariables.EastSpadeStartAt
                GoTo PlayOnly1SpadeForEach
            End If
        End If

        ' A second fallback: while WinningCardValue is nonzero, an unplayed ace in the first slot
        ' is sent to the play step. There, with SkippedCount at 1 and more than two spades left,
        ' the ace check can send the scan on again.
        If DataVariables.WinningCardValue <> 0 Then
            If DataVariables.SortedEastHandValue(DataVariables.EastSpadeStartAt) = 1 Then
                If DataVariables.EastHandDiscard(DataVariables.EastSpadeStartAt) <> "P" Then

                    ' Saturday add code to test for joker = false 

                    CardIndex = DataVariables.EastSpadeStartAt
                    GoTo PlayOnly1SpadeForEach
                End If

            End If

        End If

' Reached both after a play and when every fallback fails. In the second case no card is marked,
' and the record call gets whatever EastCardSuitPlayed and EastCardValuePlayed already held.
EastDonePlaySpadeSuit:
        ResetEastSuitRangeWithJokers("S")
        ' The fields are passed ByRef, but RecordEastResultsWithJokers does not assign its
        ' parameters, so they keep the played card. Its joker check reads the East joker flags set
        ' earlier in this method.
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)

    End Sub
End Module
