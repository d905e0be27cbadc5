' Handles clicks on the seventh, eighth and ninth card slots of South's hand in the jokers game,
' with each handler running the same three-way branch on DataVariables.Action for its own slot and
' index. In play mode ("P") the clicked card is checked against the lead suit and the joker rule.
' It is then moved to the South trick image, stored in the per-round arrays and suit counts, and
' passed to SharedCodewithJokers.RecordPlayedCardWithJokers and RecordSouthDiscard, after which
' Timer1 is enabled to move play on to West or to the next round. In discard mode ("B") a click
' toggles the card between face-up and discarded, keeping DiscardCount and SouthHandJokerCount in
' step. Any other action hands the card's suit and value to SetSelection, and all game state is
' shared through DataVariables fields.
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Slot S7 reads index 6 of every sorted South array; S8 and S9 below use 7 and 8, so each
    ''' slot's number is one above the index it reads.
    ''' </summary>
    Private Sub S7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S7.Click

        ' Clears any earlier warning so that a stale joker or validation message does not stay on
        ' screen while a new click is handled.
        Msg.Text = ""

        'Identify the selected card; promote it to the South hand image
        'based on South play
        'if hearts have not been broken, go back discard pile, if not refresh it
        'record the played card for seat West
        'go to West Play

        I = 6 'Selected Card from South's Hand

        ' Play mode: everything down to its Exit Sub handles one card played to the current trick
        ' and never falls through to the discard or selection code.
        If DataVariables.Action = "P" Then

            'South is Playing a card
            If Not DataVariables.SouthPlay = "P" Then Exit Sub

            DataVariables.TimerInterval = 300

            'Remove all card images except South if the PlayLead is a South card so it looks better
            If DataVariables.PlayLead = "S" Then
                ' When South leads, the four trick images are blanked and repainted at once with
                ' Refresh, so the previous trick is gone before the new lead appears;
                ' ValidateSelectedCard is skipped on this branch, so a lead is accepted without
                ' that check.
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                'Hearts are not broken yet. Is this a valid card to play now?
                Msg.Text = ""
                ' When South follows, ValidateSelectedCard fills Answer. An "N" result returns
                ' before SouthPlay, the images or the counts change, so the player can simply
                ' click another card.
                ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then Exit Sub
            End If

            ' SouthPlay is cleared ahead of the joker checks so that a second click is ignored by
            ' the test above; each rejection below sets it back to "P" to reopen South's turn.
            DataVariables.SouthPlay = ""

            'Jokers - South cannot play until all cards in a suit is played if a lead card suit was already played
            If DataVariables.PlayTrumpSuit = "N" Then
                ' Suits "A" and "B" are the joker codes. A joker is tested only when PlayTrumpSuit
                ' is "N" and another seat led, against South's remaining count in the lead suit: a
                ' heart lead with SouthTotalHeartCount at 2 rejects it, while a count of 0 lets it
                ' through.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If Not DataVariables.PlayLead = "S" Then
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If Not DataVariables.SouthTotalSpadeCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                ' A rejected joker still adds one to SouthHandJokerCount before
                                ' leaving, the same step the accepted path takes after the four
                                ' suit checks.
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If Not DataVariables.SouthTotalHeartCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            If Not DataVariables.SouthTotalClubCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If Not DataVariables.SouthTotalDiamondCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        'This is a valid joker play
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If

            ' The face image must be copied to the trick display before the slot is turned to a
            ' card back, or the played card's picture would be lost.
            SouthCard.Image = S7.Image
            ' UsingDeck 0 picks the red back; any other value picks the blue back.
            If DataVariables.UsingDeck = 0 Then
                S7.Image = RedBackImage.Image
            Else
                S7.Image = BlueBackImage.Image
            End If
            ' A disabled control raises no Click event, so this card cannot be played again while
            ' the slot stays disabled.
            S7.Enabled = False
            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            ' The suit and value are also filed under PlayRound, so each round keeps its own
            ' record of South's card; PlayRound must already point at the current round.
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed

            'Jokers
            If Not DataVariables.PlayTrumpSuit = "N" Then
                ' A value of 0 marks a joker here. SortedSouthHandJokerValue 1 sets the big-joker
                ' flag and 2 sets the small-joker flag, and neither flag is cleared in this
                ' handler.
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then DataVariables.SouthPlayedBigJoker = "Y"
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then DataVariables.SouthPlayedSmallJoker = "Y"
                End If
            End If
            ' SouthJokerPlayed for the round is written only when the played value is 0 and a flag
            ' is "Y". Because the small-joker test runs second, a round where both flags are
            ' already "Y" records "S".
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
            End If
            ' At most one suit counter drops by one, so a spade with SouthTotalSpadeCount 3 leaves
            ' 2; joker suits "A" and "B" change no counter. These counts drive the joker rule on
            ' later tricks.
            If DataVariables.SouthCardSuitPlayed = "S" Then DataVariables.SouthTotalSpadeCount -= 1
            If DataVariables.SouthCardSuitPlayed = "H" Then DataVariables.SouthTotalHeartCount -= 1
            If DataVariables.SouthCardSuitPlayed = "C" Then DataVariables.SouthTotalClubCount -= 1
            If DataVariables.SouthCardSuitPlayed = "D" Then DataVariables.SouthTotalDiamondCount -= 1

            ' Only a South lead sets the lead suit and value. When another seat led,
            ' LeadCardSuitPlayed is left as it was, and the joker checks above read that value.
            If DataVariables.PlayLead = "S" Then
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            End If

            ' The shared recorder gets seat "S" with the raw suit and value only after the local
            ' arrays and counts are updated, and RecordSouthDiscard follows it.
            SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            RecordSouthDiscard()

            ' Play passes from South to West, so when West led, South's card is the fourth of the
            ' trick: PlayNextRound is set and PlayFirstLoop cleared. Otherwise PlayTurn becomes
            ' "W". Either way Timer1 then carries play on.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = "" : DataVariables.PlayNextRound = "Y" : Timer1.Enabled = True
            Else
                DataVariables.PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        ' Discard mode: each click toggles the card between kept and marked "D" in
        ' SouthHandDiscard and flips its image between face and back.
        If DataVariables.Action = "B" Then

            'Going through the process of bidding
            'Making sure this is South cards' turn to bid
            If DataVariables.SouthHandDiscard(I) = "D" Then
                'South is deselecting a discard
                DataVariables.SouthHandDiscard(I) = ""
                ' The face comes back from the sorted hand image at the same index, so the image
                ' array must stay aligned with the suit and value arrays.
                S7.Image = DataVariables.SortedSouthHand(I)
                ' Deselecting takes one from DiscardCount and gives a joker back to
                ' SouthHandJokerCount; selecting does the reverse, so a select followed by a
                ' deselect leaves both counts as they were.
                DiscardCount -= 1
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                'South is selecting a discard
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S7.Image = RedBackImage.Image
                Else
                    S7.Image = BlueBackImage.Image
                End If
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If

        'Everything else is a bidding process
        Card = DataVariables.SortedSouthHandSuit(I)
        ' Any action other than "P" or "B" passes the card's suit in Card and its value in Pos to
        ' SetSelection, with Suit and Desc reset to empty before the call.
        Pos = DataVariables.SortedSouthHandValue(I)
        Suit = "" : Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
        Exit Sub

    End Sub

    ''' <summary>
    ''' The same steps as S7_Click, but reading index 7 and updating control S8; a rule change made
    ''' in one handler has to be repeated in all three.
    ''' </summary>
    Private Sub S8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S8.Click
        Msg.Text = ""

        'Identify the selected card; promote it to the South hand image
        'based on South play
        'if hearts have not been broken, go back discard pile, if not refresh it
        'record the played card for seat West
        'go to West Play

        I = 7 'Selected Card from South's Hand

        If DataVariables.Action = "P" Then

            'South is Playing a card
            If Not DataVariables.SouthPlay = "P" Then Exit Sub

            ' TimerInterval is set to 300 on every accepted or refused play attempt that gets past
            ' the SouthPlay test, before any validation runs.
            DataVariables.TimerInterval = 300

            'Remove all card images except South if the PlayLead is a South card so it looks better
            If DataVariables.PlayLead = "S" Then
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                'Hearts are not broken yet. Is this a valid card to play now?
                Msg.Text = ""
                ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                ' A refused follow leaves SouthPlay at "P" and every image and count untouched.
                If Answer = "N" Then Exit Sub
            End If

            DataVariables.SouthPlay = ""

            'Jokers - South cannot play until all cards in a suit is played if a lead card suit was already played
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If Not DataVariables.PlayLead = "S" Then
                        ' The four suit checks are separate Ifs, but LeadCardSuitPlayed holds one
                        ' suit, so at most one of them can reject; a lead suit outside S, H, C and
                        ' D falls through to the accepted path.
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If Not DataVariables.SouthTotalSpadeCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If Not DataVariables.SouthTotalHeartCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            If Not DataVariables.SouthTotalClubCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If Not DataVariables.SouthTotalDiamondCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        'This is a valid joker play
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If

            ' S8's face image becomes the South trick card before S8 itself shows a back.
            SouthCard.Image = S8.Image
            If DataVariables.UsingDeck = 0 Then
                S8.Image = RedBackImage.Image
            Else
                S8.Image = BlueBackImage.Image
            End If
            S8.Enabled = False
            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            ' PlayRound indexes SouthRoundSuitPlayed, SouthRoundValuePlayed and SouthJokerPlayed
            ' alike, so all three describe the same trick.
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed

            'Jokers
            If Not DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then DataVariables.SouthPlayedBigJoker = "Y"
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then DataVariables.SouthPlayedSmallJoker = "Y"
                End If
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
            End If
            ' The counter matching the played suit drops here, after the joker rule has already
            ' read it, so this card is not counted against its own play.
            If DataVariables.SouthCardSuitPlayed = "S" Then DataVariables.SouthTotalSpadeCount -= 1
            If DataVariables.SouthCardSuitPlayed = "H" Then DataVariables.SouthTotalHeartCount -= 1
            If DataVariables.SouthCardSuitPlayed = "C" Then DataVariables.SouthTotalClubCount -= 1
            If DataVariables.SouthCardSuitPlayed = "D" Then DataVariables.SouthTotalDiamondCount -= 1

            ' LeadCardSuitPlayed is written before the shared recorder is called, so the recorder
            ' sees the new lead when South leads.
            If DataVariables.PlayLead = "S" Then
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            End If

            SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            RecordSouthDiscard()

            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = "" : DataVariables.PlayNextRound = "Y" : Timer1.Enabled = True
            Else
                DataVariables.PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        ' Discard toggling for slot S8 works the same way as for S7, using index 7 in
        ' SouthHandDiscard and SortedSouthHand.
        If DataVariables.Action = "B" Then

            'Going through the process of bidding
            'Making sure this is South cards' turn to bid
            If DataVariables.SouthHandDiscard(I) = "D" Then
                'South is deselecting a discard
                DataVariables.SouthHandDiscard(I) = ""
                ' SortedSouthHand(7) restores the face image for this slot.
                S8.Image = DataVariables.SortedSouthHand(I)
                DiscardCount -= 1
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                'South is selecting a discard
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    ' A joker selected for discard is taken out of SouthHandJokerCount, and it is
                    ' only added back if the same slot is clicked again.
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S8.Image = RedBackImage.Image
                Else
                    S8.Image = BlueBackImage.Image
                End If
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If

        'Everything else is a bidding process
        Card = DataVariables.SortedSouthHandSuit(I)
        Pos = DataVariables.SortedSouthHandValue(I)
        Suit = "" : Desc = ""
        ' SetSelection receives Card, Suit, Pos and Desc, with Suit and Desc starting empty on
        ' every call.
        SetSelection(Card, Suit, Pos, Desc)
        Exit Sub

    End Sub

    ''' <summary>
    ''' The third copy of the handler, for slot S9 and index 8.
    ''' </summary>
    Private Sub S9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S9.Click
        Msg.Text = ""

        'Identify the selected card; promote it to the South hand image
        'based on South play
        'if hearts have not been broken, go back discard pile, if not refresh it
        'record the played card for seat West
        'go to West Play

        I = 8 'Selected Card from South's Hand

        If DataVariables.Action = "P" Then

            'South is Playing a card
            If Not DataVariables.SouthPlay = "P" Then Exit Sub

            DataVariables.TimerInterval = 300

            'Remove all card images except South if the PlayLead is a South card so it looks better
            If DataVariables.PlayLead = "S" Then
                ' Blanking all four trick images here means a South lead always starts with an
                ' empty table display.
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Refresh()
                WestCard.Refresh()
                NorthCard.Refresh()
                EastCard.Refresh()
            Else
                'Hearts are not broken yet. Is this a valid card to play now?
                Msg.Text = ""
                ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then Exit Sub
            End If

            ' From this point South's turn stays closed unless a joker rejection below sets
            ' SouthPlay back to "P".
            DataVariables.SouthPlay = ""

            'Jokers - South cannot play until all cards in a suit is played if a lead card suit was already played
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If Not DataVariables.PlayLead = "S" Then
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If Not DataVariables.SouthTotalSpadeCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If Not DataVariables.SouthTotalHeartCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            ' A club lead with SouthTotalClubCount at 1 stops here with the
                            ' message; at 0 the joker passes this check and is counted as
                            ' accepted.
                            If Not DataVariables.SouthTotalClubCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If Not DataVariables.SouthTotalDiamondCount = 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        'This is a valid joker play
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If

            ' S9's face goes to SouthCard first, then the slot shows the deck's back and is
            ' disabled.
            SouthCard.Image = S9.Image
            If DataVariables.UsingDeck = 0 Then
                S9.Image = RedBackImage.Image
            Else
                S9.Image = BlueBackImage.Image
            End If
            S9.Enabled = False
            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed

            'Jokers
            If Not DataVariables.PlayTrumpSuit = "N" Then
                ' The big and small joker flags are set only when PlayTrumpSuit is not "N", while
                ' the rejection rule above runs only when it is "N".
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then DataVariables.SouthPlayedBigJoker = "Y"
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then DataVariables.SouthPlayedSmallJoker = "Y"
                End If
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
            End If
            ' For a heart played from a hand with SouthTotalHeartCount 4, the count becomes 3; the
            ' other three counters stay unchanged.
            If DataVariables.SouthCardSuitPlayed = "S" Then DataVariables.SouthTotalSpadeCount -= 1
            If DataVariables.SouthCardSuitPlayed = "H" Then DataVariables.SouthTotalHeartCount -= 1
            If DataVariables.SouthCardSuitPlayed = "C" Then DataVariables.SouthTotalClubCount -= 1
            If DataVariables.SouthCardSuitPlayed = "D" Then DataVariables.SouthTotalDiamondCount -= 1

            If DataVariables.PlayLead = "S" Then
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            End If

            ' The recorder and RecordSouthDiscard see the card only after every check has passed,
            ' so a rejected or invalid click records nothing.
            SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            RecordSouthDiscard()

            ' Both branches enable Timer1 and differ only in which shared fields they set first.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = "" : DataVariables.PlayNextRound = "Y" : Timer1.Enabled = True
            Else
                DataVariables.PlayTurn = "W"
                Timer1.Enabled = True
            End If
            Exit Sub
        End If

        If DataVariables.Action = "B" Then

            'Going through the process of bidding
            'Making sure this is South cards' turn to bid
            If DataVariables.SouthHandDiscard(I) = "D" Then
                'South is deselecting a discard
                DataVariables.SouthHandDiscard(I) = ""
                ' Deselecting restores SortedSouthHand(8) to the slot and clears its "D" mark.
                S9.Image = DataVariables.SortedSouthHand(I)
                DiscardCount -= 1
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                'South is selecting a discard
                'Jokers
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    ' A joker marked for discard leaves SouthHandJokerCount one lower until it is
                    ' deselected.
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S9.Image = RedBackImage.Image
                Else
                    S9.Image = BlueBackImage.Image
                End If
                ' The "D" mark in SouthHandDiscard is what the next click on this slot tests to
                ' decide whether to select or deselect.
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount += 1
            End If
            Exit Sub
        End If

        'Everything else is a bidding process
        Card = DataVariables.SortedSouthHandSuit(I)
        Pos = DataVariables.SortedSouthHandValue(I)
        Suit = "" : Desc = ""
        ' Selection mode reuses the same suit and value arrays as play mode, so SetSelection sees
        ' exactly the card shown in slot S9.
        SetSelection(Card, Suit, Pos, Desc)
        Exit Sub

    End Sub

End Class
