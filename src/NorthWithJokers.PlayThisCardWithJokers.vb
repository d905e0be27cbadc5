' Plays one card of a requested value from North's hand in a chosen suit. A value of 0 marks a
' joker, and a separate joker value tells the big joker (1) from the small one (2). Each of the
' four subs scans North's sorted hand between that suit's start and end indexes, skips cards
' already marked "P", and plays the first remaining card whose value matches. Playing a card marks
' it "P", stores its suit and value as North's played card, records it, shows its image on the
' form and lowers North's counts for that suit. Found returns "Y" only when a card was played, and
' only then are the suit range reset and North's results recorded, in that order.
Partial Module NorthWithJokers

    ''' <summary>
    ''' Found is an output, set to "Y" when a spade is played and left empty otherwise; CardValue is
    ''' only read. Example: with CardValue 12 and unplayed spades valued 14, 12 and 12 in the range,
    ''' the first 12 the loop meets is played and the second stays in hand.
    ''' </summary>
    Public Sub NorthPlayThisSpadeWithJokers(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        ' The scan trusts that the sorted hand keeps spades together between NorthSpadeStartAt and
        ' NorthSpadeEndAt.
        For I = DataVariables.NorthSpadeStartAt To DataVariables.NorthSpadeEndAt
            ' Played cards carry "P" in NorthHandDiscard, so skipping them first means every check
            ' below sees only unplayed cards.
            If DataVariables.NorthHandDiscard(I) = "P" Then GoTo GetNextNorthSpade
            If DataVariables.SortedNorthHandValue(I) <> CardValue Then GoTo GetNextNorthSpade
            If DataVariables.SortedNorthHandValue(I) = CardValue Then
                ' A zero-value card is treated as a joker. Joker value 1 is the big joker: it sets
                ' the shared and North played flags, clears NorthBigJoker and jumps straight to
                ' the play steps.
                If CardValue = 0 Then
                    If DataVariables.NorthHandDiscard(I) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo FoundThisSpade
                        End If
                    Else
                        I = I + 1
                    End If
                End If
            End If
            ' Reached for any matching card that was not the big joker. For a non-zero value this
            ' test fails and control falls into the play steps. A zero-value card with joker value
            ' 2 sets the small joker flags first. Any other joker value leaves the sub with Found
            ' empty and nothing marked, without trying later cards in the range.
            If CardValue = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    Else
                        Exit Sub
                    End If
                End If
            End If
' These play steps are shared by every match. Marking "P" stops later calls from choosing the card
' again. Suit and value are copied into NorthCardSuitPlayed and NorthCardValuePlayed because the
' results step after the loop reads them rather than the index.
FoundThisSpade:
            DataVariables.NorthHandDiscard(I) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            ' The card is recorded under "N" with its suit and value, and the image at the same
            ' index becomes the picture in North's card slot on the form.
            RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
            ' Both spade counters drop by one for each card played, so a play must pass through
            ' here exactly once.
            DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount - 1
            DataVariables.PlayNorthRemainingSpadesCount = DataVariables.PlayNorthRemainingSpadesCount - 1
            Found = "Y"
            If DataVariables.PlayTrumpSuit = "S" Or _
                DataVariables.SelectedNorthTrumpSuit = "N" And _
                    DataVariables.HoldSelectedNorthTrumpSuit = "S" Then
            End If
            ' Leaving the loop this way skips the Exit Sub below, which is the only route to the
            ' reset and results calls.
            GoTo PlayedThisSpade
GetNextNorthSpade:
        Next I
        ' Reached when no unplayed card of CardValue lies in the spade range; Found stays empty
        ' and no shared state changes.
        Exit Sub
PlayedThisSpade:
        ' The spade range is reset before North's results are recorded from the stored suit and
        ' value.
        ResetNorthSuitRangeWithJokers("S")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Uses the same search and play steps as the spade version, but over North's heart range.
    ''' </summary>
    Public Sub NorthPlayThisHeartWithJokers(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        For I = DataVariables.NorthHeartStartAt To DataVariables.NorthHeartEndAt
            If DataVariables.NorthHandDiscard(I) = "P" Then GoTo GetNextNorthHeart
            If DataVariables.SortedNorthHandValue(I) <> CardValue Then GoTo GetNextNorthHeart
            If DataVariables.SortedNorthHandValue(I) = CardValue Then
                If CardValue = 0 Then
                    If DataVariables.NorthHandDiscard(I) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo FoundThisHeart
                        End If
                    Else
                        I = I + 1
                    End If
                End If
            End If
            ' As with spades, a zero value plays the small joker when the joker value is 2. Any
            ' other joker value exits with Found empty.
            If CardValue = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    Else
                        Exit Sub
                    End If
                End If
            End If
FoundThisHeart:
            DataVariables.NorthHandDiscard(I) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
            ' A heart play lowers both heart counters by one.
            DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount - 1
            DataVariables.PlayNorthRemainingHeartsCount = DataVariables.PlayNorthRemainingHeartsCount - 1
            Found = "Y"
            If DataVariables.PlayTrumpSuit = "H" Or _
                DataVariables.SelectedNorthTrumpSuit = "N" And _
                    DataVariables.HoldSelectedNorthTrumpSuit = "H" Then
            End If
            GoTo PlayedThisHeart
GetNextNorthHeart:
        Next I
        Exit Sub
PlayedThisHeart:
        ' Resetting for "H" comes before results are recorded, matching the order used for spades.
        ResetNorthSuitRangeWithJokers("H")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Uses the same search and play steps over North's club range; a play lowers the club counters
    ''' and resets the range for "C".
    ''' </summary>
    Public Sub NorthPlayThisClubWithJokers(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        For I = DataVariables.NorthClubStartAt To DataVariables.NorthClubEndAt
            If DataVariables.NorthHandDiscard(I) = "P" Then GoTo GetNextNorthClub
            If DataVariables.SortedNorthHandValue(I) <> CardValue Then GoTo GetNextNorthClub
            If DataVariables.SortedNorthHandValue(I) = CardValue Then
                If CardValue = 0 Then
                    If DataVariables.NorthHandDiscard(I) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo FoundThisClub
                        End If
                    Else
                        I = I + 1
                    End If
                End If
            End If
            ' A matched zero-value club that is neither joker ends the call without playing
            ' anything.
            If CardValue = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    Else
                        Exit Sub
                    End If
                End If
            End If
FoundThisClub:
            DataVariables.NorthHandDiscard(I) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
            DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
            DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
            Found = "Y"
            If DataVariables.PlayTrumpSuit = "C" Or _
                DataVariables.SelectedNorthTrumpSuit = "N" And _
                    DataVariables.HoldSelectedNorthTrumpSuit = "C" Then
            End If
            GoTo PlayedThisClub
GetNextNorthClub:
        Next I
        ' No unplayed club of CardValue was found, so Found stays empty.
        Exit Sub
PlayedThisClub:
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Uses the same search and play steps over North's diamond range; a play lowers the diamond
    ''' counters and resets the range for "D".
    ''' </summary>
    Public Sub NorthPlayThisDiamondWithJokers(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        For I = DataVariables.NorthDiamondStartAt To DataVariables.NorthDiamondEndAt
            If DataVariables.NorthHandDiscard(I) = "P" Then GoTo GetNextNorthDiamond
            If DataVariables.SortedNorthHandValue(I) <> CardValue Then GoTo GetNextNorthDiamond
            If DataVariables.SortedNorthHandValue(I) = CardValue Then
                If CardValue = 0 Then
                    If DataVariables.NorthHandDiscard(I) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo FoundThisDiamond
                        End If
                    Else
                        I = I + 1
                    End If
                End If
            End If
            ' A zero value plays the small joker only when the joker value is 2; otherwise the sub
            ' exits with Found empty.
            If CardValue = 0 Then
                If DataVariables.NorthHandDiscard(I) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    Else
                        Exit Sub
                    End If
                End If
            End If
FoundThisDiamond:
            DataVariables.NorthHandDiscard(I) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(I)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(I)
            RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(I), DataVariables.SortedNorthHandValue(I))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(I)
            DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1
            DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1
            Found = "Y"
            If DataVariables.PlayTrumpSuit = "D" Or _
                DataVariables.SelectedNorthTrumpSuit = "N" And _
                    DataVariables.HoldSelectedNorthTrumpSuit = "D" Then
            End If
            GoTo PlayedThisDiamond
GetNextNorthDiamond:
        Next I
        ' No unplayed diamond of CardValue was found, so Found stays empty and nothing is
        ' recorded.
        Exit Sub
PlayedThisDiamond:
        ' Resetting for "D" comes before North's results are recorded from the stored suit and
        ' value.
        ResetNorthSuitRangeWithJokers("D")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
End Module
