' Chooses and plays North's diamond for the current trick from the sorted hand slots between
' NorthDiamondStartAt and NorthDiamondEndAt, skipping slots marked "P" as played. In direction "U"
' it walks down from the last slot and plays the first card not above WinningCardValue, falling
' back on the first unplayed card from the end. Otherwise it scans upward for cards that beat
' WinningCardValue; when diamonds are trump it may first set aside a joker or ace slot as a
' fallback. A chosen slot goes through a shared play step that marks it played, clears North's
' joker flags if a joker goes, records the card, shows its image on frmJ and lowers both diamond
' counts, then ResetNorthSuitRangeWithJokers("D") and RecordNorthResultsWithJokers run. When North
' was trumped under another trump suit, or diamonds are trump and a joker is winning while North
' holds the ace, play is handed to NorthDiamondPlayHighestExcludingJokers.
Partial Module NorthWithJokers
    ''' <summary>
    ''' Takes no arguments and reads WinningCardValue, PlayTrumpSuit, PlayHandDirection and the
    ''' North diamond range, so these must already describe the current trick; the choice is
    ''' returned only through the shared played-card fields.
    ''' </summary>
    Public Sub NorthDiamondsBeatTheFallenCardWithJokers()


        ' Value of the most recent beating card found by the upward scan.
        Dim LastWinCardValue As Integer

        Dim BackDoorCard As String
        Dim BackDoorAt As String
        ' Set to "Y" after a full "U" pass finds no card at or below the winning value, which
        ' lifts that limit on the second pass.
        Dim DoBackDoorWinNow As String = ""
        Dim CardToPlay As Integer
        ' Slot of the latest beating card seen in the scan; -1 means none beat the winning card.
        Dim BackDoorLongestDiamondAt As Integer
        ' Fallback slot: either the joker or ace set aside as a backdoor, or the first beating
        ' card; -1 means neither.
        Dim LastDiamondAt As Integer
        ' Value of the first beating card; it stays at its default 0 when LastDiamondAt came from
        ' a backdoor slot, and the test before playing the first beater depends on that 0.
        Dim HoldDiamondValue As Integer
        Dim PlayedCardValue As Integer

        BackDoorCard = ""
        BackDoorAt = ""
        BackDoorLongestDiamondAt = -1
        LastDiamondAt = -1


        If PlayHandDirection = "U" Then GoTo PlayHighToLowForUpLoop 'This is the UP loop so play from high to low
        ' With another suit as trump and the trick already trumped, the scan is skipped.
        If PlayTrumpSuit <> "D" Then

            If WasTrumped = "Y" Then
                GoTo NoWinningDiamondFound

            End If

        End If
CheckforShortCard:
        CardToPlay = DataVariables.NorthDiamondStartAt

        If PlayTrumpSuit = "D" Then

            ' Holding the big joker, the backdoor is the first slot, moved on to the next slot
            ' when that one holds an unplayed ace (value 1); AndAlso keeps the index from being
            ' read past the end of the range.
            If NorthBigJoker = "Y" Then
                BackDoorCard = "Y"
                BackDoorAt = CStr(CardToPlay)
                LastDiamondAt = CardToPlay
                If CardToPlay + 1 <= NorthDiamondEndAt AndAlso SortedNorthHandValue(CardToPlay + 1) = 1 AndAlso NorthHandDiscard(CardToPlay + 1) <> "P" Then
                    BackDoorAt = CStr(CardToPlay + 1)
                    LastDiamondAt = CardToPlay + 1
                    CardToPlay = CardToPlay + 1
                End If
                GoTo KeepCardingForDiamonds
            End If
            If NorthSmallJoker = "Y" Then
                ' If the first slot is already played, the backdoor points at the next slot
                ' instead.
                If NorthHandDiscard(CardToPlay) = "P" Then CardToPlay = CardToPlay + 1
                BackDoorCard = "Y"
                BackDoorAt = CStr(CardToPlay)
                LastDiamondAt = CardToPlay
                If CardToPlay + 1 <= NorthDiamondEndAt AndAlso SortedNorthHandValue(CardToPlay + 1) = 1 AndAlso NorthHandDiscard(CardToPlay + 1) <> "P" Then
                    BackDoorAt = CStr(CardToPlay + 1)
                    LastDiamondAt = CardToPlay + 1
                    CardToPlay = CardToPlay + 1
                End If
                GoTo KeepCardingForDiamonds
            End If

        End If


        If PlayTrumpSuit = "D" Then
            If NorthDiamondsAce = "Y" Then
                ' With a joker winning (value 0) the ace branch goes straight to the fallback.
                If WinningCardValue <> 0 Then
                    ' Steps past up to two unplayed jokers at the front so the backdoor lands on
                    ' the ace; if the range would run out first, the current slot is checked
                    ' without setting a backdoor.
                    If SortedNorthHandValue(CardToPlay) = 0 And NorthHandDiscard(CardToPlay) <> "P" Then
                        If CardToPlay + 1 > NorthDiamondEndAt Then GoTo CheckCardForTakeOutTheFallenCard
                        CardToPlay = CardToPlay + 1
                    End If
                    If SortedNorthHandValue(CardToPlay) = 0 And NorthHandDiscard(CardToPlay) <> "P" Then
                        If CardToPlay + 1 > NorthDiamondEndAt Then GoTo CheckCardForTakeOutTheFallenCard
                        CardToPlay = CardToPlay + 1
                    End If
                    BackDoorCard = "Y"
                    BackDoorAt = CStr(CardToPlay)
                    LastDiamondAt = CardToPlay
                    GoTo KeepCardingForDiamonds
                End If
                GoTo NoWinningDiamondFound
            End If
        End If

CheckCardForTakeOutTheFallenCard:
        ' Played slots are passed over and the scan moves on.
        If NorthHandDiscard(CardToPlay) = "P" Then GoTo KeepCardingForDiamonds
        ' Values 0 and 1 outrank every value above 1, and otherwise a higher value wins. For
        ' example, a 1 beats a winning 12, and a 13 beats a 12. No card beats a winning joker (0).
        If (SortedNorthHandValue(CardToPlay) > WinningCardValue And WinningCardValue <> 0) Or (SortedNorthHandValue(CardToPlay) < 2 And WinningCardValue > 1) Then
            ' Only the first beating card is remembered here, and only when no backdoor slot has
            ' already claimed LastDiamondAt.
            If LastDiamondAt = -1 Then
                LastDiamondAt = CardToPlay
                HoldDiamondValue = SortedNorthHandValue(CardToPlay)
            End If
            BackDoorLongestDiamondAt = CardToPlay
            LastWinCardValue = SortedNorthHandValue(CardToPlay)
            ' A plain higher card over a plain winning card stops the scan at once; for example,
            ' with 8 winning, a 10 ends it. An ace or joker beating a 12 keeps the scan going, so
            ' a later higher card can still be found.
            If LastWinCardValue > WinningCardValue Then
                If WinningCardValue > 1 Then GoTo BeforeAddingInLastLongestDiamondNow
            End If
            GoTo KeepCardingForDiamonds
        ElseIf SortedNorthHandValue(CardToPlay) > WinningCardValue And WinningCardValue <> 0 Then
            If BackDoorLongestDiamondAt <= LastDiamondAt Then
                CardToPlay = LastDiamondAt
            Else
                CardToPlay = BackDoorLongestDiamondAt
            End If
        Else
            GoTo KeepCardingForDiamonds
        End If

PlayTheCardWithJokers:
        ' Joker flags are set before the slot is marked "P", because this test reads that the slot
        ' is still unplayed.
        If SortedNorthHandValue(CardToPlay) = 0 Then


            If NorthHandDiscard(CardToPlay) <> "P" Then
                If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                Else


                End If
            End If


        End If


        NorthHandDiscard(CardToPlay) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(CardToPlay)
        NorthCardValuePlayed = SortedNorthHandValue(CardToPlay)
        PlayedCardValue = SortedNorthHandValue(CardToPlay)
        ' The played suit and value are passed on to RecordPlayedCardWithJokers, and its image is
        ' shown on frmJ.
        RecordPlayedCardWithJokers("N", SortedNorthHandSuit(CardToPlay), SortedNorthHandValue(CardToPlay))
        frmJ.NorthCard.Image = SortedNorthHand(CardToPlay)
        ' Both the hand's diamond total and the remaining-diamond count drop by one for the card
        ' just played.
        NorthTotalDiamondCount = NorthTotalDiamondCount - 1
        PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1
        If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then

        End If


        GoTo FinishOut

KeepCardingForDiamonds:

        ' Advances the scan; once past NorthDiamondEndAt, control falls through into choosing
        ' which found card to play.
        CardToPlay = CardToPlay + 1
        If CardToPlay <= NorthDiamondEndAt Then GoTo CheckCardForTakeOutTheFallenCard


BeforeAddingInLastLongestDiamondNow:
        'Portion of code to win to get back to Diamonds'
        If BackDoorLongestDiamondAt = -1 Then
            If LastDiamondAt <> -1 Then
                CardToPlay = LastDiamondAt
                GoTo PlayTheCardWithJokers
            End If
        End If
        ' When PlayLead is "E", the latest beating card found is played.
        If BackDoorLongestDiamondAt <> -1 And PlayLead = "E" Then
            CardToPlay = BackDoorLongestDiamondAt
            GoTo PlayTheCardWithJokers
        End If

        ' Plays the first beater when a later, higher one was also found. Example: with 12
        ' winning, the scan meets an ace (Hold 1, scan continues), then a 13 (LastWinCardValue 13,
        ' scan stops); since 1 < 13 and Hold isn't 0, the ace slot is played. A backdoor joker
        ' leaves Hold at 0 and so never passes here.
        If LastDiamondAt <= BackDoorLongestDiamondAt And HoldDiamondValue < LastWinCardValue And (HoldDiamondValue <> -1 And HoldDiamondValue <> 0) Then
            CardToPlay = LastDiamondAt
            If SortedNorthHandValue(CardToPlay) = 0 Then
                If NorthHandDiscard(CardToPlay) <> "P" Then
                    If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""

                        GoTo PlayTheCardWithJokers
                    ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then

                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""

                        GoTo PlayTheCardWithJokers
                    End If
                End If
            End If
            GoTo PlayTheCardWithJokers
        ElseIf LastDiamondAt > -1 Then

            ' A backdoor joker is played when an ace (1) is winning, a case the scan's beating
            ' test never counts for a joker.
            If SortedNorthHandValue(LastDiamondAt) = 0 And WinningCardValue = 1 Then
                CardToPlay = LastDiamondAt

                If SortedNorthHandValue(CardToPlay) = 0 Then
                    If NorthHandDiscard(CardToPlay) <> "P" Then
                        If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                            BigJokerPlayed = "Y"
                            NorthPlayedBigJoker = "Y"
                            NorthBigJoker = ""

                            GoTo PlayTheCardWithJokers
                        ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then

                            SmallJokerPlayed = "Y"
                            NorthPlayedSmallJoker = "Y"
                            NorthSmallJoker = ""

                            GoTo PlayTheCardWithJokers
                        End If
                    End If
                End If
                GoTo PlayTheCardWithJokers

            End If

        End If

        ' Otherwise the latest beating card is played, and failing that the fallback slot.
        If BackDoorLongestDiamondAt >= 0 Then
            CardToPlay = BackDoorLongestDiamondAt
            If SortedNorthHandValue(CardToPlay) = 0 Then
                If NorthHandDiscard(CardToPlay) <> "P" Then
                    If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""

                        GoTo PlayTheCardWithJokers
                    ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then

                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""

                        GoTo PlayTheCardWithJokers
                    End If
                End If
            End If
            GoTo PlayTheCardWithJokers
        End If
        If LastDiamondAt >= 0 Then
            CardToPlay = LastDiamondAt
            If SortedNorthHandValue(CardToPlay) = 0 Then
                If NorthHandDiscard(CardToPlay) <> "P" Then
                    If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                        BigJokerPlayed = "Y"
                        NorthPlayedBigJoker = "Y"
                        NorthBigJoker = ""

                        GoTo PlayTheCardWithJokers
                    ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then

                        SmallJokerPlayed = "Y"
                        NorthPlayedSmallJoker = "Y"
                        NorthSmallJoker = ""

                        GoTo PlayTheCardWithJokers
                    End If
                End If
            End If
            GoTo PlayTheCardWithJokers
        End If

        If BackDoorCard = "Y" Then
            CardToPlay = CInt(BackDoorAt)
            If NorthHandDiscard(CardToPlay) = 0 Then
                If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""

                    GoTo PlayTheCardWithJokers
                End If
            End If
            If NorthHandDiscard(CardToPlay) = 0 Then
                If SortedNorthHandJokerValue(CardToPlay) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""

                    GoTo PlayTheCardWithJokers
                End If
            End If
            GoTo PlayTheCardWithJokers
        End If

NoWinningDiamondFound:
        ' Nothing was set aside, so the lowest diamond for direction "D" is played, keeping the
        ' ace and the jokers for last.
        If LastDiamondAt = -1 Then
            NorthDiamondPlayHighestExcludingJokers()
            Exit Sub
        End If

        CardToPlay = NorthDiamondEndAt
ReturnCheckingFromFourthHandPosition:
        If NorthHandDiscard(CardToPlay) = "P" Then GoTo KeepCheckingCardsFromHighToLow
        If SortedNorthHandValue(CardToPlay) = 0 Then
            If NorthHandDiscard(CardToPlay) <> "P" Then
                If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                End If
            End If
        End If

        NorthHandDiscard(CardToPlay) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(CardToPlay)
        NorthCardValuePlayed = SortedNorthHandValue(CardToPlay)
        PlayedCardValue = SortedNorthHandValue(CardToPlay)
        RecordPlayedCardWithJokers("N", SortedNorthHandSuit(CardToPlay), SortedNorthHandValue(CardToPlay))
        frmJ.NorthCard.Image = SortedNorthHand(CardToPlay)
        NorthTotalDiamondCount = NorthTotalDiamondCount - 1

        PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1

        If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then

        End If


        GoTo FinishOut

KeepCheckingCardsFromHighToLow:
        CardToPlay = CardToPlay - 1
        If CardToPlay >= NorthDiamondStartAt Then GoTo ReturnCheckingFromFourthHandPosition
        Exit Sub

' Walks down from the last slot; for example, with 9 winning and unplayed values 13, 11, 7 from
' the end, the 13 and 11 are skipped and the 7 is played.
PlayHighToLowForUpLoop:
        CardToPlay = NorthDiamondEndAt
CheckUpLoopCard:
        If NorthHandDiscard(CardToPlay) = "P" Then GoTo KeepCheckingUpLoopCards
        If DoBackDoorWinNow <> "Y" Then
            If SortedNorthHandValue(CardToPlay) > WinningCardValue Then GoTo KeepCheckingUpLoopCards
        End If
        If SortedNorthHandValue(CardToPlay) = 0 Then
            If NorthHandDiscard(CardToPlay) <> "P" Then
                If SortedNorthHandJokerValue(CardToPlay) = 1 Then
                    BigJokerPlayed = "Y"
                    NorthPlayedBigJoker = "Y"
                    NorthBigJoker = ""
                ElseIf SortedNorthHandJokerValue(CardToPlay) = 2 Then
                    SmallJokerPlayed = "Y"
                    NorthPlayedSmallJoker = "Y"
                    NorthSmallJoker = ""
                End If
            End If
        End If

        NorthHandDiscard(CardToPlay) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(CardToPlay)
        NorthCardValuePlayed = SortedNorthHandValue(CardToPlay)
        PlayedCardValue = SortedNorthHandValue(CardToPlay)
        RecordPlayedCardWithJokers("N", SortedNorthHandSuit(CardToPlay), SortedNorthHandValue(CardToPlay))
        frmJ.NorthCard.Image = SortedNorthHand(CardToPlay)
        NorthTotalDiamondCount = NorthTotalDiamondCount - 1
        PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1

        If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then

        End If

        GoTo FinishOut

KeepCheckingUpLoopCards:
        BackDoorLongestDiamondAt = CardToPlay
        CardToPlay = CardToPlay - 1
        If CardToPlay >= NorthDiamondStartAt Then GoTo CheckUpLoopCard
        ' No card was at or below the winning value, so the pass restarts from the end and plays
        ' the first unplayed card it meets.
        DoBackDoorWinNow = "Y"
        GoTo PlayHighToLowForUpLoop

FinishOut:

        ' Every card played through the shared play steps reaches this point, where the diamond
        ' range is reset and North's result is recorded from the played suit and value.
        ResetNorthSuitRangeWithJokers("D")

        RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

End Module
