''' <summary>
''' Rebuilds North's hand summary from the sorted card arrays and then estimates sure tricks in the
''' suits other than trump. First it clears the per-rank "Y" flags, the suit totals and the winner
''' counts. It then walks the twelve sorted suit and value entries to set those flags, the per-index
''' markers and the totals, crediting zero-valued entries to the trump suit. From the flags it
''' counts, for each non-trump suit headed by the ace, an unbroken run downward from the king or
''' upward from the two. The number of non-winning side-suit cards then decides whether the hand
''' runs in sequence and in what suit order. All input and output lives in shared DataVariables
''' fields.
''' </summary>
Module NorthWithJokers

    ''' <summary>
    ''' Reads SortedNorthHandSuit, SortedNorthHandValue, PlayTrumpSuit and PlayHandDirection, which
    ''' must be filled before the call. It never clears DeclarerRunInSequence, DeclarerHoldOneTrump,
    ''' the three DeclarerRunInSequenceSuit slots, CardCount or the per-suit index arrays such as
    ''' NorthSpadeCount. Whatever those hold on entry therefore carries into the result, and the
    ''' slot tests against "" below assume the caller emptied them.
    ''' </summary>
    Public Sub ResetNorthHandWithJokers()

        Dim j As Integer
        Dim jj As Integer
        ' Holds the one-letter suit of the current sorted entry. Only "S", "H", "C" and "D" lead
        ' to a suit branch in the loop; any other letter falls through to the last Else, so that
        ' card sets no flag and adds to no suit total.
        Dim SuitForCardHeld As String
        Dim cardnum As Integer
        ' Zero-based rank index, taken as the stored value minus one. Index 0 is the ace and index
        ' 12 is the two. For example, a stored value of 1 gives index 0 (ace), 5 gives 4 (ten) and
        ' 13 gives 12 (two).
        Dim cardvalint As Integer
        ' Sets the loop bound, so the loop reads indices 0 through 11, twelve entries in all.
        ' Entries past index 11 in the sorted arrays are never looked at by this routine.
        Dim sortedhandcountmax As Integer = 12

        'reset hand with sort of index within suit of card held, with Y
        'reset total count of cards in each suit


        DataVariables.DeclarerCountSpadeWinners = 0
        ' All four winner counters start at zero on each call because the blocks below only ever
        ' add to them. The counter for the trump suit is never touched later, so it stays at zero.
        ' In no trump all four stay at zero.
        DataVariables.DeclarerCountHeartWinners = 0
        DataVariables.DeclarerCountClubWinners = 0
        DataVariables.DeclarerCountDiamondWinners = 0


        ' The named rank flags are cleared to "" rather than to a "no" letter. Every later test
        ' compares against "Y", so any value other than "Y" reads as "card not held". A flag left
        ' over from a previous deal would otherwise count as a held card and inflate the winner
        ' runs.
        DataVariables.NorthSpadesAce = ""
        DataVariables.NorthSpadesKing = ""
        DataVariables.NorthSpadesQueen = ""
        DataVariables.NorthSpadesJack = ""
        DataVariables.NorthSpadesFour = ""
        DataVariables.NorthSpadesThree = ""
        DataVariables.NorthSpadesTwo = ""

        DataVariables.NorthHeartsAce = ""
        DataVariables.NorthHeartsKing = ""
        DataVariables.NorthHeartsQueen = ""
        DataVariables.NorthHeartsJack = ""
        DataVariables.NorthHeartsFour = ""
        DataVariables.NorthHeartsThree = ""
        DataVariables.NorthHeartsTwo = ""

        DataVariables.NorthClubsAce = ""
        DataVariables.NorthClubsKing = ""
        DataVariables.NorthClubsQueen = ""
        DataVariables.NorthClubsJack = ""
        DataVariables.NorthClubsFour = ""
        DataVariables.NorthClubsThree = ""
        DataVariables.NorthClubsTwo = ""

        DataVariables.NorthDiamondsAce = ""
        DataVariables.NorthDiamondsKing = ""
        DataVariables.NorthDiamondsQueen = ""
        DataVariables.NorthDiamondsJack = ""
        DataVariables.NorthDiamondsFour = ""
        DataVariables.NorthDiamondsThree = ""
        DataVariables.NorthDiamondsTwo = ""


        ' The ten through five flags are cleared in their own group. Together with the group
        ' above, all thirteen ranks in each of the four suits are reset before the loop sets any
        ' of them again.
        DataVariables.NorthSpadesTen = ""
        DataVariables.NorthSpadesNine = ""
        DataVariables.NorthSpadesEight = ""
        DataVariables.NorthSpadesSeven = ""
        DataVariables.NorthSpadesSix = ""
        DataVariables.NorthSpadesFive = ""

        DataVariables.NorthHeartsTen = ""
        DataVariables.NorthHeartsNine = ""
        DataVariables.NorthHeartsEight = ""
        DataVariables.NorthHeartsSeven = ""
        DataVariables.NorthHeartsSix = ""
        DataVariables.NorthHeartsFive = ""

        DataVariables.NorthClubsTen = ""
        DataVariables.NorthClubsNine = ""
        DataVariables.NorthClubsEight = ""
        DataVariables.NorthClubsSeven = ""
        DataVariables.NorthClubsSix = ""
        DataVariables.NorthClubsFive = ""

        DataVariables.NorthDiamondsTen = ""
        DataVariables.NorthDiamondsNine = ""
        DataVariables.NorthDiamondsEight = ""
        DataVariables.NorthDiamondsSeven = ""
        DataVariables.NorthDiamondsSix = ""
        DataVariables.NorthDiamondsFive = ""

        ' The suit totals must start at zero here, not inside the loop. Both the normal suit
        ' branches and the zero-value trump credit add to them, and the later difference subtracts
        ' winner counts from these totals.
        DataVariables.NorthTotalSpadeCount = 0
        DataVariables.NorthTotalHeartCount = 0
        DataVariables.NorthTotalClubCount = 0
        DataVariables.NorthTotalDiamondCount = 0

        cardnum = 0
        cardvalint = 0

        'Loop through each CCount (N,W,S,E) and set flag instance for each card held in each suit
        'To handle settings to No,West,Sout,East declarer (flip top two and bottom two (North<->South,West<->East
        ' then flip (West<->East)
        'Example:  If East is declarer given East, West, North, South
        '  this is a 180 degree clockwise swap of North<->South,West<->East, and West<->East
        'Another Example:  i.e If West is declarer given East, West, North, South
        'this is a 180 degree swap of North<->South, West<->East
        '   then need to flip West<->East, which is a 180 degree clockwise swap of North<->South, and West<->East


        For jj = 0 To sortedhandcountmax - 1
            ' The suit letter is read before the value test, so it is fetched even for a
            ' zero-valued entry. The zero branch then ignores it and credits the trump suit
            ' instead.
            SuitForCardHeld = DataVariables.SortedNorthHandSuit(jj)

            ' A stored value of 0 is not mapped to any rank. It adds one to the total of the trump
            ' suit, whatever suit letter the entry carries. It sets no flag and no per-index
            ' marker, so it can never be counted as a winner. If PlayTrumpSuit is "N" or any
            ' letter other than S, H, C or D, the entry is counted nowhere. Example: trump "H"
            ' with two zero entries means NorthTotalHeartCount already stands at 2 before any real
            ' heart is seen.
            If (DataVariables.SortedNorthHandValue(jj) = 0) Then

                If (DataVariables.PlayTrumpSuit = "S") Then
                    DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount + 1
                End If
                If (DataVariables.PlayTrumpSuit = "H") Then
                    DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount + 1
                End If
                If (DataVariables.PlayTrumpSuit = "C") Then
                    DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount + 1
                End If
                If (DataVariables.PlayTrumpSuit = "D") Then
                    DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount + 1
                End If
                ' The jump skips the rank mapping for the zero entry. Subtracting one from 0 would
                ' give index -1, which matches no rank and cannot index the arrays.
                GoTo nextjjNorthW
            End If


            ' Converts the stored value to the zero-based rank index that the branches below test.
            ' The same index is shared by CardCount, the per-suit marker arrays and the Ace-to-Two
            ' chains.
            cardvalint = DataVariables.SortedNorthHandValue(jj) - 1
            If cardvalint = -1 Then
                GoTo nextjjNorthW
            End If
            ' CardCount is indexed by rank only, so an ace of any suit bumps entry 0. It is
            ' incremented rather than assigned, and this routine never resets it, so the count
            ' builds on whatever it held on entry.
            DataVariables.CardCount(cardvalint) = DataVariables.CardCount(cardvalint) + 1
            'determine the suit and set flag (by index) if card is held
            If SuitForCardHeld = "S" Then
                ' The per-index marker is set to 1 alongside the named flag below. For example,
                ' index 4 sets NorthSpadeCount(4) and NorthSpadesTen. The total is raised once per
                ' card, so a suit holding A, 10 and 2 ends with a spade total of 3.
                DataVariables.NorthSpadeCount(cardvalint) = 1
                DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount + 1
                ' The chain maps each index to its named flag in falling rank order: 0 is the ace,
                ' 1 the king, and so on down to 12, the two. The winner counting below reads only
                ' these named flags, never the index arrays.
                If (cardvalint = 0) Then 'Ace
                    DataVariables.NorthSpadesAce = "Y"
                ElseIf (cardvalint = 1) Then 'King
                    DataVariables.NorthSpadesKing = "Y"
                ElseIf (cardvalint = 2) Then 'Queen
                    DataVariables.NorthSpadesQueen = "Y"
                ElseIf (cardvalint = 3) Then 'Jack
                    DataVariables.NorthSpadesJack = "Y"

                ElseIf (cardvalint = 4) Then 'Ten
                    DataVariables.NorthSpadesTen = "Y"
                ElseIf (cardvalint = 5) Then 'Nine
                    DataVariables.NorthSpadesNine = "Y"
                ElseIf (cardvalint = 6) Then 'Eight
                    DataVariables.NorthSpadesEight = "Y"
                ElseIf (cardvalint = 7) Then 'Seven
                    DataVariables.NorthSpadesSeven = "Y"
                ElseIf (cardvalint = 8) Then 'Six
                    DataVariables.NorthSpadesSix = "Y"
                ElseIf (cardvalint = 9) Then 'Five
                    DataVariables.NorthSpadesFive = "Y"

                ElseIf (cardvalint = 10) Then 'Four
                    DataVariables.NorthSpadesFour = "Y"
                ElseIf (cardvalint = 11) Then 'Three
                    DataVariables.NorthSpadesThree = "Y"
                ElseIf (cardvalint = 12) Then 'Two
                    DataVariables.NorthSpadesTwo = "Y"
                Else
                    ' For an index above 12, no named flag is set. The per-index marker and the
                    ' spade total above have already been updated by the time this branch is
                    ' reached.
                    j = 0 'code development - no query or other action in VB code
                End If
            ElseIf SuitForCardHeld = "H" Then
                ' Hearts follow the same pattern as spades: mark the index, add one to the heart
                ' total, then set the named flag for the rank.
                DataVariables.NorthHeartCount(cardvalint) = 1
                DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount + 1
                If (cardvalint = 0) Then 'Ace
                    DataVariables.NorthHeartsAce = "Y"
                ElseIf (cardvalint = 1) Then 'King
                    DataVariables.NorthHeartsKing = "Y"
                ElseIf (cardvalint = 2) Then 'Queen
                    DataVariables.NorthHeartsQueen = "Y"
                ElseIf (cardvalint = 3) Then 'Jack
                    DataVariables.NorthHeartsJack = "Y"

                ElseIf (cardvalint = 4) Then 'Ten
                    DataVariables.NorthHeartsTen = "Y"
                ElseIf (cardvalint = 5) Then 'Nine
                    DataVariables.NorthHeartsNine = "Y"
                ElseIf (cardvalint = 6) Then 'Eight
                    DataVariables.NorthHeartsEight = "Y"
                ElseIf (cardvalint = 7) Then 'Seven
                    DataVariables.NorthHeartsSeven = "Y"
                ElseIf (cardvalint = 8) Then 'Six
                    DataVariables.NorthHeartsSix = "Y"
                ElseIf (cardvalint = 9) Then 'Five
                    DataVariables.NorthHeartsFive = "Y"

                ElseIf (cardvalint = 10) Then 'Four
                    DataVariables.NorthHeartsFour = "Y"
                ElseIf (cardvalint = 11) Then 'Three
                    DataVariables.NorthHeartsThree = "Y"
                ElseIf (cardvalint = 12) Then 'Two
                    DataVariables.NorthHeartsTwo = "Y"
                Else
                    j = 0 'code development - no query or other action in VB code
                End If
            ElseIf SuitForCardHeld = "C" Then
                ' Clubs follow the same index-marker, total and named-flag steps as spades and
                ' hearts.
                DataVariables.NorthClubCount(cardvalint) = 1
                DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount + 1
                If (cardvalint = 0) Then 'Ace
                    DataVariables.NorthClubsAce = "Y"
                ElseIf (cardvalint = 1) Then 'King
                    DataVariables.NorthClubsKing = "Y"
                ElseIf (cardvalint = 2) Then 'Queen
                    DataVariables.NorthClubsQueen = "Y"
                ElseIf (cardvalint = 3) Then 'Jack
                    DataVariables.NorthClubsJack = "Y"

                ElseIf (cardvalint = 4) Then 'Ten
                    DataVariables.NorthClubsTen = "Y"
                ElseIf (cardvalint = 5) Then 'Nine
                    DataVariables.NorthClubsNine = "Y"
                ElseIf (cardvalint = 6) Then 'Eight
                    DataVariables.NorthClubsEight = "Y"
                ElseIf (cardvalint = 7) Then 'Seven
                    DataVariables.NorthClubsSeven = "Y"
                ElseIf (cardvalint = 8) Then 'Six
                    DataVariables.NorthClubsSix = "Y"
                ElseIf (cardvalint = 9) Then 'Five
                    DataVariables.NorthClubsFive = "Y"

                ElseIf (cardvalint = 10) Then 'Four
                    DataVariables.NorthClubsFour = "Y"
                ElseIf (cardvalint = 11) Then 'Three
                    DataVariables.NorthClubsThree = "Y"
                ElseIf (cardvalint = 12) Then 'Two
                    DataVariables.NorthClubsTwo = "Y"
                Else
                    j = 0 'code development - no query or other action in VB code
                End If
            ElseIf SuitForCardHeld = "D" Then
                ' For diamonds the total is raised before the index marker is set. Since neither
                ' step depends on the other, the end state matches the other suits.
                DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount + 1
                DataVariables.NorthDiamondCount(cardvalint) = 1
                If (cardvalint = 0) Then 'Ace
                    DataVariables.NorthDiamondsAce = "Y"
                ElseIf (cardvalint = 1) Then 'King
                    DataVariables.NorthDiamondsKing = "Y"
                ElseIf (cardvalint = 2) Then 'Queen
                    DataVariables.NorthDiamondsQueen = "Y"
                ElseIf (cardvalint = 3) Then 'Jack
                    DataVariables.NorthDiamondsJack = "Y"

                ElseIf (cardvalint = 4) Then 'Ten
                    DataVariables.NorthDiamondsTen = "Y"
                ElseIf (cardvalint = 5) Then 'Nine
                    DataVariables.NorthDiamondsNine = "Y"
                ElseIf (cardvalint = 6) Then 'Eight
                    DataVariables.NorthDiamondsEight = "Y"
                ElseIf (cardvalint = 7) Then 'Seven
                    DataVariables.NorthDiamondsSeven = "Y"
                ElseIf (cardvalint = 8) Then 'Six
                    DataVariables.NorthDiamondsSix = "Y"
                ElseIf (cardvalint = 9) Then 'Five
                    DataVariables.NorthDiamondsFive = "Y"

                ElseIf (cardvalint = 10) Then 'Four
                    DataVariables.NorthDiamondsFour = "Y"
                ElseIf (cardvalint = 11) Then 'Three
                    DataVariables.NorthDiamondsThree = "Y"
                ElseIf (cardvalint = 12) Then 'Two
                    DataVariables.NorthDiamondsTwo = "Y"
                Else
                    j = 0 'code development - no query or other action in VB code
                End If
            Else
                ' A suit letter outside S, H, C and D still raised CardCount above. It adds to no
                ' suit total and sets no flag, so it plays no part in the winner counting or the
                ' difference below.
                j = 0 'code development - no query or other action in VB code
            End If
' Shared landing point for both skip jumps and for the normal end of each pass. The loop then
' moves on to the next sorted entry.
nextjjNorthW:
        Next jj

        'count winners for Final Declarer contract 

        'start with aces inclu. trump which is automatic winner
        If DataVariables.PlayTrumpSuit = "N" Then
            'declarer count winners in No Trump
        Else
            ' Everything from here to the end of the routine runs only when trump is not "N". In
            ' no trump, all winner counts stay at zero. DeclarerWinnerCountDiff,
            ' DeclarerHoldOneTrump, DeclarerRunInSequence and the three suit slots also keep
            ' whatever values they had on entry.
            If DataVariables.PlayTrumpSuit = "S" Then
                'declarer count winners in Spades
            Else
                ' A suit scores winners only when North holds its ace. Without the ace the count
                ' stays 0, even with the king and queen. With the ace, one winner is counted
                ' before the direction decides how far the run extends.
                If DataVariables.NorthSpadesAce = "Y" Then
                    DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                    'positive in that Declarer has Ace
                    If (DataVariables.PlayHandDirection = "U") Then 'holding king or queen can be winners
                        ' Under direction "U" the run goes down from the king through the six,
                        ' stopping at the first missing rank. The five and lower cards are never
                        ' counted this way. Example: A K Q 9 gives 3 winners (ace, king, queen)
                        ' because the jack is missing. The jump on a gap also skips the "D" block,
                        ' so only one direction ever adds to the count.
                        If DataVariables.NorthSpadesKing = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesQueen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesJack = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesTen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesNine = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesEight = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesSeven = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesSix = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                    End If
                    ' Under direction "D" the run goes up from the two through the nine, again
                    ' stopping at the first gap. Example: A 2 3 5 gives 3 winners (ace, two,
                    ' three) because the four is missing. For any direction other than "U" or "D",
                    ' only the ace is counted.
                    If DataVariables.PlayHandDirection = "D" Then 'holding lowest card can be winner
                        If DataVariables.NorthSpadesTwo = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesThree = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesFour = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesFive = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesSix = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesSeven = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesEight = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                        If DataVariables.NorthSpadesNine = "Y" Then
                            DataVariables.DeclarerCountSpadeWinners = DataVariables.DeclarerCountSpadeWinners + 1
                        Else : GoTo NoMoreWinnerCountSpadeSuit
                        End If
                    End If
                End If
            End If

' Reached by a gap jump, by the normal end of the spade checks, or directly when spades is trump.
' Hearts are evaluated next either way.
NoMoreWinnerCountSpadeSuit:

            ' Hearts use the same ace-first rule and the same "U" and "D" runs as spades. The
            ' whole block is skipped when hearts is trump, which leaves the heart winner count at
            ' 0.
            If DataVariables.PlayTrumpSuit = "H" Then
                'declarer count winners in Hearts
            Else
                If DataVariables.NorthHeartsAce = "Y" Then
                    DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                    'positive in that Declarer has Ace
                    If (DataVariables.PlayHandDirection = "U") Then 'holding king or queen can be winners
                        If DataVariables.NorthHeartsKing = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsQueen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsJack = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsTen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsNine = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsEight = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsSeven = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsSix = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then 'holding lowest card can be winner
                        If DataVariables.NorthHeartsTwo = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsThree = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsFour = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsFive = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsSix = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsSeven = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsEight = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                        If DataVariables.NorthHeartsNine = "Y" Then
                            DataVariables.DeclarerCountHeartWinners = DataVariables.DeclarerCountHeartWinners + 1
                        Else : GoTo NoMoreWinnerNorthHeartsSuit
                        End If
                    End If
                End If
            End If

' Landing point after the heart run. Clubs are checked next under the same rules.
NoMoreWinnerNorthHeartsSuit:

            ' Skipped when clubs is trump. Otherwise the club ace and then the direction run
            ' decide DeclarerCountClubWinners, exactly as for the other suits.
            If DataVariables.PlayTrumpSuit = "C" Then
                'declarer count winners in Clubs
            Else
                If DataVariables.NorthClubsAce = "Y" Then
                    DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                    'positive in that Declarer has Ace
                    If (DataVariables.PlayHandDirection = "U") Then 'holding king or queen can be winners
                        If DataVariables.NorthClubsKing = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsQueen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsJack = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsTen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsNine = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsEight = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsSeven = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsSix = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then 'holding lowest card can be winner
                        If DataVariables.NorthClubsTwo = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsThree = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsFour = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsFive = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsSix = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsSeven = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsEight = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                        If DataVariables.NorthClubsNine = "Y" Then
                            DataVariables.DeclarerCountClubWinners = DataVariables.DeclarerCountClubWinners + 1
                        Else : GoTo noMoreNorthClubsWinners
                        End If
                    End If
                End If
            End If

noMoreNorthClubsWinners:

            ' Skipped when diamonds is trump. A gap in the run jumps straight to the summary
            ' below.
            If DataVariables.PlayTrumpSuit = "D" Then
                'declarer count winners in Diamonds
            Else
                If DataVariables.NorthDiamondsAce = "Y" Then
                    DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                    'positive in that Declarer has Ace
                    If (DataVariables.PlayHandDirection = "U") Then 'holding king or queen can be winners
                        If DataVariables.NorthDiamondsKing = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsQueen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsJack = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsTen = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsNine = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsEight = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsSeven = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsSix = "Y" Then 'check sequence holding next lower card with no declarer cards interveening
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then 'holding lowest card can be winner
                        If DataVariables.NorthDiamondsTwo = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsThree = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsFour = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsFive = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsSix = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsSeven = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsEight = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                        If DataVariables.NorthDiamondsNine = "Y" Then
                            DataVariables.DeclarerCountDiamondWinners = DataVariables.DeclarerCountDiamondWinners + 1
                        Else : GoTo noMoreNorthDiamondWinners
                        End If
                    End If
                End If
            End If

noMoreNorthDiamondWinners:
            ' The difference is reset here rather than at the top of the routine. As a result, a
            ' no-trump call leaves the value from an earlier call in place.
            DataVariables.DeclarerWinnerCountDiff = 0
            Dim XMaxNumberOfTricks As Integer = 0
            ' Only side suits that North actually holds add to the difference. Each one adds its
            ' cards minus its counted winners, so the difference is the number of non-trump cards
            ' that are not sure winners. Trump cards and zero-valued entries never enter it.
            ' Example: trump H, spades A K Q and clubs A 7 with direction "U" give (3-3)+(2-1)=1.
            If (Not (DataVariables.PlayTrumpSuit = "S") And (DataVariables.NorthTotalSpadeCount > 0)) Then
                DataVariables.DeclarerWinnerCountDiff = (DataVariables.NorthTotalSpadeCount - DataVariables.DeclarerCountSpadeWinners)
                XMaxNumberOfTricks = DataVariables.NorthTotalSpadeCount
            End If
            ' Hearts add their non-winners on top of the spade figure. Adding with + matters here,
            ' because the spade line already set the first term.
            If (Not (DataVariables.PlayTrumpSuit = "H") And (DataVariables.NorthTotalHeartCount > 0)) Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + (DataVariables.NorthTotalHeartCount - DataVariables.DeclarerCountHeartWinners)
                XMaxNumberOfTricks = XMaxNumberOfTricks + DataVariables.NorthTotalHeartCount
            End If
            If (Not (DataVariables.PlayTrumpSuit = "C") And (DataVariables.NorthTotalClubCount > 0)) Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + (DataVariables.NorthTotalClubCount - DataVariables.DeclarerCountClubWinners)
                XMaxNumberOfTricks = XMaxNumberOfTricks + DataVariables.NorthTotalClubCount
            End If
            If (Not (DataVariables.PlayTrumpSuit = "D") And (DataVariables.NorthTotalDiamondCount > 0)) Then
                DataVariables.DeclarerWinnerCountDiff = DataVariables.DeclarerWinnerCountDiff + (DataVariables.NorthTotalDiamondCount - DataVariables.DeclarerCountDiamondWinners)
                XMaxNumberOfTricks = XMaxNumberOfTricks + DataVariables.NorthTotalDiamondCount
            End If
            '
            '
            'For Honors and Controls with Jokers
            'NOW logic to determine the RUN IN SEQUENCE (if any)

            'Note:  for now, not conditional statements here on suits where trump is possible
            '
            If DataVariables.DeclarerWinnerCountDiff <= 2 Then
                ' A difference of exactly 2 sets DeclarerHoldOneTrump to "Y". At 0 or 1 the field
                ' is not assigned here, so it keeps its value from entry.
                If (DataVariables.DeclarerWinnerCountDiff = 2) Then
                    DataVariables.DeclarerHoldOneTrump = "Y"
                End If
                ' Any difference from 0 to 2 marks the hand as running in sequence. A difference
                ' of 3 or more leaves every run-in-sequence field untouched. Example: trump S with
                ' hearts K Q J and no ace gives 3 losers, so nothing is set.
                DataVariables.DeclarerRunInSequence = "Y"
                ' Suits made up only of winners fill the slots in the order S, H, C, D, each
                ' taking the first empty slot. Spades can only be first, so they go straight into
                ' Suit1. Example: trump C, spades A K and diamonds A only gives Suit1 "S" and
                ' Suit2 "D".
                If (DataVariables.NorthTotalSpadeCount = DataVariables.DeclarerCountSpadeWinners) And Not (DataVariables.PlayTrumpSuit = "S") And (DataVariables.NorthTotalSpadeCount > 0) Then
                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                End If
                ' Hearts take Suit1 unless spades already claimed it, in which case they go to
                ' Suit2.
                If (DataVariables.NorthTotalHeartCount = DataVariables.DeclarerCountHeartWinners) And Not (DataVariables.PlayTrumpSuit = "H") And (DataVariables.NorthTotalHeartCount > 0) Then
                    If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                    End If
                End If
                ' Clubs take the first empty slot among the three. The third slot is reached only
                ' when both spades and hearts qualified ahead of them.
                If (DataVariables.NorthTotalClubCount = DataVariables.DeclarerCountClubWinners) And Not (DataVariables.PlayTrumpSuit = "C") And (DataVariables.NorthTotalClubCount > 0) Then
                    If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                    ElseIf (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "C"
                    End If
                End If
                ' Diamonds are tested last, so they land in whichever slot is first empty after
                ' the other side suits.
                If (DataVariables.NorthTotalDiamondCount = DataVariables.DeclarerCountDiamondWinners) And Not (DataVariables.PlayTrumpSuit = "D") And (DataVariables.NorthTotalDiamondCount > 0) Then
                    If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                    ElseIf (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                    Else
                        DataVariables.DeclarerRunInSequenceSuit3 = "D"
                    End If
                End If
                '
                'if not all suits ran in sequence, then assign based upon the iterative suit bids
                'the correct sequence (for West to run and will follow best sequence)
                'In which suits to leave tricks for.
                '
                If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                    ' Reached when no side suit is made up entirely of winners, so each suit with
                    ' winners also has losers. The side suits with at least one winner are then
                    ' ordered by winner count, highest first. On a tie, the suit tested earlier
                    ' stays ahead. If every side-suit winner count is 0, all slots stay "", while
                    ' DeclarerRunInSequence is still "Y".
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        ' With spades as trump, hearts provisionally take Suit1 whenever they have
                        ' a winner. Clubs and diamonds are then placed relative to hearts.
                        If (DataVariables.DeclarerCountHeartWinners > 0) Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If (DataVariables.DeclarerCountClubWinners > 0) Then
                            ' No heart winners, so clubs lead unless diamonds have strictly more
                            ' winners. Example: clubs 1 and diamonds 2 gives Suit1 "D" and Suit2
                            ' "C".
                            If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                    If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                '1 deal RunInSequence = not Spades, not Clubs, not sure if run in sequence Diamonds
                                If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners) Then
                                    ' Hearts have at least as many winners as clubs, so hearts
                                    ' stay in Suit1. Clubs and diamonds fill Suit2 and Suit3 by
                                    ' count, or clubs alone take Suit2 when diamonds have no
                                    ' winner.
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                    ' Clubs beat hearts and are not below diamonds, so clubs lead.
                                    ' Example: hearts 1, clubs 3 and diamonds 2 gives C, D, H.
                                    ' With no diamond winners the order is C then H.
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    ' Reached when clubs beat hearts but diamonds beat clubs. The
                                    ' winner counts therefore fall strictly as diamonds, then
                                    ' clubs, then hearts.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If
                            End If
                        ElseIf (DataVariables.DeclarerCountDiamondWinners > 0) Then
                            ' Clubs have no winners, so only diamonds and hearts are placed.
                            ' Diamonds lead unless hearts have at least as many winners. Example:
                            ' hearts 2 and diamonds 1 gives H then D.
                            If (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                If (DataVariables.DeclarerCountHeartWinners > 0) Then
                                    If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (DataVariables.PlayTrumpSuit = "H") Then
                        ' With hearts as trump, spades take the role hearts had above: spades
                        ' provisionally first, then clubs and diamonds placed by winner count.
                        If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                        End If
                        If (DataVariables.DeclarerCountClubWinners > 0) Then
                            If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                    If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Spades have at least as many winners as clubs, so spades stay in
                                ' Suit1. Clubs and diamonds then share the remaining slots by
                                ' count, with clubs ahead on a tie.
                                If (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountClubWinners) Then
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                    ' Clubs outrank spades and are not below diamonds, so clubs
                                    ' lead. The order is C, D, S, or C then S when diamonds have
                                    ' no winner.
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                Else
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                End If
                            End If
                        ElseIf (DataVariables.DeclarerCountDiamondWinners > 0) Then
                            ' Clubs have no winners. Spades and diamonds are ordered by count,
                            ' with spades ahead on a tie. Example: spades 1 and diamonds 1 gives S
                            ' then D.
                            If (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                                    If (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (DataVariables.PlayTrumpSuit = "C") Then
                        ' With clubs as trump, hearts go first provisionally and spades take the
                        ' middle role. Spades and diamonds are then ranked against hearts the same
                        ' way.
                        If (DataVariables.DeclarerCountHeartWinners > 0) Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                            If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                    If (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                End If
                            Else
                                ' Hearts have at least as many winners as spades, so they keep
                                ' Suit1. Spades and diamonds then fill Suit2 and Suit3 by count.
                                If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "D"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    End If
                                ElseIf (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                    If (DataVariables.DeclarerCountDiamondWinners > 0) Then
                                        If (DataVariables.DeclarerCountSpadeWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If
                            End If
                        ElseIf (DataVariables.DeclarerCountDiamondWinners > 0) Then
                            If (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                If (DataVariables.DeclarerCountHeartWinners > 0) Then
                                    If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountDiamondWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "D"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "D"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (DataVariables.PlayTrumpSuit = "D") Then
                        ' With diamonds as trump, hearts go first provisionally, then clubs, with
                        ' spades placed last in the tests. Example: hearts 2, clubs 2 and spades 1
                        ' gives H, C, S, because ties keep the earlier suit first.
                        If (DataVariables.DeclarerCountHeartWinners > 0) Then
                            DataVariables.DeclarerRunInSequenceSuit1 = "H"
                        End If
                        If (DataVariables.DeclarerCountClubWinners > 0) Then
                            If (DataVariables.DeclarerRunInSequenceSuit1 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                                    If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                End If
                            Else
                                ' Hearts at least match clubs and keep Suit1. Clubs and spades
                                ' fill Suit2 and Suit3 by count, with clubs ahead on a tie.
                                If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountClubWinners) Then
                                    If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "S"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit3 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    End If
                                ElseIf (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                    ' Clubs outrank hearts and at least match spades, so the order
                                    ' is C, S, H, or C then H when spades have no winner.
                                    If (DataVariables.DeclarerCountSpadeWinners > 0) Then
                                        If (DataVariables.DeclarerCountClubWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                            DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        Else
                                            DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                            DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                            DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                        End If
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "C"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                Else
                                    ' Spades beat clubs, and clubs beat hearts, so the counts fall
                                    ' strictly as spades, then clubs, then hearts.
                                    DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                    DataVariables.DeclarerRunInSequenceSuit2 = "C"
                                    DataVariables.DeclarerRunInSequenceSuit3 = "H"
                                End If
                            End If
                        ElseIf (DataVariables.DeclarerCountSpadeWinners > 0) Then
                            ' Clubs have no winners. Spades and hearts are ordered by count, and
                            ' hearts take Suit1 when they at least match spades.
                            If (DataVariables.DeclarerRunInSequenceSuit2 = "") Then
                                DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                If (DataVariables.DeclarerCountHeartWinners > 0) Then
                                    If (DataVariables.DeclarerCountHeartWinners >= DataVariables.DeclarerCountSpadeWinners) Then
                                        DataVariables.DeclarerRunInSequenceSuit1 = "H"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "S"
                                    Else
                                        DataVariables.DeclarerRunInSequenceSuit1 = "S"
                                        DataVariables.DeclarerRunInSequenceSuit2 = "H"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Module
