' Decides, for the one suit named by CheckSuit ("S", "H", "C" or "D"), whether north's holding
' lets that suit be flagged by setting SkipSuit to "Y". Every input comes from shared
' DataVariables state: north's per-suit counts and extreme remaining values, the start and end
' positions of each suit in SortedNorthHandValue, the NorthHandDiscard flags, and the matching
' play-wide remaining values. When PlayHandDirection is "U" the test works from the top of the
' suit, otherwise from the bottom; either way north must hold the play's two extreme remaining
' cards in that suit. The suit is then flagged if north holds exactly two cards, or if
' DataVariables.GapCount reads 1 after SharedCode.CheckGapCount (or its joker variant) is called
' on the next card. A card marked "P" on that path stops the check with SkipSuit left "".
Partial Module NorthSharedCode
    ''' <summary>
    ''' CheckSuit is only read. SkipSuit is the sole output and is either "" or "Y" when the sub
    ''' returns.
    ''' </summary>
    Public Sub NorthCheckMyDiscards(ByRef CheckSuit As String, ByRef SkipSuit As String)
        Dim J As Integer
        ' Cleared first so that every early Exit Sub below reports "" and no value passed in by
        ' the caller survives.
        SkipSuit = ""
        If CheckSuit = "S" Then
            ' An empty spade holding returns "" before any position in the spade range is read.
            If DataVariables.NorthTotalSpadeCount = 0 Then Exit Sub
            'Start at highest Spade
            If DataVariables.PlayHandDirection = "U" Then
                ' A single spade can never match both of the play's top two remaining values, so
                ' it falls straight to the Exit Sub that closes this branch.
                If DataVariables.NorthTotalSpadeCount >= 2 Then
                    ' North must hold the play's highest remaining spade. For example, if the
                    ' play's top two remaining spades are 14 and 13, north passes with 14 and 13
                    ' but fails with 14 and 12.
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        If DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            ' With exactly two spades, both are the top remaining cards, so no
                            ' third card needs a gap check and the suit is flagged at once.
                            If DataVariables.NorthTotalSpadeCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalSpadeCount < 3 Then
                                Exit Sub
                            End If

                            'Count the Gap between the 2nd and 3rd highest
                            For J = DataVariables.NorthSpadeStartAt To DataVariables.NorthSpadeEndAt
                                ' The match is searched from the start of the spade range, and the
                                ' position after it is treated as north's third-highest spade. If
                                ' nothing matches, the loop finishes with J at NorthSpadeEndAt +
                                ' 1, so the next loop starts past the end, never runs, and
                                ' SkipSuit stays "".
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondHighestRemainingSpadeValue Then
                                    ' If north's second-highest spade is marked "P", the check
                                    ' stops and SkipSuit stays "".
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    Exit For
                                End If
                            Next J
                            ' The search restarts one position after the match. Because the body
                            ' ends in an unconditional Exit Sub, only that single following card
                            ' is ever examined.
                            For J = J + 1 To DataVariables.NorthSpadeEndAt
                                If DataVariables.NorthHandDiscard(J) = "P" Then
                                    Exit Sub
                                End If
                                Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J)
                                ' Jokers = "Y" selects the joker-aware gap check. Both calls get
                                ' the same arguments: player "N", the suit letter, north's
                                ' second-highest remaining spade as the reference, this card's
                                ' value, and DataVariables.Answer.
                                If DataVariables.Jokers = "Y" Then
                                    SharedCodeWithJokers.CheckGapCountWithJokers("N", "S", DataVariables.NorthSecondHighestRemainingSpadeValue, MyCardsValue, DataVariables.Answer)
                                Else
                                    SharedCode.CheckGapCount("N", "S", DataVariables.NorthSecondHighestRemainingSpadeValue, MyCardsValue, DataVariables.Answer)
                                End If
                                ' The result is read from the shared DataVariables.GapCount, not
                                ' from a return value. Example: with north's top two spades
                                ' matching the play's and a third spade behind them, a GapCount of
                                ' 1 flags the suit, and any other count leaves "".
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next J

                        End If
                    End If
                End If
                ' Every failed upward spade test ends here, so an upward call never reaches the
                ' downward logic.
                Exit Sub
            Else
                ' The downward direction mirrors the test above, using the lowest two remaining
                ' spades instead of the highest.
                If DataVariables.NorthTotalSpadeCount >= 2 Then
                    ' North must hold both the play's lowest and second-lowest remaining spade
                    ' before any card position is looked at.
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        If DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            ' Two spades that are the play's bottom two remaining cards flag the
                            ' suit with no gap check.
                            If DataVariables.NorthTotalSpadeCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalSpadeCount < 3 Then
                                Exit Sub
                            End If

                            ' The range runs from NorthSpadeEndAt back to NorthSpadeStartAt. If no
                            ' position holds the second-lowest remaining spade, SkipSuit stays "".
                            For J = DataVariables.NorthSpadeEndAt To DataVariables.NorthSpadeStartAt Step -1
                                ' A match here is north's second-lowest spade. The card at J - 1
                                ' is the one measured against it.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondLowestRemainingSpadeValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The next higher spade must not be marked "P" either; both
                                    ' flags are checked before any gap is computed.
                                    If DataVariables.NorthHandDiscard(J - 1) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The value passed as north's card is the next higher card,
                                    ' one position before the match.
                                    Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        SharedCodeWithJokers.CheckGapCountWithJokers("N", "S", DataVariables.NorthSecondLowestRemainingSpadeValue, MyCardsValue, DataVariables.Answer)
                                    Else
                                        SharedCode.CheckGapCount("N", "S", DataVariables.NorthSecondLowestRemainingSpadeValue, MyCardsValue, DataVariables.Answer)
                                    End If
                                    ' GapCount is compared only once, so the decision rests on
                                    ' this single pair of adjacent spades.
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next J
                        End If
                    End If
                End If
                ' Ends every spade call in the downward direction, whether or not a test passed.
                Exit Sub
            End If
        End If

        ' This is a separate If rather than ElseIf. It is reached only when CheckSuit is not "S",
        ' because both spade branches end in Exit Sub.
        If CheckSuit = "H" Then
            ' Without hearts, SkipSuit keeps the "" set at entry.
            If DataVariables.NorthTotalHeartCount = 0 Then Exit Sub
            'Start at Highest Heart
            If DataVariables.PlayHandDirection = "U" Then
                ' At least two hearts are needed to hold both of the play's top remaining hearts.
                If DataVariables.NorthTotalHeartCount >= 2 Then
                    ' Both north's highest and second-highest remaining heart must equal the
                    ' play's, compared by value only.
                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        If DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            ' A two-heart holding that is the play's top two remaining hearts is
                            ' flagged without a gap check.
                            If DataVariables.NorthTotalHeartCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalHeartCount < 3 Then
                                Exit Sub
                            End If

                            'Count the Gap between the 2nd and 3rd highest
                            For J = DataVariables.NorthHeartStartAt To DataVariables.NorthHeartEndAt
                                ' The position of north's second-highest heart is found by
                                ' scanning forward from NorthHeartStartAt. A "P" mark on that card
                                ' ends the call.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondHighestRemainingHeartValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    Exit For
                                End If
                            Next J
                            ' Only the heart right after the match is tested. If there was no
                            ' match, J is already past NorthHeartEndAt and this loop is skipped.
                            For J = J + 1 To DataVariables.NorthHeartEndAt
                                If DataVariables.NorthHandDiscard(J) = "P" Then
                                    Exit Sub
                                End If
                                Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J)
                                ' The gap is measured from north's second-highest remaining heart
                                ' to this card's value, through the joker or non-joker routine as
                                ' DataVariables.Jokers chooses.
                                If DataVariables.Jokers = "Y" Then
                                    SharedCodeWithJokers.CheckGapCountWithJokers("N", "H", DataVariables.NorthSecondHighestRemainingHeartValue, MyCardsValue, DataVariables.Answer)
                                Else
                                    SharedCode.CheckGapCount("N", "H", DataVariables.NorthSecondHighestRemainingHeartValue, MyCardsValue, DataVariables.Answer)
                                End If
                                ' Only an exact GapCount of 1 sets the flag. A count of 0 or 2
                                ' returns with SkipSuit "".
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next J

                        End If
                    End If
                End If
                ' Stops every upward heart call, so the downward heart branch and the later suits
                ' are never tried.
                Exit Sub
            Else
                If DataVariables.NorthTotalHeartCount >= 2 Then
                    ' In the downward direction, north must hold the play's lowest remaining
                    ' heart, and then its second-lowest.
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        If DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            If DataVariables.NorthTotalHeartCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalHeartCount < 3 Then
                                Exit Sub
                            End If

                            ' Hearts from NorthHeartEndAt back to NorthHeartStartAt are tested
                            ' against the second-lowest remaining heart.
                            For J = DataVariables.NorthHeartEndAt To DataVariables.NorthHeartStartAt Step -1
                                ' The scan runs from NorthHeartEndAt downward in position. It
                                ' stops at the first position holding north's second-lowest
                                ' remaining heart.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondLowestRemainingHeartValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The neighbour at J - 1 (the next higher heart) must not be
                                    ' marked "P", or the call ends unflagged.
                                    If DataVariables.NorthHandDiscard(J - 1) = "P" Then
                                        Exit Sub
                                    End If
                                    ' Example: with north's lowest hearts matching the play's, the
                                    ' second-lowest is compared against the heart one position
                                    ' earlier in the sorted hand.
                                    Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        SharedCodeWithJokers.CheckGapCountWithJokers("N", "H", DataVariables.NorthSecondLowestRemainingHeartValue, MyCardsValue, DataVariables.Answer)
                                    Else
                                        SharedCode.CheckGapCount("N", "H", DataVariables.NorthSecondLowestRemainingHeartValue, MyCardsValue, DataVariables.Answer)
                                    End If
                                    ' SkipSuit becomes "Y" only for a GapCount of 1. Every path
                                    ' then leaves through the Exit Sub below.
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next J
                        End If
                    End If
                End If
                ' Ends every downward heart call.
                Exit Sub
            End If
        End If

        ' Reached only when CheckSuit is neither "S" nor "H".
        If CheckSuit = "C" Then
            If DataVariables.NorthTotalClubCount = 0 Then Exit Sub
            'Start at highest Club
            If DataVariables.PlayHandDirection = "U" Then
                ' One club cannot cover the play's top two remaining clubs, so it ends unflagged.
                If DataVariables.NorthTotalClubCount >= 2 Then
                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        If DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            ' North's two clubs being the play's top two remaining clubs is enough
                            ' to set "Y".
                            If DataVariables.NorthTotalClubCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalClubCount < 3 Then
                                Exit Sub
                            End If

                            'Count the Gap between the 2nd and 3rd highest
                            For J = DataVariables.NorthClubStartAt To DataVariables.NorthClubEndAt
                                ' North's second-highest club is found scanning forward from
                                ' NorthClubStartAt. Its "P" mark, if any, stops the check.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondHighestRemainingClubValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    Exit For
                                End If
                            Next J
                            ' The one club after the match is the only card whose gap is measured.
                            ' The body exits after the first pass.
                            For J = J + 1 To DataVariables.NorthClubEndAt
                                If DataVariables.NorthHandDiscard(J) = "P" Then
                                    Exit Sub
                                End If
                                Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J)
                                ' The joker variant is used when DataVariables.Jokers is "Y".
                                ' Either routine gets "N", "C", the second-highest club, this
                                ' club's value and DataVariables.Answer.
                                If DataVariables.Jokers = "Y" Then
                                    SharedCodeWithJokers.CheckGapCountWithJokers("N", "C", DataVariables.NorthSecondHighestRemainingClubValue, MyCardsValue, DataVariables.Answer)
                                Else
                                    SharedCode.CheckGapCount("N", "C", DataVariables.NorthSecondHighestRemainingClubValue, MyCardsValue, DataVariables.Answer)
                                End If
                                ' GapCount is the shared field read after the gap call; only 1
                                ' flags the suit.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next J

                        End If
                    End If
                End If
                ' Every upward club call ends here, passed or not.
                Exit Sub
            Else
                If DataVariables.NorthTotalClubCount >= 2 Then
                    ' North's lowest and second-lowest remaining clubs must both equal the play's
                    ' values.
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        If DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            ' Exactly two clubs that are the play's two lowest remaining clubs
                            ' flag the suit immediately.
                            If DataVariables.NorthTotalClubCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalClubCount < 3 Then
                                Exit Sub
                            End If

                            ' Clubs from NorthClubEndAt back to NorthClubStartAt are tested against
                            ' the second-lowest remaining club.
                            For J = DataVariables.NorthClubEndAt To DataVariables.NorthClubStartAt Step -1
                                ' The scan runs from NorthClubEndAt toward NorthClubStartAt to
                                ' find north's second-lowest club.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondLowestRemainingClubValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    ' Both the matched club and the one at J - 1 must be free of a
                                    ' "P" mark before the gap is measured.
                                    If DataVariables.NorthHandDiscard(J - 1) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The club one position earlier is the next higher card, whose
                                    ' value is compared with the second-lowest remaining club.
                                    Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        SharedCodeWithJokers.CheckGapCountWithJokers("N", "C", DataVariables.NorthSecondLowestRemainingClubValue, MyCardsValue, DataVariables.Answer)
                                    Else
                                        SharedCode.CheckGapCount("N", "C", DataVariables.NorthSecondLowestRemainingClubValue, MyCardsValue, DataVariables.Answer)
                                    End If
                                    ' A GapCount of 1 gives "Y"; otherwise the single pass ends
                                    ' with SkipSuit "".
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next J
                        End If
                    End If
                End If
                ' Ends every downward club call.
                Exit Sub
            End If
        End If

        ' The last suit tested. Any CheckSuit other than "S", "H", "C" or "D" skips all four
        ' blocks and returns "".
        If CheckSuit = "D" Then
            If DataVariables.NorthTotalDiamondCount = 0 Then Exit Sub
            'Start at highest Diamond
            If DataVariables.PlayHandDirection = "U" Then
                ' Fewer than two diamonds cannot match both of the play's top remaining diamonds.
                If DataVariables.NorthTotalDiamondCount >= 2 Then
                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        If DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            ' A holding of exactly two diamonds that are the play's top two
                            ' remaining diamonds is flagged at once.
                            If DataVariables.NorthTotalDiamondCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalDiamondCount < 3 Then
                                Exit Sub
                            End If

                            'Count the Gap between the 2nd and 3rd highest
                            For J = DataVariables.NorthDiamondStartAt To DataVariables.NorthDiamondEndAt
                                ' The forward scan from NorthDiamondStartAt locates north's
                                ' second-highest diamond. A "P" mark on it ends the call
                                ' unflagged.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondHighestRemainingDiamondValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    Exit For
                                End If
                            Next J
                            ' Only the next diamond after the match is measured. If no match was
                            ' found, this loop starts beyond NorthDiamondEndAt and does nothing.
                            For J = J + 1 To DataVariables.NorthDiamondEndAt
                                If DataVariables.NorthHandDiscard(J) = "P" Then
                                    Exit Sub
                                End If
                                Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J)
                                ' The gap routine is chosen by DataVariables.Jokers; both compare
                                ' north's second-highest remaining diamond with this card's value.
                                If DataVariables.Jokers = "Y" Then
                                    SharedCodeWithJokers.CheckGapCountWithJokers("N", "D", DataVariables.NorthSecondHighestRemainingDiamondValue, MyCardsValue, DataVariables.Answer)
                                Else
                                    SharedCode.CheckGapCount("N", "D", DataVariables.NorthSecondHighestRemainingDiamondValue, MyCardsValue, DataVariables.Answer)
                                End If
                                ' The flag depends on DataVariables.GapCount reading exactly 1
                                ' after the gap call.
                                If DataVariables.GapCount = 1 Then
                                    SkipSuit = "Y"
                                End If
                                Exit Sub
                            Next J

                        End If
                    End If
                End If
                ' Ends every upward diamond call.
                Exit Sub
            Else
                If DataVariables.NorthTotalDiamondCount >= 2 Then
                    ' Downward, north must hold the play's lowest remaining diamond, then its
                    ' second-lowest.
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        If DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            If DataVariables.NorthTotalDiamondCount = 2 Then
                                SkipSuit = "Y"
                                Exit Sub
                            ElseIf DataVariables.NorthTotalDiamondCount < 3 Then
                                Exit Sub
                            End If

                            ' Diamonds from NorthDiamondEndAt back to NorthDiamondStartAt are
                            ' tested against the second-lowest remaining diamond.
                            For J = DataVariables.NorthDiamondEndAt To DataVariables.NorthDiamondStartAt Step -1
                                ' The scan runs backward from NorthDiamondEndAt to the position of
                                ' north's second-lowest remaining diamond.
                                If DataVariables.SortedNorthHandValue(J) = DataVariables.NorthSecondLowestRemainingDiamondValue Then
                                    If DataVariables.NorthHandDiscard(J) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The next higher diamond at J - 1 must not be marked "P" for
                                    ' the gap check to run.
                                    If DataVariables.NorthHandDiscard(J - 1) = "P" Then
                                        Exit Sub
                                    End If
                                    ' The gap is measured from the second-lowest remaining diamond
                                    ' up to this neighbouring card's value.
                                    Dim MyCardsValue As Integer = DataVariables.SortedNorthHandValue(J - 1)
                                    If DataVariables.Jokers = "Y" Then
                                        SharedCodeWithJokers.CheckGapCountWithJokers("N", "D", DataVariables.NorthSecondLowestRemainingDiamondValue, MyCardsValue, DataVariables.Answer)
                                    Else
                                        SharedCode.CheckGapCount("N", "D", DataVariables.NorthSecondLowestRemainingDiamondValue, MyCardsValue, DataVariables.Answer)
                                    End If
                                    ' Only a GapCount of 1 sets "Y". Any other value ends the call
                                    ' with SkipSuit "".
                                    If DataVariables.GapCount = 1 Then
                                        SkipSuit = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Next J
                        End If
                    End If
                End If
                ' Ends every downward diamond call and so the last possible path through the sub.
                Exit Sub
            End If
        End If
    End Sub

End Module
