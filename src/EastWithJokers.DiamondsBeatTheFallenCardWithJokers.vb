' Picks and plays East's diamond for the current trick when jokers are in play, working over
' positions EastDiamondStartAt to EastDiamondEndAt of East's sorted hand arrays. When
' PlayHandDirection is U it searches backward for a low card; otherwise it scans forward, first
' presetting a master card from a held joker or from EastDiamondsAce when diamonds are trump, and
' keeps both a first and a latest qualifying position for ChooseCard to pick between. Each play in
' PlayCard, DiscardLow and CheckLow marks the slot P in EastHandDiscard, clears joker flags for a
' value-0 card, records and shows the card, lowers both diamond counts and ends at Finish. When
' nothing is stored, EastDiamondPlayHighestExcludingJokers plays instead and Finish is skipped.
Partial Module EastWithJokers

    Public Sub EastDiamondsBeatTheFallenCardWithJokers()
        Dim CardPosition As Integer
        ' StoreMasterValue is set only when CheckCard stores the first qualifying card, so after a
        ' preset from the joker or ace paths it keeps its default 0.
        Dim StoreMasterValue, StoreBigMasterValue As Integer
        Dim CardValue As Integer
        Dim CardSelected As String
        Dim StoreMasterFlag As String = ""
        Dim StoreMasterSeed As String = ""
        ' A value of -1 means no card is stored. StoreMasterCard keeps the first qualifying
        ' position and StoreBigMasterCard the latest one.
        Dim StoreMasterCard As Integer = -1
        Dim StoreBigMasterCard As Integer = -1
        ' Set to Y only after a full backward pass of SearchLow finds nothing at or below the
        ' winning value, so the next pass plays any unplayed card.
        Dim StoreSmallMasterCard As String = ""
        ' Direction U skips the forward search entirely and goes to the backward scan at
        ' SearchLow.
        If PlayHandDirection = "U" Then GoTo SearchLow
        If PlayTrumpSuit <> "D" Then
            ' When diamonds are not trump and the trick was trumped, no diamond is looked for and
            ' the code goes straight to NoWinner.
            If WasTrumped = "Y" Then GoTo NoWinner
        End If
        CardPosition = EastDiamondStartAt
        If PlayTrumpSuit = "D" Then
            ' A held big joker becomes the preset master at the start slot, or at the next slot
            ' when that holds an unplayed value-1 card. The scan then continues from the slot
            ' after it.
            If EastBigJoker = "Y" Then
                StoreMasterFlag = "Y"
                StoreMasterSeed = CardPosition
                StoreMasterCard = CardPosition
                ' AndAlso short-circuits, so the slot after the last diamond is never read.
                If _
                    (CardPosition + 1) <= EastDiamondEndAt AndAlso
                    SortedEastHandValue(CardPosition + 1) = 1 AndAlso
                    EastHandDiscard(CardPosition + 1) <> "P" Then
                    StoreMasterSeed = CardPosition + 1
                    StoreMasterCard = CardPosition + 1
                    CardPosition = CardPosition + 1
                End If
                GoTo NextCard
            ElseIf EastSmallJoker = "Y" Then
                ' Skips the first slot when it is already played, so the preset lands on the next
                ' slot.
                If EastHandDiscard(CardPosition) = "P" Then CardPosition = CardPosition + 1
                StoreMasterFlag = "Y"
                StoreMasterSeed = CardPosition
                StoreMasterCard = CardPosition
                If _
                    (CardPosition + 1) <= EastDiamondEndAt AndAlso
                    SortedEastHandValue(CardPosition + 1) = 1 AndAlso
                    EastHandDiscard(CardPosition + 1) <> "P" Then
                    StoreMasterSeed = CardPosition + 1
                    StoreMasterCard = CardPosition + 1
                    CardPosition = CardPosition + 1
                End If
                GoTo NextCard
            End If
        End If
        If PlayTrumpSuit = "D" Then
            If EastDiamondsAce = "Y" Then
                ' With a winning value of 0 no card is stored on this path and play goes to
                ' NoWinner.
                If WinningCardValue <> 0 Then
                    ' Steps past a value-0 slot when the slot after it is unplayed. The test is
                    ' repeated once, so at most two such slots are passed before the preset is
                    ' stored.
                    If _
                        SortedEastHandValue(CardPosition) = 0 And
                        EastHandDiscard(CardPosition + 1) <> "P" Then
                        If (CardPosition + 1) > EastDiamondEndAt Then GoTo CheckCard
                        CardPosition = CardPosition + 1
                    End If
                    If _
                        SortedEastHandValue(CardPosition) = 0 And
                        EastHandDiscard(CardPosition + 1) <> "P" Then
                        If (CardPosition + 1) > EastDiamondEndAt Then GoTo CheckCard
                        CardPosition = CardPosition + 1
                    End If
                    StoreMasterFlag = "Y"
                    StoreMasterSeed = CardPosition
                    StoreMasterCard = CardPosition
                    GoTo NextCard
                End If
                GoTo NoWinner
            End If
        End If

CheckCard:
        ' Played slots are skipped without touching the stored positions.
        If EastHandDiscard(CardPosition) = "P" Then GoTo NextCard
        ' And binds tighter than Or. A card qualifies if it is higher than a winner that is not a
        ' joker (0), or if it is a 0/1 card and the winner is above 1. Example: winner 10, card 1
        ' qualifies. Winner 1, card 0 does not.
        If (SortedEastHandValue(CardPosition) > WinningCardValue And WinningCardValue <> 0) Or _
        SortedEastHandValue(CardPosition) < 2 And WinningCardValue > 1 Then
            ' The first qualifying card and its value are kept once. StoreBigMasterCard and
            ' StoreBigMasterValue follow the latest qualifying card.
            If StoreMasterCard = -1 Then
                StoreMasterCard = CardPosition
                StoreMasterValue = SortedEastHandValue(CardPosition)
            End If
            StoreBigMasterCard = CardPosition
            StoreBigMasterValue = SortedEastHandValue(CardPosition)
            ' Scanning stops early only when a card beats a winner above 1. Example: winner 10 and
            ' values 1, 12 from the start. Value 1 becomes the first and latest card, then 12
            ' becomes the latest and goes to ChooseCard.
            If StoreBigMasterValue > WinningCardValue Then
                If WinningCardValue > 1 Then GoTo ChooseCard
            End If
            GoTo NextCard
        ElseIf SortedEastHandValue(CardPosition) > WinningCardValue And WinningCardValue <> 0 Then
            If StoreBigMasterCard <= StoreMasterCard Then
                CardPosition = StoreMasterCard
            Else
                CardPosition = StoreBigMasterCard
            End If
        Else
            GoTo NextCard
        End If

PlayCard:
        ' Playing a value-0 card clears East's holding flag for its joker kind and sets the played
        ' flags. Joker value 1 is the big joker and 2 the small.
        If SortedEastHandValue(CardPosition) = 0 Then
            If EastHandDiscard(CardPosition) <> "P" Then
                If SortedEastHandJokerValue(CardPosition) = 1 Then
                    BigJokerPlayed = "Y"
                    EastPlayedBigJoker = "Y"
                    EastBigJoker = ""
                ElseIf _
                    SortedEastHandJokerValue(CardPosition) = 2 Then
                    SmallJokerPlayed = "Y"
                    EastPlayedSmallJoker = "Y"
                    EastSmallJoker = ""
                End If
            End If
        End If
        ' Marking the slot P is what keeps every later scan from choosing this card again.
        EastHandDiscard(CardPosition) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(CardPosition)
        EastCardValuePlayed = SortedEastHandValue(CardPosition)
        CardValue = SortedEastHandValue(CardPosition)
        CardSelected = "E"
        RecordPlayedCardWithJokers(CardSelected, SortedEastHandSuit(CardPosition), SortedEastHandValue(CardPosition))
        frmJ.EastCard.Image = SortedEastHand(CardPosition)
        EastTotalDiamondCount = EastTotalDiamondCount - 1
        PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
        If PlayTrumpSuit = "H" Or SelectedEastTrumpSuit = "N" And _
        HoldSelectedEastTrumpSuit = "H" Then

        End If
        GoTo Finish

NextCard:
        ' When the scan passes EastDiamondEndAt, control falls into ChooseCard.
        CardPosition = CardPosition + 1
        If EastDiamondEndAt >= CardPosition Then GoTo CheckCard

ChooseCard:
        ' Covers a preset master with no later qualifying card, as happens when the joker or ace
        ' paths stored the only candidate.
        If StoreBigMasterCard = -1 Then
            If StoreMasterCard <> -1 Then
                CardPosition = StoreMasterCard
                GoTo PlayCard
            End If
        End If
        ' When PlayLead is S, the latest qualifying card is always played whenever one exists.
        If StoreBigMasterCard <> -1 And PlayLead = "S" Then
            CardPosition = StoreBigMasterCard
            GoTo PlayCard
        End If
        ' Prefers the earlier, lower-valued card when it is neither 0 nor -1. Continuing the
        ' example, first 1 at the start and latest 12 after it: 1 < 12, so the value-1 card is
        ' played.
        If StoreMasterCard <= StoreBigMasterCard And _
        StoreMasterValue < StoreBigMasterValue And _
        (StoreMasterValue <> -1 And StoreMasterValue <> 0) Then
            CardPosition = StoreMasterCard
            ' The flags set here are set again in PlayCard, because the slot is not yet marked P
            ' when PlayCard checks it.
            If SortedEastHandValue(CardPosition) = 0 Then
                If EastHandDiscard(CardPosition) <> "P" Then
                    If SortedEastHandJokerValue(CardPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(CardPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If
            GoTo PlayCard
        End If
        If StoreMasterCard > -1 Then
            ' A stored value-0 card is played against a winning value of exactly 1.
            If SortedEastHandValue(StoreMasterCard) = 0 And WinningCardValue = 1 Then
                CardPosition = StoreMasterCard
                If SortedEastHandValue(CardPosition) = 0 Then
                    If EastHandDiscard(CardPosition) <> "P" Then
                        If SortedEastHandJokerValue(CardPosition) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(CardPosition) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If
                GoTo PlayCard
            End If
        End If
        ' Otherwise the latest qualifying card is played ahead of the first one.
        If StoreBigMasterCard >= 0 Then
            CardPosition = StoreBigMasterCard
            If SortedEastHandValue(CardPosition) = 0 Then
                If EastHandDiscard(CardPosition) <> "P" Then
                    If SortedEastHandJokerValue(CardPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(CardPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If
            GoTo PlayCard
        End If
        If StoreMasterCard >= 0 Then
            CardPosition = StoreMasterCard
            If SortedEastHandValue(CardPosition) = 0 Then
                If EastHandDiscard(CardPosition) <> "P" Then
                    If SortedEastHandJokerValue(CardPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(CardPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If
            GoTo PlayCard
        End If
        ' Falls back to the preset seed. StoreMasterSeed holds a position as a string, and the
        ' assignment converts it back to a number.
        If StoreMasterFlag = "Y" Then
            CardPosition = StoreMasterSeed
            If EastHandDiscard(CardPosition) = 0 Then
                If SortedEastHandJokerValue(CardPosition) = 1 Then
                    BigJokerPlayed = "Y"
                    EastPlayedBigJoker = "Y"
                    EastBigJoker = ""
                    GoTo PlayCard
                End If
            End If
            If EastHandDiscard(CardPosition) = 0 Then
                If SortedEastHandJokerValue(CardPosition) = 2 Then
                    SmallJokerPlayed = "Y"
                    EastPlayedSmallJoker = "Y"
                    EastSmallJoker = ""
                    GoTo PlayCard
                End If
            End If
            GoTo PlayCard
        End If

' With nothing stored, the lowest diamond for direction D is played, keeping the ace and the jokers for last.
NoWinner:
        ' Reached with nothing stored, so the named helper plays and this routine exits without
        ' running Finish.
        If StoreMasterCard = -1 Then
            EastDiamondPlayHighestExcludingJokers()
            Exit Sub
        End If
        ' DiscardLow walks backward from the last diamond and plays the first unplayed slot it
        ' meets.
        CardPosition = EastDiamondEndAt

DiscardLow:
        If EastHandDiscard(CardPosition) <> "P" Then
            If SortedEastHandValue(CardPosition) = 0 Then
                If EastHandDiscard(CardPosition) <> "P" Then
                    If SortedEastHandJokerValue(CardPosition) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                    ElseIf _
                        SortedEastHandJokerValue(CardPosition) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                    End If
                End If
            End If
            EastHandDiscard(CardPosition) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(CardPosition)
            EastCardValuePlayed = SortedEastHandValue(CardPosition)
            CardValue = SortedEastHandValue(CardPosition)
            CardSelected = "E"
            RecordPlayedCardWithJokers(CardSelected, SortedEastHandSuit(CardPosition), SortedEastHandValue(CardPosition))
            frmJ.EastCard.Image = SortedEastHand(CardPosition)
            EastTotalDiamondCount = EastTotalDiamondCount - 1
            PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
            If PlayTrumpSuit = "H" Or SelectedEastTrumpSuit = "N" And _
            HoldSelectedEastTrumpSuit = "H" Then

            End If
            GoTo Finish
        End If
        ' When every slot down to EastDiamondStartAt is played, the routine exits without playing
        ' or running Finish.
        CardPosition = CardPosition - 1
        If CardPosition >= EastDiamondStartAt Then GoTo DiscardLow
        Exit Sub

SearchLow:
        ' Example: winner 5 and values 1, 9, 3 from the start. The scan begins at 3, which is not
        ' above 5, so 3 is played.
        CardPosition = EastDiamondEndAt

CheckLow:
        If EastHandDiscard(CardPosition) = "P" Then GoTo NextLow
        ' On the first pass, cards above the winning value are passed over. On the second pass any
        ' unplayed card is taken.
        If StoreSmallMasterCard <> "Y" Then
            If SortedEastHandValue(CardPosition) > WinningCardValue Then GoTo NextLow
        End If
        If SortedEastHandValue(CardPosition) = 0 Then
            If EastHandDiscard(CardPosition) <> "P" Then
                If SortedEastHandJokerValue(CardPosition) = 1 Then
                    BigJokerPlayed = "Y"
                    EastPlayedBigJoker = "Y"
                    EastBigJoker = ""
                ElseIf SortedEastHandJokerValue(CardPosition) = 2 Then
                    SmallJokerPlayed = "Y"
                    EastPlayedSmallJoker = "Y"
                    EastSmallJoker = ""
                End If
            End If
        End If
        EastHandDiscard(CardPosition) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(CardPosition)
        EastCardValuePlayed = SortedEastHandValue(CardPosition)
        CardValue = SortedEastHandValue(CardPosition)
        CardSelected = "E"
        RecordPlayedCardWithJokers(CardSelected, SortedEastHandSuit(CardPosition), SortedEastHandValue(CardPosition))
        frmJ.EastCard.Image = SortedEastHand(CardPosition)
        EastTotalDiamondCount = EastTotalDiamondCount - 1
        PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
        If PlayTrumpSuit = "H" Or SelectedEastTrumpSuit = "N" And _
        HoldSelectedEastTrumpSuit = "H" Then

        End If
        GoTo Finish

NextLow:
        ' StoreBigMasterCard ends up holding the last position checked on this backward path.
        StoreBigMasterCard = CardPosition
        CardPosition = CardPosition - 1
        If CardPosition >= EastDiamondStartAt Then GoTo CheckLow
        ' After a pass that found nothing, the flag is set and the scan restarts from the last
        ' diamond.
        StoreSmallMasterCard = "Y"
        GoTo SearchLow

Finish:
        ' Both calls come after the slot is marked P and the played suit and value are stored, and
        ' the second call takes those two values as arguments.
        ResetEastSuitRangeWithJokers("D")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

End Module
