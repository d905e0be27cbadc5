' Chooses and plays East's diamond when a diamond has been led, then refreshes East's stored
' diamond range values. EastDiamondsBeatTheFallenCard reads shared DataVariables state: the sorted
' hand arrays, the per-suit start and end indexes, the "P" played markers and WinningCardValue. It
' picks one index, marks that card played, shows it on frmPlayTable and lowers the diamond counts.
' Each play path then jumps to one tail that calls ResetEastSuitRange("D") and then
' RecordEastResults, so the ranges are rebuilt only after the card is marked and counted.
' ResetEastSuitRange recomputes a suit's highest, lowest, second-highest and second-lowest
' unplayed values, treating a range's first index as its top card and value 1 as above all others.
Partial Module East

    '//==================================================================================================================
    '// EAST DIAMONDS - USE WHEN WEST HAS THE LEAD - WEST PLAYED A DIAMOND
    '//==================================================================================================================
    Public Sub EastDiamondsBeatTheFallenCard()
        ' WinningDiamond holds the index of the first diamond found to beat the winning card, an
        ' unplayed ace included, and StopSearchDiamond holds the index of the latest one;
        ' FirstWinningDiamond and TempValue hold their values. FirstWinningDiamond stays 0 when
        ' the ace set WinningDiamond, and the choice at BeatTopEastDiamond relies on that.
        Dim FirstWinningDiamond As Integer
        Dim TempValue As Integer
        Dim CardPlayed As Integer
        Dim WinningDiamond As Integer = -1
        Dim I As Integer
        Dim StopSearchDiamond As Integer
        ' Becomes "Y" after one pass of the low-diamond scan finds no card at or under the winning
        ' value, so the next pass may take any unplayed diamond.
        Dim PlayAnyDiamond As String = ""

        ' -1 means no diamond has yet beaten the winning card by value; the choice after the
        ' search tests this sentinel.
        StopSearchDiamond = -1

        '//==========================================================================================================================================
        '//==========================================================================================================================================
        If (DataVariables.PlayHandDirection = "U") Then GoTo EastPlayLowDiamond
        ' When PlayHandDirection is "U", play has already gone to the low-diamond routine.
        ' Otherwise, when diamonds are not trumps and WasTrumped is "Y", the search is skipped and
        ' the follow-suit path plays a diamond.
        If (DataVariables.PlayTrumpSuit <> "D") Then
            If (DataVariables.WasTrumped = "Y") Then GoTo EastFollowWithDiamond
        End If

        '//==========================================================================================================================================
        '// FIND A DIAMOND IN EAST HAND THAT BEATS THE WINNING CARD
        '//==========================================================================================================================================
        I = DataVariables.EastDiamondStartAt
' Search loop over East's diamond range from EastDiamondStartAt toward EastDiamondEndAt, one index
' per pass through NextWinningDiamond; passing the end falls into BeatTopEastDiamond.
SearchWinningDiamond:
        ' An unplayed ace (value 1) is stored as WinningDiamond without setting
        ' FirstWinningDiamond or StopSearchDiamond, because 1 would fail the plain greater-than
        ' test below.
        If (DataVariables.EastHandDiscard(I) <> "P") Then
            If (DataVariables.SortedEastHandValue(I) = 1) Then
                WinningDiamond = I
                GoTo NextWinningDiamond
            End If
        End If

        ' Cards already marked "P" take no part in the search.
        If (DataVariables.EastHandDiscard(I) = "P") Then GoTo NextWinningDiamond

        ' A card qualifies when its value exceeds WinningCardValue, or when it is below 2 while
        ' the winning card is above 1.
        If (DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue) Or ((DataVariables.SortedEastHandValue(I) < 2) And (DataVariables.WinningCardValue > 1)) Then
            ' Only the first qualifying card fills WinningDiamond and FirstWinningDiamond, and
            ' only if an ace has not set WinningDiamond already.
            If (WinningDiamond = -1) Then
                WinningDiamond = I
                FirstWinningDiamond = DataVariables.SortedEastHandValue(I)
            End If

            ' StopSearchDiamond and TempValue follow the most recent qualifying card.
            StopSearchDiamond = I
            TempValue = DataVariables.SortedEastHandValue(I)

            ' Against a winning card above 1, the scan stops at the first qualifying card and goes
            ' straight to the choice. Example: winning value 9 and diamonds 1, 12, 5 from the
            ' range start: the ace sets WinningDiamond to the start index, 12 sets
            ' StopSearchDiamond to the next index, and the jump happens there. When
            ' WinningCardValue is 1 or less the scan runs to the end, so StopSearchDiamond ends on
            ' the last qualifying card.
            If (TempValue > DataVariables.WinningCardValue) Then
                If (DataVariables.WinningCardValue > 1) Then
                    GoTo BeatTopEastDiamond
                End If
            End If
            GoTo NextWinningDiamond
        End If

        If (DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue) Then
            If (StopSearchDiamond <= WinningDiamond) Then
                I = WinningDiamond
                GoTo NextWinningDiamond
            End If
            I = StopSearchDiamond
            GoTo NextWinningDiamond
        End If
        GoTo NextWinningDiamond

EastPlayDiamondNow:
        '//==========================================================================================================================================
        '// PLAY THE SELECTED DIAMOND
        '//==========================================================================================================================================
        DataVariables.EastHandDiscard(I) = "P"
        ' These two values are what RecordEastResults receives in the tail.
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)

        CardPlayed = DataVariables.SortedEastHandValue(I)

        ' Logs the card for East and shows its image in the East slot of the play table.
        RecordPlayedCard("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(I)
        ' Both diamond counters drop by one; ResetEastSuitRange returns early once
        ' EastTotalDiamondCount reaches 0, so this must happen before the tail.
        DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1

        DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1

        ' East's trump range is rebuilt when diamonds are the trump suit, or when East's selected
        ' trump is "N" while the held selection is "D".
        If (DataVariables.PlayTrumpSuit = "D") Or ((DataVariables.SelectedEastTrumpSuit = "N") And (DataVariables.HoldSelectedEastTrumpSuit = "D")) Then
            ResetEastTrumpRange()
        End If
        ' Jumps to the common tail so control does not fall into the search loop below.
        GoTo EastPlayHighestDiamondPlayed

' Advance step of the search loop, also the target for the ace and for already-played cards.
NextWinningDiamond:
        I = I + 1
        ' The test comes after each pass, so the start index is always examined once, even when
        ' the end index is below it.
        If (DataVariables.EastDiamondEndAt >= I) Then GoTo SearchWinningDiamond

' Choice order: a lone ace; then the latest qualifying card when PlayLead is "S"; then the first
' qualifying card when it was not the ace and its value is below TempValue; otherwise the latest
' qualifying card. In the 1, 12, 5 example against 9, FirstWinningDiamond is 0, so the last rule
' plays the 12 and the ace stays in hand.
BeatTopEastDiamond:

        ' Only an ace qualified, so the ace is played.
        If (StopSearchDiamond = -1) Then
            If (WinningDiamond <> -1) Then
                I = WinningDiamond
                GoTo EastPlayDiamondNow
            End If
        End If

        ' With PlayLead "S", the latest qualifying card is chosen before the remaining rules are
        ' tried.
        If (StopSearchDiamond <> -1) And (DataVariables.PlayLead = "S") Then
            I = StopSearchDiamond
            GoTo EastPlayDiamondNow
        End If

        ' FirstWinningDiamond <> 0 rules out the case where WinningDiamond came from the ace
        ' branch.
        If (WinningDiamond <= StopSearchDiamond) And (FirstWinningDiamond < TempValue) And (FirstWinningDiamond <> 0) Then
            I = WinningDiamond
            GoTo EastPlayDiamondNow
        End If

        ' Any recorded qualifying card is played here, so control passes below only when nothing
        ' qualified at all.
        If (StopSearchDiamond > -1) Then
            I = StopSearchDiamond
            GoTo EastPlayDiamondNow
        End If

' Reached by the trumped-trick jump or when nothing qualified; in both cases WinningDiamond is
' still -1.
EastFollowWithDiamond:
        '//==========================================================================================================================================
        '// NO WINNING DIAMOND - FOLLOW SUIT WITH A DIAMOND
        '//==========================================================================================================================================
        If (WinningDiamond = -1) Then
            ' Takes the first unplayed card from the range start, which ResetEastSuitRange treats
            ' as the highest remaining diamond.
            For I = DataVariables.EastDiamondStartAt To DataVariables.EastDiamondEndAt
                If (DataVariables.EastHandDiscard(I) <> "P") Then Exit For
            Next
            ' Plays through the shared step, so the counts and trump range change the same way as
            ' for a winning card.
            GoTo EastPlayDiamondNow
        End If

        For I = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
            If (DataVariables.EastHandDiscard(I) = "P") Then
            Else
                DataVariables.EastHandDiscard(I) = "P"
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)

                CardPlayed = DataVariables.SortedEastHandValue(I)

                RecordPlayedCard("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
                frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(I)
                DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1

                DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1

                If (DataVariables.PlayTrumpSuit = "D") Or ((DataVariables.SelectedEastTrumpSuit = "N") And (DataVariables.HoldSelectedEastTrumpSuit = "D")) Then
                    ResetEastTrumpRange()
                End If
                GoTo EastPlayHighestDiamondPlayed
            End If
        Next

        If (DataVariables.PlayTrumpSuit <> "D") Then
            If (DataVariables.WasTrumped = "Y") Then GoTo EastPlayTrumpedDiamond
        End If

        I = DataVariables.EastDiamondStartAt
        If (DataVariables.EastHandDiscard(I) = "P") Then
        Else
            DataVariables.EastHandDiscard(I) = "P"
            DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
            DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)

            CardPlayed = DataVariables.SortedEastHandValue(I)

            RecordPlayedCard("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
            frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(I)
            DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1

            DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1

            If (DataVariables.PlayTrumpSuit = "D") Or ((DataVariables.SelectedEastTrumpSuit = "N") And (DataVariables.HoldSelectedEastTrumpSuit = "D")) Then
                ResetEastTrumpRange()
            End If
            GoTo EastPlayHighestDiamondPlayed
        End If
        I = I + 1
        If (DataVariables.EastDiamondEndAt >= I) Then GoTo SearchWinningDiamond
        Exit Sub

' Used when PlayHandDirection is "U". The scan runs from EastDiamondEndAt back toward the start
' and takes the first unplayed card not above WinningCardValue. If a pass plays nothing,
' PlayAnyDiamond is set and the next pass takes the first unplayed card from the end. Example:
' winning value 7 with 12, 9, 4 unplayed plays 4; with only 12 and 9 unplayed, the first pass
' skips both and the second plays 9.
EastPlayLowDiamond:
        '//==========================================================================================================================================
        '// PLAY THE LOWEST DIAMOND THAT DOES NOT BEAT THE WINNING CARD - OTHERWISE THE LOWEST DIAMOND
        '//==========================================================================================================================================
        Do
            For I = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
                If (DataVariables.EastHandDiscard(I) = "P") Then
                Else
                    ' The empty first branch lets any unplayed card through once PlayAnyDiamond is
                    ' "Y"; before that, cards above the winning value are skipped.
                    If (PlayAnyDiamond = "Y") Then
                    ElseIf (DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue) Then
                        Continue For
                    End If

                    ' Same play steps as EastPlayDiamondNow, repeated in place, ending with the
                    ' jump to the tail.
                    DataVariables.EastHandDiscard(I) = "P"
                    DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
                    DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)

                    CardPlayed = DataVariables.SortedEastHandValue(I)

                    RecordPlayedCard("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
                    frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(I)
                    DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1

                    DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1

                    If (DataVariables.PlayTrumpSuit = "D") Or ((DataVariables.SelectedEastTrumpSuit = "N") And (DataVariables.HoldSelectedEastTrumpSuit = "D")) Then
                        ResetEastTrumpRange()
                    End If
                    GoTo EastPlayHighestDiamondPlayed
                End If
            Next
            ' The Do loop repeats until a card is played; the GoTo to the tail is its only exit.
            PlayAnyDiamond = "Y"
        Loop

EastPlayTrumpedDiamond:
        '//==========================================================================================================================================
        '// THIS TRICK WAS TRUMPED - KEEP THE ACE OF DIAMONDS, PLAY ANOTHER DIAMOND
        '//==========================================================================================================================================
        I = DataVariables.EastDiamondStartAt
SearchTrumpedDiamond:
        If (DataVariables.EastHandDiscard(I) <> "P") Then
            If (DataVariables.SortedEastHandValue(I) = 1) Then GoTo SkipAceDiamond
        End If

        If (DataVariables.EastHandDiscard(I) = "P") Then GoTo NextWinningDiamond

EastPlayDiamondNow3:
        DataVariables.EastHandDiscard(I) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)
        CardPlayed = DataVariables.SortedEastHandValue(I)

        RecordPlayedCard("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(I)
        DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1

        DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1

        If (DataVariables.PlayTrumpSuit = "D") Or ((DataVariables.SelectedEastTrumpSuit = "N") And (DataVariables.HoldSelectedEastTrumpSuit = "D")) Then
            ResetEastTrumpRange()
        End If
        GoTo EastPlayHighestDiamondPlayed

SkipAceDiamond:
        StopSearchDiamond = I
        I = I + 1
        If (DataVariables.EastDiamondEndAt >= I) Then GoTo SearchTrumpedDiamond

        If (DataVariables.SortedEastHandValue(DataVariables.EastDiamondStartAt) = 1) Then
            If (DataVariables.EastHandDiscard(DataVariables.EastDiamondStartAt) <> "P") Then
                I = DataVariables.EastDiamondStartAt
                GoTo EastPlayDiamondNow3
            End If
        End If

' Common tail: each play above jumps here after marking its card and lowering the counts, so the
' recomputed range already excludes the card.
EastPlayHighestDiamondPlayed:
        '//==========================================================================================================================================
        '// (LAST) END OF PLAY - FIND HIGHEST DIAMOND IN HAND
        '//==========================================================================================================================================
        ResetEastSuitRange("D")

        ' Reports the card just played, using the suit and value stored in the play step.
        RecordEastResults(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)

        '//==========================================================================================================================================
        '//==========================================================================================================================================

    End Sub
    '//======================================================================================================================
    '//======================================================================================================================

    Public Sub ResetEastSuitRange(ByRef Suit As String)
        ' Recomputes East's highest, lowest, second-highest and second-lowest unplayed values for
        ' the suit letter given ("S", "H", "C" or "D") in the shared DataVariables fields. The
        ' first phase sets highest and lowest, then EastDefaultSuit dispatches on the same letter
        ' again for the second-value phase. A suit whose total count is 0 returns at once and
        ' leaves its old values in place, so callers must lower the count and mark the card first.
        Dim i As Integer

        If (Suit = "S") Then GoTo EastSpades
        If (Suit = "H") Then GoTo EastHearts
        If (Suit = "C") Then GoTo EastClubs
        If (Suit = "D") Then GoTo EastDiamonds

        ' A letter other than the four suits reaches EastDefaultSuit, matches nothing there and
        ' returns without changing any field.
        GoTo EastDefaultSuit
        '//==========================================================================================================================================
        '// FIND EAST HAND PLAY RANGES - EXCLUDING CARDS ALREADY PLAYED - ASCENDING ORDER =============================================================
        '//==========================================================================================================================================
EastSpades:
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW SPADE
        '//-------------------------------------------------------------------------------------------------------------------------------
        If (DataVariables.EastTotalSpadeCount = 0) Then Exit Sub
        '//-------------------------------------------------------------------------------------------------------------------------------

        i = DataVariables.EastSpadeStartAt
        ' An unplayed ace at the range start makes both highest and lowest 1 and skips both scans,
        ' even when lower cards remain; the second-value phase still finds those. Example: 1, 10,
        ' 6, 3 unplayed gives highest 1, lowest 1, second highest 10 and second lowest 3.
        If (DataVariables.EastHandDiscard(i) <> "P") Then
            If (DataVariables.SortedEastHandValue(i) = 1) Then
                DataVariables.EastHighestRemainingSpadeValue = 1
                DataVariables.EastLowestRemainingSpadeValue = 1
                GoTo EastDefaultSuit
            End If
        End If
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST HIGHEST SPADE
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastSpadeStartAt
        ' Highest is the first unplayed card scanning forward from the range start; Exit Do keeps
        ' that first hit.
        Do While i <= DataVariables.EastSpadeEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastHighestRemainingSpadeValue = DataVariables.SortedEastHandValue(i)
                Exit Do
            End If
            i = i + 1
        Loop
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW SPADE
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastSpadeEndAt
        ' Lowest is the first unplayed card scanning back from the range end. If every card in the
        ' range is marked "P", both scans leave the earlier values unchanged.
        Do While i >= DataVariables.EastSpadeStartAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastLowestRemainingSpadeValue = DataVariables.SortedEastHandValue(i)
                GoTo EastDefaultSuit
            End If
            i = i - 1
        Loop
        GoTo EastDefaultSuit
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastHearts:
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW HEART
        '//-------------------------------------------------------------------------------------------------------------------------------
        If (DataVariables.EastTotalHeartCount = 0) Then Exit Sub
        '//-------------------------------------------------------------------------------------------------------------------------------

        i = DataVariables.EastHeartStartAt
        ' Hearts repeat the spade steps with the heart range, count and fields.
        If (DataVariables.EastHandDiscard(i) <> "P") Then
            If (DataVariables.SortedEastHandValue(i) = 1) Then
                DataVariables.EastHighestRemainingHeartValue = 1
                DataVariables.EastLowestRemainingHeartValue = 1
                GoTo EastDefaultSuit
            End If
        End If
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST HIGHEST HEART
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastHeartStartAt
        Do While i <= DataVariables.EastHeartEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastHighestRemainingHeartValue = DataVariables.SortedEastHandValue(i)
                Exit Do
            End If
            i = i + 1
        Loop
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW HEART
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastHeartEndAt
        Do While i >= DataVariables.EastHeartStartAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastLowestRemainingHeartValue = DataVariables.SortedEastHandValue(i)
                GoTo EastDefaultSuit
            End If
            i = i - 1
        Loop
        GoTo EastDefaultSuit
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastClubs:
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW CLUB
        '//-------------------------------------------------------------------------------------------------------------------------------
        If (DataVariables.EastTotalClubCount = 0) Then Exit Sub
        '//-------------------------------------------------------------------------------------------------------------------------------

        i = DataVariables.EastClubStartAt
        ' Clubs repeat the same steps with the club range, count and fields.
        If (DataVariables.EastHandDiscard(i) <> "P") Then
            If (DataVariables.SortedEastHandValue(i) = 1) Then
                DataVariables.EastHighestRemainingClubValue = 1
                DataVariables.EastLowestRemainingClubValue = 1
                GoTo EastDefaultSuit
            End If
        End If
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST HIGHEST CLUB
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastClubStartAt
        Do While i <= DataVariables.EastClubEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastHighestRemainingClubValue = DataVariables.SortedEastHandValue(i)
                Exit Do
            End If
            i = i + 1
        Loop
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW CLUB
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastClubEndAt
        Do While i >= DataVariables.EastClubStartAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastLowestRemainingClubValue = DataVariables.SortedEastHandValue(i)
                GoTo EastDefaultSuit
            End If
            i = i - 1
        Loop
        GoTo EastDefaultSuit
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastDiamonds:
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW DIAMOND
        '//-------------------------------------------------------------------------------------------------------------------------------
        If (DataVariables.EastTotalDiamondCount = 0) Then Exit Sub
        '//-------------------------------------------------------------------------------------------------------------------------------

        i = DataVariables.EastDiamondStartAt
        ' Diamonds repeat the steps; here the lowest scan ends with Exit Do and falls into
        ' EastDefaultSuit instead of jumping there, with the same effect.
        If (DataVariables.EastHandDiscard(i) <> "P") Then
            If (DataVariables.SortedEastHandValue(i) = 1) Then
                DataVariables.EastHighestRemainingDiamondValue = 1
                DataVariables.EastLowestRemainingDiamondValue = 1
                GoTo EastDefaultSuit
            End If
        End If
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST HIGHEST DIAMOND
        '//-------------------------------------------------------------------------------------------------------------------------------
        i = DataVariables.EastDiamondStartAt
        Do While i <= DataVariables.EastDiamondEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastHighestRemainingDiamondValue = DataVariables.SortedEastHandValue(i)
                Exit Do
            End If
            i = i + 1
        Loop
        '//-------------------------------------------------------------------------------------------------------------------------------
        '// EAST LOW DIAMOND
        '//-------------------------------------------------------------------------------------------------------------------------------

        i = DataVariables.EastDiamondEndAt
        Do While i >= DataVariables.EastDiamondStartAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            Else
                DataVariables.EastLowestRemainingDiamondValue = DataVariables.SortedEastHandValue(i)
                Exit Do
            End If
            i = i - 1
        Loop
        '//==========================================================================================================================================

        '//==========================================================================================================================================
        '// FIND EAST HAND SECOND HIGHEST PLAY RANGES - EXCLUDING CARDS ALREADY PLAYED
        '//==========================================================================================================================================
EastDefaultSuit:

        ' Second phase, which relies on the highest and lowest values just set for the same suit.
        If (Suit = "S") Then GoTo EastSecondSpades
        If (Suit = "H") Then GoTo EastSecondHearts
        If (Suit = "C") Then GoTo EastSecondClubs
        If (Suit = "D") Then GoTo EastSecondDiamonds

        ' Reached only for a letter that is not one of the four suits.
        Exit Sub
EastSecondSpades:
        If (DataVariables.EastTotalSpadeCount = 0) Then Exit Sub

        ' Second highest is the first unplayed card from the start whose value differs from the
        ' highest, and -1 when there is none. Example: 12, 8, 5 with 12 played gives highest 8 and
        ' lowest 5, so second highest 5 and second lowest 8; with one card left, both second
        ' values are -1.
        For i = DataVariables.EastSpadeStartAt To DataVariables.EastSpadeEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastHighestRemainingSpadeValue) Then
            Else
                DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.SortedEastHandValue(i)
                GoTo EastSecondLowestSpade
            End If
        Next
        DataVariables.EastSecondHighestRemainingSpadeValue = -1

' Second lowest scans back from the range end for the first unplayed value that differs from the
' lowest, and is -1 when none is found.
EastSecondLowestSpade:
        '//-------------------------------------------------------------------------------------------------------------------------------
        For i = DataVariables.EastSpadeEndAt To DataVariables.EastSpadeStartAt Step -1
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastLowestRemainingSpadeValue) Then
            Else
                DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.SortedEastHandValue(i)
                Exit Sub
            End If
        Next
        DataVariables.EastSecondLowestRemainingSpadeValue = -1

        Exit Sub
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastSecondHearts:
        If (DataVariables.EastTotalHeartCount = 0) Then Exit Sub

        ' Hearts follow the same two scans with their own fields.
        For i = DataVariables.EastHeartStartAt To DataVariables.EastHeartEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastHighestRemainingHeartValue) Then
            Else
                DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.SortedEastHandValue(i)
                GoTo EastSecondLowestHeart
            End If
        Next
        DataVariables.EastSecondHighestRemainingHeartValue = -1

EastSecondLowestHeart:
        '//-------------------------------------------------------------------------------------------------------------------------------
        For i = DataVariables.EastHeartEndAt To DataVariables.EastHeartStartAt Step -1
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastLowestRemainingHeartValue) Then
            Else
                DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.SortedEastHandValue(i)
                Exit Sub
            End If
        Next
        DataVariables.EastSecondLowestRemainingHeartValue = -1

        Exit Sub
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastSecondClubs:
        If (DataVariables.EastTotalClubCount = 0) Then Exit Sub

        ' Clubs follow the same two scans with their own fields.
        For i = DataVariables.EastClubStartAt To DataVariables.EastClubEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastHighestRemainingClubValue) Then
            Else
                DataVariables.EastSecondHighestRemainingClubValue = DataVariables.SortedEastHandValue(i)
                GoTo EastSecondLowestClub
            End If
        Next
        DataVariables.EastSecondHighestRemainingClubValue = -1

EastSecondLowestClub:
        '//-------------------------------------------------------------------------------------------------------------------------------
        For i = DataVariables.EastClubEndAt To DataVariables.EastClubStartAt Step -1
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastLowestRemainingClubValue) Then
            Else
                DataVariables.EastSecondLowestRemainingClubValue = DataVariables.SortedEastHandValue(i)
                Exit Sub
            End If
        Next
        DataVariables.EastSecondLowestRemainingClubValue = -1

        Exit Sub
        '//==========================================================================================================================================
        '//==========================================================================================================================================
EastSecondDiamonds:
        If (DataVariables.EastTotalDiamondCount = 0) Then Exit Sub

        ' The comparison is by value, not index, so the card holding the highest value is skipped
        ' wherever it sits in the range.
        For i = DataVariables.EastDiamondStartAt To DataVariables.EastDiamondEndAt
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastHighestRemainingDiamondValue) Then
            Else
                DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.SortedEastHandValue(i)
                GoTo EastSecondLowestDiamond
            End If
        Next
        DataVariables.EastSecondHighestRemainingDiamondValue = -1

EastSecondLowestDiamond:
        '//-------------------------------------------------------------------------------------------------------------------------------
        For i = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
            If (DataVariables.EastHandDiscard(i) = "P") Then
            ElseIf (DataVariables.SortedEastHandValue(i) = DataVariables.EastLowestRemainingDiamondValue) Then
            Else
                DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.SortedEastHandValue(i)
                Exit Sub
            End If
        Next
        ' Each suit's block ends in Exit Sub, so one call updates only the requested suit.
        DataVariables.EastSecondLowestRemainingDiamondValue = -1
        '//==========================================================================================================================================
        '//==========================================================================================================================================
        Exit Sub

    End Sub

End Module
