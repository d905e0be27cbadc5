' Handles clicks on three South hand card slots (S10, S11 and S12, at sorted-hand indexes 9, 10
' and 11) and on the first kitty slot, D1, branching on the shared Action code. In play mode ("P")
' a South slot plays its card only while SouthPlay is "P": it applies the follow rules, moves the
' picture to SouthCard, updates suit counts and the lead and per-round records, then enables
' Timer1 with either PlayTurn set to West or PlayNextRound set to "Y". In mode "B" each slot
' toggles a discard mark, its card back and DiscardCount, and any other mode passes the card's
' suit and value to SetSelection. Each handler first stores its slot number in the form field I,
' and every later step in that handler indexes the sorted arrays with it.
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region "South Bidding Selection"
    ''' <summary>
    ''' Slot S10 reads entry 9 of the sorted South arrays; clearing Msg first keeps a warning from
    ''' an earlier click from lingering.
    ''' </summary>
    Private Sub S10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S10.Click
        Msg.Text = ""
        I = 9
        ' In play mode a click counts only while SouthPlay is "P". SouthPlay is cleared below once
        ' a card is accepted, so a second click before it is set to "P" again does nothing.
        If Action = "P" Then
            If SouthPlay <> "P" Then
                Exit Sub
            End If
            TimerInterval = 300
            ' When South leads, the four pictures of the previous trick are wiped and repainted at
            ' once with Refresh, and no ValidateSelectedCard check is made for a lead.
            If PlayLead = "S" Then
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                Msg.Text = ""
                ' Following a lead, ValidateSelectedCard judges the card's suit code through
                ' Answer; "N" rejects the click and leaves SouthPlay at "P", so South can pick
                ' another card.
                ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub
                End If
            End If
            ' Clearing SouthPlay here blocks further clicks, and each joker refusal below sets it
            ' back to "P".
            SouthPlay = ""
            ' With no trump suit ("N"), suit codes "A" and "B" may follow only when South holds no
            ' card of the lead suit. Example: a lead of "H" with SouthTotalHeartCount = 2 shows
            ' the message and exits, while a count of 0 falls through and plays the card. A lead
            ' suit outside S, H, C and D skips all four checks, and a South lead skips them too.
            If PlayTrumpSuit = "N" Then
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then
                    If PlayLead <> "S" Then
                        If LeadCardSuitPlayed = "S" Then
                            If SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "H" Then
                            If SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "C" Then
                            If SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "D" Then
                            If SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        SouthHandJokerCount += 1
                    End If
                End If
            End If
            ' The face picture moves to SouthCard and the slot shows a card back, red when
            ' UsingDeck is 0 and blue otherwise; disabling the slot keeps the played card from
            ' being clicked again.
            SouthCard.Image = S10.Image
            If UsingDeck = 0 Then
                S10.Image = RedBackImage.Image
            Else
                S10.Image = BlueBackImage.Image
            End If
            S10.Enabled = False
            SouthCardSuitPlayed = SortedSouthHandSuit(I)
            SouthCardValuePlayed = SortedSouthHandValue(I)
            SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
            SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
            ' Only under a trump suit is a value-0 card's SortedSouthHandJokerValue read: 1 sets
            ' SouthPlayedBigJoker and 2 sets SouthPlayedSmallJoker.
            If PlayTrumpSuit <> "N" Then
                If SortedSouthHandValue(I) = 0 Then
                    If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                    If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
                End If
            End If
            ' A value-0 card stores "B" or "S" in SouthJokerPlayed for this PlayRound according to
            ' those flags; if both flags are "Y", the second line runs last and "S" is kept.
            If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
            If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"
            ' Only the four standard suits are counted down, so an "A" or "B" card leaves every
            ' count unchanged; these counts drive the joker check above on later tricks.
            If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount -= 1
            If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount -= 1
            If SouthCardSuitPlayed = "C" Then SouthTotalClubCount -= 1
            If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount -= 1
            ' When South leads, its card becomes the lead suit and value that later South clicks
            ' compare against.
            If PlayLead = "S" Then
                LeadCardSuitPlayed = SortedSouthHandSuit(I)
                LeadCardValuePlayed = SortedSouthHandValue(I)
            End If
            ' The card is recorded under seat "S" and RecordSouthDiscard is called, both before
            ' the timer is started.
            SharedCodewithJokers.RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
            RecordSouthDiscard()
            ' The turn passes from South to West, so a trick that West led ends with South's card.
            ' In that case PlayFirstLoop is cleared and PlayNextRound set to "Y" instead of
            ' setting PlayTurn. Either way Timer1 carries play on, and Exit Sub keeps the code
            ' below from running.
            If PlayLead = "W" Then
                PlayFirstLoop = ""
                PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        ' Mode "B" toggles the slot as a discard. Example: a face-up "A" card clicked once gets
        ' "D", a card back, DiscardCount + 1 and SouthHandJokerCount - 1; clicked again it shows
        ' SortedSouthHand(I) and both counts step back, so SouthHandJokerCount counts "A" and "B"
        ' cards still kept.
        If Action = "B" Then
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S10.Image = SortedSouthHand(I)
                DiscardCount -= 1
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount += 1
            Else
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount -= 1
                If UsingDeck = 0 Then
                    S10.Image = RedBackImage.Image
                Else
                    S10.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If
        ' In any other mode the card is only described: Card gets the suit code and Pos the value,
        ' Suit and Desc are blanked, and SetSelection takes all four.
        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub
    ''' <summary>
    ''' S11 runs the same steps as S10_Click on sorted entry 10; the rules are copied per slot, so
    ''' editing one handler leaves the others unchanged.
    ''' </summary>
    Private Sub S11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S11.Click
        Msg.Text = ""
        I = 10
        ' A click is ignored unless SouthPlay is "P", and it is cleared once the card passes
        ' validation.
        If Action = "P" Then
            If SouthPlay <> "P" Then
                Exit Sub
            End If
            TimerInterval = 300
            If PlayLead = "S" Then
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                Msg.Text = ""
                ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub
                End If
            End If
            SouthPlay = ""
            ' Without trumps, an "A" or "B" card is refused while South still holds the lead suit;
            ' the refusal restores SouthPlay to "P" so another card can be chosen.
            If PlayTrumpSuit = "N" Then
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then
                    If PlayLead <> "S" Then
                        If LeadCardSuitPlayed = "S" Then
                            If SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "H" Then
                            If SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "C" Then
                            If SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "D" Then
                            If SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        SouthHandJokerCount += 1
                    End If
                End If
            End If
            ' The slot is turned to a card back and disabled after its picture moves to the table.
            SouthCard.Image = S11.Image
            If UsingDeck = 0 Then
                S11.Image = RedBackImage.Image
            Else
                S11.Image = BlueBackImage.Image
            End If
            S11.Enabled = False
            SouthCardSuitPlayed = SortedSouthHandSuit(I)
            SouthCardValuePlayed = SortedSouthHandValue(I)
            SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
            SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
            ' The joker flags are set only when a trump suit is in force, and they decide whether
            ' "B" or "S" goes into SouthJokerPlayed for this round.
            If PlayTrumpSuit <> "N" Then
                If SortedSouthHandValue(I) = 0 Then
                    If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                    If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
                End If
            End If
            If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
            If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"
            If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount -= 1
            If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount -= 1
            If SouthCardSuitPlayed = "C" Then SouthTotalClubCount -= 1
            If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount -= 1
            If PlayLead = "S" Then
                LeadCardSuitPlayed = SortedSouthHandSuit(I)
                LeadCardValuePlayed = SortedSouthHandValue(I)
            End If
            SharedCodewithJokers.RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
            RecordSouthDiscard()
            ' A trick West led is complete after South plays, so the next round is flagged;
            ' otherwise West plays next.
            If PlayLead = "W" Then
                PlayFirstLoop = ""
                PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        ' Toggles the discard mark for entry 10; "A" and "B" cards move SouthHandJokerCount down
        ' when discarded and back up when restored.
        If Action = "B" Then
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                DiscardCount -= 1
                S11.Image = SortedSouthHand(I)
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount += 1
            Else
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount -= 1
                If UsingDeck = 0 Then
                    S11.Image = RedBackImage.Image
                Else
                    S11.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If
        ' Outside play and discard modes the slot's suit code and value go to SetSelection.
        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub
    ''' <summary>
    ''' S12 handles sorted entry 11 with the same play, discard and selection branches as the other
    ''' South slots.
    ''' </summary>
    Private Sub S12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S12.Click
        Msg.Text = ""
        I = 11
        If Action = "P" Then
            If SouthPlay <> "P" Then
                Exit Sub
            End If
            TimerInterval = 300
            ' Leading clears the table pictures; following must first pass ValidateSelectedCard.
            If PlayLead = "S" Then
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                Msg.Text = ""
                ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub
                End If
            End If
            SouthPlay = ""
            ' The lead-suit count for the suit led must be 0 before an "A" or "B" card may follow.
            If PlayTrumpSuit = "N" Then
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then
                    If PlayLead <> "S" Then
                        If LeadCardSuitPlayed = "S" Then
                            If SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "H" Then
                            If SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "C" Then
                            If SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        ElseIf LeadCardSuitPlayed = "D" Then
                            If SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                SouthPlay = "P"
                                SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        SouthHandJokerCount += 1
                    End If
                End If
            End If
            ' After the move the slot shows the deck's back colour chosen by UsingDeck and cannot
            ' be clicked again.
            SouthCard.Image = S12.Image
            If UsingDeck = 0 Then
                S12.Image = RedBackImage.Image
            Else
                S12.Image = BlueBackImage.Image
            End If
            S12.Enabled = False
            SouthCardSuitPlayed = SortedSouthHandSuit(I)
            SouthCardValuePlayed = SortedSouthHandValue(I)
            SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
            SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
            If PlayTrumpSuit <> "N" Then
                If SortedSouthHandValue(I) = 0 Then
                    If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                    If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
                End If
            End If
            If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
            If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"
            ' Suit counts fall by one for a standard-suit card, keeping the joker check correct on
            ' later tricks.
            If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount -= 1
            If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount -= 1
            If SouthCardSuitPlayed = "C" Then SouthTotalClubCount -= 1
            If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount -= 1
            If PlayLead = "S" Then
                LeadCardSuitPlayed = SortedSouthHandSuit(I)
                LeadCardValuePlayed = SortedSouthHandValue(I)
            End If
            SharedCodewithJokers.RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
            RecordSouthDiscard()
            ' Timer1 takes over in both branches; only the flags that tell it whether the trick is
            ' finished differ.
            If PlayLead = "W" Then
                PlayFirstLoop = ""
                PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        ' Each click flips entry 11 between discarded and kept and moves DiscardCount by one to
        ' match.
        If Action = "B" Then
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S12.Image = SortedSouthHand(I)
                DiscardCount -= 1
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount += 1
            Else
                If SortedSouthHandSuit(I) = "A" Or SortedSouthHandSuit(I) = "B" Then SouthHandJokerCount -= 1
                If UsingDeck = 0 Then
                    S12.Image = RedBackImage.Image
                Else
                    S12.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If
        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub
#End Region

#Region "Kitty Discard"
    ''' <summary>
    ''' Kitty slot D1 reads entry 0 of the kitty arrays and has no play branch, so in mode "P" a
    ''' click falls through to SetSelection; unlike the hand slots it leaves Msg as it is.
    ''' </summary>
    Private Sub D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D1.Click
        I = 0
        ' Mode "B" toggles KittyDiscard and DiscardCount the way the hand slots do, but no joker
        ' count is touched here.
        If Action = "B" Then
            If KittyDiscard(I) = "D" Then
                KittyDiscard(I) = ""
                D1.Image = SortedKitty(I)
                DiscardCount -= 1
            Else
                If UsingDeck = 0 Then
                    D1.Image = RedBackImage.Image
                Else
                    D1.Image = BlueBackImage.Image
                End If
                DiscardCount += 1
                KittyDiscard(I) = "D"
            End If
            Exit Sub
        End If
        ' Selection uses SortedKittyPosition where the hand slots use their value array.
        Card = SortedKittySuit(I)
        Pos = SortedKittyPosition(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub
#End Region

End Class
