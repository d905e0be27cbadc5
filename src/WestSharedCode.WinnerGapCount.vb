' Counts how many further cards West holds in one suit that continue an unbroken run from a given
' card, and returns that count through NumberOfWinners. The routine reads only shared
' DataVariables state: the suit's start and end positions in SortedWestHandValue, the
' WestHandDiscard marks, the per-rank status tables for the suit, and the Jokers,
' PlayHandDirection and WinningBidder settings. For the chosen suit it first finds the card equal
' to CheckCard. It then walks on past that card, skipping positions marked "P", and counts each
' next card that is one away from the last counted card or that matches the first rank not marked
' "P" in a status table. Direction "D" walks down from the suit's end position and any other
' direction walks up. WinningBidder "W" makes the gap test use the Declarer status tables, while
' any other bidder uses the Play tables, and the first card that breaks the run ends the call.
Partial Module WestSharedCode
    ''' <summary>
    ''' Suit must be "S", "H", "C" or "D"; any other letter falls through every suit block and
    ''' leaves NumberOfWinners at 0. CheckCard is only read, so NumberOfWinners is the sole output.
    ''' Nothing here fills the suit positions, discard marks or status tables, so callers must have
    ''' them set before calling.
    ''' </summary>
    Public Sub WestWinnerGapCount(ByRef Suit As String, ByRef CheckCard As Integer, ByRef NumberOfWinners As Integer)

        ' Reset first so that every Return below reports either 0 or the number of winners counted
        ' before the card that broke the run.
        NumberOfWinners = 0

        Dim OriginalCheckCard As Integer
        Dim CheckCardValue As Integer
        Dim LoopCount As Integer
        Dim LoopEndAt As Integer

        OriginalCheckCard = CheckCard

        ' TempDirectionalCheckCard is the index into the suit status tables for the rank the run
        ' must reach next. It moves in step with each counted card and, across a gap, past every
        ' rank marked "P".
        Dim TempDirectionalCheckCard As Integer

        ' The starting index depends on direction and on Jokers. With Jokers "Y", card values are
        ' compared to the index directly, so an upward walk starts one above CheckCard. Example:
        ' up with jokers and CheckCard 11 gives index 12 and goes on, while CheckCard 12 gives 13
        ' and returns 0 at once.
        If DataVariables.PlayHandDirection = "U" Then
            If DataVariables.Jokers = "Y" Then
                TempDirectionalCheckCard = OriginalCheckCard + 1  ' we have to look at the -1  number if playing in Up direction
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                ' Without jokers a card is later compared to the index minus one, so the upward
                ' start index is CheckCard unchanged, with the same 13 ceiling.
                TempDirectionalCheckCard = OriginalCheckCard   ' curreection however
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If

        Else
            ' Downward starts sit one below CheckCard in both modes, but the lower bound differs.
            ' With jokers, index 0 is still allowed, so CheckCard 1 proceeds and CheckCard 0
            ' returns 0.
            If DataVariables.Jokers = "Y" Then
                TempDirectionalCheckCard = OriginalCheckCard - 1   ' correction 06 25 2016
                If TempDirectionalCheckCard < 0 Then
                    Return
                End If
            Else
                ' Without jokers the lowest downward start index is 2. Example: CheckCard 3 gives
                ' 2 and proceeds; CheckCard 2 gives 1 and returns 0.
                TempDirectionalCheckCard = OriginalCheckCard - 1
                If TempDirectionalCheckCard < 2 Then
                    Return
                End If
            End If
        End If

        Dim TempCardCount As Integer
        Dim CurrentCheckCard As Integer

        ' CurrentCheckCard holds the value of the last card accepted into the run. Every distance
        ' test below is measured from it, starting at CheckCard.
        CurrentCheckCard = CheckCard

        ' Suit blocks are tried in the order S, H, C, D, and each one jumps to the next label when
        ' the letter differs. Every path inside a block ends in Return, so exactly one block runs
        ' for a valid letter.
        If Suit <> "S" Then
            GoTo SkipDeclarerSpades
        End If
        ' A suit holding fewer than three West cards returns 0 without scanning.
        If DataVariables.WestTotalSpadeCount < 3 Then
            Return
        End If
        ' Only "D" takes the downward walk from the suit's last position; any other direction
        ' value walks up from WestSpadeStartAt.
        If DataVariables.PlayHandDirection = "D" Then
            GoTo DeclarerSpades
        End If

        LoopCount = DataVariables.WestSpadeStartAt
        LoopEndAt = DataVariables.WestSpadeEndAt

        ' WinningBidder "W" runs the Winner loop, whose gap test reads DeclarerSpadesStatus. Any
        ' other bidder runs the CheckGapCount loop, which reads PlaySpadesStatus. Apart from the
        ' table used, the two loops take the same steps.
        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestPlaySpadesCheckGapCount
        End If

TopOfWestPlaySpadesWinnertoLowCardGapCount:

        ' Find CheckCard among West's spades. If no position in the range holds that value, the
        ' scan runs past WestSpadeEndAt and returns 0.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlaySpadesWinnerSkipCard
        End If
        ' Step past the matched card. If it sat at the suit's last position there is nothing after
        ' it to count.
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestSpadeEndAt Then
            Return
        End If

TopOfWestPlaySpadesWinnerNextCardDiscard:

        ' A position marked "P" in WestHandDiscard is passed over without breaking the run, so the
        ' next test uses the first unmarked card.
        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlaySpadesWinnerNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestSpadeEndAt Then
            GoTo TopOfWestPlaySpadesWinnerNextCardDiscard
        Else
            Return
        End If

WestPlaySpadesWinnerSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestSpadeEndAt Then
            GoTo TopOfWestPlaySpadesWinnertoLowCardGapCount
        Else
            Return
        End If

PlaySpadesWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Distance from the last accepted card. Exactly 1 means the values are adjacent and the
        ' card counts at once; any other distance goes to the gap test.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlaySpadesWinnerLoopGapCount
        End If

PlaySpadesWinnerTrickFound:

        ' Count the card and move the run on. It becomes the current card, the scan moves one
        ' position, and the status index moves one so it stays aligned with the rank expected
        ' after this card.
        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestSpadeEndAt Then
            Return
        Else
            GoTo TopOfWestPlaySpadesWinnerNextCardDiscard
        End If

TopOfPlaySpadesWinnerLoopGapCount:

        ' Gap test for a card that is not adjacent. Ranks marked "P" in the status table are
        ' stepped over, and the first unmarked rank decides: the card counts only if its value
        ' equals that index (with jokers) or that index minus one (without jokers); otherwise the
        ' run ends. Example with jokers: current 5, index 6, next card 8, slots 6 and 7 marked "P"
        ' and slot 8 unmarked. The index climbs to 8, 8 equals 8, the card counts, and the index
        ' becomes 9.
        If DataVariables.DeclarerSpadesStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlaySpadesWinnerTrickFound
        Else
            ' The upward search stops at index 13, so a gap that climbs to the top of the table
            ' ends the run with the count so far.
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlaySpadesWinnerLoopGapCount
        End If

TopOfWestPlaySpadesCheckGapCount:

        ' Same search for CheckCard as the Winner loop, used when West is not the winning bidder.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlaySpadesSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestSpadeEndAt Then
            Return
        End If

TopOfWestPlaySpadesNextCard:

        ' Discard-marked positions are skipped here exactly as in the Winner loop.
        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlaySpadesNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestSpadeEndAt Then
            GoTo TopOfWestPlaySpadesNextCard
        Else
            Return
        End If

WestPlaySpadesSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestSpadeEndAt Then
            GoTo TopOfWestPlaySpadesCheckGapCount
        Else
            Return
        End If

PlaySpadesNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 9 with a next unmarked card of 10 gives 1 and counts directly; a next
        ' card of 12 gives 3 and goes to the gap test.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlaySpadesLoopGapCount
        End If

PlaySpadesTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        ' The index advances with every counted card, whether the card was adjacent or accepted
        ' across a gap.
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestSpadeEndAt Then
            Return
        Else
            GoTo TopOfWestPlaySpadesNextCard
        End If

TopOfPlaySpadesLoopGapCount:

        ' PlaySpadesStatus replaces DeclarerSpadesStatus here, and the value-to-index rule is
        ' unchanged. Without jokers, a card of value 7 is accepted only when the first unmarked
        ' slot is 8.
        If DataVariables.PlaySpadesStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlaySpadesTrickFound
        Else
            ' Each marked rank moves the search up one slot, so several played ranks in a row can
            ' be bridged by a single West card.
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlaySpadesLoopGapCount
        End If

DeclarerSpades:

        ' The downward walk starts at the suit's last position and moves toward WestSpadeStartAt,
        ' so distances are measured as the current value minus the next value.
        LoopCount = DataVariables.WestSpadeEndAt
        LoopEndAt = DataVariables.WestSpadeStartAt

        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestDeclarerSpadesCheckGapCount
        End If

TopOfWestDeclarerSpadesWinnerGapCount:

        ' Search down for CheckCard; if it is not present the scan drops below WestSpadeStartAt
        ' and returns 0.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerSpadesWinnerSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestSpadeStartAt Then
            Return
        End If

TopOfWestDeclarerSpadesWinnerNextCardDiscard:

        ' Discard-marked positions are skipped downward, and falling below the start position ends
        ' the walk.
        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerSpadesWinnerNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestSpadeStartAt Then
            GoTo TopOfWestDeclarerSpadesWinnerNextCardDiscard
        Else
            Return
        End If

WestDeclarerSpadesWinnerSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestSpadeStartAt Then
            GoTo TopOfWestDeclarerSpadesWinnerGapCount
        Else
            Return
        End If

DeclarerSpadesWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' The subtraction is reversed so that a card one below the current card gives 1. Example:
        ' with current 10, a next card of 9 counts directly, while a next card of 7 gives 3 and
        ' goes to the gap test.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerSpadesWinnerLoopGapCount
        End If

DeclarerSpadesWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        ' The status index moves down in step with the walk.
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestSpadeStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerSpadesWinnerNextCardDiscard
        End If

TopOfDeclarerSpadesWinnerLoopGapCount:

        ' Same acceptance rule as the upward walk, but marked ranks are stepped over downward.
        ' Example without jokers: current 10, index 9, next card 6; slots 9 and 8 are marked "P"
        ' and slot 7 is unmarked. Since 6 equals 7 minus 1, the card counts and the index becomes
        ' 6.
        If DataVariables.DeclarerSpadesStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerSpadesWinnerTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            ' The downward search stops below index 0 whatever the Jokers setting.
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerSpadesWinnerLoopGapCount
        End If

TopOfWestDeclarerSpadesCheckGapCount:

        ' Non-winner downward walk: it uses the same steps as above, with PlaySpadesStatus in the
        ' gap test.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerSpadesSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestSpadeStartAt Then
            Return
        End If

TopOfWestDeclarerSpadesNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerSpadesNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestSpadeStartAt Then
            GoTo TopOfWestDeclarerSpadesNextCard
        Else
            Return
        End If

WestDeclarerSpadesSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestSpadeStartAt Then
            GoTo TopOfWestDeclarerSpadesCheckGapCount
        Else
            Return
        End If

DeclarerSpadesNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 8 with a next card of 7 counts directly and makes 7 the value the
        ' following card is measured from.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerSpadesLoopGapCount
        End If

DeclarerSpadesTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestSpadeStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerSpadesNextCard
        End If

TopOfDeclarerSpadesLoopGapCount:

        ' Example with jokers: current 9, index 8, next card 6, slot 8 unmarked. Because 6 is not
        ' 8, the run ends and the winners counted so far stand.
        If DataVariables.PlaySpadesStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerSpadesTrickFound
        Else
            ' Each marked slot moves the index down one; reaching below 0 returns with the current
            ' count.
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerSpadesLoopGapCount
        End If

SkipDeclarerSpades:

        ' Reached only when Suit is not "S". The hearts block repeats the spades logic using the
        ' WestHeart positions and the hearts status tables.
        If Suit <> "H" Then
            GoTo SkipDeclarerHearts
        End If
        ' The three-card minimum is checked only after the starting-index bounds, so either test
        ' can return 0 first.
        If DataVariables.WestTotalHeartCount < 3 Then
            Return
        End If
        ' "D" again selects the downward walk from WestHeartEndAt.
        If DataVariables.PlayHandDirection = "D" Then
            GoTo DeclarerHearts
        End If

        LoopCount = DataVariables.WestHeartStartAt
        LoopEndAt = DataVariables.WestHeartEndAt

        ' WinningBidder "W" makes the gap test read DeclarerHeartsStatus; otherwise it reads
        ' PlayHeartsStatus.
        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestPlayHeartsCheckGapCount
        End If

TopOfWestPlayHeartsWinnertoLowCardGapCount:

        ' The scan compares values, not positions, so CheckCard may sit anywhere in West's hearts.
        ' Only cards after it in the walk can be counted.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayHeartsWinnerSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestHeartEndAt Then
            Return
        End If

TopOfWestPlayHeartsWinnerNextCardDiscard:

        ' Hearts marked "P" in WestHandDiscard are stepped over, and running past WestHeartEndAt
        ' while skipping ends the walk.
        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayHeartsWinnerNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestHeartEndAt Then
            GoTo TopOfWestPlayHeartsWinnerNextCardDiscard
        Else
            Return
        End If

WestPlayHeartsWinnerSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestHeartEndAt Then
            GoTo TopOfWestPlayHeartsWinnertoLowCardGapCount
        Else
            Return
        End If

PlayHeartsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example upward without jokers: CheckCard 4 sets the index to 4, and a next heart of 5
        ' gives distance 1, counts, and moves the index to 5.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayHeartsWinnerLoopGapCount
        End If

PlayHeartsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestHeartEndAt Then
            Return
        Else
            GoTo TopOfWestPlayHeartsWinnerNextCardDiscard
        End If

TopOfPlayHeartsWinnerLoopGapCount:

        ' Example without jokers: current 5, index 5, next heart 8, slot 5 unmarked. Since 8 is
        ' not 5 minus 1, the run ends.
        If DataVariables.DeclarerHeartsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayHeartsWinnerTrickFound
        Else
            ' The top bound is 13 in both Jokers cases, so the highest slot this search reads is
            ' 12.
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayHeartsWinnerLoopGapCount
        End If

TopOfWestPlayHeartsCheckGapCount:

        ' Non-winner upward search for CheckCard among West's hearts.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayHeartsSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestHeartEndAt Then
            Return
        End If

TopOfWestPlayHeartsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayHeartsNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestHeartEndAt Then
            GoTo TopOfWestPlayHeartsNextCard
        Else
            Return
        End If

WestPlayHeartsSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestHeartEndAt Then
            GoTo TopOfWestPlayHeartsCheckGapCount
        Else
            Return
        End If

PlayHeartsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Adjacent hearts count directly and never consult PlayHeartsStatus.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayHeartsLoopGapCount
        End If

PlayHeartsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestHeartEndAt Then
            Return
        Else
            GoTo TopOfWestPlayHeartsNextCard
        End If

TopOfPlayHeartsLoopGapCount:

        ' Only ranks marked "P" in PlayHeartsStatus can be bridged; the first unmarked rank must
        ' line up with the West card or the run ends.
        If DataVariables.PlayHeartsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayHeartsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayHeartsLoopGapCount
        End If

DeclarerHearts:

        ' Downward hearts walk from WestHeartEndAt toward WestHeartStartAt.
        LoopCount = DataVariables.WestHeartEndAt
        LoopEndAt = DataVariables.WestHeartStartAt

        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestDeclarerHeartsCheckGapCount
        End If

TopOfWestDeclarerHeartsWinnerGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerHeartsWinnerSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestHeartStartAt Then
            Return
        End If

TopOfWestDeclarerHeartsWinnerNextCardDiscard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerHeartsWinnerNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestHeartStartAt Then
            GoTo TopOfWestDeclarerHeartsWinnerNextCardDiscard
        Else
            Return
        End If

WestDeclarerHeartsWinnerSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestHeartStartAt Then
            GoTo TopOfWestDeclarerHeartsWinnerGapCount
        Else
            Return
        End If

DeclarerHeartsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 12 with a next heart of 11 gives 1 and counts, and the index drops by
        ' one.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerHeartsWinnerLoopGapCount
        End If

DeclarerHeartsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestHeartStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerHeartsWinnerNextCardDiscard
        End If

TopOfDeclarerHeartsWinnerLoopGapCount:

        ' Downward gap test against DeclarerHeartsStatus, using the same equality rule for each
        ' Jokers setting.
        If DataVariables.DeclarerHeartsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerHeartsWinnerTrickFound
        Else
            ' Stepping below index 0 returns with the hearts counted so far.
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerHeartsWinnerLoopGapCount
        End If

TopOfWestDeclarerHeartsCheckGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerHeartsSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestHeartStartAt Then
            Return
        End If

TopOfWestDeclarerHeartsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerHeartsNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestHeartStartAt Then
            GoTo TopOfWestDeclarerHeartsNextCard
        Else
            Return
        End If

WestDeclarerHeartsSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestHeartStartAt Then
            GoTo TopOfWestDeclarerHeartsCheckGapCount
        Else
            Return
        End If

DeclarerHeartsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Non-winner downward distance; a difference other than 1 sends the card to the
        ' PlayHeartsStatus gap test.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerHeartsLoopGapCount
        End If

DeclarerHeartsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestHeartStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerHeartsNextCard
        End If

TopOfDeclarerHeartsLoopGapCount:

        ' Example with jokers: current 7, index 4 after earlier steps, next heart 4, slot 4
        ' unmarked. The card counts because 4 equals 4.
        If DataVariables.PlayHeartsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerHeartsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerHeartsLoopGapCount
        End If

SkipDeclarerHearts:

        ' Reached only when Suit is neither "S" nor "H". The clubs block uses the WestClub
        ' positions and the clubs status tables.
        If Suit <> "C" Then
            GoTo SkipDeclarerClubs
        End If
        ' Fewer than three West clubs returns 0.
        If DataVariables.WestTotalClubCount < 3 Then
            Return
        End If
        If DataVariables.PlayHandDirection = "D" Then
            GoTo DeclarerClubs
        End If

        LoopCount = DataVariables.WestClubStartAt
        LoopEndAt = DataVariables.WestClubEndAt

        ' WinningBidder "W" pairs the upward clubs walk with DeclarerClubsStatus; any other bidder
        ' pairs it with PlayClubsStatus.
        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestPlayClubsCheckGapCount
        End If

TopOfWestPlayClubsWinnertoLowCardGapCount:

        ' Find CheckCard among West's clubs; with no match the call returns 0.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayClubsWinnerSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestClubEndAt Then
            Return
        End If

TopOfWestPlayClubsWinnerNextCardDiscard:

        ' Clubs marked "P" in WestHandDiscard are skipped, so they neither count nor break the
        ' run.
        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayClubsWinnerNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestClubEndAt Then
            GoTo TopOfWestPlayClubsWinnerNextCardDiscard
        Else
            Return
        End If

WestPlayClubsWinnerSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestClubEndAt Then
            GoTo TopOfWestPlayClubsWinnertoLowCardGapCount
        Else
            Return
        End If

PlayClubsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: CheckCard 6 with a next club of 7 counts; the next club is then measured
        ' against 7.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayClubsWinnerLoopGapCount
        End If

PlayClubsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestClubEndAt Then
            Return
        Else
            GoTo TopOfWestPlayClubsWinnerNextCardDiscard
        End If

TopOfPlayClubsWinnerLoopGapCount:

        ' Example with jokers: current 6, index 8 after two counted cards, next club 10; slot 8 is
        ' marked and slot 9 is unmarked. Since 10 is not 9, the run ends.
        If DataVariables.DeclarerClubsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayClubsWinnerTrickFound
        Else
            ' Marked club ranks raise the index one at a time until an unmarked rank or the bound
            ' of 13 is reached.
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayClubsWinnerLoopGapCount
        End If

TopOfWestPlayClubsCheckGapCount:

        ' Non-winner upward clubs walk, with PlayClubsStatus in its gap test.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayClubsSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestClubEndAt Then
            Return
        End If

TopOfWestPlayClubsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayClubsNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestClubEndAt Then
            GoTo TopOfWestPlayClubsNextCard
        Else
            Return
        End If

WestPlayClubsSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestClubEndAt Then
            GoTo TopOfWestPlayClubsCheckGapCount
        Else
            Return
        End If

PlayClubsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' A distance of 0 or a negative value also goes to the gap test, because only a distance
        ' of exactly 1 counts directly.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayClubsLoopGapCount
        End If

PlayClubsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestClubEndAt Then
            Return
        Else
            GoTo TopOfWestPlayClubsNextCard
        End If

TopOfPlayClubsLoopGapCount:

        ' The card counts only when it lines up with the first unmarked PlayClubsStatus rank;
        ' otherwise the walk returns the count so far.
        If DataVariables.PlayClubsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayClubsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayClubsLoopGapCount
        End If

DeclarerClubs:

        ' Downward clubs walk from WestClubEndAt toward WestClubStartAt.
        LoopCount = DataVariables.WestClubEndAt
        LoopEndAt = DataVariables.WestClubStartAt

        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestDeclarerClubsCheckGapCount
        End If

TopOfWestDeclarerClubsWinnerGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerClubsWinnerSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestClubStartAt Then
            Return
        End If

TopOfWestDeclarerClubsWinnerNextCardDiscard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerClubsWinnerNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestClubStartAt Then
            GoTo TopOfWestDeclarerClubsWinnerNextCardDiscard
        Else
            Return
        End If

WestDeclarerClubsWinnerSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestClubStartAt Then
            GoTo TopOfWestDeclarerClubsWinnerGapCount
        Else
            Return
        End If

DeclarerClubsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' The current value minus the next value must be exactly 1 for a direct count.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerClubsWinnerLoopGapCount
        End If

DeclarerClubsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestClubStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerClubsWinnerNextCardDiscard
        End If

TopOfDeclarerClubsWinnerLoopGapCount:

        ' Downward gap test against DeclarerClubsStatus; marked ranks move the index down.
        If DataVariables.DeclarerClubsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerClubsWinnerTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerClubsWinnerLoopGapCount
        End If

TopOfWestDeclarerClubsCheckGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerClubsSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestClubStartAt Then
            Return
        End If

TopOfWestDeclarerClubsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerClubsNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestClubStartAt Then
            GoTo TopOfWestDeclarerClubsNextCard
        Else
            Return
        End If

WestDeclarerClubsSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestClubStartAt Then
            GoTo TopOfWestDeclarerClubsCheckGapCount
        Else
            Return
        End If

DeclarerClubsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 5 with a next club of 4 counts directly and lowers the index by one.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerClubsLoopGapCount
        End If

DeclarerClubsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestClubStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerClubsNextCard
        End If

TopOfDeclarerClubsLoopGapCount:

        ' Example without jokers: index 6, next club 5, slot 6 unmarked. Since 5 equals 6 minus 1,
        ' the card counts.
        If DataVariables.PlayClubsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerClubsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerClubsLoopGapCount
        End If

SkipDeclarerClubs:

        ' Reached only when Suit is not "S", "H" or "C". The diamonds block uses the WestDiamond
        ' positions and the diamonds status tables.
        If Suit <> "D" Then
            GoTo SkipDeclarerDiamonds
        End If
        ' Fewer than three West diamonds returns 0.
        If DataVariables.WestTotalDiamondCount < 3 Then
            Return
        End If
        If DataVariables.PlayHandDirection = "D" Then
            GoTo DeclarerDiamonds
        End If

        LoopCount = DataVariables.WestDiamondStartAt
        LoopEndAt = DataVariables.WestDiamondEndAt

        ' WinningBidder "W" selects DeclarerDiamondsStatus for the upward gap test; otherwise
        ' PlayDiamondsStatus is used.
        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestPlayDiamondsCheckGapCount
        End If

TopOfWestPlayDiamondsWinnertoLowCardGapCount:

        ' Find CheckCard among West's diamonds; a missing value returns 0.
        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayDiamondsWinnerSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestDiamondEndAt Then
            Return
        End If

TopOfWestPlayDiamondsWinnerNextCardDiscard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayDiamondsWinnerNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestDiamondEndAt Then
            GoTo TopOfWestPlayDiamondsWinnerNextCardDiscard
        Else
            Return
        End If

WestPlayDiamondsWinnerSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestDiamondEndAt Then
            GoTo TopOfWestPlayDiamondsWinnertoLowCardGapCount
        Else
            Return
        End If

PlayDiamondsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 10 with a next diamond of 11 counts; with a next diamond of 13 the
        ' distance is 3 and the card goes to the gap test.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayDiamondsWinnerLoopGapCount
        End If

PlayDiamondsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestDiamondEndAt Then
            Return
        Else
            GoTo TopOfWestPlayDiamondsWinnerNextCardDiscard
        End If

TopOfPlayDiamondsWinnerLoopGapCount:

        ' Upward diamonds gap test: step over ranks marked "P", then require the card to match the
        ' first unmarked rank.
        If DataVariables.DeclarerDiamondsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayDiamondsWinnerTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayDiamondsWinnerLoopGapCount
        End If

TopOfWestPlayDiamondsCheckGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestPlayDiamondsSkipCard
        End If
        LoopCount = LoopCount + 1
        If LoopCount > DataVariables.WestDiamondEndAt Then
            Return
        End If

TopOfWestPlayDiamondsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo PlayDiamondsNextCardFound
        End If

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestDiamondEndAt Then
            GoTo TopOfWestPlayDiamondsNextCard
        Else
            Return
        End If

WestPlayDiamondsSkipCard:

        LoopCount = LoopCount + 1

        If LoopCount <= DataVariables.WestDiamondEndAt Then
            GoTo TopOfWestPlayDiamondsCheckGapCount
        Else
            Return
        End If

PlayDiamondsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Non-winner upward distance test for diamonds.
        CheckCardValue = TempCardCount - CurrentCheckCard

        If CheckCardValue <> 1 Then
            GoTo TopOfPlayDiamondsLoopGapCount
        End If

PlayDiamondsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount + 1
        TempDirectionalCheckCard = TempDirectionalCheckCard + 1
        If LoopCount > DataVariables.WestDiamondEndAt Then
            Return
        Else
            GoTo TopOfWestPlayDiamondsNextCard
        End If

TopOfPlayDiamondsLoopGapCount:

        ' PlayDiamondsStatus decides gaps here, using the same value-to-index rule as the other
        ' suits.
        If DataVariables.PlayDiamondsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo PlayDiamondsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard + 1
            If DataVariables.Jokers = "Y" Then
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            Else
                If TempDirectionalCheckCard >= 13 Then
                    Return
                End If
            End If
            GoTo TopOfPlayDiamondsLoopGapCount
        End If

DeclarerDiamonds:

        ' Downward diamonds walk from WestDiamondEndAt toward WestDiamondStartAt.
        LoopCount = DataVariables.WestDiamondEndAt
        LoopEndAt = DataVariables.WestDiamondStartAt

        If DataVariables.WinningBidder <> "W" Then
            GoTo TopOfWestDeclarerDiamondsCheckGapCount
        End If

TopOfWestDeclarerDiamondsWinnerGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerDiamondsWinnerSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestDiamondStartAt Then
            Return
        End If

TopOfWestDeclarerDiamondsWinnerNextCardDiscard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerDiamondsWinnerNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestDiamondStartAt Then
            GoTo TopOfWestDeclarerDiamondsWinnerNextCardDiscard
        Else
            Return
        End If

WestDeclarerDiamondsWinnerSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestDiamondStartAt Then
            GoTo TopOfWestDeclarerDiamondsWinnerGapCount
        Else
            Return
        End If

DeclarerDiamondsWinnerNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Reversed subtraction: a diamond one below the current card gives 1.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerDiamondsWinnerLoopGapCount
        End If

DeclarerDiamondsWinnerTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestDiamondStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerDiamondsWinnerNextCardDiscard
        End If

TopOfDeclarerDiamondsWinnerLoopGapCount:

        ' Downward gap test against DeclarerDiamondsStatus; the search stops below index 0.
        If DataVariables.DeclarerDiamondsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerDiamondsWinnerTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerDiamondsWinnerLoopGapCount
        End If

TopOfWestDeclarerDiamondsCheckGapCount:

        If DataVariables.SortedWestHandValue(LoopCount) <> CurrentCheckCard Then
            GoTo WestDeclarerDiamondsSkipCard
        End If
        LoopCount = LoopCount - 1
        If LoopCount < DataVariables.WestDiamondStartAt Then
            Return
        End If

TopOfWestDeclarerDiamondsNextCard:

        If DataVariables.WestHandDiscard(LoopCount) <> "P" Then
            GoTo DeclarerDiamondsNextCardFound
        End If

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestDiamondStartAt Then
            GoTo TopOfWestDeclarerDiamondsNextCard
        Else
            Return
        End If

WestDeclarerDiamondsSkipCard:

        LoopCount = LoopCount - 1

        If LoopCount >= DataVariables.WestDiamondStartAt Then
            GoTo TopOfWestDeclarerDiamondsCheckGapCount
        Else
            Return
        End If

DeclarerDiamondsNextCardFound:

        TempCardCount = DataVariables.SortedWestHandValue(LoopCount)
        ' Example: current 3 with a next diamond of 2 counts directly; the index then drops by
        ' one.
        CheckCardValue = CurrentCheckCard - TempCardCount

        If CheckCardValue <> 1 Then
            GoTo TopOfDeclarerDiamondsLoopGapCount
        End If

DeclarerDiamondsTrickFound:

        NumberOfWinners = NumberOfWinners + 1
        CurrentCheckCard = TempCardCount
        LoopCount = LoopCount - 1
        TempDirectionalCheckCard = TempDirectionalCheckCard - 1
        If LoopCount < DataVariables.WestDiamondStartAt Then
            Return
        Else
            GoTo TopOfWestDeclarerDiamondsNextCard
        End If

TopOfDeclarerDiamondsLoopGapCount:

        ' Non-winner downward gap test against PlayDiamondsStatus; an unmarked rank that does not
        ' match the card ends the run.
        If DataVariables.PlayDiamondsStatus(TempDirectionalCheckCard) <> "P" Then

            If DataVariables.Jokers = "Y" Then
                If TempCardCount <> TempDirectionalCheckCard Then
                    Return
                End If
            Else
                If TempCardCount <> TempDirectionalCheckCard - 1 Then
                    Return
                End If
            End If
            GoTo DeclarerDiamondsTrickFound
        Else
            TempDirectionalCheckCard = TempDirectionalCheckCard - 1
            If TempDirectionalCheckCard < 0 Then
                Return
            End If
            GoTo TopOfDeclarerDiamondsLoopGapCount
        End If

' Reached only when Suit is none of "S", "H", "C" or "D", so the sub ends with NumberOfWinners
' still 0.
SkipDeclarerDiamonds:

    End Sub

End Module
