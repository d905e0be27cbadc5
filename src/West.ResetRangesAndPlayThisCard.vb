' Keeps West's per-suit and trump summaries (highest, lowest, second highest and second lowest
' card value still held) in step with the hand, and plays a chosen card from it. Each suit is
' scanned as the run of slots between its StartAt and EndAt indices in the sorted hand arrays, and
' a slot marked "P" in WestHandDiscard counts as already played. Each WestPlayThis routine finds a
' card by value in one suit's run and marks it played. It then updates the display and the counts,
' and calls ResetWestTrumpRange and ResetWestSuitRange so the summaries exclude that card before
' RecordWestResults runs. The range routines only read the hand arrays and write the module-level
' summary fields.
Partial Module West
    ''' <summary>
    ''' Recomputes WestHighestRemainingTrumpValue and WestLowestRemainingTrumpValue from the trump
    ''' suit's run. The suit is PlayTrumpSuit, or HoldSelectedWestTrumpSuit when PlayTrumpSuit is
    ''' "N". In three cases both fields are left unchanged: any other letter, a trump suit West
    ''' holds none of, or an "N" whose held selection matches no suit.
    ''' </summary>
    Public Sub ResetWestTrumpRange()
        Dim Check As Integer

        Select Case PlayTrumpSuit
            Case "S"
                ' Spades has no GoTo: when cards are held, execution leaves the Select and runs
                ' straight into GetSpade below it.
                If WestTotalSpadeCount = 0 Then Exit Sub
            Case "H"
                If WestTotalHeartCount = 0 Then Exit Sub
                GoTo GetHeart

            Case "C"
                If WestTotalClubCount = 0 Then Exit Sub
                GoTo GetClub

            Case "D"
                If WestTotalDiamondCount = 0 Then Exit Sub
                GoTo GetDiamond
            ' With PlayTrumpSuit "N" the held selection chooses the suit; if it is none of the
            ' four letters, the Exit Sub after these tests ends the routine.
            Case "N"
                If HoldSelectedWestTrumpSuit = "S" Then
                    If WestTotalSpadeCount = 0 Then Exit Sub
                    GoTo GetSpade
                End If
                If HoldSelectedWestTrumpSuit = "H" Then
                    If WestTotalHeartCount = 0 Then Exit Sub
                    GoTo GetHeart
                End If
                If HoldSelectedWestTrumpSuit = "C" Then
                    If WestTotalClubCount = 0 Then Exit Sub
                    GoTo GetClub
                End If
                If HoldSelectedWestTrumpSuit = "D" Then
                    If WestTotalDiamondCount = 0 Then Exit Sub
                    GoTo GetDiamond
                End If
                Exit Sub
            Case Else
                Exit Sub
        End Select

GetSpade:
        Check = WestSpadeStartAt
        ' Early out: if the slot at the start of the run is unplayed and holds value 1, both
        ' fields become 1 and neither scan runs, whatever else is left in the suit.
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingTrumpValue = 1
                WestLowestRemainingTrumpValue = 1
                Exit Sub
            End If
        End If
        'Get the highest remaining Spade
        Do
            ' Scans upward from StartAt and takes the first unplayed slot, so the highest value is
            ' the one nearest StartAt. If every slot is played, the field keeps its old value.
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingTrumpValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestSpadeEndAt Then
                Exit Do
            End If
        Loop

        'Get the lowest  remaining Spade
        Check = WestSpadeEndAt
        ' Walks down from EndAt past played slots. The bound test comes right after the decrement,
        ' so the array is never read below StartAt; if all are played, the sub exits and the
        ' lowest keeps its old value. Example: StartAt 0, EndAt 3, values 13, 10, 7, 4 with slots
        ' 0 and 3 played gives highest 10 and lowest 7.
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestSpadeStartAt Then
                Exit Sub
            End If
        Loop
        WestLowestRemainingTrumpValue = SortedWestHandValue(Check)

        Exit Sub
' Same three steps as GetSpade, applied to the heart run.
GetHeart:
        Check = WestHeartStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingTrumpValue = 1
                WestLowestRemainingTrumpValue = 1
                Exit Sub
            End If
        End If

        'Get the highest remaining Heart
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingTrumpValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestHeartEndAt Then
                Exit Do
            End If
        Loop

        'Get the lowest  remaining Heart
        Check = WestHeartEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestHeartStartAt Then
                Exit Sub
            End If
        Loop
        WestLowestRemainingTrumpValue = SortedWestHandValue(Check)

        Exit Sub
' Same three steps, applied to the club run.
GetClub:
        Check = WestClubStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingTrumpValue = 1
                WestLowestRemainingTrumpValue = 1
                Exit Sub
            End If
        End If
        'Get the highest remaining Club
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingTrumpValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestClubEndAt Then
                Exit Do
            End If
        Loop

        'Get the lowest  remaining Club
        Check = WestClubEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestClubStartAt Then
                Exit Sub
            End If
        Loop
        WestLowestRemainingTrumpValue = SortedWestHandValue(Check)
        Exit Sub
' Same three steps, applied to the diamond run; the sub then ends at End Sub.
GetDiamond:
        Check = WestDiamondStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingTrumpValue = 1
                WestLowestRemainingTrumpValue = 1
                Exit Sub
            End If
        End If
        'Get the highest remaining Dmd
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingTrumpValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestDiamondEndAt Then
                Exit Do
            End If
        Loop

        'Get the lowest  remaining Dmd
        Check = WestDiamondEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestDiamondStartAt Then
                Exit Sub
            End If
        Loop
        WestLowestRemainingTrumpValue = SortedWestHandValue(Check)

    End Sub

    ''' <summary>
    ''' Recomputes four values for one suit: highest and lowest remaining, then second highest and
    ''' second lowest. Suit is only read, even though it is passed ByRef. An unknown letter or an
    ''' empty suit returns with nothing changed.
    ''' </summary>
    Public Sub ResetWestSuitRange(ByRef Suit As String)

        'Range records a total range of card values remaining in the hand
        Dim Check As Integer


        Select Case Suit
            Case "S"
                ' Falls out of the Select into GetSpade, as in the trump routine.
                If WestTotalSpadeCount = 0 Then Exit Sub
            Case "H"
                If WestTotalHeartCount = 0 Then Exit Sub
                GoTo GetHeart

            Case "C"
                If WestTotalClubCount = 0 Then Exit Sub
                GoTo GetClub

            Case "D"
                If WestTotalDiamondCount = 0 Then Exit Sub
                GoTo GetDiamond

            Case Else
                Exit Sub

        End Select

GetSpade:
        Check = WestSpadeStartAt
        ' Same value-1 early out as the trump routine, but here it jumps to DoneGetRange, so the
        ' second-value searches still run.
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingSpadeValue = 1
                WestLowestRemainingSpadeValue = 1
                GoTo DoneGetRange
            End If
            'go on with the search
        End If
        'Get the highest remaining Spade
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingSpadeValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestSpadeEndAt Then Exit Do
        Loop
        'Get the lowest  remaining Spade
        Check = WestSpadeEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            ' When every spade is played, the lowest keeps its old value, but the second pass
            ' still runs.
            If Check < WestSpadeStartAt Then GoTo DoneGetRange
        Loop
        WestLowestRemainingSpadeValue = SortedWestHandValue(Check)
        ' Skips the other suits' blocks. Every block ends this way except diamonds, which sits
        ' directly above DoneGetRange.
        GoTo DoneGetRange

GetHeart:

        Check = WestHeartStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingHeartValue = 1
                WestLowestRemainingHeartValue = 1
                GoTo DoneGetRange
            End If
            'go on with the search
        End If
        'Get the highest remaining Heart
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingHeartValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestHeartEndAt Then Exit Do
        Loop
        'Get the lowest  remaining Heart
        Check = WestHeartEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestHeartStartAt Then GoTo DoneGetRange
        Loop
        WestLowestRemainingHeartValue = SortedWestHandValue(Check)
        GoTo DoneGetRange

GetClub:
        Check = WestClubStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingClubValue = 1
                WestLowestRemainingClubValue = 1
                GoTo DoneGetRange
            End If
            'go on with the search
        End If

        'Get the highest remaining Club
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingClubValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestClubEndAt Then Exit Do
        Loop
        'Get the lowest  remaining Club
        Check = WestClubEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestClubStartAt Then GoTo DoneGetRange
        Loop
        WestLowestRemainingClubValue = SortedWestHandValue(Check)
        GoTo DoneGetRange

GetDiamond:
        Check = WestDiamondStartAt
        If WestHandDiscard(Check) <> "P" Then
            If SortedWestHandValue(Check) = 1 Then
                WestHighestRemainingDiamondValue = 1
                WestLowestRemainingDiamondValue = 1
                GoTo DoneGetRange
            End If
            'go on with the search
        End If
        'Get the highest remaining Dmd
        Do
            If WestHandDiscard(Check) <> "P" Then
                WestHighestRemainingDiamondValue = SortedWestHandValue(Check)
                Exit Do
            End If
            Check += 1
            If Check > WestDiamondEndAt Then Exit Do
        Loop
        'Get the lowest  remaining Dmd
        Check = WestDiamondEndAt
        Do While WestHandDiscard(Check) = "P"
            Check -= 1
            If Check < WestDiamondStartAt Then GoTo DoneGetRange
        Loop
        WestLowestRemainingDiamondValue = SortedWestHandValue(Check)
' Second pass: dispatches on Suit again. The first pass changed no counts, so the empty-suit exits
' behave as before, and spades again fall out of the Select into the code below it.
DoneGetRange:

        'second highest-Get the highest denied  Spade
        Select Case Suit
            Case "S"
                If WestTotalSpadeCount = 0 Then Exit Sub
            Case "H"
                If WestTotalHeartCount = 0 Then Exit Sub
                GoTo GetHeartsecond

            Case "C"
                If WestTotalClubCount = 0 Then Exit Sub
                GoTo GetClubsecond

            Case "D"
                If WestTotalDiamondCount = 0 Then Exit Sub
                GoTo GetDiamondsecond

            Case Else
                Exit Sub
        End Select

        ' Second highest: scans up from StartAt and skips played slots and any slot whose value
        ' equals the highest just found. The first other unplayed value wins; running past EndAt
        ' stores -1. Example: with 13, 10, 7 unplayed it gives 10; with one card left it gives -1.
        ' After the value-1 early out, this skips value 1 and takes the next unplayed card.
        Check = WestSpadeStartAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestHighestRemainingSpadeValue Then
                    GoTo NextWestBigSpade
                End If
                WestSecondHighestRemainingSpadeValue = SortedWestHandValue(Check)
                Exit Do
            End If
NextWestBigSpade:
            Check += 1
            If Check > WestSpadeEndAt Then
                WestSecondHighestRemainingSpadeValue = -1
                Exit Do
            End If
        Loop

        'Get the second lowest  remaining Spade
        Check = WestSpadeEndAt
        ' Second lowest works the same way downward from EndAt, skipping the lowest value; with
        ' 13, 10, 7 unplayed it gives 10. The skip compares values, not positions, so the result
        ' depends on the lowest field set in the first pass.
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestLowestRemainingSpadeValue Then
                    GoTo NextLowSpade
                End If
                WestSecondLowestRemainingSpadeValue = SortedWestHandValue(Check)
                ' Exit Sub rather than Exit Do, so control never falls through into the heart
                ' block below.
                Exit Sub
            End If
NextLowSpade:

            Check -= 1
            If Check < WestSpadeStartAt Then
                WestSecondLowestRemainingSpadeValue = -1
                Exit Sub
            End If
        Loop

GetHeartsecond:
        'Get the second highest remaining Heart
        Check = WestHeartStartAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestHighestRemainingHeartValue Then
                    GoTo NextWestBigHeart
                End If

                WestSecondHighestRemainingHeartValue = SortedWestHandValue(Check)
                Exit Do
            End If
NextWestBigHeart:
            Check += 1
            If Check > WestHeartEndAt Then
                WestSecondHighestRemainingHeartValue = -1
                Exit Do
            End If
        Loop

        'Get the second lowest  remaining Heart
        Check = WestHeartEndAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestLowestRemainingHeartValue Then
                    GoTo NextLowHeart
                End If
                WestSecondLowestRemainingHeartValue = SortedWestHandValue(Check)
                ' Exit Sub here too, so control does not continue into the club block.
                Exit Sub
            End If
NextLowHeart:
            Check -= 1
            If Check < WestHeartStartAt Then
                WestSecondLowestRemainingHeartValue = -1
                Exit Sub
            End If
        Loop

GetClubsecond:
        'Get the second highest remaining Club
        Check = WestClubStartAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestHighestRemainingClubValue Then
                    GoTo NextWestBigClub
                End If
                WestSecondHighestRemainingClubValue = SortedWestHandValue(Check)
                Exit Do
            End If
NextWestBigClub:
            Check += 1
            If Check > WestClubEndAt Then
                WestSecondHighestRemainingClubValue = -1
                Exit Do
            End If
        Loop

        'Get the second lowest  remaining Club
        Check = WestClubEndAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestLowestRemainingClubValue Then
                    GoTo NextLowClub
                End If
                WestSecondLowestRemainingClubValue = SortedWestHandValue(Check)
                ' Exit Sub keeps control out of the diamond block.
                Exit Sub
            End If
NextLowClub:
            Check -= 1
            If Check < WestClubStartAt Then
                WestSecondLowestRemainingClubValue = -1
                Exit Sub
            End If
        Loop

GetDiamondsecond:
        'second highest-Get the highest denied  Diamond
        Check = WestDiamondStartAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestHighestRemainingDiamondValue Then
                    GoTo NextWestBigDiamond
                End If
                WestSecondHighestRemainingDiamondValue = SortedWestHandValue(Check)
                Exit Do
            End If
NextWestBigDiamond:
            Check += 1
            If Check > WestDiamondEndAt Then
                WestSecondHighestRemainingDiamondValue = -1
                Exit Do
            End If
        Loop

        'Get the second lowest  remaining Diamond
        Check = WestDiamondEndAt
        Do
            If WestHandDiscard(Check) <> "P" Then
                If SortedWestHandValue(Check) = WestLowestRemainingDiamondValue Then
                    GoTo NextLowDiamond
                End If
                WestSecondLowestRemainingDiamondValue = SortedWestHandValue(Check)
                ' Diamonds is the last block, so Exit Do reaches End Sub, just as Exit Sub would.
                Exit Do
            End If
NextLowDiamond:
            Check -= 1
            If Check < WestDiamondStartAt Then
                WestSecondLowestRemainingDiamondValue = -1
                Exit Do
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Plays the spade of value CardValue if West still holds it. Found is cleared first and set to
    ''' "Y" only on success, so callers test it for "Y". CardValue is never assigned.
    ''' </summary>
    Public Sub WestPlayThisSpade(ByRef CardValue As Integer,
                            ByRef Found As String)

        Found = ""
        Dim I As Integer = WestSpadeStartAt
        ' Linear search of the spade run that stops at the first slot matching the value; a value
        ' not in the run exits with Found empty.
        Do While SortedWestHandValue(I) <> CardValue

            I += 1
            If I > WestSpadeEndAt Then
                Exit Sub
            End If
        Loop

        ' A matching slot that is already played also exits with Found empty; the search does not
        ' look past it for another match.
        If WestHandDiscard(I) = "P" Then
            Exit Sub
        End If

        ' The slot must be marked played before the range resets below, or they would still count
        ' this card as remaining.
        WestHandDiscard(I) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(I)
        WestCardValuePlayed = SortedWestHandValue(I)
        RecordPlayedCard("W", SortedWestHandSuit(I), SortedWestHandValue(I))

        ' The card image shown on the table is taken from the same slot as the recorded suit and
        ' value.
        frmPlayTable.WestCard.Image = SortedWestHand(I)
        ' Both spade counters drop by one. Once WestTotalSpadeCount reaches zero, the range resets
        ' return at once, so the spade summaries keep their last figures after the final spade is
        ' played.
        WestTotalSpadeCount -= 1
        PlayWestRemainingSpadesCount -= 1
        Found = "Y"

        ' The trump range is refreshed only when spades are trump, either directly or through the
        ' held selection when SelectedWestTrumpSuit is "N". ResetWestTrumpRange then chooses its
        ' suit from PlayTrumpSuit and the held selection.
        If PlayTrumpSuit = "S" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S") Then
            ResetWestTrumpRange()
        End If
        ResetWestSuitRange("S")

        ' Results are recorded last, after every summary reflects the card just played.
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as WestPlayThisSpade, using the heart run and the heart counters; Found is "Y"
    ''' only when an unplayed heart of that value was played.
    ''' </summary>
    Public Sub WestPlayThisHeart(ByRef CardValue As Integer,
                            ByRef Found As String)
        Found = ""
        Dim I As Integer = WestHeartStartAt
        Do While SortedWestHandValue(I) <> CardValue

            I += 1
            If I > WestHeartEndAt Then
                Exit Sub
            End If
        Loop

        ' An already-played match exits with Found empty; the empty Else does nothing.
        If WestHandDiscard(I) = "P" Then
            Exit Sub
        Else
        End If

        WestHandDiscard(I) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(I)
        WestCardValuePlayed = SortedWestHandValue(I)
        RecordPlayedCard("W", SortedWestHandSuit(I), SortedWestHandValue(I))

        frmPlayTable.WestCard.Image = SortedWestHand(I)
        WestTotalHeartCount -= 1
        PlayWestRemainingHeartsCount -= 1
        Found = "Y"

        ' The trump range is refreshed only when hearts are trump, directly or through the held
        ' selection.
        If PlayTrumpSuit = "H" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H") Then
            ResetWestTrumpRange()
        End If
        ResetWestSuitRange("H")

        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as WestPlayThisSpade, using the club run and the club counters.
    ''' </summary>
    Public Sub WestPlayThisClub(ByRef CardValue As Integer,
                        ByRef Found As String)

        Found = ""
        Dim I As Integer = WestClubStartAt
        Do While SortedWestHandValue(I) <> CardValue

            I += 1
            If I > WestClubEndAt Then
                Exit Sub
            End If
        Loop

        If WestHandDiscard(I) = "P" Then
            Exit Sub
        End If

        WestHandDiscard(I) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(I)
        WestCardValuePlayed = SortedWestHandValue(I)
        RecordPlayedCard("W", SortedWestHandSuit(I), SortedWestHandValue(I))

        frmPlayTable.WestCard.Image = SortedWestHand(I)
        ' When the club count reaches zero, both resets return early and the club summaries keep
        ' their previous values.
        WestTotalClubCount -= 1
        PlayWestRemainingClubsCount -= 1
        Found = "Y"

        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then
            ResetWestTrumpRange()
        End If
        ResetWestSuitRange("C")

        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as WestPlayThisSpade, using the diamond run and the diamond counters.
    ''' </summary>
    Public Sub WestPlayThisDiamond(ByRef CardValue As Integer,
                        ByRef Found As String)

        Found = ""
        Dim I As Integer = WestDiamondStartAt
        Do While SortedWestHandValue(I) <> CardValue

            I += 1
            If I > WestDiamondEndAt Then
                Exit Sub
            End If
        Loop

        If WestHandDiscard(I) = "P" Then
            Exit Sub
        End If

        WestHandDiscard(I) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(I)
        WestCardValuePlayed = SortedWestHandValue(I)
        RecordPlayedCard("W", SortedWestHandSuit(I), SortedWestHandValue(I))

        frmPlayTable.WestCard.Image = SortedWestHand(I)
        WestTotalDiamondCount -= 1
        PlayWestRemainingDiamondsCount -= 1
        Found = "Y"

        ' The trump range is refreshed only when diamonds are trump, directly or through the held
        ' selection; the suit range is always refreshed afterward.
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then
            ResetWestTrumpRange()
        End If

        ResetWestSuitRange("D")

        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

End Module
