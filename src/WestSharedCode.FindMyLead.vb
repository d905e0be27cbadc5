' Chooses the card West leads and returns it through PlayThisCard as a value from West's sorted
' hand, or leaves it at -1 when no lead is chosen. Everything it reads is shared DataVariables
' state: suit counts, highest and lowest remaining values for West, the declarer and the whole
' table, out-of-trump and discard flags per player, joker and ace flags, and West's sorted hand
' with a start and end index per suit. A first pass looks for a one- or two-card holding, either
' in the suit in EastFirstCardSuitDiscard (trump "N", South the winning bidder) or in trump (West
' the winning bidder), and returns at once when it chooses a card. Otherwise only the block for
' CheckSuit runs. Trump-count checks may end the call early; if not, a scan of West's cards in
' that suit, upward or downward by PlayHandDirection, passes two unplayed cards to CheckGapCount
' or CheckGapCountWithJokers and leads one of them depending on the GapCount left behind.
Partial Module WestSharedCode

    ''' <summary>
    ''' CheckSuit is only read and PlayThisCard is the only result. The first pass ignores CheckSuit
    ''' except in its trump-exhausted test, so the card it returns can belong to another suit. A
    ''' CheckSuit other than "S", "H", "C" or "D" matches no suit block and ends with -1 unless the
    ''' first pass has already chosen a card.
    ''' </summary>
    Public Sub WestFindMyLead(ByRef CheckSuit As String, ByRef PlayThisCard As Integer)

        ' Counts the leading entries skipped as "P" with value 0. The ace path leads at once when
        ' this reaches 2.
        Dim LoopCounter As Integer
        ' Index of the first unplayed card the scan meets, used for every suit despite its name;
        ' -1 means none has been recorded yet.
        Dim WestFirstFoundSpade As Integer
        Dim WestLastFoundSpade As Integer
        ' Scan position shared by SortedWestHandValue and WestHandDiscard. It moves up in the
        ' upward scans and down in the downward ones.
        Dim FoundIdx As Integer
        ' Stays 0 unless the trump joker rules set it. Any value of 1 or more makes the final
        ' choice lead the card at FoundIdx, whatever GapCount says.
        Dim JokerValue As Integer
        Dim LoopInspectCount As Integer
        ' Holds the index that the gap check measures from. It is declared as text, so each use as
        ' a subscript converts it back to a number.
        Dim ReferenceIdx As String
        Dim SolidLoopCounter As Integer

        LoopCounter = 0
        WestLastFoundSpade = -1
        WestFirstFoundSpade = -1
        FoundIdx = -1
        JokerValue = 0
        ' -1 means no lead was chosen. Every Exit Sub that assigns nothing hands this value back
        ' to the caller.
        PlayThisCard = -1
        SolidLoopCounter = 0
        PlayThisCard = -1
        ReferenceIdx = -1
        LoopInspectCount = 0

        ' Runs before every other rule. When the South and North out-of-trump flags are both "Y",
        ' a CheckSuit equal to trump returns -1 at once.
        If DataVariables.SouthOutOfTrump = "Y" And DataVariables.NorthOutOfTrump = "Y" And CheckSuit = DataVariables.PlayTrumpSuit Then
            Exit Sub
        ElseIf DataVariables.PlayTrumpSuit = "N" And DataVariables.WinningBidder = "S" Then
            ' Trump "N" with South as winning bidder: look for one or two West cards in the suit
            ' held by EastFirstCardSuitDiscard. That field holds one letter, so at most one of the
            ' four suit tests below can fire. Counts of 0 or of 3 and up, or a PlayHandDirection
            ' other than "D" or "U", fall through to the CheckSuit blocks.
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalSpadeCount <= 2 Then

                If DataVariables.WestTotalSpadeCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        ' Two cards with direction "D": lead West's low card when it equals the
                        ' lowest or second lowest value still in play, otherwise lead West's high
                        ' card. Example: lowest in play 3, second lowest 5. West holding 5 and 9
                        ' leads 5; West holding 7 and 9 leads 9.
                        If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingSpadeValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingSpadeValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingSpadeValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        ' Direction "U" mirrors this on the high side. West's high card is led
                        ' when it is the highest or second highest value in play, otherwise West's
                        ' low card is led.
                        If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingSpadeValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingSpadeValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingSpadeValue
                            Exit Sub

                        End If
                    End If

                End If
                ' One card: "D" reads West's highest remaining value and "U" its lowest. No other
                ' direction assigns anything, and the next suit test runs.
                If DataVariables.WestTotalSpadeCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then

                        PlayThisCard = DataVariables.WestHighestRemainingSpadeValue
                        Exit Sub

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        PlayThisCard = DataVariables.WestLowestRemainingSpadeValue
                        Exit Sub
                    End If
                End If
            End If
            ' Hearts, with the same two-card and one-card rules as the spade test above.
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalHeartCount <= 2 Then
                If DataVariables.WestTotalHeartCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingHeartValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingHeartValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingHeartValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingHeartValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingHeartValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingHeartValue
                            Exit Sub
                        End If
                    End If

                End If
                If DataVariables.WestTotalHeartCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then

                        PlayThisCard = DataVariables.WestHighestRemainingHeartValue
                        Exit Sub

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        PlayThisCard = DataVariables.WestLowestRemainingHeartValue
                        Exit Sub
                    End If
                End If


            End If


            ' Clubs, with the same rules.
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalClubCount <= 2 Then
                If DataVariables.WestTotalClubCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingClubValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingClubValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingClubValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingClubValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingClubValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingClubValue
                            Exit Sub

                        End If
                    End If

                End If
                If DataVariables.WestTotalClubCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then

                        PlayThisCard = DataVariables.WestHighestRemainingClubValue
                        Exit Sub

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        PlayThisCard = DataVariables.WestLowestRemainingClubValue
                        Exit Sub
                    End If
                End If
            End If

            ' Diamonds, with the same rules. A miss here ends the "N" pass, and control moves to
            ' the CheckSuit blocks.
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalDiamondCount <= 2 Then
                If DataVariables.WestTotalDiamondCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingDiamondValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingDiamondValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingDiamondValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingDiamondValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingDiamondValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingDiamondValue
                            Exit Sub

                        End If
                    End If

                End If
                If DataVariables.WestTotalDiamondCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then

                        PlayThisCard = DataVariables.WestHighestRemainingDiamondValue
                        Exit Sub

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        PlayThisCard = DataVariables.WestLowestRemainingDiamondValue
                        Exit Sub
                    End If
                End If
            End If
        ElseIf DataVariables.WinningBidder = "W" Then

            'OK, We are West and West is Playing Trump and we are looking for our lead card
            If DataVariables.PlayTrumpSuit = "S" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalSpadeCount <= 2 Then
                ' West is the winning bidder, reached only when neither test above applied. The
                ' same one-or-two-card rules now apply to the suit that PlayTrumpSuit names. A
                ' PlayTrumpSuit of "N" matches none of the four tests and falls through.
                If DataVariables.WestTotalSpadeCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingSpadeValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingSpadeValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingSpadeValue
                            Exit Sub

                        End If

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingSpadeValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingSpadeValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingSpadeValue
                            Exit Sub

                        End If

                    End If


                End If
                ' One trump uses the same single-card rule as the "N" pass.
                If DataVariables.WestTotalSpadeCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then

                        PlayThisCard = DataVariables.WestHighestRemainingSpadeValue
                        Exit Sub

                    ElseIf DataVariables.PlayHandDirection = "U" Then

                        PlayThisCard = DataVariables.WestLowestRemainingSpadeValue
                        Exit Sub
                    End If
                End If
            End If
            ' Hearts as trump, with the same rules.
            If DataVariables.PlayTrumpSuit = "H" And DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalHeartCount <= 2 Then
                If DataVariables.WestTotalHeartCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingHeartValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingHeartValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingHeartValue
                            Exit Sub

                        End If

                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingHeartValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingHeartValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingHeartValue
                            Exit Sub
                        End If

                    End If

                End If
                If DataVariables.WestTotalHeartCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        PlayThisCard = DataVariables.WestHighestRemainingHeartValue
                        Exit Sub
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        PlayThisCard = DataVariables.WestLowestRemainingHeartValue
                        Exit Sub
                    End If
                End If


            End If
            ' Clubs as trump, with the same rules.
            If DataVariables.PlayTrumpSuit = "C" And DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalClubCount <= 2 Then

                If DataVariables.WestTotalClubCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingClubValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingClubValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingClubValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingClubValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingClubValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingClubValue
                            Exit Sub
                        End If

                    End If

                End If
                If DataVariables.WestTotalClubCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        PlayThisCard = DataVariables.WestHighestRemainingClubValue
                        Exit Sub
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        PlayThisCard = DataVariables.WestLowestRemainingClubValue
                        Exit Sub
                    End If
                End If

            End If
            ' Diamonds as trump. No match here falls to the CheckSuit blocks with PlayThisCard
            ' still -1.
            If DataVariables.PlayTrumpSuit = "D" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalDiamondCount <= 2 Then
                If DataVariables.WestTotalDiamondCount = 2 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlayLowestRemainingDiamondValue
                            Exit Sub
                        ElseIf DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlaySecondLowestRemainingDiamondValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestHighestRemainingDiamondValue
                            Exit Sub

                        End If
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlayHighestRemainingDiamondValue
                            Exit Sub
                        ElseIf DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            PlayThisCard = DataVariables.PlaySecondHighestRemainingDiamondValue
                            Exit Sub
                        Else
                            PlayThisCard = DataVariables.WestLowestRemainingDiamondValue
                            Exit Sub
                        End If

                    End If

                End If
                If DataVariables.WestTotalDiamondCount = 1 Then
                    If DataVariables.PlayHandDirection = "D" Then
                        PlayThisCard = DataVariables.WestHighestRemainingDiamondValue
                        Exit Sub
                    ElseIf DataVariables.PlayHandDirection = "U" Then
                        PlayThisCard = DataVariables.WestLowestRemainingDiamondValue
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' Spade block: runs when CheckSuit is "S". Every path through it ends the call, so the
        ' later suit blocks are never reached from here.
        If CheckSuit = "S" Then
            ' The trump-count checks below apply only when West won the bid and spades are trump;
            ' otherwise this empty branch goes straight to WestSpadeStart. In them,
            ' PlayRemainingTrumpCount minus West's spade count is the trump count outside West,
            ' and the order of the branches decides which case wins.
            If (DataVariables.WinningBidder <> "W" Or DataVariables.PlayTrumpSuit <> "S") Then
            ElseIf ((DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") And (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y")) Then
                ' South and North are each either out of trump or flagged as having discarded on
                ' spades: no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalSpadeCount <= (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount) And DataVariables.WestTotalSpadeCount = 1 Then
                ' Exactly one West spade with at least one trump elsewhere: no lead. Example:
                ' remaining 4 gives 1 <= 3. This branch also takes the one-against-one case, so
                ' the one-outside branch further down never sees a single West spade.
                Exit Sub
            ElseIf DataVariables.WestTotalSpadeCount = DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount And DataVariables.PlayRound > 2 AndAlso ((DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y") And (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y"))) Then
                ' Equal split after round 2 while East, and also South or North, are out of trump
                ' or have discarded on spades: no lead. Example: West holds 3 of 6 remaining, so 3
                ' = 6 - 3.
                Exit Sub
            ElseIf (DataVariables.WestTotalSpadeCount - 1) = (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount) AndAlso (DataVariables.WestTotalSpadeCount - 1) = 1 Then
                ' Reached only with two West spades and one trump outside, meaning remaining 3,
                ' since 2 - 1 = 3 - 2 = 1. West's end card is led if it is the table's extreme in
                ' the given direction; otherwise the Exit Sub below returns -1, so this case never
                ' reaches the scan.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.WestLowestRemainingSpadeValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.WestHighestRemainingSpadeValue
                        Exit Sub
                    End If

                End If
                Exit Sub
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount) = 1 And DataVariables.PlayTrumpSuit = "S" Then
                ' One trump outside West, with West at a count other than one or two (those cases
                ' were handled above), for example remaining 5 and West 4. West's end card is
                ' compared with the declarer's remaining values. No match returns -1, while a
                ' direction other than "D" or "U" drops through to the scan.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingSpadeValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingSpadeValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount) = 2 And DataVariables.PlayTrumpSuit = "S" And DataVariables.WestTotalSpadeCount >= 3 Then
                ' Two trumps outside and West at three or more, for example remaining 5 and West
                ' 3. The declarer comparison is the same as in the one-outside branch.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingSpadeValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingSpadeValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalSpadeCount) = 0 And DataVariables.PlayTrumpSuit = "S" Then
                ' Every remaining trump is West's, because the remaining count equals West's spade
                ' count: no lead.
                Exit Sub
            End If


' Scan stage. It is reached at once when the pre-checks do not apply, or when a one- or
' two-outside branch meets a direction it does not handle.
WestSpadeStart:

            ' WestSpadeStartAt and WestSpadeEndAt bound West's spades in the sorted arrays, and
            ' the scan starts at the lower index.
            FoundIdx = DataVariables.WestSpadeStartAt

            ' Joker rules run only when CheckSuit is trump and PlayTrumpSuit is not "N". Otherwise
            ' this empty branch drops into NoDisBigSmall with JokerValue still 0.
            If CheckSuit <> DataVariables.PlayTrumpSuit Or DataVariables.PlayTrumpSuit = "N" Then
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                ' Neither declarer joker flag is set, so no joker rule applies.
                GoTo NoDisBigSmall
            ElseIf DataVariables.DeclarerBigJoker = "Y" Then
                ' Declarer big joker flag "Y": lead the card at the suit's start index at once in
                ' two cases. One is when West's big flag is "Y" and its small flag is "Y" or
                ' empty; the other is when West's small flag is "Y". This happens before the
                ' played-card skips, so FoundIdx is still WestSpadeStartAt.
                If DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.WestSpadesAce = "" Then
                    ' No declarer small joker and no West spade ace: JokerValue 1 makes the gap
                    ' test below lead the card at FoundIdx. A case that matches none of these
                    ' branches reaches NoDisBigSmall with JokerValue 0.
                    JokerValue = 1
                    GoTo NoDisBigSmall
                ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                    JokerValue = 2
                    GoTo NoDisBigSmall
                End If
            ElseIf DataVariables.DeclarerBigJoker = "" Then
                ' The declarer big flag is empty, so the small one is non-empty here because the
                ' both-empty case went earlier. West's small joker leads the first card at once; a
                ' declarer small flag of "Y" sets JokerValue 1; anything else carries on with no
                ' joker effect.
                If DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                    JokerValue = 1
                    GoTo NoDisBigSmall
                Else
                    GoTo NoDisBigSmall
                End If
            Else
                GoTo NoDisBigSmall
            End If
' Skip up to two leading entries marked "P" with value 0, counting each in LoopCounter; the
' single-line If makes the count and the step happen together. Example: start 10, with entries 10
' and 11 both "P" with value 0 and entry 12 unplayed. FoundIdx ends at 12 and LoopCounter at 2.
NoDisBigSmall:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If

            ' The spade ace flag chooses between the ace path and NoDisPlayerSpadeAce. Both either
            ' finish in the gap checks below or return directly.
            If DataVariables.WestSpadesAce = "Y" Then GoTo WestSpadeAce
            GoTo NoDisPlayerSpadeAce
WestSpadeAce:
            ' Both zero-value entries were skipped, so the card now at FoundIdx is led with no gap
            ' check.
            If LoopCounter = 2 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                ' Otherwise the card at FoundIdx becomes both first-found and reference, without
                ' the "P" test that the loops apply.
                WestFirstFoundSpade = FoundIdx
                ReferenceIdx = FoundIdx
                If DataVariables.PlayHandDirection = "D" Then
                    ' Direction "D": a suit spanning one index leads that card. Otherwise the
                    ' downward scan starts at the top index, with first-found already fixed at the
                    ' low end after any skips.
                    If DataVariables.WestSpadeStartAt = DataVariables.WestSpadeEndAt Then
                        PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                        Exit Sub
                    Else
                        FoundIdx = DataVariables.WestSpadeEndAt
                        GoTo WestReversedSolidSpades
                    End If
                End If
                ' Any other direction steps up one index into the gap check. Stepping past the
                ' suit's end leads the first-found card alone.
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestSpadeEndAt Then
                    GoTo WestSolidSpadesAceChecking
                Else
                    PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                    Exit Sub
                End If
            End If

NoDisPlayerSpadeAce:

            ' No spade ace flag: "D" scans down from the top index with nothing recorded yet, and
            ' any other direction scans up from FoundIdx.
            If DataVariables.PlayHandDirection = "D" Then
                FoundIdx = DataVariables.WestSpadeEndAt
                GoTo WestReversedSolidSpades
            Else
                ' Also skip one leading entry marked "P" with value 1.
                If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                    If DataVariables.SortedWestHandValue(FoundIdx) = 1 Then FoundIdx = FoundIdx + 1
                End If
' WestLoop records the first unplayed card and points ReferenceIdx at it. The check below sends
' control back here while nothing has been recorded.
WestLoop:
                If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                    If WestFirstFoundSpade = -1 Then
                        WestFirstFoundSpade = FoundIdx
                        ReferenceIdx = FoundIdx
                    Else
                        ReferenceIdx = FoundIdx
                    End If
                End If
WestLoopIncrement:
                ' Whenever this step passes the suit's end, the call returns -1 even if a first
                ' card was recorded. In the upward scan with no ace, a suit with a single unplayed
                ' card therefore gets no lead.
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestSpadeEndAt Then
                    GoTo WestSolidSpadesAceChecking
                End If
                Exit Sub
            End If

WestSolidSpadesAceChecking:
            ' Played entries go back to the step.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestLoopIncrement
            End If

            ' Until a first card exists, the visit goes to WestLoop to record it. Once one exists,
            ' the card here is the next unplayed one after ReferenceIdx and the choice is made at
            ' once, so the upward scan only ever compares two unplayed cards.
            If WestFirstFoundSpade = -1 Then
                GoTo WestLoop
            End If

            ' Answer is cleared before the call. The choice below reads DataVariables.GapCount as
            ' left by CheckGapCount, or by CheckGapCountWithJokers when Jokers is "Y". The card
            ' values passed in are the reference index ReferenceIdx and the current FoundIdx.
            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "S", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "S", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' A GapCount above 1, or any JokerValue, leads the later card at FoundIdx; otherwise
            ' the first-found card is led. Example: GapCount 2 leads the card at FoundIdx, while
            ' GapCount 1 leads the first-found card.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
WestReversedSolidSpades:
            ' Downward scan: the first unplayed card met from the top becomes first-found and
            ' reference.
            If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                If WestFirstFoundSpade = -1 Then
                    WestFirstFoundSpade = FoundIdx
                    ReferenceIdx = FoundIdx
                ElseIf (DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 0 Or DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 1) And FoundIdx = DataVariables.WestSpadeEndAt Then
                    GoTo WestReversedSolidSpadesAceChecking
                Else
                    ' Otherwise the reference moves to this card. On the ace path first-found
                    ' stays at the low end, so a GapCount of 1 or less leads that low card.
                    ReferenceIdx = FoundIdx
                End If
            End If
WestReversedSolidLoopIncrementSpades:
            ' Step down. Dropping below WestSpadeStartAt returns -1, so a lone unplayed card with
            ' nothing unplayed below it gets no lead.
            FoundIdx = FoundIdx - 1
            If FoundIdx >= DataVariables.WestSpadeStartAt Then
            Else
                Exit Sub
            End If

WestReversedSolidSpadesAceChecking:
            ' Played entries continue the descent. With nothing recorded yet, control goes back to
            ' record this card; otherwise this is the next unplayed card below the reference.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestReversedSolidLoopIncrementSpades
            ElseIf WestFirstFoundSpade = -1 Then
                GoTo WestReversedSolidSpades
            End If

            ' Same clearing and gap check as the upward scan. ReferenceIdx sits above FoundIdx
            ' here, except after the ace-path jump.
            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "S", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "S", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' Same choice rule as the upward scan. A GapCount above 1 or a JokerValue leads the
            ' lower card at FoundIdx; otherwise the first-found card is led, which on the plain
            ' downward scan is the top unplayed card.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
        End If

        ' Heart block: the spade block's logic using heart counts, bounds, ace flag and discard
        ' flags. Every path again ends the call.
        If CheckSuit = "H" Then
            'This if statement is set up to check to see if you the Declarer West has trumps or not totaling zero or less than zero. 
            If (DataVariables.WinningBidder <> "W" Or DataVariables.PlayTrumpSuit <> "H") Then
            ElseIf ((DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") And (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y")) Then
                ' As for spades, these checks apply only when West won the bid with hearts as
                ' trump. South and North both out of trump or discarded on hearts gives no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalHeartCount <= (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount) And DataVariables.WestTotalHeartCount = 1 Then
                ' One West heart with at least one trump elsewhere gives no lead. This also takes
                ' the one-against-one case.
                Exit Sub
            ElseIf DataVariables.WestTotalHeartCount = DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount And DataVariables.PlayRound > 2 AndAlso ((DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y") And (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y"))) Then
                ' Equal split after round 2 while East, and also South or North, are out of trump
                ' or have discarded on hearts: no lead.
                Exit Sub
            ElseIf (DataVariables.WestTotalHeartCount - 1) = (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount) AndAlso (DataVariables.WestTotalHeartCount - 1) = 1 Then
                ' Two West hearts against one outside: lead the end card only when it is the whole
                ' table's extreme in the given direction, else return -1.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        PlayThisCard = DataVariables.WestLowestRemainingHeartValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        PlayThisCard = DataVariables.WestHighestRemainingHeartValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount) = 1 And DataVariables.PlayTrumpSuit = "H" Then

                ' One trump outside, with West at a count other than one or two: compare with the
                ' declarer's remaining hearts. A direction other than "D" or "U" drops through to
                ' the scan.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingHeartValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingHeartValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount) = 2 And DataVariables.PlayTrumpSuit = "H" And DataVariables.WestTotalHeartCount >= 3 Then
                ' Two trumps outside and West at three or more, using the same declarer
                ' comparison.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingHeartValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingHeartValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalHeartCount) = 0 And DataVariables.PlayTrumpSuit = "H" Then
                ' All remaining trumps are West's: no lead.
                Exit Sub
            End If

' Heart scan, reached the same ways as the spade scan.
WestHeartStart:

            ' Start at the lower heart index.
            FoundIdx = DataVariables.WestHeartStartAt

            ' Heart joker rules match the spade ones, except that the ace test reads
            ' WestHeartsAce. The labels carry their own names because all labels in a method share
            ' one scope.
            If CheckSuit <> DataVariables.PlayTrumpSuit Or DataVariables.PlayTrumpSuit = "N" Then
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                GoTo NoDisBigSmallToo
            ElseIf DataVariables.DeclarerBigJoker = "Y" Then
                If DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.WestHeartsAce = "" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo
                ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                    JokerValue = 2
                    GoTo NoDisBigSmallToo
                End If
            ElseIf DataVariables.DeclarerBigJoker = "" Then
                If DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo
                Else
                    GoTo NoDisBigSmallToo
                End If
            Else
                GoTo NoDisBigSmallToo
            End If
' Same skip of up to two leading "P" entries with value 0, counted in LoopCounter.
NoDisBigSmallToo:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If

            ' The heart ace flag chooses the ace path.
            If DataVariables.WestHeartsAce = "Y" Then GoTo WestHeartAce
            GoTo NoDisPlayerHeartAce
WestHeartAce:
            ' Two zero-value skips: lead the card at FoundIdx at once.
            If LoopCounter = 2 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                ' WestFirstFoundSpade is reused here as the first-found heart index.
                WestFirstFoundSpade = FoundIdx
                ReferenceIdx = FoundIdx
                ' Direction "D" either leads a one-index suit or starts the downward scan at
                ' WestHeartEndAt; other directions step up into the gap check.
                If DataVariables.PlayHandDirection = "D" Then

                    If DataVariables.WestHeartStartAt = DataVariables.WestHeartEndAt Then
                        PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                        Exit Sub
                    Else
                        FoundIdx = DataVariables.WestHeartEndAt
                        GoTo WestReversedSolidHearts
                    End If
                End If
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestHeartEndAt Then
                    GoTo WestSolidHeartsAceChecking
                Else
                    PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                    Exit Sub
                End If
            End If

NoDisPlayerHeartAce:

            ' No heart ace: "D" scans down from WestHeartEndAt, and other directions scan up after
            ' skipping a "P" entry with value 1.
            If DataVariables.PlayHandDirection = "D" Then
                FoundIdx = DataVariables.WestHeartEndAt
                GoTo WestReversedSolidHearts
            Else
                If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                    If DataVariables.SortedWestHandValue(FoundIdx) = 1 Then FoundIdx = FoundIdx + 1
                End If
WestLoopHearts:
                ' Records the first unplayed heart and moves the reference to it.
                If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                    If WestFirstFoundSpade = -1 Then
                        WestFirstFoundSpade = FoundIdx
                        ReferenceIdx = FoundIdx
                    Else
                        ReferenceIdx = FoundIdx
                    End If
                End If
WestLoopIncrementHearts:
                ' Passing WestHeartEndAt returns -1, even with a first card recorded.
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestHeartEndAt Then
                    GoTo WestSolidHeartsAceChecking
                End If
                Exit Sub
            End If

WestSolidHeartsAceChecking:
            ' Played entries step on. With nothing recorded yet, control goes back to record;
            ' otherwise the first two unplayed hearts are compared.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestLoopIncrementHearts
            End If

            If WestFirstFoundSpade = -1 Then
                GoTo WestLoopHearts
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "H", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "H", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' A GapCount above 1 or a JokerValue leads the later heart; otherwise the first-found
            ' heart is led.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
WestReversedSolidHearts:
            ' Downward heart scan, following the same rules as the spade one.
            If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                If WestFirstFoundSpade = -1 Then
                    WestFirstFoundSpade = FoundIdx
                    ReferenceIdx = FoundIdx
                ElseIf (DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 0 Or DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 1) And FoundIdx = DataVariables.WestHeartEndAt Then
                    GoTo WestReversedSolidHeartsAceChecking
                Else
                    ReferenceIdx = FoundIdx
                End If
            End If
WestReversedSolidLoopIncrementHearts:
            ' Dropping below WestHeartStartAt returns -1.
            FoundIdx = FoundIdx - 1
            If FoundIdx >= DataVariables.WestHeartStartAt Then
            Else
                Exit Sub
            End If

WestReversedSolidHeartsAceChecking:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestReversedSolidLoopIncrementHearts
            ElseIf WestFirstFoundSpade = -1 Then
                GoTo WestReversedSolidHearts
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "H", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "H", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' Same choice as the upward heart scan.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
        End If

        ' Club block: the spade logic using club counts, bounds, ace flag and discard flags. Every
        ' path ends the call.
        If CheckSuit = "C" Then
            'This if statement is set up to check to see if you the Declarer West has trumps or not totaling zero or less than zero.
            If (DataVariables.WinningBidder <> "W" Or DataVariables.PlayTrumpSuit <> "C") Then
            ElseIf ((DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") And (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y")) Then
                ' Applies only when West won the bid with clubs as trump. South and North both out
                ' of trump or discarded on clubs gives no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalClubCount <= (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount) And DataVariables.WestTotalClubCount = 1 Then
                ' One West club against at least one outside trump gives no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalClubCount = DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount And DataVariables.PlayRound > 2 AndAlso ((DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y") And (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y"))) Then
                ' Equal split after round 2 with East, and also South or North, out of trump or
                ' discarded on clubs: no lead.
                Exit Sub
            ElseIf (DataVariables.WestTotalClubCount - 1) = (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount) AndAlso (DataVariables.WestTotalClubCount - 1) = 1 Then
                ' Two West clubs against one outside: lead the end card only if it is the table's
                ' extreme, else return -1.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        PlayThisCard = DataVariables.WestLowestRemainingClubValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        PlayThisCard = DataVariables.WestHighestRemainingClubValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount) = 1 And DataVariables.PlayTrumpSuit = "C" Then
                ' One outside trump: compare with the declarer's remaining clubs; no match returns
                ' -1.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingClubValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingClubValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount) = 2 And DataVariables.PlayTrumpSuit = "C" And DataVariables.WestTotalClubCount >= 3 Then
                ' Two outside with West at three or more clubs, using the same declarer
                ' comparison.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingClubValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingClubValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalClubCount) = 0 And DataVariables.PlayTrumpSuit = "C" Then
                ' All remaining trumps are West's: no lead.
                Exit Sub
            End If

WestClubStart:

            ' The club scan starts at WestClubStartAt.
            FoundIdx = DataVariables.WestClubStartAt

            ' Club joker rules match the spade ones, with WestClubsAce in the ace test.
            If CheckSuit <> DataVariables.PlayTrumpSuit Or DataVariables.PlayTrumpSuit = "N" Then
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                GoTo NoDisBigSmallToo4ever
            ElseIf DataVariables.DeclarerBigJoker = "Y" Then
                If DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.WestClubsAce = "" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo4ever
                ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                    JokerValue = 2
                    GoTo NoDisBigSmallToo4ever
                End If
            ElseIf DataVariables.DeclarerBigJoker = "" Then
                If DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo4ever
                Else
                    GoTo NoDisBigSmallToo4ever
                End If
            Else
                GoTo NoDisBigSmallToo4ever
            End If
' Skip up to two leading "P" entries with value 0.
NoDisBigSmallToo4ever:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If

            ' The club ace flag chooses the ace path.
            If DataVariables.WestClubsAce = "Y" Then GoTo WestClubAce
            GoTo NoDisPlayerClubAce
WestClubAce:
            ' Two zero-value skips lead the card at FoundIdx directly.
            If LoopCounter = 2 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                ' First-found and reference start at the current index; "D" then scans down from
                ' WestClubEndAt unless the suit spans one index.
                WestFirstFoundSpade = FoundIdx
                ReferenceIdx = FoundIdx
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestClubStartAt = DataVariables.WestClubEndAt Then
                        PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                        Exit Sub
                    Else
                        FoundIdx = DataVariables.WestClubEndAt
                        GoTo WestReversedSolidClubs
                    End If
                End If
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestClubEndAt Then
                    GoTo WestSolidClubsAceChecking
                Else
                    PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                    Exit Sub
                End If
            End If

NoDisPlayerClubAce:

            ' No club ace: "D" scans down from the top, and other directions scan up.
            If DataVariables.PlayHandDirection = "D" Then
                FoundIdx = DataVariables.WestClubEndAt
                GoTo WestReversedSolidClubs
            Else
                If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                    If DataVariables.SortedWestHandValue(FoundIdx) = 1 Then FoundIdx = FoundIdx + 1
                End If
WestLoop4Ever:
                ' Records the first unplayed club and moves the reference.
                If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                    If WestFirstFoundSpade = -1 Then
                        WestFirstFoundSpade = FoundIdx
                        ReferenceIdx = FoundIdx
                    Else
                        ReferenceIdx = FoundIdx
                    End If
                End If
WestLoopIncrementClubs:
                ' Passing WestClubEndAt returns -1.
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestClubEndAt Then
                    GoTo WestSolidClubsAceChecking
                End If
                Exit Sub
            End If

WestSolidClubsAceChecking:
            ' Played entries step on; the first two unplayed clubs are compared once both are
            ' known.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestLoopIncrementClubs
            End If

            If WestFirstFoundSpade = -1 Then
                GoTo WestLoop4Ever
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "C", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "C", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' A GapCount above 1 or a JokerValue leads the later club; otherwise the first-found
            ' club is led.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
WestReversedSolidClubs:
            ' Downward club scan, following the spade rules.
            If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                If WestFirstFoundSpade = -1 Then
                    WestFirstFoundSpade = FoundIdx
                    ReferenceIdx = FoundIdx
                ElseIf (DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 0 Or DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 1) And FoundIdx = DataVariables.WestClubEndAt Then
                    GoTo WestReversedSolidClubsAceChecking
                Else
                    ReferenceIdx = FoundIdx
                End If
            End If
WestReversedSolidLoopIncrementClubs:
            ' Dropping below WestClubStartAt returns -1.
            FoundIdx = FoundIdx - 1
            If FoundIdx >= DataVariables.WestClubStartAt Then
            Else
                Exit Sub
            End If

WestReversedSolidClubsAceChecking:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestReversedSolidLoopIncrementClubs
            ElseIf WestFirstFoundSpade = -1 Then
                GoTo WestReversedSolidClubs
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "C", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "C", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' Same choice as the upward club scan.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If


        End If

        ' Diamond block: the spade logic using diamond counts, bounds, ace flag and discard flags.
        If CheckSuit = "D" Then
            'This if statement is set up to check to see if you the Declarer West has trumps or not totaling zero or less than zero.
            If (DataVariables.WinningBidder <> "W" Or DataVariables.PlayTrumpSuit <> "D") Then
            ElseIf ((DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") And (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y")) Then
                ' Applies only when West won the bid with diamonds as trump. South and North both
                ' out of trump or discarded on diamonds gives no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalDiamondCount <= (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount) And DataVariables.WestTotalDiamondCount = 1 Then
                ' One West diamond against at least one outside trump gives no lead.
                Exit Sub
            ElseIf DataVariables.WestTotalDiamondCount = DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount And DataVariables.PlayRound > 2 AndAlso ((DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y") And (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y"))) Then
                ' Equal split after round 2 with East, and also South or North, out of trump or
                ' discarded on diamonds: no lead.
                Exit Sub
            ElseIf (DataVariables.WestTotalDiamondCount - 1) = (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount) AndAlso (DataVariables.WestTotalDiamondCount - 1) = 1 Then
                ' Two West diamonds against one outside: lead the end card only if it is the
                ' table's extreme, else return -1.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.WestLowestRemainingDiamondValue
                        Exit Sub
                    End If
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.WestHighestRemainingDiamondValue
                        Exit Sub
                    End If
                End If
                Exit Sub
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount) = 1 And DataVariables.PlayTrumpSuit = "D" Then
                ' One outside trump: compare with the declarer's remaining diamonds; no match
                ' returns -1.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingDiamondValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingDiamondValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount) = 2 And DataVariables.PlayTrumpSuit = "D" And DataVariables.WestTotalDiamondCount >= 3 Then
                ' Two outside with West at three or more diamonds, using the same declarer
                ' comparison.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.DeclarerLowestRemainingDiamondValue
                        Exit Sub
                    End If
                    Exit Sub
                ElseIf DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                        PlayThisCard = DataVariables.DeclarerHighestRemainingDiamondValue
                        Exit Sub
                    End If
                    Exit Sub
                End If
            ElseIf (DataVariables.PlayRemainingTrumpCount - DataVariables.WestTotalDiamondCount) = 0 And DataVariables.PlayTrumpSuit = "D" Then
                ' All remaining trumps are West's: no lead.
                Exit Sub
            End If

WestDiamondStart:

            ' The diamond scan starts at WestDiamondStartAt.
            FoundIdx = DataVariables.WestDiamondStartAt

            ' Diamond joker rules match the spade ones, with WestDiamondsAce in the ace test.
            If CheckSuit <> DataVariables.PlayTrumpSuit Or DataVariables.PlayTrumpSuit = "N" Then
            ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                GoTo NoDisBigSmallToo4ever2
            ElseIf DataVariables.DeclarerBigJoker = "Y" Then
                If DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.WestBigJoker = "Y" And DataVariables.WestSmallJoker = "" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerBigJoker = "Y" And DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "" And DataVariables.WestDiamondsAce = "" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo4ever2
                ElseIf DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then
                    JokerValue = 2
                    GoTo NoDisBigSmallToo4ever2
                End If
            ElseIf DataVariables.DeclarerBigJoker = "" Then
                If DataVariables.WestSmallJoker = "Y" Then
                    PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                    Exit Sub
                ElseIf DataVariables.DeclarerSmallJoker = "Y" Then
                    JokerValue = 1
                    GoTo NoDisBigSmallToo4ever2
                Else
                    GoTo NoDisBigSmallToo4ever2
                End If
            Else
                GoTo NoDisBigSmallToo4ever2
            End If
NoDisBigSmallToo4ever2:
            ' Skip up to two leading "P" entries with value 0.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                If DataVariables.SortedWestHandValue(FoundIdx) = 0 Then LoopCounter = LoopCounter + 1 : FoundIdx = FoundIdx + 1
            End If

            ' The diamond ace flag chooses the ace path.
            If DataVariables.WestDiamondsAce = "Y" Then GoTo WestDiamondAce
            GoTo NoDisPlayerDiamondAce
WestDiamondAce:
            ' Two zero-value skips lead the card at FoundIdx directly.
            If LoopCounter = 2 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                WestFirstFoundSpade = FoundIdx
                ReferenceIdx = FoundIdx
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestDiamondStartAt = DataVariables.WestDiamondEndAt Then
                        PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                        Exit Sub
                    Else
                        FoundIdx = DataVariables.WestDiamondEndAt
                        GoTo WestReversedSolidDiamonds
                    End If
                End If
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestDiamondEndAt Then
                    GoTo WestSolidDiamondsAceChecking
                Else
                    PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                    Exit Sub
                End If
            End If

NoDisPlayerDiamondAce:

            ' No diamond ace: "D" scans down from WestDiamondEndAt, and other directions scan up.
            If DataVariables.PlayHandDirection = "D" Then
                FoundIdx = DataVariables.WestDiamondEndAt
                GoTo WestReversedSolidDiamonds
            Else
                If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                    If DataVariables.SortedWestHandValue(FoundIdx) = 1 Then FoundIdx = FoundIdx + 1
                End If
WestLoop4EverDiamonds:
                ' Records the first unplayed diamond and moves the reference.
                If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                    If WestFirstFoundSpade = -1 Then
                        WestFirstFoundSpade = FoundIdx
                        ReferenceIdx = FoundIdx
                    Else
                        ReferenceIdx = FoundIdx
                    End If
                End If
WestLoopIncrementDiamonds:
                ' Passing WestDiamondEndAt returns -1.
                FoundIdx = FoundIdx + 1
                If FoundIdx <= DataVariables.WestDiamondEndAt Then
                    GoTo WestSolidDiamondsAceChecking
                End If
                Exit Sub
            End If

WestSolidDiamondsAceChecking:
            ' Played entries step on; the first two unplayed diamonds are compared once both are
            ' known.
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestLoopIncrementDiamonds
            End If

            If WestFirstFoundSpade = -1 Then
                GoTo WestLoop4EverDiamonds
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "D", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "D", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' A GapCount above 1 or a JokerValue leads the later diamond; otherwise the
            ' first-found diamond is led.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
                Exit Sub
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
                Exit Sub
            End If
WestReversedSolidDiamonds:
            ' Downward diamond scan, following the spade rules.
            If DataVariables.WestHandDiscard(FoundIdx) <> "P" Then
                If WestFirstFoundSpade = -1 Then
                    WestFirstFoundSpade = FoundIdx
                    ReferenceIdx = FoundIdx
                ElseIf (DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 0 Or DataVariables.SortedWestHandValue(WestFirstFoundSpade) = 1) And FoundIdx = DataVariables.WestDiamondEndAt Then
                    GoTo WestReversedSolidDiamondsAceChecking
                Else
                    ReferenceIdx = FoundIdx
                End If
            End If
WestReversedSolidLoopIncrementDiamonds:
            ' Dropping below WestDiamondStartAt returns -1.
            FoundIdx = FoundIdx - 1
            If FoundIdx >= DataVariables.WestDiamondStartAt Then
            Else
                Exit Sub
            End If

WestReversedSolidDiamondsAceChecking:
            If DataVariables.WestHandDiscard(FoundIdx) = "P" Then
                GoTo WestReversedSolidLoopIncrementDiamonds
            ElseIf WestFirstFoundSpade = -1 Then
                GoTo WestReversedSolidDiamonds
            End If

            DataVariables.Answer = ""

            If DataVariables.Jokers = "Y" Then
                CheckGapCountWithJokers("W", "D", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            Else
                CheckGapCount("W", "D", DataVariables.SortedWestHandValue(ReferenceIdx), DataVariables.SortedWestHandValue(FoundIdx), DataVariables.Answer)
            End If

            ' Same choice rule. Here no Exit Sub follows, and the If simply ends before the method
            ' returns with the same result.
            If DataVariables.GapCount > 1 Or JokerValue >= 1 Then
                PlayThisCard = DataVariables.SortedWestHandValue(FoundIdx)
            Else
                PlayThisCard = DataVariables.SortedWestHandValue(WestFirstFoundSpade)
            End If
        End If


    End Sub

End Module
