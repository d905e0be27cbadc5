' Keeps North's per-suit state in step when North plays a card. Each of the four play routines
' finds a card by value inside one suit's slot range of the sorted hand, marks that slot "P",
' shows the card on the play table, lowers that suit's counts and passes the card to the shared
' recording routines. After a trump card leaves the hand, ResetNorthTrumpRange rescans the trump
' suit's slots to recompute the highest and lowest trump North still holds. Both rely on
' module-wide arrays indexed by hand slot, on StartAt/EndAt bounds for each suit, and on each
' suit's slots being ordered so that the first unplayed slot from StartAt counts as the highest.
Partial Module North
    ''' <summary>
    ''' Recomputes NorthHighestRemainingTrumpValue and NorthLowestRemainingTrumpValue from the
    ''' unplayed slots of the trump suit. The trump suit is PlayTrumpSuit or, when that is "N",
    ''' HoldSelectedNorthTrumpSuit; any other letter leaves both values unchanged.
    ''' </summary>
    Public Sub ResetNorthTrumpRange()

        Dim Z As Integer
        ' This first pass only guards: if North holds no cards of the trump suit, both bounds keep
        ' their previous values instead of being scanned over an empty range.
        If PlayTrumpSuit = "S" Then
            If NorthTotalSpadeCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "H" Then
            If NorthTotalHeartCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "C" Then
            If NorthTotalClubCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "D" Then
            If NorthTotalDiamondCount = 0 Then Exit Sub
        ElseIf PlayTrumpSuit = "N" Then
            If HoldSelectedNorthTrumpSuit = "S" Then
                If NorthTotalSpadeCount = 0 Then Exit Sub
            ElseIf HoldSelectedNorthTrumpSuit = "H" Then
                If NorthTotalHeartCount = 0 Then Exit Sub
            ElseIf HoldSelectedNorthTrumpSuit = "C" Then
                If NorthTotalClubCount = 0 Then Exit Sub
            ElseIf HoldSelectedNorthTrumpSuit = "D" Then
                If NorthTotalDiamondCount = 0 Then Exit Sub
            Else
                GoTo exit_reset
            End If
        Else
            GoTo exit_reset
        End If
        ' The second pass repeats the same suit choice to jump to the matching scan block. The
        ' four blocks share one layout, so a change to one usually belongs in all four.
        If PlayTrumpSuit = "S" Then
            GoTo spade_suit
        ElseIf PlayTrumpSuit = "H" Then
            GoTo heart_suit
        ElseIf PlayTrumpSuit = "C" Then
            GoTo club_suit
        ElseIf PlayTrumpSuit = "D" Then
            GoTo diamond_suit
        ElseIf PlayTrumpSuit = "N" Then
            If HoldSelectedNorthTrumpSuit = "S" Then
                GoTo spade_suit
            ElseIf HoldSelectedNorthTrumpSuit = "H" Then
                GoTo heart_suit
            ElseIf HoldSelectedNorthTrumpSuit = "C" Then
                GoTo club_suit
            ElseIf HoldSelectedNorthTrumpSuit = "D" Then
                GoTo diamond_suit
            Else
                GoTo exit_reset
            End If
        Else
            GoTo exit_reset
        End If

spade_suit:
        Z = NorthSpadeStartAt
        ' When the first slot is still unplayed and holds value 1, both bounds become 1 and no
        ' scan runs.
        If NorthHandDiscard(Z) <> "P" Then
            If SortedNorthHandValue(Z) = 1 Then
                NorthHighestRemainingTrumpValue = 1
                NorthLowestRemainingTrumpValue = 1
                GoTo exit_reset
            End If
        End If
        ' Walks up from StartAt to the first slot not marked "P", and that value becomes the
        ' highest. With StartAt 0 and EndAt 4, if slot 0 is played and slot 1 holds 12, the
        ' highest becomes 12.
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthHighestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Do
            End If
            Z = Z + 1
            If Z > NorthSpadeEndAt Then
                Exit Do
            End If
        Loop
        ' Walks down from EndAt to the first unplayed slot to get the lowest. Continuing the
        ' example, if slot 4 is played and slot 3 holds 5, the lowest becomes 5 and the sub
        ' returns at once. If every slot is played, neither bound changes even though the count
        ' was non-zero.
        Z = NorthSpadeEndAt
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthLowestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Sub
            End If
            Z = Z - 1
            If Z < NorthSpadeStartAt Then
                GoTo exit_reset
            End If
        Loop
' Same scan as the spade block, over the heart slot range.
heart_suit:
        Z = NorthHeartStartAt
        If NorthHandDiscard(Z) <> "P" Then
            If SortedNorthHandValue(Z) = 1 Then
                NorthHighestRemainingTrumpValue = 1
                NorthLowestRemainingTrumpValue = 1
                GoTo exit_reset
            End If
        End If
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthHighestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Do
            End If
            Z = Z + 1
            If Z > NorthHeartEndAt Then
                Exit Do
            End If
        Loop
        Z = NorthHeartEndAt
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthLowestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Sub
            End If
            Z = Z - 1
            If Z < NorthHeartStartAt Then
                GoTo exit_reset
            End If
        Loop
' Same scan as the spade block, over the club slot range.
club_suit:
        Z = NorthClubStartAt
        If NorthHandDiscard(Z) <> "P" Then
            If SortedNorthHandValue(Z) = 1 Then
                NorthHighestRemainingTrumpValue = 1
                NorthLowestRemainingTrumpValue = 1
                GoTo exit_reset
            End If
        End If
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthHighestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Do
            End If
            Z = Z + 1
            If Z > NorthClubEndAt Then
                Exit Do
            End If
        Loop
        Z = NorthClubEndAt
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthLowestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Sub
            End If
            Z = Z - 1
            If Z < NorthClubStartAt Then
                GoTo exit_reset
            End If
        Loop
' Same scan over the diamond slots. It leaves through Exit Do to exit_reset instead of Exit Sub,
' which ends the sub the same way.
diamond_suit:
        Z = NorthDiamondStartAt
        If NorthHandDiscard(Z) <> "P" Then
            If SortedNorthHandValue(Z) = 1 Then
                NorthHighestRemainingTrumpValue = 1
                NorthLowestRemainingTrumpValue = 1
                GoTo exit_reset
            End If
        End If
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthHighestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Do
            End If
            Z = Z + 1
            If Z > NorthDiamondEndAt Then
                Exit Do
            End If
        Loop
        Z = NorthDiamondEndAt
        Do
            If NorthHandDiscard(Z) = "P" Then
            Else
                NorthLowestRemainingTrumpValue = SortedNorthHandValue(Z)
                Exit Do
            End If
            Z = Z - 1
            If Z < NorthDiamondStartAt Then
                Exit Do
            End If
        Loop
exit_reset:
    End Sub
    ''' <summary>
    ''' Plays the spade whose value equals CardValue. Found comes back "Y" only when an unplayed
    ''' matching slot exists; otherwise it stays empty and no state changes. CardValue is never
    ''' written.
    ''' </summary>
    Public Sub NorthPlayThisSpade(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim Z As Integer = NorthSpadeStartAt
        Do
            ' Only the first slot with a matching value is considered. If that slot is already
            ' played, the sub returns without looking further.
            If SortedNorthHandValue(Z) = CardValue Then
                If NorthHandDiscard(Z) = "P" Then
                    Exit Sub
                End If
                ' The slot is marked played before ResetNorthTrumpRange runs, which keeps this
                ' card out of the new trump bounds.
                NorthHandDiscard(Z) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(Z)
                NorthCardValuePlayed = SortedNorthHandValue(Z)
                RecordPlayedCard("N", SortedNorthHandSuit(Z), SortedNorthHandValue(Z))
                frmPlayTable.NorthCard.Image = SortedNorthHand(Z)
                ' Both counts drop before the trump reset. Playing North's last trump therefore
                ' makes the count zero, and ResetNorthTrumpRange returns early, leaving the old
                ' bounds in place.
                NorthTotalSpadeCount = NorthTotalSpadeCount - 1
                PlayNorthRemainingSpadesCount = PlayNorthRemainingSpadesCount - 1
                Found = "Y"
                ' Spades count as trump either through PlayTrumpSuit or when
                ' SelectedNorthTrumpSuit is "N" and the held choice is spades.
                If PlayTrumpSuit = "S" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "S") Then
                    ResetNorthTrumpRange()
                End If
                Exit Do
            Else
                Z = Z + 1
                If Z > NorthSpadeEndAt Then
                    Exit Sub
                End If
            End If
        Loop
        ' This is reached only through Exit Do after a successful play. Both failure paths use
        ' Exit Sub and skip the suit-range reset and the result recording.
        ResetNorthSuitRange("S")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Heart counterpart of NorthPlayThisSpade, with the same lookup, marking, count and reset
    ''' order.
    ''' </summary>
    Public Sub NorthPlayThisHeart(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim Z As Integer = NorthHeartStartAt
        Do
            If SortedNorthHandValue(Z) = CardValue Then
                If NorthHandDiscard(Z) = "P" Then
                    Exit Sub
                End If
                NorthHandDiscard(Z) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(Z)
                NorthCardValuePlayed = SortedNorthHandValue(Z)
                RecordPlayedCard("N", SortedNorthHandSuit(Z), SortedNorthHandValue(Z))
                frmPlayTable.NorthCard.Image = SortedNorthHand(Z)
                NorthTotalHeartCount = NorthTotalHeartCount - 1
                PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
                Found = "Y"
                ' The trump reset for hearts uses the same two conditions as the spade routine.
                If PlayTrumpSuit = "H" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H") Then
                    ResetNorthTrumpRange()
                End If
                Exit Do
            Else
                Z = Z + 1
                If Z > NorthHeartEndAt Then
                    Exit Sub
                End If
            End If
        Loop
        ResetNorthSuitRange("H")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Club counterpart of NorthPlayThisSpade, with identical flow and failure exits.
    ''' </summary>
    Public Sub NorthPlayThisClub(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim Z As Integer = NorthClubStartAt
        Do
            If SortedNorthHandValue(Z) = CardValue Then
                If NorthHandDiscard(Z) = "P" Then
                    Exit Sub
                End If
                NorthHandDiscard(Z) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(Z)
                NorthCardValuePlayed = SortedNorthHandValue(Z)
                RecordPlayedCard("N", SortedNorthHandSuit(Z), SortedNorthHandValue(Z))
                frmPlayTable.NorthCard.Image = SortedNorthHand(Z)
                NorthTotalClubCount = NorthTotalClubCount - 1
                PlayNorthRemainingClubsCount = PlayNorthRemainingClubsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "C" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "C") Then
                    ResetNorthTrumpRange()
                End If
                Exit Do
            Else
                Z = Z + 1
                If Z > NorthClubEndAt Then
                    Exit Sub
                End If
            End If
        Loop
        ResetNorthSuitRange("C")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Diamond counterpart of NorthPlayThisSpade, with identical flow and failure exits.
    ''' </summary>
    Public Sub NorthPlayThisDiamond(ByRef CardValue As Integer, ByRef Found As String)
        Found = ""
        Dim Z As Integer = NorthDiamondStartAt
        Do
            If SortedNorthHandValue(Z) = CardValue Then
                If NorthHandDiscard(Z) = "P" Then
                    Exit Sub
                End If
                NorthHandDiscard(Z) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(Z)
                NorthCardValuePlayed = SortedNorthHandValue(Z)
                RecordPlayedCard("N", SortedNorthHandSuit(Z), SortedNorthHandValue(Z))
                frmPlayTable.NorthCard.Image = SortedNorthHand(Z)
                NorthTotalDiamondCount = NorthTotalDiamondCount - 1
                PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1
                Found = "Y"
                If PlayTrumpSuit = "D" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "D") Then
                    ResetNorthTrumpRange()
                End If
                Exit Do
            Else
                Z = Z + 1
                If Z > NorthDiamondEndAt Then
                    Exit Sub
                End If
            End If
        Loop
        ' As in the other suits, these two calls run only after a card was actually played.
        ResetNorthSuitRange("D")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
End Module
