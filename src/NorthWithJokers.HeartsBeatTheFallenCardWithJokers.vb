' Chooses and plays North's heart in the joker game. It reads shared play state (hand direction,
' trump suit, whether the trick was trumped, WinningCardValue) and North's sorted hand arrays,
' limited to the slots NorthHeartStartAt through NorthHeartEndAt. Any slot marked "P" in
' NorthHandDiscard counts as already played. Direction "U" uses its own backward scan. Otherwise a
' forward scan records the first and the last slot that can beat WinningCardValue, and a chain of
' rules then chooses one of them. The chosen card is marked, recorded, shown on frmJ and counted
' off, and then the heart range is reset and the result recorded.
Partial Module NorthWithJokers
    ''' <summary>
    ''' Value 0 is a joker: SortedNorthHandJokerValue 1 is the big joker and 2 is the small one.
    ''' When WinningCardValue is above 1, values 0 and 1 beat it, and so does any higher number. All
    ''' control flow uses GoTo labels, so the order of the blocks below matters.
    ''' </summary>
    Public Sub NorthHeartsBeatTheFallenCardWithJokers()

        Dim HighStartHeartsCardValue As Integer
        Dim LowestStartHeartsCardValue As Integer
        ' Set to "Y" by each pre-pass branch that also sets NorthHighStartHeartPosition.
        Dim NorthCanBeatTrump As String = "" 'Y=Yes, N=No
        ' A String that receives a slot number through implicit conversion.
        Dim NorthCanBeatNonTrump As String = ""
        Dim HoldNorthHeartValue As Integer
        Dim NorthHighStartHeartPosition As Integer
        Dim NorthHeartPosition As Integer
        Dim NorthLowStartHeartPosition As Integer
        ' Becomes "Y" after the direction "U" scan finds no card at or below WinningCardValue. The
        ' second pass then plays the first unplayed slot.
        Dim FoundHighStart As String = ""   'Y=Yes, N=No
        NorthLowStartHeartPosition = -1
        NorthHighStartHeartPosition = -1

        If PlayHandDirection = "U" Then
            GoTo NorthHeartsBeatTheFallenCardWithJokers_Up
        End If

        ' When hearts are not trump and the trick was trumped, no heart can win. Here the high
        ' slot is still -1, so the play goes to NorthHeartPlayHighestExcludingJokers.
        If PlayTrumpSuit <> "H" Then
            If WasTrumped = "Y" Then
                GoTo NorthHeartsBeatTheFallenCardWithJokers_LostTrump
            End If
        End If

        ' The forward scan starts at the first heart slot. The trump branches below may move it
        ' past jokers or a value-1 card.
        NorthHeartPosition = NorthHeartStartAt

        ' With hearts as trump and a joker held, the first heart slot becomes the high choice at
        ' once. The scan then goes on from the next slot to look for a slot that can also win.
        If PlayTrumpSuit = "H" Then
            If NorthBigJoker = "Y" Then
                NorthCanBeatTrump = "Y"
                NorthCanBeatNonTrump = NorthHeartPosition
                NorthHighStartHeartPosition = NorthHeartPosition
                ' If the next slot holds an unplayed value-1 card, that slot becomes the high
                ' choice instead of the joker. The scan position moves with it, so scanning
                ' resumes after it.
                If NorthHeartPosition + 1 <= NorthHeartEndAt AndAlso (SortedNorthHandValue(NorthHeartPosition + 1) = 1 And NorthHandDiscard(NorthHeartPosition + 1) <> "P") Then
                    NorthCanBeatNonTrump = NorthHeartPosition + 1
                    NorthHighStartHeartPosition = NorthHeartPosition + 1
                    NorthHeartPosition = NorthHeartPosition + 1
                End If
                GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
            ElseIf NorthSmallJoker = "Y" Then
                ' With only the small joker held, a played first slot means the small joker sits
                ' one slot further on.
                If NorthHandDiscard(NorthHeartPosition) = "P" Then NorthHeartPosition = NorthHeartPosition + 1
                NorthCanBeatTrump = "Y"
                NorthCanBeatNonTrump = NorthHeartPosition
                NorthHighStartHeartPosition = NorthHeartPosition
                If NorthHeartPosition + 1 <= NorthHeartEndAt AndAlso (SortedNorthHandValue(NorthHeartPosition + 1) = 1 And NorthHandDiscard(NorthHeartPosition + 1) <> "P") Then
                    NorthCanBeatNonTrump = NorthHeartPosition + 1
                    NorthHighStartHeartPosition = NorthHeartPosition + 1
                    NorthHeartPosition = NorthHeartPosition + 1
                End If
                GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
            End If
        End If

        ' This branch runs only when hearts are trump and no joker was held. The NorthHeartsAce
        ' flag starts the high choice past any joker slots.
        If PlayTrumpSuit = "H" Then
            If NorthHeartsAce = "Y" Then
                If WinningCardValue <> 0 Then
                    If SortedNorthHandValue(NorthHeartPosition) = 0 And NorthHandDiscard(NorthHeartPosition) <> "P" Then
                        If NorthHeartPosition + 1 <= NorthHeartEndAt Then
                            NorthHeartPosition = NorthHeartPosition + 1
                        Else
                            GoTo NorthHeartsBeatRemainingCardWithJokers
                        End If
                    End If
                    If SortedNorthHandValue(NorthHeartPosition) = 0 And NorthHandDiscard(NorthHeartPosition) <> "P" Then
                        If NorthHeartPosition + 1 <= NorthHeartEndAt Then
                            NorthHeartPosition = NorthHeartPosition + 1
                        Else
                            GoTo NorthHeartsBeatRemainingCardWithJokers
                        End If
                    End If
                    ' Tests the first slot's value together with the current slot's played mark.
                    ' When both hold, the position moves one more slot.
                    If SortedNorthHandValue(NorthHeartStartAt) = 0 And NorthHandDiscard(NorthHeartPosition) = "P" Then
                        NorthHeartPosition = NorthHeartPosition + 1
                    End If
                    NorthCanBeatTrump = "Y"
                    NorthCanBeatNonTrump = NorthHeartPosition
                    NorthHighStartHeartPosition = NorthHeartPosition
                    GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
                End If
                GoTo NorthHeartsBeatTheFallenCardWithJokers_LostTrump
            End If
        End If

NorthHeartsBeatRemainingCardWithJokers:

        ' Played slots go on to the next slot without touching the high or low choices.
        If NorthHandDiscard(NorthHeartPosition) = "P" Then
            GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
        End If

        ' "And" binds tighter than "Or", so the test is value > WinningCardValue Or (value < 2 And
        ' WinningCardValue > 1). For example, with WinningCardValue 9, the values 0, 1 and 12
        ' qualify, but 5 does not.
        If SortedNorthHandValue(NorthHeartPosition) > WinningCardValue Or SortedNorthHandValue(NorthHeartPosition) < 2 And WinningCardValue > 1 Then   ' Will beat trumped win
            ' The high choice keeps the first qualifying slot, so later winners never replace it.
            If NorthHighStartHeartPosition = -1 Then
                NorthHighStartHeartPosition = NorthHeartPosition             'Can still use. To decide with card
                HighStartHeartsCardValue = SortedNorthHandValue(NorthHeartPosition)
            End If
            ' The low choice is overwritten by every qualifying slot, so it ends on the last one
            ' scanned.
            NorthLowStartHeartPosition = NorthHeartPosition    'Highest card that can win
            LowestStartHeartsCardValue = SortedNorthHandValue(NorthHeartPosition)
            'Below - card value of trumped card. Make sure lowest card that can handle The Called Card
            If LowestStartHeartsCardValue > WinningCardValue AndAlso WinningCardValue > 1 Then
                GoTo NorthHeartsBeatTheFallenCardWithJokers_Keepgoing  'Will keep trumped card
            Else
                GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
            End If
        End If

        'If Winning Trump card was higher than the fallen card, then Will lower to the lowest card that could win
        If SortedNorthHandValue(NorthHeartPosition) > WinningCardValue Then
            If NorthLowStartHeartPosition <= NorthHighStartHeartPosition Then
                NorthHeartPosition = NorthHighStartHeartPosition
            Else
                NorthHeartPosition = NorthLowStartHeartPosition
            End If
        Else
            GoTo NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart
        End If
' Plays the card at NorthHeartPosition. A joker first updates both the shared and North's own
' joker flags and clears North's holding flag.
NorthHeartsBeatTheFallenCardWithJokersLeadLead:
        If SortedNorthHandValue(NorthHeartPosition) = 0 Then
            If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                ' The joker's identity comes from its own code at this slot when the slot is
                ' unplayed.
                If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                    GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLeadFound
                ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                    GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLeadFound
                End If
            End If
            ' When the slot is already played or its joker code is neither 1 nor 2, the identity
            ' falls back to North's holding flags, with the big joker taking priority.
            If NorthBigJoker = "Y" Then
                BigJokerPlayed = "Y"
                NorthPlayedBigJoker = "Y"
                NorthBigJoker = ""
            ElseIf NorthSmallJoker = "Y" Then
                SmallJokerPlayed = "Y"
                NorthPlayedSmallJoker = "Y"
                NorthSmallJoker = ""
            Else : GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLeadFound
            End If
        End If

NorthHeartsBeatTheFallenCardWithJokersLeadLeadFound:
        ' Marking the slot "P" stops every later scan from choosing it again.
        NorthHandDiscard(NorthHeartPosition) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(NorthHeartPosition)
        NorthCardValuePlayed = SortedNorthHandValue(NorthHeartPosition)
        HoldNorthHeartValue = SortedNorthHandValue(NorthHeartPosition)
        ' Passes the player code "N" with the card's suit and value.
        RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NorthHeartPosition), SortedNorthHandValue(NorthHeartPosition))
        frmJ.NorthCard.Image = SortedNorthHand(NorthHeartPosition)
        ' Both heart counters drop by one for each card played through this block.
        NorthTotalHeartCount = NorthTotalHeartCount - 1
        PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
        If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then   ' Trump No trump
        End If
        GoTo NorthHeartsBeatTheFallenCardWithJokers_Exit
NorthHeartsBeatTheFallenCardWithJokers_NextCardUpHeart:
        ' Moves to the next slot. Once the position passes NorthHeartEndAt, control falls through
        ' to the decision rules.
        NorthHeartPosition = NorthHeartPosition + 1
        If NorthHeartPosition <= NorthHeartEndAt Then
            GoTo NorthHeartsBeatRemainingCardWithJokers
        End If
NorthHeartsBeatTheFallenCardWithJokers_Keepgoing:
        ' If only a pre-pass found a winner, that slot is played.
        If NorthLowStartHeartPosition = -1 Then  'Never found card in Hearts stack that can beat trump 
            If NorthHighStartHeartPosition <> -1 Then 'looking for a low card that can win to avoid joker use
                NorthHeartPosition = NorthHighStartHeartPosition
                GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
            End If
        End If

        If Not NorthLowStartHeartPosition = -1 Then
            ' When PlayLead is "E", the last winning slot from the scan is played.
            If PlayLead = "E" Then   'When Lead, don
                NorthHeartPosition = NorthLowStartHeartPosition
                GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
            End If
        End If

        ' Plays the high choice when it comes no later than the low choice and its value is lower
        ' and not 0. For example, with WinningCardValue 9 and winners valued 1 and then 12, the
        ' value-1 card is played instead of the 12.
        If NorthHighStartHeartPosition <= NorthLowStartHeartPosition And HighStartHeartsCardValue < LowestStartHeartsCardValue And (HighStartHeartsCardValue <> -1 And HighStartHeartsCardValue <> 0) Then
            NorthHeartPosition = NorthHighStartHeartPosition
            If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    End If
                End If
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
        End If

        ' A joker as the high choice is played when WinningCardValue is 1.
        If NorthHighStartHeartPosition > -1 Then
            If SortedNorthHandValue(NorthHighStartHeartPosition) = 0 And WinningCardValue = 1 Then
                NorthHeartPosition = NorthHighStartHeartPosition
                If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                    If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                        If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                            BigJokerPlayed = "Y"
                            NorthPlayedBigJoker = "Y"
                            NorthBigJoker = ""
                            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                        ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                            SmallJokerPlayed = "Y"
                            NorthPlayedSmallJoker = "Y"
                            NorthSmallJoker = ""
                            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                        End If
                    End If
                End If
                GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
            End If
        End If

        ' Otherwise the low choice is played whenever one exists.
        If NorthLowStartHeartPosition >= 0 Then
            NorthHeartPosition = NorthLowStartHeartPosition
            If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    End If
                End If
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
        End If

        ' Failing that, the high choice is played whenever one exists.
        If NorthHighStartHeartPosition >= 0 Then
            NorthHeartPosition = NorthHighStartHeartPosition
            If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    End If
                End If
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
        End If

        If NorthCanBeatTrump = "Y" Then
            NorthHeartPosition = NorthCanBeatNonTrump
            If NorthHandDiscard(NorthHeartPosition) = 0 Then
                If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                    GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                ElseIf NorthHandDiscard(NorthHeartPosition) = 0 Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                        GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
                    End If
                End If
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokersLeadLead
        End If

NorthHeartsBeatTheFallenCardWithJokers_LostTrump: 'Lost over trump and no good wins in hand
        ' With no winner recorded, the lowest heart is thrown. Only direction "D" gets here, where
        ' that is the first unplayed heart below the ace, as in NorthPlayFrom's low play.
        If NorthHighStartHeartPosition = -1 Then
            NorthHeartPlayHighestExcludingJokers()
            Exit Sub
        End If
        NorthHeartPosition = NorthHeartEndAt
NorthHeartsBeatTheFallenCardWithJokersCheckCards:
        If NorthHandDiscard(NorthHeartPosition) <> "P" Then
            If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            NorthHandDiscard(NorthHeartPosition) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(NorthHeartPosition)
            NorthCardValuePlayed = SortedNorthHandValue(NorthHeartPosition)
            HoldNorthHeartValue = SortedNorthHandValue(NorthHeartPosition)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NorthHeartPosition), SortedNorthHandValue(NorthHeartPosition))
            frmJ.NorthCard.Image = SortedNorthHand(NorthHeartPosition)
            NorthTotalHeartCount = NorthTotalHeartCount - 1
            PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
            If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then   ' Trump No trump
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokers_Exit
        End If
        NorthHeartPosition = NorthHeartPosition - 1
        If NorthHeartPosition >= NorthHeartStartAt Then
            GoTo NorthHeartsBeatTheFallenCardWithJokersCheckCards
        End If
        Exit Sub

' The backward scan starts at the last heart slot.
NorthHeartsBeatTheFallenCardWithJokers_Up:
        NorthHeartPosition = NorthHeartEndAt
NorthHeartsBeatTheFallenCardWithJokers_UpCheckCard:
        If NorthHandDiscard(NorthHeartPosition) <> "P" Then
            If FoundHighStart <> "Y" Then
                ' On the first pass, cards above WinningCardValue are skipped, so the first
                ' unplayed card at or below it is played. For example, with WinningCardValue 9 and
                ' slots valued 12, 10 and 4, the 4 is played. With only 12 and 10, nothing
                ' qualifies on the first pass.
                If SortedNorthHandValue(NorthHeartPosition) > WinningCardValue Then
                    GoTo NorthHeartsBeatTheFallenCardWithJokers_UpNextCard
                End If
            End If
            If SortedNorthHandValue(NorthHeartPosition) = 0 Then
                If NorthHandDiscard(NorthHeartPosition) <> "P" Then
                    If SortedNorthHandJokerValue(NorthHeartPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""
                    ElseIf SortedNorthHandJokerValue(NorthHeartPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""
                    End If
                End If
            End If
            NorthHandDiscard(NorthHeartPosition) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(NorthHeartPosition)
            NorthCardValuePlayed = SortedNorthHandValue(NorthHeartPosition)
            HoldNorthHeartValue = SortedNorthHandValue(NorthHeartPosition)
            RecordPlayedCardWithJokers("N", SortedNorthHandSuit(NorthHeartPosition), SortedNorthHandValue(NorthHeartPosition))
            frmJ.NorthCard.Image = SortedNorthHand(NorthHeartPosition)
            NorthTotalHeartCount = NorthTotalHeartCount - 1
            PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
            If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then   ' Trump No trump
            End If
            GoTo NorthHeartsBeatTheFallenCardWithJokers_Exit
        End If
NorthHeartsBeatTheFallenCardWithJokers_UpNextCard:
        NorthLowStartHeartPosition = NorthHeartPosition
        NorthHeartPosition = NorthHeartPosition - 1
        If NorthHeartPosition >= NorthHeartStartAt Then
            GoTo NorthHeartsBeatTheFallenCardWithJokers_UpCheckCard
        End If
        ' After an empty first pass, the scan restarts from the end with the value filter off, so
        ' the last unplayed slot is played. In the 12 and 10 example, that is the 10.
        FoundHighStart = "Y"
        GoTo NorthHeartsBeatTheFallenCardWithJokers_Up

NorthHeartsBeatTheFallenCardWithJokers_Exit:

        ' Every play path ends here.
        ResetNorthSuitRangeWithJokers("H")
        ' Records the suit and value left in NorthCardSuitPlayed and NorthCardValuePlayed by
        ' whichever play block jumped here, after the heart range has been reset.
        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed) ' THE NUMBER SHOWN IS FOR RECORDING PURPOSES ONLY
    End Sub

End Module
