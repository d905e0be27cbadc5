' Picks and plays North's spade in the jokers game, then records it. Direction "U" uses a simple
' backward scan for a card not above WinningCardValue. When spades are trump, the method may seed
' a candidate from North's joker or ace slots, then scan North's spade range for cards that beat
' WinningCardValue. During that scan it keeps the first such position (FoundLowerCard) and the
' latest (FoundHigherCard), and a chain of ordered rules then chooses between them. Each path that
' plays a card here marks it "P", clears the matching joker flags for a joker, updates the image
' and spade counts, and then resets the suit range and records the result. The method reads and
' writes module-level hand state, so NorthSpadeStartAt, NorthSpadeEndAt and the sorted hand arrays
' must already describe North's spades.
Partial Module NorthWithJokers

    Public Sub NorthSpadesBeatTheFallenCardWithJokers()

        ' NBiggestSpadeInList is the working index into the sorted North hand arrays, and every
        ' play step in this method reads the chosen card from it.
        Dim NBiggestSpadeInList As Integer
        Dim CardAtPosition As Integer
        ' FoundLowerCard and FoundHigherCard are hand indices, -1 meaning none: the first card
        ' found that beats the winner (or a seeded joker or ace slot), and the latest card found
        ' that beats it.
        Dim FoundLowerCard As Integer
        Dim FoundHigherCard As Integer
        ' FoundLowerCardValue keeps its default of 0 when FoundLowerCard is seeded from a joker or
        ' ace slot, which stops the lower-before-higher rule from choosing that seed.
        Dim FoundLowerCardValue As Integer
        Dim FoundHigherCardValue As Integer
        ' StartAt is a String but is given integer indices; it is turned back with CInt only in
        ' the CardHigherExists fallback.
        Dim StartAt As String
        Dim CardHigherExists As String
        ' PlayAnyCard switches the "U" scan from only cards not above the winner to any unplayed
        ' card on its second pass.
        Dim PlayAnyCard As String = ""

        CardHigherExists = ""
        FoundHigherCard = -1
        FoundLowerCard = -1
        ' Direction "U" skips all the beating logic and goes straight to the backward scan near
        ' the end.
        If PlayHandDirection = "U" Then
            GoTo PlayTheLowestCardInNorth
        End If

        ' When spades are not trump and the trick was trumped, this jumps to the block that plays
        ' the lowest spade.
        If PlayTrumpSuit <> "S" Then
            If WasTrumped = "Y" Then
                GoTo PlayLowestNorthSpade
            End If
        End If

        ' Scanning begins at the first slot of North's spade range, but the joker and ace branches
        ' below may move past those slots first.
        NBiggestSpadeInList = NorthSpadeStartAt
        If PlayTrumpSuit = "S" Then
            ' With the big joker, its slot becomes FoundLowerCard; if the next slot is an unplayed
            ' ace (value 1), the seed moves to the ace instead. Example: range 4 to 9 with an
            ' unplayed ace at 5 gives FoundLowerCard 5, and scanning resumes at 6.
            If NorthBigJoker = "Y" Then
                CardHigherExists = "Y"
                StartAt = NBiggestSpadeInList
                FoundLowerCard = NBiggestSpadeInList
                If NBiggestSpadeInList + 1 <= NorthSpadeEndAt AndAlso SortedNorthHandValue(NBiggestSpadeInList + 1) = 1 AndAlso NorthHandDiscard(NBiggestSpadeInList + 1) <> "P" Then
                    StartAt = CStr(NBiggestSpadeInList + 1)
                    FoundLowerCard = NBiggestSpadeInList + 1
                    NBiggestSpadeInList = NBiggestSpadeInList + 1
                End If
                ' ContinueLookForLowerSpadeInNorthHand adds one before testing, so the seeded slot
                ' itself is never compared with WinningCardValue.
                GoTo ContinueLookForLowerSpadeInNorthHand

            ElseIf NorthSmallJoker = "Y" Then
                ' If the first slot is already played, the seed moves one slot on before the same
                ' ace check.
                If NorthHandDiscard(NBiggestSpadeInList) = "P" Then NBiggestSpadeInList = NBiggestSpadeInList + 1
                CardHigherExists = "Y"
                StartAt = NBiggestSpadeInList
                FoundLowerCard = NBiggestSpadeInList
                If NBiggestSpadeInList + 1 <= NorthSpadeEndAt AndAlso SortedNorthHandValue(NBiggestSpadeInList + 1) = 1 AndAlso NorthHandDiscard(NBiggestSpadeInList + 1) <> "P" Then
                    StartAt = CStr(NBiggestSpadeInList + 1)
                    FoundLowerCard = NBiggestSpadeInList + 1
                    NBiggestSpadeInList = NBiggestSpadeInList + 1
                End If
                GoTo ContinueLookForLowerSpadeInNorthHand
            End If
        End If

        If PlayTrumpSuit = "S" Then
            ' Reached only when North holds neither joker flag. Up to two unplayed value-0 slots
            ' at the start are stepped over so the seed lands on the slot after them; if the range
            ' ends first, the scan starts at the current slot with no seed.
            If NorthSpadesAce = "Y" Then
                If WinningCardValue <> 0 Then
                    If SortedNorthHandValue(NBiggestSpadeInList) = 0 And NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                        If NBiggestSpadeInList + 1 > NorthSpadeEndAt Then
                            GoTo ReadyToLookForLowerSpadeInNorthHand
                        End If
                        NBiggestSpadeInList = NBiggestSpadeInList + 1
                    End If
                    If SortedNorthHandValue(NBiggestSpadeInList) = 0 And NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                        If NBiggestSpadeInList + 1 > NorthSpadeEndAt Then
                            GoTo ReadyToLookForLowerSpadeInNorthHand
                        End If
                        NBiggestSpadeInList = NBiggestSpadeInList + 1
                    End If
                    CardHigherExists = "Y"
                    StartAt = NBiggestSpadeInList
                    FoundLowerCard = NBiggestSpadeInList
                    ' As with the joker seeds, the seeded slot is skipped by the scan because the
                    ' continue step advances first.
                    GoTo ContinueLookForLowerSpadeInNorthHand 'On 6/7/2012
                Else
                    ' When WinningCardValue is 0, FoundLowerCard is still -1, so the lowest spade
                    ' is played.
                    GoTo PlayLowestNorthSpade
                End If
            End If
        End If

' Scan body, entered once per slot until NorthSpadeEndAt is passed; slots already marked "P" are
' skipped.
ReadyToLookForLowerSpadeInNorthHand:

        If NorthHandDiscard(NBiggestSpadeInList) = "P" Then
            GoTo ContinueLookForLowerSpadeInNorthHand
        End If

        ' A card beats the winner when its value is higher, or when it is a joker or ace (value 0
        ' or 1) and the winner is 2 or above. Example: winner 5 with values 3, 7, 9 in scan order:
        ' 3 fails, 7 passes.
        If ((SortedNorthHandValue(NBiggestSpadeInList) > WinningCardValue) Or ((SortedNorthHandValue(NBiggestSpadeInList) < 2) And WinningCardValue > 1)) Then

            If FoundLowerCard = -1 Then
                FoundLowerCard = NBiggestSpadeInList
                FoundLowerCardValue = SortedNorthHandValue(NBiggestSpadeInList)
            End If

            FoundHigherCard = NBiggestSpadeInList
            FoundHigherCardValue = SortedNorthHandValue(NBiggestSpadeInList)
            ' The scan stops at the first beating card only when the winner is above 1. With a
            ' winner of 0 or 1 it runs to the end, so FoundHigherCard ends on the last beating
            ' slot. In the example, 7 is above 5, so both candidates point at that slot and
            ' scanning stops.
            If FoundHigherCardValue > WinningCardValue Then
                If WinningCardValue > 1 Then
                    GoTo ReadyToPlayAnyRemainingSpadeAvailableInHand
                End If
            End If
            GoTo ContinueLookForLowerSpadeInNorthHand

        ElseIf SortedNorthHandValue(NBiggestSpadeInList) > WinningCardValue Then
            If FoundHigherCard <= FoundLowerCard Then
                NBiggestSpadeInList = FoundLowerCard
            Else
                NBiggestSpadeInList = FoundHigherCard
            End If
        Else
            GoTo ContinueLookForLowerSpadeInNorthHand
        End If

' Shared play step: NBiggestSpadeInList must already point at the chosen card. Jokers have value 0
' and are told apart by SortedNorthHandJokerValue, which is 1 for the big joker and 2 for the
' small.
NorthSpadeReadyToBePlayed:
        If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
            If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                Else
                End If
            End If
        End If

        ' Marking "P" is what makes later scans in this method pass over the card.
        NorthHandDiscard(NBiggestSpadeInList) = "P" 'On 5/29/2012

        NorthCardSuitPlayed = SortedNorthHandSuit(NBiggestSpadeInList)
        NorthCardValuePlayed = SortedNorthHandValue(NBiggestSpadeInList)
        CardAtPosition = SortedNorthHandValue(NBiggestSpadeInList)
        ' The played card is passed to RecordPlayedCardWithJokers as seat "N" with its suit and
        ' value, and its image is then shown in North's place on frmJ.
        RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NBiggestSpadeInList), SortedNorthHandValue(NBiggestSpadeInList))

        frmJ.NorthCard.Image = SortedNorthHand(NBiggestSpadeInList)

        ' Both spade counts drop by one for each card played.
        NorthTotalSpadeCount -= 1
        PlayNorthRemainingSpadesCount -= 1
        If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then
        End If
        GoTo EndLookForTheCardInNorthHand

ContinueLookForLowerSpadeInNorthHand:
        ' Once past NorthSpadeEndAt, control falls through to the choice rules with whatever
        ' candidates were found.
        NBiggestSpadeInList += 1
        If NorthSpadeEndAt >= NBiggestSpadeInList Then
            GoTo ReadyToLookForLowerSpadeInNorthHand
        End If

ReadyToPlayAnyRemainingSpadeAvailableInHand:
        ' Choice rules are tried in order; the first is that when only a first beating or seeded
        ' card exists, it is played.
        If FoundHigherCard = -1 Then
            If FoundLowerCard <> -1 Then
                NBiggestSpadeInList = FoundLowerCard
                GoTo NorthSpadeReadyToBePlayed
            End If
        End If
        ' With PlayLead "E", the latest beating card is played.
        If FoundHigherCard <> -1 And PlayLead = "E" Then
            NBiggestSpadeInList = FoundHigherCard
            GoTo NorthSpadeReadyToBePlayed
        End If
        ' Otherwise the first beating card is played if it came before the latest one, has a lower
        ' value, and its value is a rank rather than -1 or 0. Example: winner 1 with 3 then 8 both
        ' passing, 3 is played because 3 < 8.
        If FoundLowerCard <= FoundHigherCard And FoundLowerCardValue < FoundHigherCardValue And ((FoundLowerCardValue <> -1) And (FoundLowerCardValue <> 0)) Then
            NBiggestSpadeInList = FoundLowerCard
            If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                    If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    End If
                End If
            End If
            GoTo NorthSpadeReadyToBePlayed
        End If

        If FoundLowerCard > -1 Then
            ' A seeded or found joker is played when the winning card is an ace (value 1), because
            ' the scan never counts a joker as beating an ace.
            If SortedNorthHandValue(FoundLowerCard) = 0 And WinningCardValue = 1 Then
                NBiggestSpadeInList = FoundLowerCard
                If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                    If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                        If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                            BigJokerPlayed = "Y"
                            NorthPlayedBigJoker = "Y"
                            NorthBigJoker = ""
                            GoTo NorthSpadeReadyToBePlayed
                        ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                            SmallJokerPlayed = "Y"
                            NorthPlayedSmallJoker = "Y"
                            NorthSmallJoker = ""
                            GoTo NorthSpadeReadyToBePlayed
                        End If
                    End If
                End If
                GoTo NorthSpadeReadyToBePlayed
            End If
        End If

        ' Failing the earlier rules, the latest beating card is played.
        If FoundHigherCard >= 0 Then
            NBiggestSpadeInList = FoundHigherCard
            If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                    If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    End If
                End If
            End If
            GoTo NorthSpadeReadyToBePlayed
        ElseIf FoundLowerCard >= 0 Then
            NBiggestSpadeInList = FoundLowerCard
            If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                    If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthSpadeReadyToBePlayed
                    End If
                End If
            End If
            GoTo NorthSpadeReadyToBePlayed
        End If
        If CardHigherExists = "Y" Then
            NBiggestSpadeInList = CInt(StartAt)
            If NorthHandDiscard(NBiggestSpadeInList) = 0 Then
                If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                    GoTo NorthSpadeReadyToBePlayed
                End If
            End If
            If NorthHandDiscard(NBiggestSpadeInList) = 0 Then
                If SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                    GoTo NorthSpadeReadyToBePlayed
                End If
            End If
            GoTo NorthSpadeReadyToBePlayed
        End If

PlayLowestNorthSpade:

        ' With no candidate, this plays the lowest spade for direction "D", keeping the ace and the
        ' jokers for last.
        If FoundLowerCard = -1 Then
            ' The method exits straight after this call, so neither ResetNorthSuitRangeWithJokers
            ' nor RecordNorthResultsWithJokers runs from this method on that path.
            NorthSpadePlayHighestExcludingJokers()
            Exit Sub
        End If

        ' Walks the range from the end back to the start and plays the first unplayed slot it
        ' meets.
        For NBiggestSpadeInList = NorthSpadeEndAt To NorthSpadeStartAt Step -1
            If NorthHandDiscard(NBiggestSpadeInList) = "P" Then
            Else
                If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                    If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                        If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                            BigJokerPlayed = "Y"
                            NorthPlayedBigJoker = "Y"
                            NorthBigJoker = ""
                        ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                            SmallJokerPlayed = "Y"
                            NorthPlayedSmallJoker = "Y"
                            NorthSmallJoker = ""
                        End If
                    End If
                End If

                NorthHandDiscard(NBiggestSpadeInList) = "P" 'On 5/29/2012

                NorthCardSuitPlayed = SortedNorthHandSuit(NBiggestSpadeInList)
                NorthCardValuePlayed = SortedNorthHandValue(NBiggestSpadeInList)
                CardAtPosition = SortedNorthHandValue(NBiggestSpadeInList)
                RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NBiggestSpadeInList), SortedNorthHandValue(NBiggestSpadeInList))

                frmJ.NorthCard.Image = SortedNorthHand(NBiggestSpadeInList)

                NorthTotalSpadeCount -= 1
                PlayNorthRemainingSpadesCount -= 1
                If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then
                End If
                GoTo EndLookForTheCardInNorthHand
            End If
        Next
        Exit Sub

PlayTheLowestCardInNorth:

        ' Scan for direction "U", running from NorthSpadeEndAt back to NorthSpadeStartAt.
        For NBiggestSpadeInList = NorthSpadeEndAt To NorthSpadeStartAt Step -1
            If NorthHandDiscard(NBiggestSpadeInList) = "P" Then
            Else
                ' On the first pass, a card above WinningCardValue is passed over and noted in
                ' FoundHigherCard, so the first unplayed card met that does not exceed the winner
                ' is played. Example: winner 6 with values from the end 12, 9, 4: 12 and 9 are
                ' passed and 4 is played.
                If PlayAnyCard = "Y" Then
                ElseIf SortedNorthHandValue(NBiggestSpadeInList) > WinningCardValue Then
                    GoTo NorthBigSpadeReadyForProcessing
                End If

                If SortedNorthHandValue(NBiggestSpadeInList) = 0 Then
                    If NorthHandDiscard(NBiggestSpadeInList) <> "P" Then
                        If SortedNorthHandJokerValue(NBiggestSpadeInList) = 1 Then
                            BigJokerPlayed = "Y"
                            NorthPlayedBigJoker = "Y"
                            NorthBigJoker = ""
                        ElseIf SortedNorthHandJokerValue(NBiggestSpadeInList) = 2 Then
                            SmallJokerPlayed = "Y"
                            NorthPlayedSmallJoker = "Y"
                            NorthSmallJoker = ""
                        End If
                    End If
                End If
                NorthHandDiscard(NBiggestSpadeInList) = "P" 'On 5/29/2012
                NorthCardSuitPlayed = SortedNorthHandSuit(NBiggestSpadeInList)
                NorthCardValuePlayed = SortedNorthHandValue(NBiggestSpadeInList)
                CardAtPosition = SortedNorthHandValue(NBiggestSpadeInList)
                RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NBiggestSpadeInList), SortedNorthHandValue(NBiggestSpadeInList))

                frmJ.NorthCard.Image = SortedNorthHand(NBiggestSpadeInList)

                NorthTotalSpadeCount -= 1
                PlayNorthRemainingSpadesCount -= 1
                If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then
                End If
                GoTo EndLookForTheCardInNorthHand
            End If
NorthBigSpadeReadyForProcessing:
            FoundHigherCard = NBiggestSpadeInList
        Next
        ' If every unplayed card was above the winner, the second pass has PlayAnyCard set, so the
        ' first unplayed card from the end is played.
        PlayAnyCard = "Y"
        GoTo PlayTheLowestCardInNorth

EndLookForTheCardInNorthHand:
        ' Every play made inside this method ends here, passing the spade suit to
        ' ResetNorthSuitRangeWithJokers and the played suit and value to
        ' RecordNorthResultsWithJokers.
        ResetNorthSuitRangeWithJokers("S")

        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
End Module
