' Finds and plays a requested card from East's sorted hand, and keeps East's trump bookkeeping
' current. Each EastPlayThis routine scans only its own suit's slice of SortedEastHandValue, from
' that suit's StartAt index to its EndAt index. It marks the matching slot "P" in EastHandDiscard,
' records and displays the card, and lowers that suit's two counters. When the suit is trump,
' ResetEastTrumpRange then rescans the same slice, skipping "P" slots, to refresh
' EastHighestRemainingTrumpValue and EastLowestRemainingTrumpValue. ResetEastSuitRange and
' RecordEastResults run only after a card has actually been played.
Partial Module East
    ''' <summary>
    ''' Recomputes the highest and lowest trump values East still holds; every early exit leaves
    ''' both values exactly as they were before the call.
    ''' </summary>
    Public Sub ResetEastTrumpRange()
        ' The trump suit is PlayTrumpSuit, or HoldSelectedEastTrumpSuit when PlayTrumpSuit is "N";
        ' if East's total count for that suit is zero there is nothing to scan, so the routine
        ' returns before indexing any array.
        If PlayTrumpSuit = "S" Then
            If EastTotalSpadeCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "H" Then
            If EastTotalHeartCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "C" Then
            If EastTotalClubCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "D" Then
            If EastTotalDiamondCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "N" Then
            ' Under "N", a held suit other than S, H, C or D passes these checks but matches no
            ' branch below, so nothing changes.
            If HoldSelectedEastTrumpSuit = "S" Then
                If EastTotalSpadeCount = 0 Then Exit Sub
            End If
            If HoldSelectedEastTrumpSuit = "H" Then
                If EastTotalHeartCount = 0 Then Exit Sub
            End If
            If HoldSelectedEastTrumpSuit = "C" Then
                If EastTotalClubCount = 0 Then Exit Sub
            End If
            If HoldSelectedEastTrumpSuit = "D" Then
                If EastTotalDiamondCount = 0 Then Exit Sub
            End If
        Else
            ' Any other PlayTrumpSuit value leaves the range untouched.
            Exit Sub
        End If
        'change for newly designated Trump suit
        If PlayTrumpSuit = "S" Or (PlayTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
            ' Each branch below applies the same logic to its own suit's index range.
            Dim I As Integer = EastSpadeStartAt
            ' A value of 1 in the start slot, if that slot is unplayed, sets both ends to 1 and
            ' returns at once, skipping both scans.
            If EastHandDiscard(I) <> "P" Then
                If SortedEastHandValue(I) = 1 Then
                    EastHighestRemainingTrumpValue = 1
                    EastLowestRemainingTrumpValue = 1
                    Exit Sub
                End If
            End If
            ' The first slot not marked "P", walking up from StartAt, is taken as the highest, so
            ' this relies on the suit slice being ordered highest first; e.g. values 13, 11, 8, 4,
            ' 2 at slots 5 to 9 with slots 5 and 9 marked give a highest of 11.
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastHighestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Do
                End If
                I = I + 1
                If I > EastSpadeEndAt Then Exit Do
            Loop
            ' Walking down from EndAt, the first unmarked slot gives the lowest; in the same
            ' example slot 9 is skipped and slot 8 gives 4. If every slot is marked, both scans
            ' run past the range and the old values stay.
            I = EastSpadeEndAt
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastLowestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Sub
                End If
                I = I - 1
                If I < EastSpadeStartAt Then Exit Sub
            Loop
        ElseIf PlayTrumpSuit = "H" Or (PlayTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
            Dim I As Integer = EastHeartStartAt
            If EastHandDiscard(I) <> "P" Then
                If SortedEastHandValue(I) = 1 Then
                    EastHighestRemainingTrumpValue = 1
                    EastLowestRemainingTrumpValue = 1
                    Exit Sub
                End If
            End If
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastHighestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Do
                End If
                I = I + 1
                If I > EastHeartEndAt Then Exit Do
            Loop
            I = EastHeartEndAt
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastLowestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Sub
                End If
                I = I - 1
                If I < EastHeartStartAt Then Exit Sub
            Loop
        ElseIf PlayTrumpSuit = "C" Or (PlayTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then
            Dim I As Integer = EastClubStartAt
            If EastHandDiscard(I) <> "P" Then
                If SortedEastHandValue(I) = 1 Then
                    EastHighestRemainingTrumpValue = 1
                    EastLowestRemainingTrumpValue = 1
                    Exit Sub
                End If
            End If
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastHighestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Do
                End If
                I = I + 1
                If I > EastClubEndAt Then Exit Do
            Loop
            I = EastClubEndAt
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastLowestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Sub
                End If
                I = I - 1
                If I < EastClubStartAt Then Exit Sub
            Loop

        ElseIf PlayTrumpSuit = "D" Or (PlayTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then
            Dim I As Integer = EastDiamondStartAt
            If EastHandDiscard(I) <> "P" Then
                If SortedEastHandValue(I) = 1 Then
                    EastHighestRemainingTrumpValue = 1
                    EastLowestRemainingTrumpValue = 1
                    Exit Sub
                End If
            End If
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastHighestRemainingTrumpValue = SortedEastHandValue(I)
                    Exit Do
                End If
                I = I + 1
                If I > EastDiamondEndAt Then Exit Do
            Loop
            I = EastDiamondEndAt
            Do
                If EastHandDiscard(I) <> "P" Then
                    EastLowestRemainingTrumpValue = SortedEastHandValue(I)
                    ' Unlike the other branches this leaves the loop rather than the routine, but
                    ' nothing follows, so the outcome is the same.
                    Exit Do
                End If
                I = I - 1
                If I < EastDiamondStartAt Then Exit Do
            Loop
        End If


    End Sub
    ''' <summary>
    ''' Plays the spade whose value equals CardValue; Found is "Y" only when a card was actually
    ''' played, and CardValue is never changed even though it is ByRef.
    ''' </summary>
    Public Sub EastPlayThisSpade(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim I As Integer = EastSpadeStartAt
        Do
            If SortedEastHandValue(I) = CardValue Then
                ' The scan stops at the first slot with that value; if that slot is already marked
                ' "P", the routine returns with Found empty and records nothing.
                If EastHandDiscard(I) = "P" Then
                    Exit Sub
                End If

                ' Marking the slot is what makes ResetEastTrumpRange and later scans skip this
                ' card.
                EastHandDiscard(I) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(I)
                EastCardValuePlayed = SortedEastHandValue(I)
                RecordPlayedCard("E", SortedEastHandSuit(I), SortedEastHandValue(I))
                frmPlayTable.EastCard.Image = SortedEastHand(I)
                ' The counts drop before the trump refresh. When East plays its last trump, the
                ' count goes from 1 to 0, so ResetEastTrumpRange returns at its zero-count check
                ' and the previous high and low stay in place.
                EastTotalSpadeCount = EastTotalSpadeCount - 1
                PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
                Found = "Y"
                ' The refresh runs when PlayTrumpSuit is "S", or when SelectedEastTrumpSuit is "N"
                ' and the held East suit is spades.
                If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
                    ResetEastTrumpRange()
                End If
                Exit Do
            Else
                I = I + 1
                ' Passing EndAt without a match returns with Found empty, skipping the suit-range
                ' reset and the results recording below.
                If I > EastSpadeEndAt Then Exit Sub
            End If
        Loop
        ' This is reached only after a successful play, so the suit range and results use the card
        ' just stored in EastCardSuitPlayed and EastCardValuePlayed.
        ResetEastSuitRange("S")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same flow as EastPlayThisSpade over the heart range, updating the heart counters and
    ''' refreshing the trump range when hearts are trump.
    ''' </summary>
    Public Sub EastPlayThisHeart(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim i As Integer = EastHeartStartAt
        Do
            If SortedEastHandValue(i) = CardValue Then
                If EastHandDiscard(i) = "P" Then Exit Sub
                EastHandDiscard(i) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(i)
                EastCardValuePlayed = SortedEastHandValue(i)
                RecordPlayedCard("E", SortedEastHandSuit(i), SortedEastHandValue(i))
                frmPlayTable.EastCard.Image = SortedEastHand(i)
                EastTotalHeartCount = EastTotalHeartCount - 1
                PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "H" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
                    ResetEastTrumpRange()
                End If
                Exit Do
            Else
                i = i + 1
                If i > EastHeartEndAt Then Exit Sub
            End If
        Loop
        ResetEastSuitRange("H")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same flow for clubs, with its own counters and trump check.
    ''' </summary>
    Public Sub EastPlayThisClub(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim I As Integer = EastClubStartAt
        Do
            If SortedEastHandValue(I) = CardValue Then
                If EastHandDiscard(I) = "P" Then Exit Sub
                EastHandDiscard(I) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(I)
                EastCardValuePlayed = SortedEastHandValue(I)
                RecordPlayedCard("E", SortedEastHandSuit(I), SortedEastHandValue(I))
                frmPlayTable.EastCard.Image = SortedEastHand(I)
                EastTotalClubCount = EastTotalClubCount - 1
                PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then
                    ResetEastTrumpRange()
                End If
                Exit Do
            Else
                I = I + 1
                If I > EastClubEndAt Then Exit Sub
            End If
        Loop
        ResetEastSuitRange("C")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same flow for diamonds; a match that is already marked, or a value not found, returns with
    ''' Found empty and records nothing.
    ''' </summary>
    Public Sub EastPlayThisDiamond(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim I As Integer = EastDiamondStartAt
        Do
            If SortedEastHandValue(I) = CardValue Then
                If EastHandDiscard(I) = "P" Then Exit Sub
                EastHandDiscard(I) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(I)
                EastCardValuePlayed = SortedEastHandValue(I)
                RecordPlayedCard("E", SortedEastHandSuit(I), SortedEastHandValue(I))
                frmPlayTable.EastCard.Image = SortedEastHand(I)
                EastTotalDiamondCount = EastTotalDiamondCount - 1
                PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then
                    ResetEastTrumpRange()
                End If
                Exit Do
            Else
                I = I + 1
                If I > EastDiamondEndAt Then Exit Sub
            End If
        Loop
        ResetEastSuitRange("D")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

End Module
