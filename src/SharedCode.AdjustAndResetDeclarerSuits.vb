' Keeps the declarer's per-card suit tracking in step with play. AdjustDeclarerSuits records one
' card per call: it always appends the card to the shared discard kitty arrays. Unless
' WinningBidder is "S", it then decrements that suit's remaining count and marks the card as
' played, both in the suit's status array and in its named per-card flag. ResetDeclarerSuits sets
' all 52 named flags back to "Y" and changes nothing else. All of this state lives in module-level
' fields of SharedCode, so the reset has to run before a hand's adjustments for the flags to read
' correctly.
Partial Module SharedCode

    ''' <summary>
    ''' Both parameters are passed ByRef but are only read, so the caller's variables come back
    ''' unchanged. Values 1 to 13 run from Ace down to Two, and the suit is expected to be one of
    ''' the letters S, H, C or D.
    ''' </summary>
    Public Sub AdjustDeclarerSuits(ByRef CardSuitPlayed As String, ByRef CardValuePlayed As Integer)
    'Adjusts the hand of the Declarer by reducing the number of cards in the suit played and reducing the count of the suit played

        'Save card played in Discard Kitty data
        DiscardedKittySuit(DiscardedKittyCount) = CardSuitPlayed
        ' The two kitty arrays are parallel and indexed by DiscardedKittyCount, so they need room
        ' for that index. The suit string and rank number at one index describe a single card.
        DiscardedKittyPosition(DiscardedKittyCount) = CardValuePlayed
        ' Advancing the count after both writes keeps it equal to the number of cards recorded,
        ' which is also the next free slot.
        DiscardedKittyCount = DiscardedKittyCount + 1

        ' When WinningBidder is "S" the card is only logged in the kitty; the declarer counts,
        ' status arrays and named flags stay as they were.
        If WinningBidder = "S" Then 'declarer played card
            Exit Sub
        End If
        ' The suit letters are tested in the order S, H, C, D through a chain of GoTo jumps, and
        ' each matched block ends in Exit Sub, so at most one suit is adjusted per call.
        If CardSuitPlayed <> "S" Then
            GoTo HeartsCheck
        End If
        ' The count drops once for a matching suit, even when the value is outside 1 to 13 and no
        ' status entry or flag is changed.
        DeclarerRemainingSpadesCount = DeclarerRemainingSpadesCount - 1

        ' The status index is the value minus one, and the matching named flag is cleared to an
        ' empty string. For example, value 4 sets DeclarerSpadesStatus(3) to "P" and clears
        ' DeclarerSpadesJack, while value 13 sets index 12 and clears DeclarerSpadesTwo.
        If CardValuePlayed = 1 Then
            DeclarerSpadesStatus(0) = "P"
            DeclarerSpadesAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerSpadesStatus(1) = "P"
            DeclarerSpadesKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerSpadesStatus(2) = "P"
            DeclarerSpadesQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerSpadesStatus(3) = "P"
            DeclarerSpadesJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerSpadesStatus(4) = "P"
            DeclarerSpadesTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerSpadesStatus(5) = "P"
            DeclarerSpadesNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerSpadesStatus(6) = "P"
            DeclarerSpadesEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerSpadesStatus(7) = "P"
            DeclarerSpadesSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerSpadesStatus(8) = "P"
            DeclarerSpadesSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerSpadesStatus(9) = "P"
            DeclarerSpadesFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerSpadesStatus(10) = "P"
            DeclarerSpadesFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerSpadesStatus(11) = "P"
            DeclarerSpadesThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerSpadesStatus(12) = "P"
            DeclarerSpadesTwo = ""
        Else
        End If
        ' Leaving here skips the hearts, clubs and diamonds tests, which a spade would fail
        ' anyway.
        Exit Sub
HeartsCheck:
        If CardSuitPlayed <> "H" Then
            GoTo ClubsCheck
        End If
        DeclarerRemainingHeartsCount = DeclarerRemainingHeartsCount - 1

        ' Same mapping as spades: value 1 marks index 0 and clears the Ace, and value 13 marks
        ' index 12 and clears the Two.
        If CardValuePlayed = 1 Then
            DeclarerHeartsStatus(0) = "P"
            DeclarerHeartsAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerHeartsStatus(1) = "P"
            DeclarerHeartsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerHeartsStatus(2) = "P"
            DeclarerHeartsQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerHeartsStatus(3) = "P"
            DeclarerHeartsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerHeartsStatus(4) = "P"
            DeclarerHeartsTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerHeartsStatus(5) = "P"
            DeclarerHeartsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerHeartsStatus(6) = "P"
            DeclarerHeartsEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerHeartsStatus(7) = "P"
            DeclarerHeartsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerHeartsStatus(8) = "P"
            DeclarerHeartsSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerHeartsStatus(9) = "P"
            DeclarerHeartsFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerHeartsStatus(10) = "P"
            DeclarerHeartsFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerHeartsStatus(11) = "P"
            DeclarerHeartsThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerHeartsStatus(12) = "P"
            DeclarerHeartsTwo = ""
        Else
        End If
        Exit Sub
ClubsCheck:
        If CardSuitPlayed <> "C" Then
            GoTo DiamondsCheck
        End If
        DeclarerRemainingClubsCount = DeclarerRemainingClubsCount - 1
        If CardValuePlayed = 1 Then
            DeclarerClubsStatus(0) = "P"
            DeclarerClubsAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerClubsStatus(1) = "P"
            DeclarerClubsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerClubsStatus(2) = "P"
            DeclarerClubsQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerClubsStatus(3) = "P"
            DeclarerClubsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerClubsStatus(4) = "P"
            DeclarerClubsTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerClubsStatus(5) = "P"
            DeclarerClubsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerClubsStatus(6) = "P"
            DeclarerClubsEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerClubsStatus(7) = "P"
            DeclarerClubsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerClubsStatus(8) = "P"
            DeclarerClubsSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerClubsStatus(9) = "P"
            DeclarerClubsFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerClubsStatus(10) = "P"
            DeclarerClubsFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerClubsStatus(11) = "P"
            DeclarerClubsThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerClubsStatus(12) = "P"
            DeclarerClubsTwo = ""
        Else
        End If
        Exit Sub
DiamondsCheck:
        ' A letter other than S, H, C or D ends here, leaving the card recorded in the kitty but
        ' no declarer suit changed.
        If CardSuitPlayed <> "D" Then
            Exit Sub
        End If
        DeclarerRemainingDiamondsCount = DeclarerRemainingDiamondsCount - 1
        If CardValuePlayed = 1 Then
            DeclarerDiamondsStatus(0) = "P"
            DeclarerDiamondsAce = ""
        ElseIf CardValuePlayed = 2 Then
            DeclarerDiamondsStatus(1) = "P"
            DeclarerDiamondsKing = ""
        ElseIf CardValuePlayed = 3 Then
            DeclarerDiamondsStatus(2) = "P"
            DeclarerDiamondsQueen = ""
        ElseIf CardValuePlayed = 4 Then
            DeclarerDiamondsStatus(3) = "P"
            DeclarerDiamondsJack = ""
        ElseIf CardValuePlayed = 5 Then
            DeclarerDiamondsStatus(4) = "P"
            DeclarerDiamondsTen = ""
        ElseIf CardValuePlayed = 6 Then
            DeclarerDiamondsStatus(5) = "P"
            DeclarerDiamondsNine = ""
        ElseIf CardValuePlayed = 7 Then
            DeclarerDiamondsStatus(6) = "P"
            DeclarerDiamondsEight = ""
        ElseIf CardValuePlayed = 8 Then
            DeclarerDiamondsStatus(7) = "P"
            DeclarerDiamondsSeven = ""
        ElseIf CardValuePlayed = 9 Then
            DeclarerDiamondsStatus(8) = "P"
            DeclarerDiamondsSix = ""
        ElseIf CardValuePlayed = 10 Then
            DeclarerDiamondsStatus(9) = "P"
            DeclarerDiamondsFive = ""
        ElseIf CardValuePlayed = 11 Then
            DeclarerDiamondsStatus(10) = "P"
            DeclarerDiamondsFour = ""
        ElseIf CardValuePlayed = 12 Then
            DeclarerDiamondsStatus(11) = "P"
            DeclarerDiamondsThree = ""
        ElseIf CardValuePlayed = 13 Then
            DeclarerDiamondsStatus(12) = "P"
            DeclarerDiamondsTwo = ""
        Else
        End If
    End Sub

    ''' <summary>
    ''' Restores every named per-card flag of the declarer's four suits to "Y", 13 per suit, undoing
    ''' the empty strings set by AdjustDeclarerSuits. The status arrays, remaining counts and
    ''' discard kitty are left as they are, so they need resetting separately.
    ''' </summary>
    Public Sub ResetDeclarerSuits()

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

        ' The Ten down to Five flags are set in a second pass; together with the block above, they
        ' cover all 13 ranks of each suit.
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
