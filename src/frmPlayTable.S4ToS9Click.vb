' Handles clicks on South's hand buttons S4 through S9, each tied to one fixed zero-based slot of
' the sorted South hand arrays (S4 is slot 3, S9 is slot 8). What a click does depends on the
' shared Action flag. In "P" mode, when SouthPlay is "P", it plays that slot's card to the table.
' In "B" mode it flips the card between face and back and keeps SouthHandDiscard and DiscardCount
' in step. In any other mode it passes the card's suit and value to SetSelection. After a card is
' played, control goes back to Timer1 to carry on the trick, and the six handlers differ only in
' the button and slot they use.
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    Private Sub S4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S4.Click

        Msg.Text = ""
        ' Slot 3 of SortedSouthHandSuit, SortedSouthHandValue, SortedSouthHand and
        ' SouthHandDiscard belongs to button S4. Every array access below goes through I, so this
        ' value must match the button.
        I = 3

        ' In play mode the block always ends in Exit Sub. A click when SouthPlay is not "P",
        ' meaning it is not South's turn, therefore does nothing and never falls into the discard
        ' or selection paths.
        If Action = "P" Then
            If SouthPlay = "P" Then
                ' Set to 300 before Timer1 is restarted further down.
                TimerInterval = 300
                ' When South leads, the four table images from the last trick are cleared and
                ' refreshed at once, so the table is empty before South's card is drawn. A lead
                ' card is not checked by ValidateSelectedCard.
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
                    ' When another seat led, the card must pass ValidateSelectedCard. If Answer
                    ' comes back "N", the sub exits with SouthPlay still "P", so South can click a
                    ' different card.
                    ValidateSelectedCard(SortedSouthHandSuit(I), Answer)
                    If Answer = "N" Then Exit Sub
                End If
                ' Cleared before any state changes, so a second click on another card fails the
                ' SouthPlay test until SouthPlay is set to "P" again.
                SouthPlay = ""

                ' The card's face image moves to South's table spot. The button then shows the
                ' back of the deck chosen by UsingDeck (0 gives red, any other value blue) and is
                ' disabled, so the same card cannot be played twice.
                SouthCard.Image = S4.Image
                If UsingDeck = 0 Then
                    S4.Image = RedBackImage.Image
                Else
                    S4.Image = BlueBackImage.Image
                End If
                S4.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                ' Stores the card under the current PlayRound index, so each round keeps South's
                ' card for that round.
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                ' Only one of these four tests can match. A suit code other than S, H, C or D
                ' leaves every count unchanged.
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                ' The lead suit and value are written only when South led. When another seat led,
                ' the lead values already stored stay in place.
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                ' Called only after all of South's played-card state above has been updated.
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' The turn after South goes to West. So if West led, South's card closes the trick
                ' and the flags ask for the next round; otherwise West is set to play next. Either
                ' way Timer1 drives what follows.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' "B" mode toggles the slot. A card already marked "D" is unmarked and shows its face
            ' again from SortedSouthHand(3). Otherwise it shows the deck back and is marked.
            ' DiscardCount goes up or down by one each time, so two clicks on S4 leave it where it
            ' started.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S4.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S4.Image = RedBackImage.Image
                Else
                    S4.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        ' Any mode other than "P" or "B" hands this slot's suit and value to SetSelection. Suit
        ' and Desc are reset to empty first, so nothing from an earlier click is passed in.
        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    Private Sub S5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S5.Click

        Msg.Text = ""
        ' Slot 4 of the sorted South arrays belongs to button S5. This must match the button,
        ' since every read and write below indexes by I.
        I = 4

        ' Play path: it does nothing unless SouthPlay is "P", and it exits afterward whatever
        ' happened.
        If Action = "P" Then
            If SouthPlay = "P" Then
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
                    ' A rejected card leaves SouthPlay at "P", so the turn stays with South for
                    ' another try.
                    If Answer = "N" Then Exit Sub
                End If
                ' Clearing SouthPlay here stops a second card from being played in the same turn.
                SouthPlay = ""

                SouthCard.Image = S5.Image
                If UsingDeck = 0 Then
                    S5.Image = RedBackImage.Image
                Else
                    S5.Image = BlueBackImage.Image
                End If
                ' Disabling the button keeps the played card from being clicked again this hand.
                S5.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                ' Decrements South's remaining count for the played suit. The count is not checked
                ' for going below zero.
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' Because West follows South, a trick West led ends with this card, so the next
                ' round is flagged. Otherwise the turn passes to West.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' Toggles slot 4's discard mark and keeps DiscardCount equal to the number of slots
            ' marked "D". No limit on that count is checked here.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S5.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S5.Image = RedBackImage.Image
                Else
                    S5.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        ' Suit and Desc were just emptied, so SetSelection starts from blank values for slot 4.
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    Private Sub S6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S6.Click

        Msg.Text = ""
        ' S6 uses slot 5 of every sorted South array.
        I = 5

        If Action = "P" Then
            If SouthPlay = "P" Then
                TimerInterval = 300
                ' South leading clears the previous trick's four table images before the new card
                ' appears. Following cards go through validation instead.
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
                    If Answer = "N" Then Exit Sub
                End If
                ' SouthPlay is cleared only once the card is accepted. An "N" answer exits earlier
                ' with South's turn still open.
                SouthPlay = ""

                SouthCard.Image = S6.Image
                If UsingDeck = 0 Then
                    S6.Image = RedBackImage.Image
                Else
                    S6.Image = BlueBackImage.Image
                End If
                S6.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                ' Records slot 5's card against the current PlayRound.
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' A trick that West led is complete after South's card, so PlayNextRound is set.
                ' Otherwise PlayTurn moves to West and Timer1 continues play.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' Unmarking restores slot 5's face image from SortedSouthHand. Marking shows the back
            ' of the current deck instead.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S6.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S6.Image = RedBackImage.Image
                Else
                    S6.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        ' Selection mode reads slot 5's suit and value.
        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    Private Sub S7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S7.Click

        Msg.Text = ""
        ' S7 maps to slot 6 of the sorted South arrays.
        I = 6

        If Action = "P" Then
            If SouthPlay = "P" Then
                TimerInterval = 300
                ' No validation applies when South leads. The table is wiped and repainted before
                ' the card is placed.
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
                    If Answer = "N" Then Exit Sub
                End If
                SouthPlay = ""

                ' The card's image is copied to the table before the button face is replaced with
                ' a back.
                SouthCard.Image = S7.Image
                If UsingDeck = 0 Then
                    S7.Image = RedBackImage.Image
                Else
                    S7.Image = BlueBackImage.Image
                End If
                S7.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                ' Only a South lead updates LeadCardSuitPlayed and LeadCardValuePlayed.
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' West plays after South, so a West lead means this card closes the trick.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' Each click flips slot 6 between marked "D" and unmarked, changing DiscardCount by
            ' exactly one.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S7.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S7.Image = RedBackImage.Image
                Else
                    S7.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        ' Passes slot 6's card to SetSelection with empty Suit and Desc.
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    Private Sub S8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S8.Click

        Msg.Text = ""
        ' S8 reads and writes slot 7 of each sorted South array.
        I = 7

        If Action = "P" Then
            If SouthPlay = "P" Then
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
                    ' An "N" answer leaves everything unchanged, including the card image and
                    ' SouthPlay.
                    If Answer = "N" Then Exit Sub
                End If
                SouthPlay = ""

                SouthCard.Image = S8.Image
                If UsingDeck = 0 Then
                    S8.Image = RedBackImage.Image
                Else
                    S8.Image = BlueBackImage.Image
                End If
                ' The button stays disabled for the rest of the hand, since nothing here enables
                ' it again.
                S8.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' When West led, the trick is closed and the next round requested. Otherwise West
                ' is given the turn.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' Slot 7's mark and image are toggled together, so the button face always shows
            ' whether the card is marked.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S8.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S8.Image = RedBackImage.Image
                Else
                    S8.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        ' Selection of slot 7's card, with Suit and Desc reset beforehand.
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

    Private Sub S9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S9.Click

        Msg.Text = ""
        ' S9 is the last button here and maps to slot 8.
        I = 8

        If Action = "P" Then
            If SouthPlay = "P" Then
                TimerInterval = 300
                ' South's lead clears all four table images and refreshes them before the card is
                ' placed.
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
                    If Answer = "N" Then Exit Sub
                End If
                ' From here on, slot 8's card is treated as played and SouthPlay blocks further
                ' clicks.
                SouthPlay = ""

                SouthCard.Image = S9.Image
                If UsingDeck = 0 Then
                    S9.Image = RedBackImage.Image
                Else
                    S9.Image = BlueBackImage.Image
                End If
                S9.Enabled = False

                SouthCardSuitPlayed = SortedSouthHandSuit(I)
                SouthCardValuePlayed = SortedSouthHandValue(I)
                SouthRoundSuitPlayed(PlayRound) = SouthCardSuitPlayed
                SouthRoundValuePlayed(PlayRound) = SouthCardValuePlayed
                If SouthCardSuitPlayed = "S" Then SouthTotalSpadeCount = SouthTotalSpadeCount - 1
                If SouthCardSuitPlayed = "H" Then SouthTotalHeartCount = SouthTotalHeartCount - 1
                If SouthCardSuitPlayed = "C" Then SouthTotalClubCount = SouthTotalClubCount - 1
                If SouthCardSuitPlayed = "D" Then SouthTotalDiamondCount = SouthTotalDiamondCount - 1
                If PlayLead = "S" Then
                    LeadCardSuitPlayed = SortedSouthHandSuit(I)
                    LeadCardValuePlayed = SortedSouthHandValue(I)
                End If
                ' Called after the round arrays, suit counts and lead values for slot 8 have all
                ' been set.
                RecordPlayedCard("S", SortedSouthHandSuit(I), SortedSouthHandValue(I))
                RecordSouthDiscard()
                ' A trick that West led ends with South, so PlayNextRound is set. Otherwise the
                ' turn goes to West, and in both cases Timer1 resumes.
                If PlayLead = "W" Then
                    PlayFirstLoop = ""
                    PlayNextRound = "Y"
                    Timer1.Enabled = True
                Else
                    PlayTurn = "W"
                    Timer1.Enabled = True
                End If
            End If
            Exit Sub

        End If

        If Action = "B" Then
            ' Marking or unmarking slot 8 changes DiscardCount by one in matching directions.
            If SouthHandDiscard(I) = "D" Then
                SouthHandDiscard(I) = ""
                S9.Image = SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
            Else
                If UsingDeck = 0 Then
                    S9.Image = RedBackImage.Image
                Else
                    S9.Image = BlueBackImage.Image
                End If
                SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            Exit Sub
        End If

        Card = SortedSouthHandSuit(I)
        Pos = SortedSouthHandValue(I)
        Suit = ""
        Desc = ""
        ' Other modes pass slot 8's suit and value to SetSelection.
        SetSelection(Card, Suit, Pos, Desc)

    End Sub

End Class
