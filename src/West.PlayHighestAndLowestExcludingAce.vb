' Plays one card from West's hand in a chosen suit, with four "highest" routines and four "lowest"
' routines, one of each per suit, and the same body in each. Every routine scans the suit's slice
' of the sorted hand arrays between that suit's StartAt and EndAt indexes and skips slots already
' marked "P" in WestHandDiscard. The chosen card is then marked "P" and copied into
' WestCardSuitPlayed and WestCardValuePlayed. It is passed to RecordPlayedCard and shown on
' frmPlayTable, and the suit counters are decremented. The trump range may be reset, and
' RecordWestResults always runs last.
Partial Module West
#Region " THIS AND THAT "
    Public Sub WestClubPlayHighestExcludingAce()
        ' Index of the most recently seen unplayed card with value 1, or -1; it is used only when
        ' no other unplayed club is found.
        Dim wAceFound As Integer = -1
        Dim WestCard As Integer
        Dim wCardFound As Integer = 0
        Dim wPlayAt As Integer = -1
        ' Scans from WestClubStartAt toward WestClubEndAt and stops at the first unplayed card
        ' that qualifies, which is the opposite direction to the lowest routines below.
        For i = WestClubStartAt To WestClubEndAt
            If WestHandDiscard(i) <> "P" Then
                ' A count of 1 skips the value test, so a single remaining club is played even
                ' when its value is 1.
                If WestTotalClubCount = 1 Then
                Else
                    ' With two or more clubs, a card of value 1 is only remembered, and the scan
                    ' moves on. Example: unplayed values 1, 12, 5 in range order play the 12.
                    If SortedWestHandValue(i) = 1 Then
                        wAceFound = i
                        Continue For
                    End If
                End If
                wPlayAt = i
                Exit For
            End If
        Next
        ' If every unplayed club in range had value 1, the last such card is played; if nothing
        ' was unplayed, both stay -1.
        If wPlayAt = -1 Then wPlayAt = wAceFound
        ' When no card is found, nothing is marked or counted, but the range reset and
        ' RecordWestResults below still run with whatever the played suit and value already hold.
        If wPlayAt <> -1 Then
            ' The "P" mark is what makes later scans in any of these routines skip this slot.
            WestHandDiscard(wPlayAt) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(wPlayAt)
            WestCardValuePlayed = SortedWestHandValue(wPlayAt)
            WestCard = SortedWestHandValue(wPlayAt)
            RecordPlayedCard("W", SortedWestHandSuit(wPlayAt), SortedWestHandValue(wPlayAt))
            frmPlayTable.WestCard.Image = SortedWestHand(wPlayAt)
            ' Both counters drop by one together, so callers that read either one see the card as
            ' gone.
            PlayWestRemainingClubsCount -= 1
            WestTotalClubCount -= 1
            ' VB evaluates And before Or, so this reads PlayTrumpSuit = "C" Or
            ' (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C"), with both sides
            ' always evaluated.
            If PlayTrumpSuit = "C" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C" Then _
                ResetWestTrumpRange()
        End If
        ' Runs whether or not a card was played, after the discard mark and count changes, so the
        ' recomputed club range reflects them.
        ResetWestSuitRange("C")
        ' Uses the module-level played values rather than wPlayAt, because wPlayAt may be -1 here.
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestDiamondPlayHighestExcludingAce()
        Dim wAceFound As Integer = -1
        Dim WestCard As Integer
        Dim wCardFound As Integer = 0
        Dim wPlayAt As Integer = -1
        ' Same scan as the club routine, applied to the diamond slice and WestTotalDiamondCount.
        For i = WestDiamondStartAt To WestDiamondEndAt
            If WestHandDiscard(i) <> "P" Then
                If WestTotalDiamondCount = 1 Then
                Else
                    If SortedWestHandValue(i) = 1 Then
                        wAceFound = i
                        Continue For
                    End If
                End If
                wPlayAt = i
                Exit For
            End If
        Next
        ' Falls back to the remembered value-1 diamond only when no other unplayed diamond was
        ' found.
        If wPlayAt = -1 Then wPlayAt = wAceFound
        If wPlayAt <> -1 Then
            WestHandDiscard(wPlayAt) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(wPlayAt)
            WestCardValuePlayed = SortedWestHandValue(wPlayAt)
            WestCard = SortedWestHandValue(wPlayAt)
            RecordPlayedCard("W", SortedWestHandSuit(wPlayAt), SortedWestHandValue(wPlayAt))
            frmPlayTable.WestCard.Image = SortedWestHand(wPlayAt)
            PlayWestRemainingDiamondsCount -= 1
            WestTotalDiamondCount -= 1
            ' Same precedence as the club case: a "D" trump, or "N" selected with "D" held, resets
            ' the trump range.
            If PlayTrumpSuit = "D" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D" Then _
                ResetWestTrumpRange()
        End If
        ResetWestSuitRange("D")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestHeartPlayHighestExcludingAce()
        Dim wAceFound As Integer = -1
        Dim WestCard As Integer
        Dim wCardFound As Integer = 0
        Dim wPlayAt As Integer = -1
        ' Same selection rule for hearts, where a lone remaining heart is played whatever its
        ' value.
        For i = WestHeartStartAt To WestHeartEndAt
            If WestHandDiscard(i) <> "P" Then
                If WestTotalHeartCount = 1 Then
                Else
                    If SortedWestHandValue(i) = 1 Then
                        wAceFound = i
                        Continue For
                    End If
                End If
                wPlayAt = i
                Exit For
            End If
        Next
        If wPlayAt = -1 Then wPlayAt = wAceFound
        If wPlayAt <> -1 Then
            WestHandDiscard(wPlayAt) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(wPlayAt)
            WestCardValuePlayed = SortedWestHandValue(wPlayAt)
            WestCard = SortedWestHandValue(wPlayAt)
            RecordPlayedCard("W", SortedWestHandSuit(wPlayAt), SortedWestHandValue(wPlayAt))
            frmPlayTable.WestCard.Image = SortedWestHand(wPlayAt)
            PlayWestRemainingHeartsCount -= 1
            WestTotalHeartCount -= 1
            ' Reset when hearts are the play trump, or when the selection is "N" and the held
            ' selection is "H".
            If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then _
                ResetWestTrumpRange()
        End If
        ResetWestSuitRange("H")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestSpadePlayHighestExcludingAce()
        Dim wAceFound As Integer = -1
        Dim WestCard As Integer
        Dim wCardFound As Integer = 0
        Dim wPlayAt As Integer = -1
        ' Same selection rule for spades, using WestSpadeStartAt through WestSpadeEndAt.
        For i = WestSpadeStartAt To WestSpadeEndAt
            If WestHandDiscard(i) <> "P" Then
                If WestTotalSpadeCount = 1 Then
                Else
                    If SortedWestHandValue(i) = 1 Then
                        wAceFound = i
                        Continue For
                    End If
                End If
                wPlayAt = i
                Exit For
            End If
        Next
        If wPlayAt = -1 Then wPlayAt = wAceFound
        If wPlayAt <> -1 Then
            WestHandDiscard(wPlayAt) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(wPlayAt)
            WestCardValuePlayed = SortedWestHandValue(wPlayAt)
            WestCard = SortedWestHandValue(wPlayAt)
            RecordPlayedCard("W", SortedWestHandSuit(wPlayAt), SortedWestHandValue(wPlayAt))
            frmPlayTable.WestCard.Image = SortedWestHand(wPlayAt)
            PlayWestRemainingSpadesCount -= 1
            WestTotalSpadeCount -= 1
            ' Reset when spades are the play trump, or when the selection is "N" and the held
            ' selection is "S".
            If PlayTrumpSuit = "S" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S" Then _
                ResetWestTrumpRange()
        End If
        ResetWestSuitRange("S")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestClubPlayLowestExcludingAce()
        ' Walks backward from WestClubEndAt and plays the first unplayed card met, whatever its
        ' value. If EndAt is below StartAt, the Step -1 loop does not run at all.
        For i = WestClubEndAt To WestClubStartAt Step -1
            If WestHandDiscard(i) <> "P" Then
                WestHandDiscard(i) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(i)
                WestCardValuePlayed = SortedWestHandValue(i)
                RecordPlayedCard("W", SortedWestHandSuit(i), SortedWestHandValue(i))
                frmPlayTable.WestCard.Image = SortedWestHand(i)
                WestTotalClubCount -= 1
                PlayWestRemainingClubsCount -= 1
                ' This is the same trump-range test as in the highest routines, evaluated only
                ' when a card was actually played.
                If PlayTrumpSuit = "C" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C" Then _
                    ResetWestTrumpRange()
                ' Exit For keeps the routine to one card per call.
                Exit For
            End If
        Next
        ' Unlike the highest routines, this does not call ResetWestSuitRange. If no unplayed club
        ' exists, it records the previously held played values.
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestDiamondPlayLowestExcludingAce()
        ' Same backward scan over the diamond slice, taking the last unplayed diamond in range
        ' order.
        For i = WestDiamondEndAt To WestDiamondStartAt Step -1
            If WestHandDiscard(i) <> "P" Then
                WestHandDiscard(i) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(i)
                WestCardValuePlayed = SortedWestHandValue(i)
                RecordPlayedCard("W", SortedWestHandSuit(i), SortedWestHandValue(i))
                frmPlayTable.WestCard.Image = SortedWestHand(i)
                WestTotalDiamondCount -= 1
                PlayWestRemainingDiamondsCount -= 1
                If PlayTrumpSuit = "D" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D" Then _
                    ResetWestTrumpRange()
                Exit For
            End If
        Next
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    Public Sub WestHeartPlayLowestExcludingAce()
        ' Same backward scan over the heart slice. Both heart counters are decremented only when a
        ' card is taken.
        For i = WestHeartEndAt To WestHeartStartAt Step -1
            If WestHandDiscard(i) <> "P" Then
                WestHandDiscard(i) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(i)
                WestCardValuePlayed = SortedWestHandValue(i)
                RecordPlayedCard("W", SortedWestHandSuit(i), SortedWestHandValue(i))
                frmPlayTable.WestCard.Image = SortedWestHand(i)
                WestTotalHeartCount -= 1
                PlayWestRemainingHeartsCount -= 1
                If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then _
                    ResetWestTrumpRange()
                Exit For
            End If
        Next
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same backward scan over the spade slice. RecordWestResults still runs if every spade slot is
    ''' already marked "P".
    ''' </summary>
    Public Sub WestSpadePlayLowestExcludingAce()
        For i = WestSpadeEndAt To WestSpadeStartAt Step -1
            If WestHandDiscard(i) <> "P" Then
                WestHandDiscard(i) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(i)
                WestCardValuePlayed = SortedWestHandValue(i)
                RecordPlayedCard("W", SortedWestHandSuit(i), SortedWestHandValue(i))
                frmPlayTable.WestCard.Image = SortedWestHand(i)
                WestTotalSpadeCount -= 1
                PlayWestRemainingSpadesCount -= 1
                If PlayTrumpSuit = "S" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S" Then _
                    ResetWestTrumpRange()
                Exit For
            End If
        Next
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
#End Region

End Module
