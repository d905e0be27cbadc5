' Plays one requested card for East, with one routine per suit that all follow the same steps.
' Each routine walks East's sorted hand between that suit's start and end indexes, skips cards
' already marked "P", and takes the first remaining card whose value equals the one asked for. A
' value of 0 is settled by joker rank: rank 1 sets the big-joker flags and rank 2 sets the
' small-joker flags. The chosen card is marked played, recorded, shown on the form and taken off
' the suit counters. Only after that are the suit range and East's results refreshed, so the range
' reset already sees the card as played.
Partial Module EastWithJokers

    ''' <summary>
    ''' Found comes back "Y" only when a card was played. It stays empty when no unplayed spade has
    ''' CardValue, or when a value-0 card is neither joker rank. CardValue is only read here.
    ''' </summary>
    Public Sub EastPlayThisSpadeWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        ' Cleared first so the caller can test Found even when the loop ends without a match.
        Found = ""

        ' The bounds are shared module state. If the start is past the end, the body never runs
        ' and Found stays empty.
        For FoundStart = EastSpadeStartAt To EastSpadeEndAt

            ' The empty branches act as skips, so played cards and cards with other values move on
            ' to the next index.
            If EastHandDiscard(FoundStart) = "P" Then
            ElseIf SortedEastHandValue(FoundStart) <> CardValue Then
            ElseIf SortedEastHandValue(FoundStart) = CardValue Then
                ' For value 0, rank 1 means the big joker. It jumps straight to play and bypasses
                ' the small-joker test below.
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 1 Then
                            'BigJoker
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo LeadSpadeFound
                        End If
                    Else
                        FoundStart = FoundStart + 1
                    End If
                End If
                ' For value 0, this is reached only when the card was not rank 1. Rank 2 falls
                ' through to play. Any other rank leaves with Found empty and nothing marked, even
                ' if a later spade would match.
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 2 Then
                            'Smalljoker
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        Else
                            Exit Sub
                        End If
                    End If
                End If
' The card is marked "P" before the reset runs, because later scans skip played cards. The GoTo
' that led here ends the loop, so at most one card is played per call.
LeadSpadeFound: EastHandDiscard(FoundStart) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(FoundStart)
                EastCardValuePlayed = SortedEastHandValue(FoundStart)
                ' The suit passed on is read from the sorted hand at this index, not fixed to
                ' spades, so a joker is recorded with whatever suit it carries there.
                RecordPlayedCardWithJokers("E", SortedEastHandSuit(FoundStart), SortedEastHandValue(FoundStart))
                frmJ.EastCard.Image = SortedEastHand(FoundStart)
                ' Both counters drop by one for each spade played. For example, with three spades
                ' left, the remaining count goes from 3 to 2.
                EastTotalSpadeCount = EastTotalSpadeCount - 1
                PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
                Found = "Y"
                ' Both outcomes go to the same label, so the trump suit does not change what
                ' happens next.
                If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
                    GoTo ResetTrickSpade
                Else : GoTo ResetTrickSpade
                End If
            End If
        Next
        ' Reached only when nothing was played, so the range reset and result recording are
        ' skipped.
        Exit Sub

ResetTrickSpade:

        ' Runs only after a play, with the card already marked. East's results are then recorded
        ' from the suit and value stored just above.
        ResetEastSuitRangeWithJokers("S")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Repeats the spade steps over the heart range and heart counters, with the same Found and
    ''' value-0 joker rules.
    ''' </summary>
    Public Sub EastPlayThisHeartWithJokers(ByRef CardValue As Integer, ByRef Found As String)


        Found = ""
        For FoundStart = EastHeartStartAt To EastHeartEndAt
            If EastHandDiscard(FoundStart) = "P" Then
            ElseIf SortedEastHandValue(FoundStart) <> CardValue Then
            ElseIf SortedEastHandValue(FoundStart) = CardValue Then
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 1 Then
                            'BigJoker
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo LeadHeartFound
                        End If
                    Else
                        FoundStart = FoundStart + 1
                    End If
                End If
                ' As with spades, value 0 with neither joker rank exits with Found empty.
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 2 Then
                            'Smalljoker
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        Else
                            Exit Sub
                        End If
                    End If
                End If
' Everything from here runs once and leaves through the reset label, so at most one heart is
' played per call.
LeadHeartFound: EastHandDiscard(FoundStart) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(FoundStart)
                EastCardValuePlayed = SortedEastHandValue(FoundStart)
                RecordPlayedCardWithJokers("E", SortedEastHandSuit(FoundStart), SortedEastHandValue(FoundStart))
                frmJ.EastCard.Image = SortedEastHand(FoundStart)
                ' Heart counters drop by one. For example, from 5 remaining to 4.
                EastTotalHeartCount = EastTotalHeartCount - 1
                PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "H" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
                    GoTo ResetTrickHeart
                Else : GoTo ResetTrickHeart
                End If
            End If
        Next
        Exit Sub

ResetTrickHeart:
        ' The heart range is reset before the results are recorded, matching the order used for
        ' the other suits.
        ResetEastSuitRangeWithJokers("H")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Club version of the same flow. The first unplayed club with CardValue is the only card
    ''' considered.
    ''' </summary>
    Public Sub EastPlayThisClubWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        Found = ""
        For FoundStart = EastClubStartAt To EastClubEndAt
            If EastHandDiscard(FoundStart) = "P" Then
            ElseIf SortedEastHandValue(FoundStart) <> CardValue Then
            ElseIf SortedEastHandValue(FoundStart) = CardValue Then
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 1 Then
                            'BigJoker
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo LeadClubFound
                        End If
                    Else
                        FoundStart = FoundStart + 1
                    End If
                End If
                ' A value-0 club that is not rank 2 here ends the call without playing or
                ' resetting anything.
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 2 Then
                            'Smalljoker
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        Else
                            Exit Sub
                        End If
                    End If
                End If
LeadClubFound: EastHandDiscard(FoundStart) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(FoundStart)
                EastCardValuePlayed = SortedEastHandValue(FoundStart)
                RecordPlayedCardWithJokers("E", SortedEastHandSuit(FoundStart), SortedEastHandValue(FoundStart))
                frmJ.EastCard.Image = SortedEastHand(FoundStart)
                ' Club counters are reduced only on this path. A failed search leaves them as they
                ' were.
                EastTotalClubCount = EastTotalClubCount - 1
                PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then
                    GoTo ResetTrickClubs
                Else : GoTo ResetTrickClubs
                End If
            End If
        Next
        Exit Sub

ResetTrickClubs:
        ' Refreshes the club range and records the played card, in the same order as for the other
        ' suits.
        ResetEastSuitRangeWithJokers("C")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
    ''' <summary>
    ''' Diamond version of the same flow, using the diamond range, the diamond counters and the "D"
    ''' reset.
    ''' </summary>
    Public Sub EastPlayThisDiamondWithJokers(ByRef CardValue As Integer, ByRef Found As String)

        Found = ""
        For FoundStart = EastDiamondStartAt To EastDiamondEndAt
            If EastHandDiscard(FoundStart) = "P" Then
            ElseIf SortedEastHandValue(FoundStart) <> CardValue Then
            ElseIf SortedEastHandValue(FoundStart) = CardValue Then
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 1 Then
                            'BigJoker
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo LeadDiamondFound
                        End If
                    Else
                        FoundStart = FoundStart + 1
                    End If
                End If
                ' Value 0 that is not rank 2 exits before the card is marked, so the joker flags
                ' stay unchanged.
                If CardValue = 0 Then
                    If EastHandDiscard(FoundStart) <> "P" Then
                        If SortedEastHandJokerValue(FoundStart) = 2 Then
                            'Smalljoker
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        Else
                            Exit Sub
                        End If
                    End If
                End If
LeadDiamondFound: EastHandDiscard(FoundStart) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(FoundStart)
                EastCardValuePlayed = SortedEastHandValue(FoundStart)
                RecordPlayedCardWithJokers("E", SortedEastHandSuit(FoundStart), SortedEastHandValue(FoundStart))
                frmJ.EastCard.Image = SortedEastHand(FoundStart)
                ' Diamond counters drop by one. For example, from 2 to 1, after which one diamond
                ' remains.
                EastTotalDiamondCount = EastTotalDiamondCount - 1
                PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then
                    GoTo ResetTrickDiamond
                Else : GoTo ResetTrickDiamond
                End If
            End If
        Next
        ' Reached when the diamond range holds no unplayed card of CardValue. Found remains empty.
        Exit Sub

ResetTrickDiamond:
        ' Called with "D" only after a play. East's results then use the stored suit and value.
        ResetEastSuitRangeWithJokers("D")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub
End Module
