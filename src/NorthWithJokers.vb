' Chooses and plays North's card in one suit in the joker game, using the shared sorted hand
' arrays in DataVariables. Each suit occupies the index range from its StartAt to its EndAt, and a
' "P" in NorthHandDiscard marks a card already played. The four PlayHighestExcludingJokers
' routines play the first unplayed card in their suit whose value is neither 0 nor 1, falling back
' to a value-1 card and then to a value-0 card. NorthClubsBeatTheFallenCardWithJokers picks a club
' against DataVariables.WinningCardValue, with extra handling when clubs are trumps, and hands off
' to the club routine when no club is chosen. Every play follows the same steps: clear the joker
' holding flags when a joker leaves, mark the card "P", store its suit and value, call
' RecordPlayedCardWithJokers, show the image on frmJ, lower the suit counts, then call
' ResetNorthSuitRangeWithJokers and RecordNorthResultsWithJokers.
Partial Module NorthWithJokers

    Dim ScoreDifference As Integer
    Dim ActualBid As Integer
    Dim ControlCount As Integer
    Dim MustBid As String
    Dim I As Integer
    Dim CardNo As Integer
    Dim CheckSuit As String
    Dim Q As Integer
    Dim R As Integer
    Dim X As Integer
    Dim Winners As Integer
    Dim Losers As Integer

    ''' <summary>
    ''' Scans the club range upward from NorthClubStartAt and plays the first unplayed card whose
    ''' value is neither 0 nor 1, remembering value-0 and value-1 cards on the way as fallbacks.
    ''' Example: with unplayed values 0, 1, 7 in range order, the 0 is kept in SelectedCardPointer,
    ''' the 1 in NonJokerPointer and the 7 is played; with only the 0 and the 1 left, the 1 is
    ''' played.
    ''' </summary>
    Public Sub NorthClubPlayHighestExcludingJokers()

        Dim WinningCardValue As Integer
        Dim H As Integer

        WinningCardValue = 0
        ' Index of the last unplayed value-0 card seen, used only when nothing better is found;
        ' such a card is a joker when SortedNorthHandJokerValue is 1 (big) or 2 (small).
        Dim SelectedCardPointer As Integer = -1
        ' Index of the last unplayed value-1 card seen; as a fallback it is preferred over
        ' SelectedCardPointer.
        Dim NonJokerPointer As Integer = -1


        H = DataVariables.NorthClubStartAt
Check:
        If DataVariables.NorthHandDiscard(H) = "P" Then GoTo GetMoreCards
        ' With one club left, the card at H is played whatever its value, so a lone joker or
        ' value-1 card is not held back.
        If DataVariables.NorthTotalClubCount = 1 Then GoTo NoHighCards
        ' A later value-0 or value-1 card overwrites its pointer, so the fallback is the last such
        ' card in the range.
        If DataVariables.SortedNorthHandValue(H) = 0 Then SelectedCardPointer = H : GoTo GetMoreCards
        If DataVariables.SortedNorthHandValue(H) = 1 Then NonJokerPointer = H : GoTo GetMoreCards

' Plays the card at H. For a joker, the game-wide and North played flags are set to "Y" and
' North's holding flag for that joker is cleared, before the card is marked "P".
NoHighCards:

        If DataVariables.SortedNorthHandValue(H) = 0 Then
            If DataVariables.NorthHandDiscard(H) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
            End If
        End If


        ' The "P" mark makes every later scan of this range skip the card.
        DataVariables.NorthHandDiscard(H) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)

        WinningCardValue = DataVariables.SortedNorthHandValue(H)
        ' Records the play for seat "N" with the same suit and value stored just above.
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)
        ' Both counts drop by one; NorthTotalClubCount is the one tested for the lone-card case at
        ' the top of the scan.
        DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
        DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1

        GoTo ClubsToBeCheckedFinished
GetMoreCards:
        H = H + 1
        If DataVariables.NorthClubEndAt >= H Then GoTo Check
        ' After the scan passes NorthClubEndAt with nothing played, the value-1 fallback is tried
        ' before the value-0 one, and each jumps back into NoHighCards to be played.
        If NonJokerPointer <> -1 Then H = NonJokerPointer : GoTo NoHighCards
        If SelectedCardPointer <> -1 Then H = SelectedCardPointer : GoTo NoHighCards
' If the range held no unplayed card, execution arrives here without a play, and the calls below
' get whatever NorthCardSuitPlayed and NorthCardValuePlayed already held.
ClubsToBeCheckedFinished:
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same selection as the club routine over NorthDiamondStartAt to NorthDiamondEndAt: the first
    ''' unplayed diamond valued neither 0 nor 1, else the last value-1 diamond, else the last
    ''' value-0 one.
    ''' </summary>
    Public Sub NorthDiamondPlayHighestExcludingJokers()

        Dim WinningCardValue As Integer
        Dim H As Integer
        WinningCardValue = 0


        Dim SelectedCardPointer As Integer = -1
        Dim NonJokerPointer As Integer = -1
        H = DataVariables.NorthDiamondStartAt
Check:
        If DataVariables.NorthHandDiscard(H) = "P" Then GoTo GetMoreCards
        ' A lone remaining diamond is played at once whatever its value.
        If DataVariables.NorthTotalDiamondCount = 1 Then GoTo NoHighCards
        If DataVariables.SortedNorthHandValue(H) = 0 Then SelectedCardPointer = H : GoTo GetMoreCards
        If DataVariables.SortedNorthHandValue(H) = 1 Then NonJokerPointer = H : GoTo GetMoreCards

NoHighCards:

        If DataVariables.SortedNorthHandValue(H) = 0 Then
            If DataVariables.NorthHandDiscard(H) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
            End If
        End If

        DataVariables.NorthHandDiscard(H) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)

        WinningCardValue = DataVariables.SortedNorthHandValue(H)
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)
        DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1
        DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1


        GoTo DiamondsToBeCheckedFinished
GetMoreCards:
        H = H + 1
        If DataVariables.NorthDiamondEndAt >= H Then GoTo Check
        ' Fallback order once the range is exhausted: the value-1 diamond, then the value-0 one;
        ' with neither, no diamond is played.
        If NonJokerPointer <> -1 Then H = NonJokerPointer : GoTo NoHighCards
        If SelectedCardPointer <> -1 Then H = SelectedCardPointer : GoTo NoHighCards
DiamondsToBeCheckedFinished:

        ' Called with "D" after the play, then the stored suit and value are passed on.
        ResetNorthSuitRangeWithJokers("D")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Heart version of the same selection, driven by NorthHeartStartAt, NorthHeartEndAt and
    ''' NorthTotalHeartCount.
    ''' </summary>
    Public Sub NorthHeartPlayHighestExcludingJokers()

        Dim WinningCardValue As Integer
        Dim H As Integer


        WinningCardValue = 0

        Dim SelectedCardPointer As Integer = -1
        Dim NonJokerPointer As Integer = -1


        H = DataVariables.NorthHeartStartAt
Check:
        If DataVariables.NorthHandDiscard(H) = "P" Then GoTo GetMoreCards
        ' A lone remaining heart is played whatever its value.
        If DataVariables.NorthTotalHeartCount = 1 Then GoTo NoHighCards
        If DataVariables.SortedNorthHandValue(H) = 0 Then SelectedCardPointer = H : GoTo GetMoreCards
        If DataVariables.SortedNorthHandValue(H) = 1 Then NonJokerPointer = H : GoTo GetMoreCards

NoHighCards:

        If DataVariables.SortedNorthHandValue(H) = 0 Then
            If DataVariables.NorthHandDiscard(H) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
            End If
        End If

        DataVariables.NorthHandDiscard(H) = "P"

        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)

        WinningCardValue = DataVariables.SortedNorthHandValue(H)
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)
        DataVariables.PlayNorthRemainingHeartsCount = DataVariables.PlayNorthRemainingHeartsCount - 1
        DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount - 1


        GoTo HeartsToBeCheckedFinished
GetMoreCards:
        H = H + 1
        If DataVariables.NorthHeartEndAt >= H Then GoTo Check
        ' Value-1 heart first, then value-0 heart, when no other unplayed heart was found.
        If NonJokerPointer <> -1 Then H = NonJokerPointer : GoTo NoHighCards
        If SelectedCardPointer <> -1 Then H = SelectedCardPointer : GoTo NoHighCards
HeartsToBeCheckedFinished:

        ResetNorthSuitRangeWithJokers("H")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Spade version of the same selection, driven by NorthSpadeStartAt, NorthSpadeEndAt and
    ''' NorthTotalSpadeCount.
    ''' </summary>
    Public Sub NorthSpadePlayHighestExcludingJokers()

        Dim WinningCardValue As Integer
        Dim H As Integer
        WinningCardValue = 0

        Dim SelectedCardPointer As Integer = -1
        Dim NonJokerPointer As Integer = -1

        H = DataVariables.NorthSpadeStartAt
Check:
        If DataVariables.NorthHandDiscard(H) = "P" Then GoTo GetMoreCards
        If DataVariables.NorthTotalSpadeCount = 1 Then GoTo NoHighCards
        If DataVariables.SortedNorthHandValue(H) = 0 Then SelectedCardPointer = H : GoTo GetMoreCards
        If DataVariables.SortedNorthHandValue(H) = 1 Then NonJokerPointer = H : GoTo GetMoreCards

NoHighCards:

        If DataVariables.SortedNorthHandValue(H) = 0 Then
            If DataVariables.NorthHandDiscard(H) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
            End If
        End If


        DataVariables.NorthHandDiscard(H) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)

        WinningCardValue = DataVariables.SortedNorthHandValue(H)
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)
        DataVariables.PlayNorthRemainingSpadesCount = DataVariables.PlayNorthRemainingSpadesCount - 1
        DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount - 1

        GoTo SpadesToBeCheckedFinished
GetMoreCards:
        H = H + 1
        If DataVariables.NorthSpadeEndAt >= H Then GoTo Check
        If NonJokerPointer <> -1 Then H = NonJokerPointer : GoTo NoHighCards
        ' If no spade is left unplayed, neither fallback is set and the finish runs without a
        ' play.
        If SelectedCardPointer <> -1 Then H = SelectedCardPointer : GoTo NoHighCards
SpadesToBeCheckedFinished:

        ResetNorthSuitRangeWithJokers("S")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Chooses North's club against DataVariables.WinningCardValue. A card beats it when its value
    ''' is higher, or when its value is 0 or 1 and the winning value is above 1. With
    ''' PlayHandDirection other than "U", the routine searches for a beating club and preselects a
    ''' joker or early card when clubs are trumps. With "U", it plays the first card from the top of
    ''' the range that is not above the winning value.
    ''' </summary>
    Public Sub NorthClubsBeatTheFallenCardWithJokers()

        Dim WinningCardValue As Integer = 0
        Dim H As Integer

        Dim SearchDone As String
        SearchDone = ""

        Dim BigJokerInHand As String
        BigJokerInHand = ""

        Dim PointerBigJokerInHand As String
        PointerBigJokerInHand = ""

        ' Pointer holds the first beating card or the trump preselection; NonJokerPointer holds
        ' the latest beating card; NonJokerCardValue and FinalNorthHand keep their values for the
        ' final choice.
        Dim Pointer As Integer
        Pointer = -1

        Dim NonJokerPointer As Integer
        NonJokerPointer = -1

        Dim NonJokerCardValue As Integer
        NonJokerCardValue = 0

        Dim FinalNorthHand As Integer

        ' Direction "U" skips this whole block and goes to the downward pass at CheckHighestCards.
        If DataVariables.PlayHandDirection <> "U" Then
            If DataVariables.PlayTrumpSuit <> "C" Then
                ' When clubs are not trumps and WasTrumped is "Y", the search is skipped and
                ' ToBeTrumped hands the play to NorthClubPlayHighestExcludingJokers.
                If DataVariables.WasTrumped = "Y" Then GoTo ToBeTrumped
            End If

            ' The search starts at the bottom of the club range; the trump branch below treats
            ' this slot as the big joker when NorthBigJoker is "Y".
            H = DataVariables.NorthClubStartAt


            If DataVariables.PlayTrumpSuit = "C" Then
                ' Preselects the joker slot, or the next slot instead when it is an unplayed
                ' value-1 club. CardFound then resumes the scan past it, so a beating card can
                ' still be kept in NonJokerPointer. Example: with the joker at 10 and an unplayed
                ' value-1 club at 11, Pointer becomes 11 and the scan continues at 12.
                If DataVariables.NorthBigJoker = "Y" Then
                    BigJokerInHand = "Y"
                    PointerBigJokerInHand = H
                    Pointer = H
                    If H + 1 <= DataVariables.NorthClubEndAt AndAlso DataVariables.SortedNorthHandValue(H + 1) = 1 And DataVariables.NorthHandDiscard(H + 1) <> "P" Then
                        PointerBigJokerInHand = H + 1
                        Pointer = H + 1
                        H = H + 1
                    End If
                    GoTo CardFound
                End If
                ' The big-joker branch always jumps away, so this runs only without the big joker;
                ' if the first slot is already played, the next slot is taken as the small joker.
                If DataVariables.NorthSmallJoker = "Y" Then
                    If DataVariables.NorthHandDiscard(H) = "P" Then H = H + 1
                    BigJokerInHand = "Y"
                    PointerBigJokerInHand = H
                    Pointer = H
                    If H + 1 <= DataVariables.NorthClubEndAt AndAlso DataVariables.SortedNorthHandValue(H + 1) = 1 And DataVariables.NorthHandDiscard(H + 1) <> "P" Then
                        PointerBigJokerInHand = H + 1
                        Pointer = H + 1
                        H = H + 1
                    End If
                    GoTo CardFound
                End If
            End If

            If DataVariables.PlayTrumpSuit = "C" Then
                ' Reached only when neither joker flag is "Y". With a nonzero winning value, up to
                ' two unplayed value-0 cards at the start are stepped over and the next card
                ' becomes Pointer; stepping past NorthClubEndAt falls back to the plain scan. A
                ' winning value of 0 goes to ToBeTrumped instead. Example: StartAt 20 with a
                ' value-0 card and value 1 at 21 gives Pointer 21.
                If DataVariables.NorthClubsAce = "Y" Then
                    If DataVariables.WinningCardValue <> 0 Then
                        If DataVariables.SortedNorthHandValue(H) = 0 And DataVariables.NorthHandDiscard(H) <> "P" Then
                            If H + 1 > DataVariables.NorthClubEndAt Then GoTo CheckCards
                            H = H + 1
                        End If

                        If DataVariables.SortedNorthHandValue(H) = 0 And DataVariables.NorthHandDiscard(H) <> "P" Then
                            If H + 1 > DataVariables.NorthClubEndAt Then GoTo CheckCards

                            H = H + 1
                        End If

                        BigJokerInHand = "Y"
                        PointerBigJokerInHand = H
                        Pointer = H

                        GoTo CardFound
                    Else
                        GoTo ToBeTrumped
                    End If

                End If
            End If

CheckCards:

            If DataVariables.NorthHandDiscard(H) = "P" Then
                GoTo CardFound
            End If

            ' Example of the beating test: WinningCardValue 5 is beaten by 9 and by 0 or 1 but not
            ' by 3; with WinningCardValue 1 only values above 1 pass. The first beating card fixes
            ' Pointer and NonJokerCardValue, and each beating card moves NonJokerPointer and
            ' FinalNorthHand.
            If DataVariables.SortedNorthHandValue(H) > DataVariables.WinningCardValue Or (DataVariables.SortedNorthHandValue(H) < 2 And DataVariables.WinningCardValue > 1) Then
                If Pointer = -1 Then
                    Pointer = H
                    NonJokerCardValue = DataVariables.SortedNorthHandValue(H)
                End If
                NonJokerPointer = H
                FinalNorthHand = DataVariables.SortedNorthHandValue(H)
                ' A card above a winning value that is itself above 1 ends the scan at once; any
                ' other beating card lets the scan continue to look for a later one.
                If FinalNorthHand > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then GoTo LowestNumericCard
                End If
                GoTo CardFound
            ElseIf DataVariables.SortedNorthHandValue(H) > DataVariables.WinningCardValue Then
                If NonJokerPointer <= Pointer Then
                    H = Pointer
                Else
                    H = NonJokerPointer
                End If
            Else
                ' A card that does not beat the winning value is passed over.
                GoTo CardFound
            End If
' Play step for the beating search, the same as in NorthClubPlayHighestExcludingJokers; afterwards
' control goes to the shared finish.
High_Ranking_Card:
            If DataVariables.SortedNorthHandValue(H) = 0 Then
                If DataVariables.NorthHandDiscard(H) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                    If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
                End If
            End If

            DataVariables.NorthHandDiscard(H) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)
            WinningCardValue = DataVariables.SortedNorthHandValue(H)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)

            DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
            DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1

            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
            End If

            GoTo ClubsWithJockersToBeCheckedFinished

' The scan's advance step, taken for played cards, non-beating cards and beating cards that do not
' end the search.
CardFound:
            H = H + 1
            If DataVariables.NorthClubEndAt >= H Then GoTo CheckCards
' Final choice, tried in order: the preselected card when no beating card was found; the latest
' beating card when PlayLead is "E"; the first beating card when its value is above 0 and below
' the latest; a preselected value-0 card when the winning value is 1; then the latest beating
' card.
LowestNumericCard:
            If NonJokerPointer = -1 Then
                If Pointer <> -1 Then
                    H = Pointer
                    GoTo High_Ranking_Card
                End If
            End If

            If NonJokerPointer <> -1 And DataVariables.PlayLead = "E" Then
                H = NonJokerPointer
                GoTo High_Ranking_Card
            End If
            ' Example: with WinningCardValue 0, beating values 3 and then 8 set Pointer at the 3
            ' and NonJokerPointer at the 8; because 3 is nonzero and below 8, the 3 is played.
            If Pointer <= NonJokerPointer And NonJokerCardValue < FinalNorthHand And NonJokerCardValue <> -1 And NonJokerCardValue <> 0 Then
                H = Pointer
                If DataVariables.SortedNorthHandValue(H) = 0 Then
                    If DataVariables.NorthHandDiscard(H) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = "" : GoTo High_Ranking_Card
                        If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = "" : GoTo High_Ranking_Card
                    End If
                End If
                GoTo High_Ranking_Card
            End If
            If Pointer > -1 Then
                ' A value-0 card at Pointer here can only come from the trump preselection,
                ' because with a winning value of 1 the scan never counts a value-0 card as
                ' beating.
                If DataVariables.SortedNorthHandValue(Pointer) = 0 And DataVariables.WinningCardValue = 1 Then
                    H = Pointer

                    If DataVariables.SortedNorthHandValue(H) = 0 Then
                        If DataVariables.NorthHandDiscard(H) <> "P" Then
                            If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = "" : GoTo High_Ranking_Card
                            If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = "" : GoTo High_Ranking_Card
                        End If
                    End If
                    GoTo High_Ranking_Card
                End If
            End If

            ' Default: the latest beating card, which is the card that ended the scan early when
            ' it topped a winning value above 1.
            If NonJokerPointer >= 0 Then
                H = NonJokerPointer
                If DataVariables.SortedNorthHandValue(H) = 0 Then
                    If DataVariables.NorthHandDiscard(H) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = "" : GoTo High_Ranking_Card
                        If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = "" : GoTo High_Ranking_Card
                    End If
                End If
                GoTo High_Ranking_Card
            End If

            If Pointer >= 0 Then
                H = Pointer
                If DataVariables.SortedNorthHandValue(H) = 0 Then
                    If DataVariables.NorthHandDiscard(H) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = "" : GoTo High_Ranking_Card
                        If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = "" : GoTo High_Ranking_Card
                    End If
                End If

                GoTo High_Ranking_Card
            End If

            If BigJokerInHand = "Y" Then
                H = PointerBigJokerInHand

                If DataVariables.NorthHandDiscard(H) = 0 Then
                    If DataVariables.SortedNorthHandJokerValue(H) = 1 Then
                        DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = "" : GoTo High_Ranking_Card
                    End If
                End If
                If DataVariables.NorthHandDiscard(H) = 0 Then
                    If DataVariables.SortedNorthHandJokerValue(H) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = "" : GoTo High_Ranking_Card
                    End If
                End If

                GoTo High_Ranking_Card

            End If

' Pointer = -1 means nothing was preselected, so the lowest club for direction "D" is played,
' keeping the ace and the jokers for last. Otherwise the range is walked down from NorthClubEndAt
' and the first unplayed card found is played.
ToBeTrumped:
            ' With no club chosen, the play goes to NorthClubPlayHighestExcludingJokers, which
            ' makes its own finish calls; Exit Sub keeps those calls from running a second time
            ' here.
            If Pointer = -1 Then
                NorthClubPlayHighestExcludingJokers()
                Exit Sub
            End If

            H = DataVariables.NorthClubEndAt

FindNextCard:
            If DataVariables.NorthHandDiscard(H) = "P" Then GoTo FindNextCardDone

            If DataVariables.SortedNorthHandValue(H) = 0 Then
                If DataVariables.NorthHandDiscard(H) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                    If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
                End If
            End If

            DataVariables.NorthHandDiscard(H) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)
            WinningCardValue = DataVariables.SortedNorthHandValue(H)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)

            DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
            DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
            End If

            GoTo ClubsWithJockersToBeCheckedFinished

FindNextCardDone:
            H = H - 1
            If H >= DataVariables.NorthClubStartAt Then GoTo FindNextCard
            Exit Sub

        End If
' Direction "U" path: walks down from NorthClubEndAt and plays the first unplayed club whose value
' is not above WinningCardValue. Example: with WinningCardValue 6 and unplayed values 12, 9, 4
' from the top, 12 and 9 are skipped and 4 is played.
CheckHighestCards:
        H = DataVariables.NorthClubEndAt
CheckAllCards:
        If DataVariables.NorthHandDiscard(H) = "P" Then GoTo ToBeTrumpedLowestNumericCard
        ' On the second pass (SearchDone "Y") the value test is dropped, so when no club is at or
        ' below the winning value, the topmost unplayed club is played.
        If SearchDone <> "Y" Then
            If DataVariables.SortedNorthHandValue(H) > DataVariables.WinningCardValue Then GoTo ToBeTrumpedLowestNumericCard
        End If

        ' Play step for this path, the same as High_Ranking_Card: joker flags, "P" mark, stored
        ' suit and value, record, image and both club counts.
        If DataVariables.SortedNorthHandValue(H) = 0 Then
            If DataVariables.NorthHandDiscard(H) <> "P" Then
                If DataVariables.SortedNorthHandJokerValue(H) = 1 Then DataVariables.BigJokerPlayed = "Y" : DataVariables.NorthPlayedBigJoker = "Y" : DataVariables.NorthBigJoker = ""
                If DataVariables.SortedNorthHandJokerValue(H) = 2 Then DataVariables.SmallJokerPlayed = "Y" : DataVariables.NorthPlayedSmallJoker = "Y" : DataVariables.NorthSmallJoker = ""
            End If
        End If


        DataVariables.NorthHandDiscard(H) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(H)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(H)
        WinningCardValue = DataVariables.SortedNorthHandValue(H)
        SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(H), DataVariables.SortedNorthHandValue(H))
        DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(H)

        DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
        DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1

        If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
        End If

        GoTo ClubsWithJockersToBeCheckedFinished
' Reached for played cards and, on the first pass, for cards above the winning value; the walk
' then moves one slot down.
ToBeTrumpedLowestNumericCard:
        NonJokerPointer = H

BelowAllCardsChecked:
        H = H - 1
        If H >= DataVariables.NorthClubStartAt Then GoTo CheckAllCards

        ' Below NorthClubStartAt on the first pass, the walk restarts from the top with the value
        ' test turned off.
        SearchDone = "Y"
        GoTo CheckHighestCards

ClubsWithJockersToBeCheckedFinished:

        ' Shared finish for every play made inside this routine, the same two calls that end
        ' NorthClubPlayHighestExcludingJokers.
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub

End Module
