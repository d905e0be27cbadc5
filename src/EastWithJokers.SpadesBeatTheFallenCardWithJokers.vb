' Chooses and plays East's spade for the current trick in the joker game, then passes the card to
' the shared result routines. When PlayHandDirection is "U" it runs a two-pass scan down the spade
' range; otherwise, with spades trump, it first marks a held joker or ace as a fallback, then
' scans upward from EastSpadeStartAt for cards that beat WinningCardValue. It then picks among the
' fallback, the first and the latest qualifying positions. Positions index the parallel
' SortedEastHand arrays between EastSpadeStartAt and EastSpadeEndAt. A card is taken by marking
' EastHandDiscard "P", updating the joker flags, recording it and showing its image, and every
' play ends at SetSortingToHearts.
Partial Module EastWithJokers

    Public Sub EastSpadesBeatTheFallenCardWithJokers()
        Dim LowHand As Integer
        Dim LowValue As Integer
        Dim HighHand As Integer
        Dim HighValue As Integer
        Dim CardFoundAt As Integer
        Dim CardPlayed As Integer
        ' SecondPass and AvailableBigJoker are "Y" or empty flags; HoldBigJokerAt keeps a position
        ' as text and is turned back into a number with CInt when the held joker is chosen.
        Dim SecondPass As String = ""
        Dim AvailableBigJoker As String = ""
        Dim HoldBigJokerAt As String = ""
        ' -1 means no candidate, and the later tests LowHand > -1, HighHand >= 0 and LowHand <> -1
        ' rely on it. LowValue keeps its default of 0 when the joker or ace step below sets
        ' LowHand, and the LowValue <> 0 test further down relies on that to tell a fallback from
        ' a scanned card.
        HighHand = -1
        LowHand = -1
        ' The Then part is empty, so a "U" direction skips the whole Else block and falls into the
        ' two-pass loop after End If.
        If DataVariables.PlayHandDirection = "U" Then 'when leading a trick a spade will be played
        Else
            ' Outside spade trumps, a trick that is already trumped goes straight to
            ' NoEastSpadeBeats with LowHand still -1.
            If DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.WasTrumped = "Y" Then GoTo NoEastSpadeBeats
            End If
            ' The joker steps below treat EastSpadeStartAt as the joker slot and the slot after it
            ' as a possible ace.
            CardFoundAt = DataVariables.EastSpadeStartAt 'not ending 1 early
            If DataVariables.PlayTrumpSuit = "S" Then
                ' With spades trump and the big joker held, its slot becomes the fallback. If the
                ' next slot holds an unplayed value-1 card, the fallback moves to that card and
                ' the joker is kept back. Either way the scan resumes one slot past the fallback.
                If DataVariables.EastBigJoker = "Y" Then
                    AvailableBigJoker = "Y"
                    HoldBigJokerAt = CStr(CardFoundAt)
                    LowHand = CardFoundAt
                    If CardFoundAt + 1 <= DataVariables.EastSpadeEndAt AndAlso DataVariables.SortedEastHandValue(CardFoundAt + 1) = 1 And DataVariables.EastHandDiscard(CardFoundAt + 1) <> "P" Then 'big joker with ace
                        HoldBigJokerAt = CStr(CardFoundAt + 1)
                        LowHand = CardFoundAt + 1
                        CardFoundAt = CardFoundAt + 1
                    End If
                    GoTo NextEastSpade
                ElseIf DataVariables.EastSmallJoker = "Y" Then
                    ' When the first slot is already played, the small joker is taken to be in the
                    ' next slot; the fallback is then set as for the big joker.
                    If DataVariables.EastHandDiscard(CardFoundAt) = "P" Then CardFoundAt = CardFoundAt + 1
                    AvailableBigJoker = "Y"
                    HoldBigJokerAt = CStr(CardFoundAt)
                    LowHand = CardFoundAt
                    If CardFoundAt + 1 <= DataVariables.EastSpadeEndAt AndAlso DataVariables.SortedEastHandValue(CardFoundAt + 1) = 1 And DataVariables.EastHandDiscard(CardFoundAt + 1) <> "P" Then 'small joker with ace
                        HoldBigJokerAt = CStr(CardFoundAt + 1)
                        LowHand = CardFoundAt + 1
                        CardFoundAt = CardFoundAt + 1
                    End If
                    GoTo NextEastSpade
                End If
            End If
            If DataVariables.PlayTrumpSuit = "S" Then
                ' With spades trump, an ace held and a nonzero WinningCardValue, up to two value-0
                ' slots are stepped over, and the fallback lands on the slot after them. If a step
                ' would pass EastSpadeEndAt, control jumps straight to CheckEastSpade at the
                ' current slot. A WinningCardValue of 0 sends control to NoEastSpadeBeats instead.
                If DataVariables.EastSpadesAce = "Y" Then
                    If DataVariables.WinningCardValue <> 0 Then
                        If DataVariables.SortedEastHandValue(CardFoundAt) = 0 And DataVariables.EastHandDiscard(CardFoundAt + 1) <> "P" Then
                            If CardFoundAt + 1 > DataVariables.EastSpadeEndAt Then GoTo CheckEastSpade
                            CardFoundAt = CardFoundAt + 1
                        End If
                        If DataVariables.SortedEastHandValue(CardFoundAt) = 0 And DataVariables.EastHandDiscard(CardFoundAt + 1) <> "P" Then
                            If CardFoundAt + 1 > DataVariables.EastSpadeEndAt Then GoTo CheckEastSpade
                            CardFoundAt = CardFoundAt + 1
                        End If
                        AvailableBigJoker = "Y"
                        HoldBigJokerAt = CStr(CardFoundAt)
                        LowHand = CardFoundAt
                        GoTo NextEastSpade
                    End If
                    GoTo NoEastSpadeBeats
                End If
            End If
CheckEastSpade:
            ' Played cards are skipped. A card qualifies when its value is higher, or when it is
            ' valued 0 or 1 against a winning value of 2 or more. For example, with
            ' WinningCardValue 5, values 7, 1 and 0 qualify and 3 does not.
            If DataVariables.EastHandDiscard(CardFoundAt) = "P" Then GoTo NextEastSpade
            If DataVariables.SortedEastHandValue(CardFoundAt) > DataVariables.WinningCardValue Or (DataVariables.SortedEastHandValue(CardFoundAt) < 2 And DataVariables.WinningCardValue > 1) Then 'if winning card value of ace then don't capture it
                ' The first qualifying card becomes LowHand unless the joker or ace step already
                ' set it; HighHand always follows the latest qualifier.
                If LowHand = -1 Then
                    LowHand = CardFoundAt
                    LowValue = DataVariables.SortedEastHandValue(CardFoundAt)
                End If
                HighHand = CardFoundAt
                HighValue = DataVariables.SortedEastHandValue(CardFoundAt)
                ' Against a winning value above 1, the first card with a strictly higher value
                ' ends the scan. Against 0 or 1 this never fires, so the scan runs to
                ' EastSpadeEndAt and HighHand ends on the last qualifying slot.
                If HighValue > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then GoTo EastSpadesChecked
                End If
                GoTo NextEastSpade
            End If
            If DataVariables.SortedEastHandValue(CardFoundAt) > DataVariables.WinningCardValue Then
                If HighHand <= LowHand Then
                    CardFoundAt = LowHand
                Else
                    CardFoundAt = HighHand
                End If
            Else
                GoTo NextEastSpade
            End If
' A value-0 card is a joker, and its joker value decides the flags: 1 sets the big-joker played
' flags and clears EastBigJoker, 2 does the same for the small joker. The card is then marked "P",
' its suit and value are stored and recorded for East, its image is shown, and both spade counts
' drop by one before the common exit.
EastSpadeFound:
            If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                    If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                    ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
            DataVariables.EastHandDiscard(CardFoundAt) = "P"
            DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(CardFoundAt)
            DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(CardFoundAt)
            CardPlayed = DataVariables.SortedEastHandValue(CardFoundAt)
            SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(CardFoundAt), DataVariables.SortedEastHandValue(CardFoundAt))
            DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(CardFoundAt)
            DataVariables.EastTotalSpadeCount = DataVariables.EastTotalSpadeCount - 1
            DataVariables.PlayEastRemainingSpadesCount = DataVariables.PlayEastRemainingSpadesCount - 1
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "H") Then 'spades becoming trump
            End If
            GoTo SetSortingToHearts
' Moves to the next slot while still inside the spade range; once past EastSpadeEndAt, the choice
' is made from the positions gathered so far.
NextEastSpade:
            CardFoundAt = CardFoundAt + 1
            If DataVariables.EastSpadeEndAt >= CardFoundAt Then GoTo CheckEastSpade
EastSpadesChecked:
            ' When no card qualified but the joker or ace step left a fallback, the fallback is
            ' played.
            If HighHand = -1 Then
                If LowHand <> -1 Then
                    CardFoundAt = LowHand
                    GoTo EastSpadeFound
                End If
            End If
            ' On a spade lead, the latest qualifier is played ahead of every other choice below.
            If HighHand <> -1 And DataVariables.PlayLead = "S" Then
                CardFoundAt = HighHand
                GoTo EastSpadeFound
            End If
            ' Example: with WinningCardValue 5, the scan finds a 7 and stops, so LowHand and
            ' HighHand are the same slot with equal values. This test fails, and the HighHand step
            ' below plays the 7. Because LowValue must be nonzero, a fallback set by the joker or
            ' ace step never passes here.
            If LowHand <= HighHand And LowValue < HighValue And (LowValue <> -1 And LowValue <> 0) Then
                CardFoundAt = LowHand
                ' The joker flags are set here and set again to the same values at EastSpadeFound,
                ' because the card is not yet marked "P" when control gets there.
                If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                    If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastSpadeFound
                        ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastSpadeFound
                        End If
                    End If
                End If
                GoTo EastSpadeFound
            Else
                ' Worked case: spades are trump, the big joker is held with no ace after it,
                ' WinningCardValue is 1 and the lead is not a spade. The joker slot is LowHand
                ' with LowValue 0, so the test above failed, and here the joker is chosen because
                ' its value is 0 against a winning value of 1.
                If LowHand > -1 Then
                    If DataVariables.SortedEastHandValue(LowHand) = 0 And DataVariables.WinningCardValue = 1 Then 'only play 2 if winning card value is an ace
                        CardFoundAt = LowHand
                        If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                            If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                                If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                                    DataVariables.BigJokerPlayed = "Y"
                                    DataVariables.EastPlayedBigJoker = "Y"
                                    DataVariables.EastBigJoker = ""
                                    GoTo EastSpadeFound
                                ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                                    DataVariables.SmallJokerPlayed = "Y"
                                    DataVariables.EastPlayedSmallJoker = "Y"
                                    DataVariables.EastSmallJoker = ""
                                    GoTo EastSpadeFound
                                End If
                            End If
                        End If
                        GoTo EastSpadeFound
                    End If
                End If
            End If
            ' The remaining order of preference is the latest qualifier, then LowHand, then the
            ' held joker position; each choice goes on to EastSpadeFound.
            If HighHand >= 0 Then
                CardFoundAt = HighHand
                If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                    If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastSpadeFound
                        ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastSpadeFound
                        End If
                    End If
                End If
                GoTo EastSpadeFound
            End If
            If LowHand >= 0 Then
                CardFoundAt = LowHand
                If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                    If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastSpadeFound
                        ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastSpadeFound
                        End If
                    End If
                End If
                GoTo EastSpadeFound
            End If
            ' CInt restores the held position from text. The card at that position is played
            ' whether or not the joker checks below match, because the last jump is unconditional.
            If AvailableBigJoker = "Y" Then
                CardFoundAt = CInt(HoldBigJokerAt)
                If DataVariables.EastHandDiscard(CardFoundAt) = 0 Then
                    If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                        GoTo EastSpadeFound
                    End If
                End If
                If DataVariables.EastHandDiscard(CardFoundAt) = 0 Then
                    If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                        GoTo EastSpadeFound
                    End If
                End If
                GoTo EastSpadeFound
            End If
NoEastSpadeBeats:
            ' With no candidate at all, the lowest spade for direction D is played, keeping the ace and the jokers for last.
            If LowHand = -1 Then
                EastSpadePlayHighestExcludingJokers()
                Exit Sub
            End If
            CardFoundAt = DataVariables.EastSpadeEndAt 'search bottom up
            Do
                If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                    If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                        If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                            If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.EastPlayedBigJoker = "Y"
                                DataVariables.EastBigJoker = ""
                            ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.EastPlayedSmallJoker = "Y"
                                DataVariables.EastSmallJoker = ""
                            End If
                        End If
                    End If
                    DataVariables.EastHandDiscard(CardFoundAt) = "P"
                    DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(CardFoundAt)
                    DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(CardFoundAt)
                    CardPlayed = DataVariables.SortedEastHandValue(CardFoundAt)
                    SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(CardFoundAt), DataVariables.SortedEastHandValue(CardFoundAt))
                    DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(CardFoundAt)
                    DataVariables.EastTotalSpadeCount = DataVariables.EastTotalSpadeCount - 1
                    DataVariables.PlayEastRemainingSpadesCount = DataVariables.PlayEastRemainingSpadesCount - 1
                    If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "H") Then 'spades becoming trump
                    End If
                    GoTo SetSortingToHearts
                End If
                CardFoundAt = CardFoundAt - 1
            Loop While CardFoundAt >= DataVariables.EastSpadeStartAt
            Exit Sub
        End If
        ' The first pass from EastSpadeEndAt accepts only cards valued at or below
        ' WinningCardValue. Once SecondPass is "Y", the next pass accepts any unplayed
        ' card.
        Do
            ' Each pass restarts at EastSpadeEndAt and walks down to EastSpadeStartAt, so the card
            ' taken is the highest-positioned unplayed spade that meets that pass's filter.
            CardFoundAt = DataVariables.EastSpadeEndAt
            Do
                If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                    ' A joker is valued 0, so on the first pass it meets the filter whenever
                    ' WinningCardValue is 0 or more. Taking it clears East's flag for that joker
                    ' and sets the matching played flags.
                    If SecondPass = "Y" OrElse DataVariables.SortedEastHandValue(CardFoundAt) <= DataVariables.WinningCardValue Then
                        If DataVariables.SortedEastHandValue(CardFoundAt) = 0 Then
                            If DataVariables.EastHandDiscard(CardFoundAt) <> "P" Then
                                If DataVariables.SortedEastHandJokerValue(CardFoundAt) = 1 Then 'jokerplayed
                                    DataVariables.BigJokerPlayed = "Y"
                                    DataVariables.EastPlayedBigJoker = "Y"
                                    DataVariables.EastBigJoker = ""
                                ElseIf DataVariables.SortedEastHandJokerValue(CardFoundAt) = 2 Then 'jokerplayed
                                    DataVariables.SmallJokerPlayed = "Y"
                                    DataVariables.EastPlayedSmallJoker = "Y"
                                    DataVariables.EastSmallJoker = ""
                                End If
                            End If
                        End If
                        ' These are the same play steps as at EastSpadeFound, and they end at the
                        ' common exit.
                        DataVariables.EastHandDiscard(CardFoundAt) = "P"
                        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(CardFoundAt)
                        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(CardFoundAt)
                        CardPlayed = DataVariables.SortedEastHandValue(CardFoundAt)
                        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(CardFoundAt), DataVariables.SortedEastHandValue(CardFoundAt))
                        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(CardFoundAt)
                        DataVariables.EastTotalSpadeCount = DataVariables.EastTotalSpadeCount - 1
                        DataVariables.PlayEastRemainingSpadesCount = DataVariables.PlayEastRemainingSpadesCount - 1
                        If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "H") Then 'spades becoming trump
                        End If
                        GoTo SetSortingToHearts
                    End If
                End If
                HighHand = CardFoundAt
                CardFoundAt = CardFoundAt - 1
            Loop While CardFoundAt >= DataVariables.EastSpadeStartAt
            ' The outer Do has no exit condition; control leaves it only through the jump to
            ' SetSortingToHearts when a card is taken.
            SecondPass = "Y"
        Loop
' After a card is played, the East spade range is reset and the played suit and value are
' recorded. The suit and value come from EastCardSuitPlayed and EastCardValuePlayed, which are set
' just before every jump here.
SetSortingToHearts:
        ResetEastSuitRangeWithJokers("S")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

End Module
