' Chooses and plays one West card per call: for diamonds, the second unplayed card counting down
' from WestDiamondEndAt; for spades or hearts, a card judged against WinningCardValue. Each
' routine scans the sorted hand between the suit's StartAt and EndAt indices and skips entries
' whose WestHandDiscard mark is "P". A played card is marked "P" and copied to WestCardSuitPlayed
' and WestCardValuePlayed. It is then passed to RecordPlayedCard and shown on frmPlayTable, and
' the suit counters drop by one. When that suit is trump, ResetWestTrumpRange is called, and each
' routine ends with ResetWestSuitRange and RecordWestResults. The spade and heart routines share
' one goto-driven decision flow.
Partial Module West
    ''' <summary>
    ''' Walks downward, passes over the first unplayed diamond and plays the next one. Example:
    ''' unplayed diamonds at indices 7, 6 and 5 with EndAt 7 gives 7 skipped and 6 played.
    ''' </summary>
    Public Sub WestDiamondPlaySecondLowest()
        Dim HoldCardValue As Integer
        Dim SuitTrackIndex As Integer
        Dim DiscardCount As Integer = 0
        ' "F" presets the skip counter so the first unplayed card is taken, and the flag is
        ' cleared so it affects only this play.
        If PlayFirstOrSecond = "F" Then
            DiscardCount = 1
            PlayFirstOrSecond = ""
        End If
        SuitTrackIndex = WestDiamondEndAt
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" Then
                ' The first unplayed card is played at once when West holds one diamond or when
                ' the card at WestDiamondStartAt has value 1 and is unplayed. DiscardCount limits
                ' the skipping to a single card.
                If WestTotalDiamondCount <> 1 AndAlso _
                   Not (SortedWestHandValue(WestDiamondStartAt) = 1 And _
                        WestHandDiscard(WestDiamondStartAt) <> "P") AndAlso _
                   DiscardCount = 0 Then
                    DiscardCount += 1
                Else
                    WestHandDiscard(SuitTrackIndex) = "P"
                    WestCardSuitPlayed = SortedWestHandSuit(SuitTrackIndex)
                    WestCardValuePlayed = SortedWestHandValue(SuitTrackIndex)
                    HoldCardValue = SortedWestHandValue(SuitTrackIndex)
                    RecordPlayedCard("W", SortedWestHandSuit(SuitTrackIndex), SortedWestHandValue(SuitTrackIndex))
                    frmPlayTable.WestCard.Image = SortedWestHand(SuitTrackIndex)
                    WestTotalDiamondCount -= 1
                    PlayWestRemainingDiamondsCount -= 1
                    ' Trump bookkeeping is refreshed when diamonds are the contract trump, or when
                    ' West's selected trump is "N" while the held choice is "D".
                    If PlayTrumpSuit = "D" Or _
                       (SelectedWestTrumpSuit = "N" And _
                        HoldSelectedWestTrumpSuit = "D") Then
                        ResetWestTrumpRange()
                    End If
                    Exit Do
                End If
            End If
            SuitTrackIndex -= 1
        Loop While SuitTrackIndex >= WestDiamondStartAt
        ' Runs after the discard mark and counter updates made inside the loop.
        ResetWestSuitRange("D")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' With PlayHandDirection "U" it jumps to a downward scan. When another suit is trump and
    ''' WasTrumped is "Y", it plays the first unplayed spade. Otherwise an upward scan fills
    ''' LowestCardIndex and KeepCardIndex, and the ChooseSpade rules pick between them.
    ''' </summary>
    Public Sub WestSpadesBeatTheFallenCard()
        Dim HoldCardValue As Integer
        Dim SuitTrackIndex As Integer
        Dim LowestCardValue As Integer
        ' -1 means no candidate; the ChooseSpade rules test both indices against it.
        Dim LowestCardIndex As Integer = -1
        Dim HoldCardValue1 As Integer
        Dim FoundLastCard As String = ""
        Dim KeepCardIndex As Integer = -1

        If PlayHandDirection = "U" Then
            GoTo BeatUsingUnknownMethod
        End If

        ' At this jump LowestCardIndex is still -1, so SpadeWasTrumped plays the first unplayed
        ' spade from WestSpadeStartAt.
        If Not PlayTrumpSuit = "S" AndAlso _
            WasTrumped = "Y" Then
            GoTo SpadeWasTrumped
        End If

        SuitTrackIndex = WestSpadeStartAt
SearchSpades:
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" Then
                ' A value-1 card only sets LowestCardIndex, leaving LowestCardValue alone, and
                ' never ends the scan. With several such cards, the last one seen wins.
                If SortedWestHandValue(SuitTrackIndex) = 1 Then
                    LowestCardIndex = SuitTrackIndex
                ElseIf SortedWestHandValue(SuitTrackIndex) > WinningCardValue Or _
                    (SortedWestHandValue(SuitTrackIndex) < 2 And WinningCardValue > 1) Then
                    ' The first qualifying card fixes LowestCardIndex and LowestCardValue, while
                    ' KeepCardIndex and HoldCardValue1 follow every later one.
                    If LowestCardIndex = -1 Then
                        LowestCardIndex = SuitTrackIndex
                        LowestCardValue = SortedWestHandValue(SuitTrackIndex)
                    End If
                    KeepCardIndex = SuitTrackIndex
                    HoldCardValue1 = SortedWestHandValue(SuitTrackIndex)
                    ' Above a WinningCardValue of 1, the scan stops at the first card that beats
                    ' it. Example: WinningCardValue 9 and unplayed values 4, 11, 13 in index
                    ' order. The 4 is ignored, the 11 becomes both Lowest and Keep, and the scan
                    ' stops.
                    If HoldCardValue1 > WinningCardValue AndAlso _
                    WinningCardValue > 1 Then
                        Exit Do
                    End If
                ElseIf SortedWestHandValue(SuitTrackIndex) > WinningCardValue Then
                    If KeepCardIndex <= LowestCardIndex Then
                        SuitTrackIndex = LowestCardIndex
                    Else
                        SuitTrackIndex = KeepCardIndex
                    End If
                End If
            End If
            SuitTrackIndex += 1
        Loop While WestSpadeEndAt >= SuitTrackIndex

ChooseSpade:
        ' Only value-1 cards qualified, so the last one found is played.
        If KeepCardIndex = -1 AndAlso _
        LowestCardIndex <> -1 Then
            SuitTrackIndex = LowestCardIndex
            GoTo PlayTheLowSpade
        End If
        ' When PlayLead is "N", the kept card is played without comparing it to the lowest.
        If KeepCardIndex <> -1 And PlayLead = "N" Then
            SuitTrackIndex = KeepCardIndex
            GoTo PlayTheLowSpade
        End If
        ' Prefers the first qualifying card when its value is below the kept card's and nonzero.
        ' LowestCardValue stays 0 when a value-1 card set LowestCardIndex first, so such a card is
        ' not chosen here.
        If LowestCardIndex <= KeepCardIndex And _
        LowestCardValue < HoldCardValue1 And _
        LowestCardValue <> 0 Then
            SuitTrackIndex = LowestCardIndex
            GoTo PlayTheLowSpade
        End If
        If KeepCardIndex > -1 Then
            SuitTrackIndex = KeepCardIndex
            GoTo PlayTheLowSpade
        End If

SpadeWasTrumped:
        ' Reached by the trumped jump, or by falling through with both indices at -1. It steps up
        ' from WestSpadeStartAt to the first unplayed spade.
        If LowestCardIndex = -1 Then
            SuitTrackIndex = WestSpadeStartAt
            Do While WestHandDiscard(SuitTrackIndex) = "P"
                SuitTrackIndex += 1
                If SuitTrackIndex > WestSpadeEndAt Then Exit Do
            Loop
            GoTo PlayTheLowSpade
        End If

FindLowSpade:
        SuitTrackIndex = WestSpadeEndAt
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" Then
                GoTo PlayTheLowSpade
            End If
            SuitTrackIndex -= 1
        Loop While SuitTrackIndex >= WestSpadeStartAt

        If Not PlayTrumpSuit = "S" AndAlso _
            WasTrumped = "Y" Then
            GoTo RemoveCard
        End If
        SuitTrackIndex = WestSpadeStartAt
        If WestHandDiscard(SuitTrackIndex) <> "P" Then
            GoTo PlayTheLowSpade
        End If
        SuitTrackIndex += 1
        If WestSpadeEndAt >= SuitTrackIndex Then
            GoTo SearchSpades
        End If
        Exit Sub

BeatUsingUnknownMethod:
        ' Scans down from WestSpadeEndAt and plays the first unplayed spade whose value does not
        ' exceed WinningCardValue. If a whole pass finds none, FoundLastCard becomes "Y" and the
        ' next pass plays the first unplayed spade from the end. Example: WinningCardValue 8 with
        ' unplayed values 12 then 5 from the end, so 12 is passed over and 5 is played.
        Do
            SuitTrackIndex = WestSpadeEndAt
            Do
                If WestHandDiscard(SuitTrackIndex) <> "P" Then
                    If FoundLastCard = "Y" OrElse _
                    SortedWestHandValue(SuitTrackIndex) <= WinningCardValue Then
                        GoTo PlayTheLowSpade
                    End If
                End If
                KeepCardIndex = SuitTrackIndex
                SuitTrackIndex -= 1
            Loop While SuitTrackIndex >= WestSpadeStartAt
            FoundLastCard = "Y"
        Loop

RemoveCard:
        SuitTrackIndex = WestSpadeStartAt
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" AndAlso _
            SortedWestHandValue(SuitTrackIndex) = 1 Then
                KeepCardIndex = SuitTrackIndex
            ElseIf WestHandDiscard(SuitTrackIndex) = "P" Then
                SuitTrackIndex += 1
                If WestSpadeEndAt >= SuitTrackIndex Then
                    GoTo SearchSpades
                End If
                GoTo ChooseSpade
            Else
                GoTo PlayTheLowSpade
            End If
            SuitTrackIndex += 1
        Loop While WestSpadeEndAt >= SuitTrackIndex

        If SortedWestHandValue(WestSpadeStartAt) = 1 AndAlso _
        WestHandDiscard(WestSpadeStartAt) <> "P" Then
            SuitTrackIndex = WestSpadeStartAt
            GoTo PlayTheLowSpade
        End If
        GoTo ResetSpadeRange

PlayTheLowSpade:
        ' Shared exit for every spade choice; SuitTrackIndex must already point at the chosen
        ' card.
        WestHandDiscard(SuitTrackIndex) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(SuitTrackIndex)
        WestCardValuePlayed = SortedWestHandValue(SuitTrackIndex)
        HoldCardValue = SortedWestHandValue(SuitTrackIndex)
        RecordPlayedCard("W", SortedWestHandSuit(SuitTrackIndex), SortedWestHandValue(SuitTrackIndex))
        frmPlayTable.WestCard.Image = SortedWestHand(SuitTrackIndex)
        WestTotalSpadeCount -= 1
        PlayWestRemainingSpadesCount -= 1
        ' Spades being trump, or West's selected trump "N" with held choice "S", triggers the
        ' trump range refresh after the counters drop.
        If PlayTrumpSuit = "S" Or _
        (SelectedWestTrumpSuit = "N" And _
         HoldSelectedWestTrumpSuit = "S") Then
            ResetWestTrumpRange()
        End If

ResetSpadeRange:
        ' Runs after PlayTheLowSpade has marked the card and lowered the counters.
        ResetWestSuitRange("S")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Follows the same decision flow as WestSpadesBeatTheFallenCard over the heart range. It uses
    ''' WestHeartStartAt and WestHeartEndAt, WestTotalHeartCount, PlayWestRemainingHeartsCount and
    ''' trump letter "H".
    ''' </summary>
    Public Sub WestHeartsBeatTheFallenCard()
        Dim HoldCardValue As Integer
        Dim SuitTrackIndex As Integer
        Dim LowestCardValue As Integer
        Dim LowestCardIndex As Integer = -1
        Dim HoldCardValue1 As Integer
        Dim FoundLastCard As String = ""
        Dim KeepCardIndex As Integer = -1

        If PlayHandDirection = "U" Then
            GoTo BeatUsingUnknownMethod
        End If

        ' Here LowestCardIndex is still -1, so HeartWasTrumped plays the first unplayed heart
        ' upward.
        If Not PlayTrumpSuit = "H" AndAlso _
            WasTrumped = "Y" Then
            GoTo HeartWasTrumped
        End If

        SuitTrackIndex = WestHeartStartAt
SearchHearts:
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" Then
                ' Value-1 hearts only move LowestCardIndex and never end the scan.
                If SortedWestHandValue(SuitTrackIndex) = 1 Then
                    LowestCardIndex = SuitTrackIndex
                ElseIf SortedWestHandValue(SuitTrackIndex) > WinningCardValue Or _
                    (SortedWestHandValue(SuitTrackIndex) < 2 And WinningCardValue > 1) Then
                    If LowestCardIndex = -1 Then
                        LowestCardIndex = SuitTrackIndex
                        LowestCardValue = SortedWestHandValue(SuitTrackIndex)
                    End If
                    KeepCardIndex = SuitTrackIndex
                    HoldCardValue1 = SortedWestHandValue(SuitTrackIndex)
                    ' Early exit happens only when WinningCardValue exceeds 1. Otherwise the scan
                    ' runs to WestHeartEndAt, leaving the first qualifying heart in
                    ' LowestCardIndex and the last in KeepCardIndex.
                    If HoldCardValue1 > WinningCardValue AndAlso _
                    WinningCardValue > 1 Then
                        Exit Do
                    End If
                ElseIf SortedWestHandValue(SuitTrackIndex) > WinningCardValue Then
                    If KeepCardIndex <= LowestCardIndex Then
                        SuitTrackIndex = LowestCardIndex
                    Else
                        SuitTrackIndex = KeepCardIndex
                    End If
                End If
            End If
            SuitTrackIndex += 1
        Loop While WestHeartEndAt >= SuitTrackIndex

ChooseHeart:
        If KeepCardIndex = -1 AndAlso _
        LowestCardIndex <> -1 Then
            SuitTrackIndex = LowestCardIndex
            GoTo PlayTheLowHeart
        End If
        If KeepCardIndex <> -1 And PlayLead = "N" Then
            SuitTrackIndex = KeepCardIndex
            GoTo PlayTheLowHeart
        End If
        ' Example: WinningCardValue 1 and unplayed values 3 then 7. Lowest holds the 3, Keep and
        ' HoldCardValue1 hold the 7, and with PlayLead not "N" the 3 is played because 3 < 7 and 3
        ' is nonzero.
        If LowestCardIndex <= KeepCardIndex And _
        LowestCardValue < HoldCardValue1 And _
        LowestCardValue <> 0 Then
            SuitTrackIndex = LowestCardIndex
            GoTo PlayTheLowHeart
        End If
        If KeepCardIndex > -1 Then
            SuitTrackIndex = KeepCardIndex
            GoTo PlayTheLowHeart
        End If

HeartWasTrumped:
        ' Falling through with both indices at -1 also ends here, playing the first unplayed heart
        ' from WestHeartStartAt.
        If LowestCardIndex = -1 Then
            SuitTrackIndex = WestHeartStartAt
            Do While WestHandDiscard(SuitTrackIndex) = "P"
                SuitTrackIndex += 1
                If SuitTrackIndex > WestHeartEndAt Then Exit Do
            Loop
            GoTo PlayTheLowHeart
        End If

FindLowHeart:
        SuitTrackIndex = WestHeartEndAt
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" Then
                GoTo PlayTheLowHeart
            End If
            SuitTrackIndex -= 1
        Loop While SuitTrackIndex >= WestHeartStartAt

        If Not PlayTrumpSuit = "H" AndAlso _
            WasTrumped = "Y" Then
            GoTo RemoveCard
        End If
        SuitTrackIndex = WestHeartStartAt
        If WestHandDiscard(SuitTrackIndex) <> "P" Then
            GoTo PlayTheLowHeart
        End If
        SuitTrackIndex += 1
        If WestHeartEndAt >= SuitTrackIndex Then
            GoTo SearchHearts
        End If
        Exit Sub

BeatUsingUnknownMethod:
        ' Downward pass plays the first unplayed heart not above WinningCardValue. After a
        ' fruitless pass, FoundLastCard "Y" makes the next pass take the first unplayed heart from
        ' the end.
        Do
            SuitTrackIndex = WestHeartEndAt
            Do
                If WestHandDiscard(SuitTrackIndex) <> "P" Then
                    If FoundLastCard = "Y" OrElse _
                    SortedWestHandValue(SuitTrackIndex) <= WinningCardValue Then
                        GoTo PlayTheLowHeart
                    End If
                End If
                KeepCardIndex = SuitTrackIndex
                SuitTrackIndex -= 1
            Loop While SuitTrackIndex >= WestHeartStartAt
            FoundLastCard = "Y"
        Loop

RemoveCard:
        SuitTrackIndex = WestHeartStartAt
        Do
            If WestHandDiscard(SuitTrackIndex) <> "P" AndAlso _
            SortedWestHandValue(SuitTrackIndex) = 1 Then
                KeepCardIndex = SuitTrackIndex
            ElseIf WestHandDiscard(SuitTrackIndex) = "P" Then
                SuitTrackIndex += 1
                If WestHeartEndAt >= SuitTrackIndex Then
                    GoTo SearchHearts
                End If
                GoTo ChooseHeart
            Else
                GoTo PlayTheLowHeart
            End If
            SuitTrackIndex += 1
        Loop While WestHeartEndAt >= SuitTrackIndex

        If SortedWestHandValue(WestHeartStartAt) = 1 AndAlso _
        WestHandDiscard(WestHeartStartAt) <> "P" Then
            SuitTrackIndex = WestHeartStartAt
            GoTo PlayTheLowHeart
        End If
        GoTo ResetHeartRange

PlayTheLowHeart:
        ' Every heart choice lands here with SuitTrackIndex on the chosen card, which is marked
        ' played before it is recorded and shown.
        WestHandDiscard(SuitTrackIndex) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(SuitTrackIndex)
        WestCardValuePlayed = SortedWestHandValue(SuitTrackIndex)
        HoldCardValue = SortedWestHandValue(SuitTrackIndex)
        RecordPlayedCard("W", SortedWestHandSuit(SuitTrackIndex), SortedWestHandValue(SuitTrackIndex))
        frmPlayTable.WestCard.Image = SortedWestHand(SuitTrackIndex)
        WestTotalHeartCount -= 1
        PlayWestRemainingHeartsCount -= 1
        ' Trump refresh applies when hearts are trump, or when West's selected trump is "N" with
        ' held choice "H".
        If PlayTrumpSuit = "H" Or _
        (SelectedWestTrumpSuit = "N" And _
         HoldSelectedWestTrumpSuit = "H") Then
            ResetWestTrumpRange()
        End If

ResetHeartRange:
        ' Runs after PlayTheLowHeart has marked the card and lowered the heart counters.
        ResetWestSuitRange("H")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
End Module
