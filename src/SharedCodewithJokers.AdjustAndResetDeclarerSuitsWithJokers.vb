' Tracks which cards the declarer has played and rebuilds the declarer's card flags for a deck
' that includes jokers. AdjustDeclarerSuitsWithJokers first logs each played card in the
' discarded-kitty arrays, then, unless the early exits fire, marks that card as played in the
' suit's status array, clears its named flag and lowers the suit's remaining count.
' ResetDeclarerSuitsWithJokers sets both joker flags and all 52 named rank flags back to "Y"
' before tracking starts again. Both work only through module-level state, so the adjust routine
' relies on the reset having run first.
Partial Module SharedCodewithJokers
    ''' <summary>
    ''' Neither ByRef argument is changed here, so callers see the same values afterwards.
    ''' </summary>
    Public Sub AdjustDeclarerSuitsWithJokers(ByRef CardSuitPlayed As String, ByRef CardValuePlayed As Integer)

        ' Every call logs the card at slot DiscardedKittyCount, even when a later early exit skips
        ' the suit tracking; the arrays must be large enough for the number of calls.
        DiscardedKittySuit(DiscardedKittyCount) = CardSuitPlayed
        DiscardedKittyPosition(DiscardedKittyCount) = CardValuePlayed
        ' The two joker codes are logged as suit "J", with "A" at position 1 and "B" at position
        ' 2. Only the logged copy changes, so CardSuitPlayed keeps "A" or "B", matches no suit
        ' below and ends at the TryDiamonds exit.
        If CardSuitPlayed = "A" Then
            DiscardedKittySuit(DiscardedKittyCount) = "J"
            DiscardedKittyPosition(DiscardedKittyCount) = 1
        End If
        If CardSuitPlayed = "B" Then
            DiscardedKittySuit(DiscardedKittyCount) = "J"
            DiscardedKittyPosition(DiscardedKittyCount) = 2
        End If
        ' The counter goes up only after the slot is filled, so it always points at the next free
        ' entry.
        DiscardedKittyCount += 1
        ' When the bidder is "S", the card is logged but no declarer suit state changes.
        If WinningBidder = "S" Then Exit Sub

        ' A value of 0 leaves the routine only if there is no trump ("N") or either declarer joker
        ' flag is still "Y". Otherwise it drops into the suit branch, which lowers the remaining
        ' count but matches no rank, so no status or named flag changes.
        If CardValuePlayed = 0 Then
            If PlayTrumpSuit = "N" Then Exit Sub
            If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then Exit Sub
        End If

        ' The GoTo chain checks S, H, C and D in that order, and each matching branch ends with
        ' Exit Sub. Any other suit code leaves all four suits untouched.
        If CardSuitPlayed <> "S" Then GoTo TryHearts
        ' The count drops for every spade that reaches this point, including values outside 1 to
        ' 13 that match no rank below.
        DeclarerRemainingSpadesCount -= 1
        ' Values run from high rank to low: 1 is Ace, 2 King, 3 Queen, 4 Jack, then 5 to 13 are
        ' Ten down to Two. For example, value 5 sets DeclarerSpadesStatus(5) to "P" and clears
        ' DeclarerSpadesTen.
        If CardValuePlayed = 1 Then
            DeclarerSpadesStatus(1) = "P"
            DeclarerSpadesAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerSpadesStatus(2) = "P"
            DeclarerSpadesKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerSpadesStatus(3) = "P"
            DeclarerSpadesQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerSpadesStatus(4) = "P"
            DeclarerSpadesJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerSpadesStatus(5) = "P"
            DeclarerSpadesTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerSpadesStatus(6) = "P"
            DeclarerSpadesNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerSpadesStatus(7) = "P"
            DeclarerSpadesEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerSpadesStatus(8) = "P"
            DeclarerSpadesSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerSpadesStatus(9) = "P"
            DeclarerSpadesSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerSpadesStatus(10) = "P"
            DeclarerSpadesFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerSpadesStatus(11) = "P"
            DeclarerSpadesFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerSpadesStatus(12) = "P"
            DeclarerSpadesThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerSpadesStatus(13) = "P"
            DeclarerSpadesTwo = ""
        End If
        ' Without this exit, control would fall through into the hearts label and run its suit
        ' test again.
        Exit Sub

TryHearts:
        ' Hearts use the same value-to-rank mapping as spades: 1 Ace through 13 Two.
        If CardSuitPlayed <> "H" Then GoTo TryClubs
        DeclarerRemainingHeartsCount -= 1
        If CardValuePlayed = 1 Then
            DeclarerHeartsStatus(1) = "P"
            DeclarerHeartsAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerHeartsStatus(2) = "P"
            DeclarerHeartsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerHeartsStatus(3) = "P"
            DeclarerHeartsQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerHeartsStatus(4) = "P"
            DeclarerHeartsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerHeartsStatus(5) = "P"
            DeclarerHeartsTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerHeartsStatus(6) = "P"
            DeclarerHeartsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerHeartsStatus(7) = "P"
            DeclarerHeartsEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerHeartsStatus(8) = "P"
            DeclarerHeartsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerHeartsStatus(9) = "P"
            DeclarerHeartsSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerHeartsStatus(10) = "P"
            DeclarerHeartsFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerHeartsStatus(11) = "P"
            DeclarerHeartsFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerHeartsStatus(12) = "P"
            DeclarerHeartsThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerHeartsStatus(13) = "P"
            DeclarerHeartsTwo = ""
        End If
        Exit Sub

TryClubs:
        ' Clubs follow the same mapping. A value of 8, for example, sets DeclarerClubsStatus(8) to
        ' "P" and clears DeclarerClubsSeven.
        If CardSuitPlayed <> "C" Then GoTo TryDiamonds
        DeclarerRemainingClubsCount -= 1

        If CardValuePlayed = 1 Then
            DeclarerClubsStatus(1) = "P"
            DeclarerClubsAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerClubsStatus(2) = "P"
            DeclarerClubsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerClubsStatus(3) = "P"
            DeclarerClubsQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerClubsStatus(4) = "P"
            DeclarerClubsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerClubsStatus(5) = "P"
            DeclarerClubsTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerClubsStatus(6) = "P"
            DeclarerClubsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerClubsStatus(7) = "P"
            DeclarerClubsEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerClubsStatus(8) = "P"
            DeclarerClubsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerClubsStatus(9) = "P"
            DeclarerClubsSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerClubsStatus(10) = "P"
            DeclarerClubsFive = ""

        ElseIf CardValuePlayed = 11 Then
            DeclarerClubsStatus(11) = "P"
            DeclarerClubsFour = ""

        ElseIf CardValuePlayed = 12 Then
            DeclarerClubsStatus(12) = "P"
            DeclarerClubsThree = ""

        ElseIf CardValuePlayed = 13 Then
            DeclarerClubsStatus(13) = "P"
            DeclarerClubsTwo = ""

        End If
        Exit Sub

TryDiamonds:
        ' This is the last suit tested, so a code such as "A", "B" or any other unknown suit exits
        ' here with no count change.
        If CardSuitPlayed <> "D" Then Exit Sub
        DeclarerRemainingDiamondsCount -= 1
        If CardValuePlayed = 1 Then

            DeclarerDiamondsStatus(1) = "P"
            DeclarerDiamondsAce = ""
        ElseIf CardValuePlayed = 2 Then

            DeclarerDiamondsStatus(2) = "P"
            DeclarerDiamondsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerDiamondsStatus(3) = "P"
            DeclarerDiamondsQueen = ""
        ElseIf CardValuePlayed = 4 Then

            DeclarerDiamondsStatus(4) = "P"
            DeclarerDiamondsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerDiamondsStatus(5) = "P"
            DeclarerDiamondsTen = ""
        ElseIf CardValuePlayed = 6 Then

            DeclarerDiamondsStatus(6) = "P"
            DeclarerDiamondsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerDiamondsStatus(7) = "P"
            DeclarerDiamondsEight = ""
        ElseIf CardValuePlayed = 8 Then

            DeclarerDiamondsStatus(8) = "P"
            DeclarerDiamondsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerDiamondsStatus(9) = "P"
            DeclarerDiamondsSix = ""
        ElseIf CardValuePlayed = 10 Then

            DeclarerDiamondsStatus(10) = "P"
            DeclarerDiamondsFive = ""
        ElseIf CardValuePlayed = 11 Then

            DeclarerDiamondsStatus(11) = "P"
            DeclarerDiamondsFour = ""
        ElseIf CardValuePlayed = 12 Then

            DeclarerDiamondsStatus(12) = "P"
            DeclarerDiamondsThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerDiamondsStatus(13) = "P"
            DeclarerDiamondsTwo = ""
        End If
    End Sub

    ''' <summary>
    ''' Only the joker flags and the named rank flags are restored to "Y". The status arrays,
    ''' remaining counts and discarded-kitty arrays are not touched here and must be reset elsewhere
    ''' if needed.
    ''' </summary>
    Public Sub ResetDeclarerSuitsWithJokers()
        DeclarerBigJoker = "Y"
        DeclarerSmallJoker = "Y"
        DeclarerSpadesAce = "Y"
        DeclarerSpadesKing = "Y"
        DeclarerSpadesQueen = "Y"
        DeclarerSpadesJack = "Y"
        DeclarerSpadesFour = "Y"
        DeclarerSpadesThree = "Y"
        DeclarerSpadesTwo = "Y"
        DeclarerHeartsAce = "Y"
        DeclarerHeartsKing = "Y"
        DeclarerHeartsQueen = "Y"
        DeclarerHeartsJack = "Y"
        DeclarerHeartsFour = "Y"
        DeclarerHeartsThree = "Y"
        DeclarerHeartsTwo = "Y"
        DeclarerClubsAce = "Y"
        DeclarerClubsKing = "Y"
        DeclarerClubsQueen = "Y"
        DeclarerClubsJack = "Y"
        DeclarerClubsFour = "Y"
        DeclarerClubsThree = "Y"
        DeclarerClubsTwo = "Y"
        DeclarerDiamondsAce = "Y"
        DeclarerDiamondsKing = "Y"
        DeclarerDiamondsQueen = "Y"
        DeclarerDiamondsJack = "Y"
        DeclarerDiamondsFour = "Y"
        DeclarerDiamondsThree = "Y"
        DeclarerDiamondsTwo = "Y"

        ' The Ten to Five ranks of each suit are set in this second block, so together the two
        ' blocks cover all thirteen ranks of all four suits.
        DeclarerSpadesTen = "Y"
        DeclarerSpadesNine = "Y"
        DeclarerSpadesEight = "Y"
        DeclarerSpadesSeven = "Y"
        DeclarerSpadesSix = "Y"
        DeclarerSpadesFive = "Y"
        DeclarerHeartsTen = "Y"
        DeclarerHeartsNine = "Y"
        DeclarerHeartsEight = "Y"
        DeclarerHeartsSeven = "Y"
        DeclarerHeartsSix = "Y"
        DeclarerHeartsFive = "Y"
        DeclarerClubsTen = "Y"
        DeclarerClubsNine = "Y"
        DeclarerClubsEight = "Y"
        DeclarerClubsSeven = "Y"
        DeclarerClubsSix = "Y"
        DeclarerClubsFive = "Y"
        DeclarerDiamondsTen = "Y"
        DeclarerDiamondsNine = "Y"
        DeclarerDiamondsEight = "Y"
        DeclarerDiamondsSeven = "Y"
        DeclarerDiamondsSix = "Y"
        DeclarerDiamondsFive = "Y"
    End Sub
End Module
