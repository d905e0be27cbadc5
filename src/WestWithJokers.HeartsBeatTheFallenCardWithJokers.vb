' Picks and plays one heart for West from the slots WestHeartStartAt to WestHeartEndAt of its
' sorted hand, reading and writing all of its state in DataVariables. When PlayHandDirection is
' "U", it walks the range from its end toward its start and plays the first unplayed card whose
' value is not above WinningCardValue; if there is none, a second pass plays the first unplayed
' card. For any other direction, it scans from the start for cards that beat WinningCardValue,
' handling jokers (value 0) and the value-1 card separately when hearts are trump, and then uses
' PlayLead to choose among the candidates it recorded. Each play marks the slot "P", switches the
' joker flags, records the card and shows its image, and only then are the heart range reset and
' the result recorded.
Partial Module WestWithJokers
    ''' <summary>
    ''' Candidates are kept as slot indexes, where -1 means none. SecondCardFound is the first
    ''' candidate taken, either from the joker or ace checks or as the first beating card of the
    ''' scan. FirstICardFound is the latest beating card. LastICardFound holds the latest beater's
    ''' value, and ThirdCardFound holds the first candidate's value only when the scan set it. A
    ''' SortedWestHandValue of 0 marks a joker, and SortedWestHandJokerValue then gives 1 for the
    ''' big joker and 2 for the small one.
    ''' </summary>
    Public Sub WestHeartsBeatTheFallenCardWithJokers()
        Dim BeatSelectedCardFoundBigJoker As String = ""
        Dim foundCount As String
        Dim Found As String = ""
        Dim FirstICardFound As Integer = -1
        Dim SecondCardFound As Integer = -1
        Dim ThirdCardFound As Integer
        Dim LastICardFound As Integer
        Dim PlayCard As Integer
        Dim smallcardplayed As Integer
        ' Direction "U" does nothing here and drops to TrumpPlayStart. Every other direction
        ' leaves the Else branch only through EndRoutine or Exit Sub, so TrumpPlayStart is reached
        ' only for "U".
        If DataVariables.PlayHandDirection = "U" Then
            '** First Card  Played ** 
        Else
            If DataVariables.PlayTrumpSuit <> "H" Then
                ' When another suit is trump and the trick is already trumped, the search for a
                ' beating heart is skipped entirely and SecondCardFound is still -1 at
                ' PlayLowestCard.
                If DataVariables.WasTrumped = "Y" Then
                    GoTo PlayLowestCard
                End If
            End If
            ' The scan starts at the first heart slot. When hearts are trump, the jokers and the
            ' value-1 card are checked before it.
            PlayCard = DataVariables.WestHeartStartAt
            If DataVariables.PlayTrumpSuit = "H" Then
                ' With hearts trump and a joker held, the joker's slot is taken as the
                ' candidate. If the next slot holds an unplayed value-1 card, that slot is taken
                ' instead. The scan still continues from FoundCard, so a later qualifying card can
                ' replace the candidate.
                If DataVariables.WestBigJoker = "Y" Then
                    BeatSelectedCardFoundBigJoker = "Y"
                    foundCount = PlayCard
                    SecondCardFound = PlayCard
                    If PlayCard + 1% <= DataVariables.WestHeartEndAt AndAlso DataVariables.SortedWestHandValue(PlayCard + 1%) = 1 And DataVariables.WestHandDiscard(PlayCard + 1%) <> "P" Then
                        foundCount = PlayCard + 1%
                        SecondCardFound = PlayCard + 1%
                        PlayCard = PlayCard + 1%
                    End If
                    ' Example: with the big joker at slot 4 and an unplayed value-1 card at slot
                    ' 5, SecondCardFound becomes 5 and the scan resumes at slot 6. From there, any
                    ' card that beats WinningCardValue becomes FirstICardFound.
                    GoTo FoundCard
                ElseIf DataVariables.WestSmallJoker = "Y" Then
                    ' If the start slot is already played, the candidate moves on by exactly one
                    ' slot. No further played slots are skipped, and the slot it lands on is not
                    ' checked again.
                    If DataVariables.WestHandDiscard(PlayCard) = "P" Then PlayCard = PlayCard + 1%
                    BeatSelectedCardFoundBigJoker = "Y"
                    foundCount = PlayCard
                    SecondCardFound = PlayCard
                    If PlayCard + 1% <= DataVariables.WestHeartEndAt AndAlso DataVariables.SortedWestHandValue(PlayCard + 1%) = 1 And DataVariables.WestHandDiscard(PlayCard + 1%) <> "P" Then
                        foundCount = PlayCard + 1%
                        SecondCardFound = PlayCard + 1%
                        PlayCard = PlayCard + 1%
                    End If
                    GoTo FoundCard
                End If
            End If
            If DataVariables.PlayTrumpSuit = "H" Then
                ' This is reached only when neither joker is held, because both joker branches
                ' jump to FoundCard.
                If DataVariables.WestHeartsAce = "Y" Then
                    ' With a WinningCardValue of 0, no ace candidate is set, and PlayLowestCard is
                    ' reached with SecondCardFound still -1.
                    If DataVariables.WinningCardValue <> 0 Then
                        ' Each of these two checks steps past one value-0 slot so that the
                        ' candidate lands on the value-1 card. The step is taken only while the
                        ' following slot is unplayed. If the step would pass WestHeartEndAt, the
                        ' scan starts at the current slot with no candidate.
                        If DataVariables.SortedWestHandValue(PlayCard) = 0 And DataVariables.WestHandDiscard(PlayCard + 1%) <> "P" Then
                            If PlayCard + 1% <= DataVariables.WestHeartEndAt Then
                                PlayCard = PlayCard + 1%
                            Else : GoTo StartWorkingOnOtherCards
                            End If
                        End If
                        If DataVariables.SortedWestHandValue(PlayCard) = 0 And DataVariables.WestHandDiscard(PlayCard + 1%) <> "P" Then
                            If PlayCard + 1% <= DataVariables.WestHeartEndAt Then
                                PlayCard = PlayCard + 1%
                            Else : GoTo StartWorkingOnOtherCards
                            End If
                        End If
                        ' Example: a value-0 slot at WestHeartStartAt followed by an unplayed
                        ' value-1 card moves PlayCard on by one, so that card becomes
                        ' SecondCardFound and the scan resumes just after it.
                        BeatSelectedCardFoundBigJoker = "Y"
                        foundCount = PlayCard
                        SecondCardFound = PlayCard
                        GoTo FoundCard
                    End If
                    GoTo PlayLowestCard
                End If
            End If
StartWorkingOnOtherCards:
            ' Played slots are passed over by advancing through FoundCard.
            If DataVariables.WestHandDiscard(PlayCard) = "P" Then
                GoTo FoundCard
            End If
            ' A card beats when its value is higher, or when it is a joker or the value-1 card
            ' (value below 2) and the winning value is above 1. Example: WinningCardValue 10 is
            ' beaten by 11 and up, by 0 and by 1. WinningCardValue 1 is beaten only by values
            ' above 1. WinningCardValue 0 is beaten by every value above 0.
            If DataVariables.SortedWestHandValue(PlayCard) > DataVariables.WinningCardValue Or (DataVariables.SortedWestHandValue(PlayCard) < 2 And DataVariables.WinningCardValue > 1) Then
                '** Set found card and immediately take it **
                If SecondCardFound = -1 Then
                    SecondCardFound = PlayCard
                    ThirdCardFound = DataVariables.SortedWestHandValue(PlayCard)
                End If
                FirstICardFound = PlayCard
                LastICardFound = DataVariables.SortedWestHandValue(PlayCard)
                ' A higher-valued card stops the scan at once when the winning value is above 1,
                ' so the first such card from the start is the one kept. Joker and value-1
                ' beaters, and every beater when the winning value is 0 or 1, let the scan go on.
                If LastICardFound > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then
                        GoTo FindOtherCards
                    End If
                End If
                GoTo FoundCard
            ElseIf DataVariables.SortedWestHandValue(PlayCard) > DataVariables.WinningCardValue Then
                If FirstICardFound <= SecondCardFound Then
                    PlayCard = SecondCardFound
                Else
                    PlayCard = FirstICardFound
                End If
            Else
                ' A card that does not beat is passed over.
                GoTo FoundCard
            End If

FoundLowCard:
            ' For a joker that is not yet played, three flags are switched: played overall, played
            ' by West, and no longer held by West.
            If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                    End If
                End If
            End If
            ' Marking the slot "P" keeps every later scan in this routine from choosing it again.
            DataVariables.WestHandDiscard(PlayCard) = "P"

            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(PlayCard)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(PlayCard)
            smallcardplayed = DataVariables.SortedWestHandValue(PlayCard)
            ' RecordPlayedCardWithJokers receives the seat "W" together with the suit and value
            ' read from the chosen slot.
            Call RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(PlayCard), DataVariables.SortedWestHandValue(PlayCard))
            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(PlayCard)
            ' Both heart counts drop by one on every play, including when the card played is a
            ' joker.
            DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount - 1%
            DataVariables.PlayWestRemainingHeartsCount = DataVariables.PlayWestRemainingHeartsCount - 1%
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
            End If
            GoTo EndRoutine
FoundCard:
            ' FoundCard is the scan's advance step. It moves to the next slot and loops until
            ' PlayCard passes WestHeartEndAt, then falls through to FindOtherCards, which chooses
            ' among the candidates.
            PlayCard = PlayCard + 1%
            If DataVariables.WestHeartEndAt >= PlayCard Then
                GoTo StartWorkingOnOtherCards
            End If
FindOtherCards:
            ' When there is a candidate from the joker or ace checks but no beating card from the
            ' scan, that candidate is played.
            If FirstICardFound = -1 Then
                If SecondCardFound <> -1 Then
                    PlayCard = SecondCardFound
                    GoTo FoundLowCard
                End If
            End If
            If FirstICardFound <> -1 Then
                ' With PlayLead "N", the latest beating card is played straight away.
                If DataVariables.PlayLead = "N" Then
                    PlayCard = FirstICardFound
                    GoTo FoundLowCard
                End If
            End If
            ' When the first candidate sits at or before the latest beater and has a lower,
            ' nonzero value, the first candidate is played. Example: WinningCardValue 10 with
            ' values 1 then 13 gives SecondCardFound on the 1 (ThirdCardFound 1) and
            ' FirstICardFound on the 13 (LastICardFound 13), so the value-1 card is played.
            ' Candidates from the joker or ace checks leave ThirdCardFound at 0 and never take
            ' this branch.
            If SecondCardFound <= FirstICardFound Then
                If ThirdCardFound < LastICardFound Then
                    If ThirdCardFound <> -1 Then
                        If ThirdCardFound <> 0 Then
                            PlayCard = SecondCardFound
                            If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                                If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                                    If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                                        DataVariables.BigJokerPlayed = "Y"
                                        DataVariables.WestPlayedBigJoker = "Y"
                                        DataVariables.WestBigJoker = ""
                                        GoTo FoundLowCard
                                    ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                                        DataVariables.SmallJokerPlayed = "Y"
                                        DataVariables.WestPlayedSmallJoker = "Y"
                                        DataVariables.WestSmallJoker = ""
                                        GoTo FoundLowCard
                                    End If
                                End If
                            End If
                            GoTo FoundLowCard
                        End If
                    End If
                End If
            End If
            If SecondCardFound > -1 Then
                ' A joker candidate is played against a winning value of 1, since the scan itself
                ' never counts value 0 as beating 1.
                If DataVariables.SortedWestHandValue(SecondCardFound) = 0 And DataVariables.WinningCardValue = 1 Then
                    PlayCard = SecondCardFound
                    If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                        If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                            If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.WestPlayedBigJoker = "Y"
                                DataVariables.WestBigJoker = ""
                                GoTo FoundLowCard
                            ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.WestPlayedSmallJoker = "Y"
                                DataVariables.WestSmallJoker = ""
                                GoTo FoundLowCard
                            End If
                        End If
                    End If
                    GoTo FoundLowCard
                End If
            End If
            ' Otherwise the latest beating card is preferred. The first candidate is used only
            ' when the scan found no beating card.
            If FirstICardFound >= 0 Then
                PlayCard = FirstICardFound
                If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                    If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                        If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo FoundLowCard
                        ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo FoundLowCard
                        End If
                    End If
                End If
                GoTo FoundLowCard
            ElseIf SecondCardFound >= 0 Then
                PlayCard = SecondCardFound
                If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                    If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                        If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo FoundLowCard
                        ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo FoundLowCard
                        End If
                    End If
                End If

                GoTo FoundLowCard
            ElseIf BeatSelectedCardFoundBigJoker = "Y" Then
                PlayCard = foundCount
                If DataVariables.WestHandDiscard(PlayCard) = 0 Then
                    If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                        GoTo FoundLowCard
                    End If
                End If
                If DataVariables.WestHandDiscard(PlayCard) = 0 Then
                    If DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                        GoTo FoundLowCard
                    End If
                End If
                GoTo FoundLowCard
            End If
            ' No cards higher to play so start with lowest to get rid of
PlayLowestCard:
            ' No candidate was found, so the lowest heart for direction "D" is played, keeping the
            ' ace and the jokers for last.
            If SecondCardFound = -1 Then
                ' With no candidate, the play is handed to WestHeartPlayHighestExcludingJokers and
                ' this routine returns without reaching EndRoutine, so the range reset and result
                ' recording below are not done here.
                WestHeartPlayHighestExcludingJokers()
                Exit Sub
            End If
            PlayCard = DataVariables.WestHeartEndAt
FindLowCard:
            If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                    If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                        If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                        ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                        End If
                    End If
                End If
                DataVariables.WestHandDiscard(PlayCard) = "P"
                DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(PlayCard)
                DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(PlayCard)
                smallcardplayed = DataVariables.SortedWestHandValue(PlayCard)
                Call RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(PlayCard), DataVariables.SortedWestHandValue(PlayCard))
                DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(PlayCard)
                DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount - 1%
                DataVariables.PlayWestRemainingHeartsCount = DataVariables.PlayWestRemainingHeartsCount - 1%
                If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
                End If
                GoTo EndRoutine
            End If
            PlayCard = PlayCard - 1%
            If PlayCard >= DataVariables.WestHeartStartAt Then
                GoTo FindLowCard
            End If
            Exit Sub
        End If
TrumpPlayStart: '** Try to trump the fallen card  
        ' Each pass starts again at WestHeartEndAt and walks toward WestHeartStartAt.
        PlayCard = DataVariables.WestHeartEndAt

FoundACard:
        ' Played slots jump to FoundLastCard, which steps one slot back.
        If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
            ' On the second pass Found is "Y", so the first unplayed slot from the end is played
            ' whatever its value.
            If Found = "Y" Then
                GoTo SetFoundCardValue
            End If
            ' On the first pass, a card valued above WinningCardValue is passed over, so the first
            ' unplayed card from the end with a value not above it is played, jokers (value 0)
            ' included. Example: WinningCardValue 9 with values 12, 7 and 4 from the end backward
            ' plays the 7.
            If DataVariables.SortedWestHandValue(PlayCard) > DataVariables.WinningCardValue Then
                GoTo FoundLastCard
            End If
SetFoundCardValue:
            If DataVariables.SortedWestHandValue(PlayCard) = 0 Then
                If DataVariables.WestHandDiscard(PlayCard) <> "P" Then
                    If DataVariables.SortedWestHandJokerValue(PlayCard) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    ElseIf DataVariables.SortedWestHandJokerValue(PlayCard) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                    End If
                End If
            End If
            ' These play steps match those at FoundLowCard: mark the slot, record the card, show
            ' its image and decrement both heart counts.
            DataVariables.WestHandDiscard(PlayCard) = "P"
            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(PlayCard)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(PlayCard)
            smallcardplayed = DataVariables.SortedWestHandValue(PlayCard)
            Call RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(PlayCard), DataVariables.SortedWestHandValue(PlayCard))
            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(PlayCard)
            DataVariables.WestTotalHeartCount = DataVariables.WestTotalHeartCount - 1%
            DataVariables.PlayWestRemainingHeartsCount = DataVariables.PlayWestRemainingHeartsCount - 1%
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
            End If
            GoTo EndRoutine
        End If
FoundLastCard:
        FirstICardFound = PlayCard
        PlayCard = PlayCard - 1%
        ' When the walk passes WestHeartStartAt without playing, Found is set and the walk
        ' restarts from the end for the second pass.
        If PlayCard >= DataVariables.WestHeartStartAt Then
            GoTo FoundACard
        Else
            Found = "Y"
        End If
        GoTo TrumpPlayStart
' The card is already marked "P" before this point. That lets the heart range be reset without
' including it, and the result is recorded afterwards.
EndRoutine:
        Call ResetWestSuitRangeWithJokers("H")
        ' Both arguments come from WestCardSuitPlayed and WestCardValuePlayed, which every play
        ' path sets before it jumps here, not from PlayCard.
        Call RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)
    End Sub
End Module
