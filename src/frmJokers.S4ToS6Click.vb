' Handles clicks on the fourth, fifth and sixth cards of South's hand, one handler per picture
' box. Each handler reads its card from index 3, 4 or 5 of the shared sorted-hand arrays through
' the form-level variable I. What a click does depends on Action: "B" toggles the card in or out
' of the discard set, any other value except "P" passes the card to SetSelection, and "P" plays it
' into the current trick. A play is accepted only while SouthPlay is "P". An accepted card is
' validated, moved to the SouthCard box and recorded, and then Timer1 is enabled to hand the turn
' to West or to close the trick.
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

#Region "----------------------------------------------- DECLARATIONS ------------------------------------------------"

#End Region

#Region "----------------------------------------------- SOUTH PLAY CARD ---------------------------------------------"
    Private Sub S4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles S4.Click
        Msg.Text = ""
        ' S4 is the fourth slot, so it reads element 3 of the zero-based sorted-hand arrays.
        I = 3

        ' Any Action other than "P" ends inside this block, so discarding or selecting never
        ' touches the trick-play state below.
        If Action <> "P" Then
            If Action = "B" Then
                ' This is a toggle: an unmarked card is turned face down and counted, and a second
                ' click on a marked card undoes every change. Two clicks therefore leave
                ' DiscardCount and SouthHandJokerCount where they started.
                If SouthHandDiscard(I) <> "D" Then
                    ' Suit codes "A" and "B" are the ones these handlers treat as jokers.
                    ' Discarding one lowers SouthHandJokerCount, and the restore branch raises it
                    ' again.
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount - 1
                    ' UsingDeck 0 shows the red back and any other value shows the blue back. The
                    ' same choice is made when the card is played.
                    If UsingDeck = 0 Then
                        S4.Image = RedBackImage.Image
                    Else
                        S4.Image = BlueBackImage.Image
                    End If
                    SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                    Exit Sub
                Else
                    SouthHandDiscard(I) = ""
                    ' The face is restored from SortedSouthHand(I), which is indexed in step with
                    ' the suit and value arrays.
                    S4.Image = SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount + 1
                    Exit Sub
                End If
            Else
                ' In selection mode the card's suit code goes in as Card and its value as Pos.
                ' Suit and Desc are cleared first so nothing from an earlier selection is passed
                ' on.
                Card = SortedSouthHandSuit(I)
                Pos = SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                Call SetSelection(Card, Suit, Pos, Desc)
                Exit Sub
            End If
            Exit Sub
        End If

        ' SouthPlay is "P" only while South is waiting to play. A click at any other time, or a
        ' second click after a card was accepted, does nothing.
        If SouthPlay <> "P" Then Exit Sub

        '----------------------------------------------- VALIDATE SELECTED CARD USING LEAD CARD AND SUIT ---------------------------------

        TimerInterval = 300
        ' When South leads, the previous trick's four boxes are emptied and repainted at once.
        ' Otherwise the card must pass ValidateSelectedCard, and an "N" answer returns with
        ' SouthPlay still "P" so another card can be tried.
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
            Call ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
            If Answer = "N" Then
                Exit Sub
            End If
        End If

        ' Clearing SouthPlay blocks further play clicks while this one is processed. Each
        ' rejection below must set it back to "P".
        SouthPlay = ""

        ' DONT ALLOW SELECTION OF A JOKER UNLESS THERE IS NO CARD IN THE LEAD SUIT.

        If PlayTrumpSuit = "N" Then
            ' In no-trump, a joker that is not the lead is refused while South still holds any
            ' card of the led suit. For example, hearts led with SouthTotalHeartCount = 2 shows
            ' the message and returns. If the led suit is none of S, H, C or D, no check applies.
            If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then
                If PlayLead <> "S" Then
                    If LeadCardSuitPlayed = "S" Then
                        If SouthTotalSpadeCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            ' The refusal here and the acceptance after the four checks both add
                            ' one to SouthHandJokerCount. In trump games, or when South leads, the
                            ' count is not changed at play time.
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        If SouthTotalHeartCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        If SouthTotalClubCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        If SouthTotalDiamondCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    SouthHandJokerCount = SouthHandJokerCount + 1
                End If
            End If
        End If

        ' The face image moves to South's place in the trick before the slot is turned face down
        ' and disabled, so it cannot be clicked again.
        SouthCard.Image = S4.Image
        If UsingDeck = 0 Then
            S4.Image = RedBackImage.Image
        Else
            S4.Image = BlueBackImage.Image
        End If
        S4.Enabled = False

        SouthCardSuitPlayed = SortedSouthHandSuit(I)
        SouthCardValuePlayed = SortedSouthHandValue(I)
        ' PlayRound indexes the per-round history arrays, so each trick keeps the suit and value
        ' South played in it.
        SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
        SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed

        ' In trump games a joker has value 0, and SortedSouthHandJokerValue tells which joker it
        ' is: 1 sets the big-joker flag and 2 sets the small one. No flag is set here in no-trump
        ' games.
        If PlayTrumpSuit <> "N" Then
            If SortedSouthHandValue(I) = 0 Then
                If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
            End If
        End If
        ' This handler only sets the two flags and never clears them. The small-joker line runs
        ' second, so if both flags are "Y" a value-0 card records "S" for the round.
        If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
        If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"

        ' Only the four plain suits are counted down. A joker leaves the suit totals unchanged,
        ' which the no-trump joker check relies on.
        If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
        If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
        If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
        If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
        ' When South leads, this card becomes the lead that later plays are validated against.
        If PlayLead = "S" Then
            LeadCardSuitPlayed = SortedSouthHandSuit(I)
            LeadCardValuePlayed = SortedSouthHandValue(I)
        End If

        ' The card is recorded under seat "S" only after every South variable above has been
        ' updated, and RecordSouthDiscard follows it.
        Call RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
        Call RecordSouthDiscard()
        ' The turn after South is West, so when West led, South's card completes the trick:
        ' PlayNextRound is set and the timer moves on to the next round. Otherwise PlayTurn passes
        ' to West before the timer fires.
        If PlayLead = "W" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
            Timer1.Enabled = True
        Else
            PlayTurn = "W"
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub S5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles S5.Click
        Msg.Text = ""
        ' The fifth slot uses element 4. Apart from this index and the S5 control, the steps match
        ' S4_Click.
        I = 4
        If Action <> "P" Then
            If Action = "B" Then
                ' Worked toggle: for a joker here with SouthHandJokerCount = 2 and DiscardCount =
                ' 0, the first click gives 1 and 1, and the second click gives 2 and 0.
                If SouthHandDiscard(I) <> "D" Then
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount - 1
                    If UsingDeck = 0 Then
                        S5.Image = RedBackImage.Image
                    Else
                        S5.Image = BlueBackImage.Image
                    End If
                    SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                    Exit Sub
                Else
                    SouthHandDiscard(I) = ""
                    S5.Image = SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount + 1
                    Exit Sub
                End If
            Else
                ' In selection mode nothing is played, and SouthPlay and the trick are left as
                ' they were.
                Card = SortedSouthHandSuit(I)
                Pos = SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                Call SetSelection(Card, Suit, Pos, Desc)
                Exit Sub
            End If
            Exit Sub
        End If

        ' Play clicks are ignored unless South's turn has set SouthPlay to "P".
        If SouthPlay <> "P" Then Exit Sub


        '----------------------------------------------- VALIDATE SELECTED CARD USING LEAD CARD AND SUIT ---------------------------------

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
            ' Only the suit code is passed for validation, and Answer comes back as "N" to reject
            ' the card.
            Call ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
            If Answer = "N" Then
                Exit Sub
            End If
        End If

        SouthPlay = ""

        ' DONT ALLOW SELECTION OF A JOKER UNLESS THERE IS NO CARD IN THE LEAD SUIT.

        If PlayTrumpSuit = "N" Then
            ' For example, clubs led, the joker in slot 5 clicked, and SouthTotalClubCount = 0:
            ' none of the four checks fires, so the joker is played.
            If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then
                If PlayLead <> "S" Then
                    If LeadCardSuitPlayed = "S" Then
                        If SouthTotalSpadeCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        If SouthTotalHeartCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        If SouthTotalClubCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        If SouthTotalDiamondCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    SouthHandJokerCount = SouthHandJokerCount + 1
                End If
            End If
        End If

        ' Copying the image must happen before the slot is set to a card back, or the trick would
        ' show the back.
        SouthCard.Image = S5.Image
        If UsingDeck = 0 Then
            S5.Image = RedBackImage.Image
        Else
            S5.Image = BlueBackImage.Image
        End If
        S5.Enabled = False

        SouthCardSuitPlayed = SortedSouthHandSuit(I)
        SouthCardValuePlayed = SortedSouthHandValue(I)
        ' PlayRound must already point at the current trick, or the previous round's entry is
        ' overwritten.
        SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
        SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed

        If PlayTrumpSuit <> "N" Then
            If SortedSouthHandValue(I) = 0 Then
                If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
            End If
        End If
        ' A plain card never has value 0, so these lines leave SouthJokerPlayed unchanged for it.
        If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
        If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"

        If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
        If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
        If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
        If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
        If PlayLead = "S" Then
            LeadCardSuitPlayed = SortedSouthHandSuit(I)
            LeadCardValuePlayed = SortedSouthHandValue(I)
        End If

        Call RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
        Call RecordSouthDiscard()

        ' West leading means South plays last, so the timer closes the trick instead of passing
        ' the turn.
        If PlayLead = "W" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
            Timer1.Enabled = True
        Else
            PlayTurn = "W"
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub S6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles S6.Click
        Msg.Text = ""
        ' The sixth slot uses element 5. Apart from this index and the S6 control, the steps match
        ' S4_Click.
        I = 5
        If Action <> "P" Then
            If Action = "B" Then
                ' Marking with "D" and counting up, or clearing and counting down, keeps
                ' DiscardCount equal to the marks set through these toggles.
                If SouthHandDiscard(I) <> "D" Then
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount - 1
                    If UsingDeck = 0 Then
                        S6.Image = RedBackImage.Image
                    Else
                        S6.Image = BlueBackImage.Image
                    End If
                    SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                    Exit Sub
                Else
                    SouthHandDiscard(I) = ""
                    S6.Image = SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                    If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then SouthHandJokerCount = SouthHandJokerCount + 1
                    Exit Sub
                End If
            Else
                ' Passes this card's suit code and value to SetSelection, as the other slots do.
                Card = SortedSouthHandSuit(I)
                Pos = SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                Call SetSelection(Card, Suit, Pos, Desc)
                Exit Sub
            End If
            Exit Sub
        End If

        ' Once a card has been played, SouthPlay is empty, so further clicks on S6 have no effect.
        If SouthPlay <> "P" Then Exit Sub

        '----------------------------------------------- VALIDATE SELECTED CARD USING LEAD CARD AND SUIT ---------------------------------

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
            ' A non-leading card is checked against the lead before any state changes. On "N",
            ' only Msg has been cleared.
            Call ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
            If Answer = "N" Then
                Exit Sub
            End If
        End If

        SouthPlay = ""

        ' DONT ALLOW SELECTION OF A JOKER UNLESS THERE IS NO CARD IN THE LEAD SUIT.

        If PlayTrumpSuit = "N" Then
            ' A joker's suit code is "A" or "B", so it never matches the led plain suit and is
            ' subject only to these count checks.
            If (SortedSouthHandSuit(I) = "A") Or (SortedSouthHandSuit(I) = "B") Then
                If PlayLead <> "S" Then
                    If LeadCardSuitPlayed = "S" Then
                        If SouthTotalSpadeCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        If SouthTotalHeartCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        If SouthTotalClubCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        If SouthTotalDiamondCount <> 0 Then
                            Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                            SouthPlay = "P"
                            SouthHandJokerCount = SouthHandJokerCount + 1
                            Exit Sub
                        End If
                    End If
                    SouthHandJokerCount = SouthHandJokerCount + 1
                End If
            End If
        End If

        ' The trick box takes the face image, and the slot then shows the back for the deck in
        ' use.
        SouthCard.Image = S6.Image
        If UsingDeck = 0 Then
            S6.Image = RedBackImage.Image
        Else
            S6.Image = BlueBackImage.Image
        End If
        S6.Enabled = False

        SouthCardSuitPlayed = SortedSouthHandSuit(I)
        SouthCardValuePlayed = SortedSouthHandValue(I)
        SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
        SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed

        ' In trump games, value 0 combined with joker value 1 or 2 decides which joker flag is
        ' raised.
        If PlayTrumpSuit <> "N" Then
            If SortedSouthHandValue(I) = 0 Then
                If SortedSouthHandJokerValue(I) = 1 Then SouthPlayedBigJoker = "Y"
                If SortedSouthHandJokerValue(I) = 2 Then SouthPlayedSmallJoker = "Y"
            End If
        End If
        If SouthCardValuePlayed = 0 Then If SouthPlayedBigJoker = "Y" Then SouthJokerPlayed(PlayRound) = "B"
        If SouthCardValuePlayed = 0 Then If SouthPlayedSmallJoker = "Y" Then SouthJokerPlayed(PlayRound) = "S"

        ' For example, playing a diamond with SouthTotalDiamondCount = 3 leaves 2, which later
        ' no-trump joker checks read.
        If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
        If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
        If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
        If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
        If PlayLead = "S" Then
            LeadCardSuitPlayed = SortedSouthHandSuit(I)
            LeadCardValuePlayed = SortedSouthHandValue(I)
        End If

        ' Recording uses SortedSouthHandSuit(I) and SortedSouthHandValue(I) directly, with the
        ' same values stored in SouthCardSuitPlayed and SouthCardValuePlayed.
        Call RecordPlayedCardWithJokers("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
        Call RecordSouthDiscard()

        ' Both branches enable Timer1. Only the flags set beforehand decide whether the trick ends
        ' or West plays next.
        If PlayLead = "W" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
            Timer1.Enabled = True
        Else
            PlayTurn = "W"
            Timer1.Enabled = True
        End If
    End Sub
#End Region

End Class
