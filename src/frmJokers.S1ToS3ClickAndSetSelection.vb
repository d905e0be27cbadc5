' Handles clicks on the first three card pictures in South's hand: S1, S2 and S3 map to hand
' indexes 0, 1 and 2. Each handler reads DataVariables.Action to choose a mode: "P" plays the card
' to the table, "B" marks or unmarks it for discard, and any other value shows the card's name in
' a message box. In play mode, state is shared through DataVariables. SouthPlay acts as the gate
' for the click, the suit counts back the rule on jokers when following in no-trump, and the
' per-round arrays record what South played. Timer1 is switched on at the end so the timer-driven
' code can move play to the next seat or the next trick.
Imports Microsoft.Office.Interop.Outlook
Imports Scripting


Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form


    Private Sub S1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S1.Click
        ' Clears any earlier message, such as a joker refusal, so it does not stay on screen after
        ' a new click.
        Msg.Text = ""
        I = 0
        '############################################################################
        '########## CLICK ON CARD TO PLAY #################################################
        If DataVariables.Action = "P" Then
            ' SouthPlay is the gate for accepting a card. Once a card is accepted it is set to "",
            ' so a second click before Timer1 moves play on leaves here and does nothing.
            If DataVariables.SouthPlay <> "P" Then
                Exit Sub '  takes them out of subroutine
            End If
            DataVariables.TimerInterval = 300
            ' When South leads, the four table pictures from the previous trick are cleared.
            ' Refresh repaints each control at once, so the table shows empty before the new card
            ' appears. A lead card is not passed to ValidateSelectedCard.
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
                Msg.Text = ""

                ' When South is following, the chosen card's suit is checked. Answer is read after
                ' the call, and "N" exits with SouthPlay still "P", so the player can click
                ' another card.
                Call ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub '#  This skip if the card is not valid
                End If
            End If
            '########################################################################################
            DataVariables.SouthPlay = ""
            '########################################################################################
            If DataVariables.PlayTrumpSuit = "N" Then
                ' In no-trump, a joker (suit "A" or "B") played while following is refused while
                ' South still holds cards of the lead suit. For example, if hearts were led and
                ' SouthTotalHeartCount is 2, the message is shown and the handler exits. With a
                ' count of 0, the card is accepted.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If DataVariables.PlayLead <> "S" Then
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If DataVariables.SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                ' Sets SouthPlay back to "P", which reopens the gate that was
                                ' cleared just above, so the refused click does not use up South's
                                ' turn.
                                DataVariables.SouthPlay = "P"
                                ' SouthHandJokerCount goes up by one on this refusal path, and
                                ' also on the accepting path further down.
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If DataVariables.SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            If DataVariables.SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If DataVariables.SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        ' Reached when the lead suit's count is zero, or when the lead letter is
                        ' none of the four suits. The joker is then accepted and the count goes up
                        ' by one.
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If

            '########################################################################################

            SouthCard.Image = S1.Image
            ' The face image has already been moved to SouthCard. The slot now shows a card back:
            ' red when UsingDeck is 0, blue for any other value.
            If DataVariables.UsingDeck = 0 Then
                S1.Image = RedBackImage.Image
            Else
                S1.Image = BlueBackImage.Image
            End If
            ' Disables the slot so a card that has been played cannot be clicked again.
            S1.Enabled = False


            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            ' The per-round arrays are indexed by PlayRound and keep South's card for each trick,
            ' so PlayRound must be inside the bounds of these arrays.
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed


            ' Lowers the count for the suit just played. The joker letters "A" and "B" match none
            ' of these tests, so jokers leave all four counts unchanged. These counts are what the
            ' no-trump joker check above tests.
            If DataVariables.SouthCardSuitPlayed = "S" Then
                DataVariables.SouthTotalSpadeCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "H" Then
                DataVariables.SouthTotalHeartCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "C" Then
                DataVariables.SouthTotalClubCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "D" Then
                DataVariables.SouthTotalDiamondCount -= 1
            End If

            '############################################################################
            '#####THIS CODE DETERMINES WHICH JOKER IS PLAYED FOR EVAL PURPOSES ######
            If DataVariables.PlayTrumpSuit <> "N" Then
                ' Runs only in a trump game. A value of 0 marks a joker, and its joker value
                ' chooses the flag: 1 sets SouthPlayedBigJoker and 2 sets SouthPlayedSmallJoker.
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then
                        DataVariables.SouthPlayedBigJoker = "Y"
                    End If
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then
                        DataVariables.SouthPlayedSmallJoker = "Y"
                    End If
                End If
            End If

            ' Copies the joker flags into this round's SouthJokerPlayed entry. The flags are not
            ' cleared here, so if both are "Y" the second test runs last and the round records
            ' "S".
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
                End If
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
                End If
            End If
            '########################################################################################
            If DataVariables.PlayLead = "S" Then
                ' A lead by South sets the lead suit and value that later followers are checked
                ' against, including the joker check above.
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)

            End If
            ' Passes the seat tag "S" with the card's suit and value to the shared recorder, then
            ' calls RecordSouthDiscard.
            Call SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            Call RecordSouthDiscard() ' records D)iscard with hole punch

            ' South passes the turn to West. So when West led, South's card is the last one of the
            ' trick. The flags are set for the next round instead of a next turn, and Timer1
            ' carries that out.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = ""
                DataVariables.PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                ' Otherwise the turn passes to West, and Timer1 drives West's play.
                DataVariables.PlayTurn = "W"

                Timer1.Enabled = True
            End If
            '########## CLICK ON CARD TO DISCARD #################################################
        ElseIf DataVariables.Action = "B" Then
            ' Discard mode is a toggle. A slot already marked "D" is unmarked and its face image
            ' is restored; otherwise it is marked and shown face down. Clicking twice returns
            ' DiscardCount and SouthHandJokerCount to their starting values.
            If DataVariables.SouthHandDiscard(I) = "D" Then
                DataVariables.SouthHandDiscard(I) = ""
                ' Restores the face image stored for this index in SortedSouthHand.
                S1.Image = DataVariables.SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
                ' Unmarking a joker adds it back to SouthHandJokerCount, which is the reverse of
                ' the decrease applied when it was marked.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                ' Marking a joker lowers SouthHandJokerCount by one. For example, a count of 2
                ' becomes 1 while the joker is marked.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S1.Image = RedBackImage.Image
                Else
                    S1.Image = BlueBackImage.Image
                End If
                ' "D" is the marker that the branch above tests. DiscardCount keeps the number of
                ' slots currently marked.
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1

            End If
            '########## SHOW CARD #################################################
        Else
            ' Any other Action just shows the card. Its suit letter and value are passed to
            ' SetSelection.
            Card = DataVariables.SortedSouthHandSuit(I)
            Pos = DataVariables.SortedSouthHandValue(I)
            Suit = ""
            Desc = ""
            SetSelection(Card, Suit, Pos, Desc)
        End If
    End Sub

    ''' <summary>
    ''' Builds and shows "&lt;name&gt; of &lt;suit&gt;". Suit and Desc are passed ByVal, so the
    ''' values set here are local and the caller's variables stay "". The text only reaches the
    ''' message box.
    ''' </summary>
    Private Sub SetSelection(ByVal Card As String, ByVal Suit As String, ByVal Position As Integer, ByVal Desc As String)

        ' Any letter other than C, S or H gives "Diamonds", including the joker letters "A" and
        ' "B".
        If Card = "C" Then
            Suit = "Clubs"
        ElseIf Card = "S" Then
            Suit = "Spades"
        ElseIf Card = "H" Then
            Suit = "Hearts"
        Else : Suit = "Diamonds"
        End If
        ' Position is used as an index into VX. For example, Card "H" with Position 5 shows VX(5)
        ' followed by " of Hearts". Position must lie within the bounds of VX.
        Desc = DataVariables.VX(Position)
        MsgBox(Desc & " of " & Suit)
    End Sub

    ''' <summary>
    ''' Click handler for the second slot. It works the same way as S1_Click but uses I = 1 and the
    ''' S2 picture.
    ''' </summary>
    Private Sub S2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S2.Click
        Msg.Text = ""
        I = 1
        '############################################################################
        '########## CLICK ON CARD TO PLAY #################################################
        If DataVariables.Action = "P" Then
            ' Leaves when South's gate is not open, the same as for the first slot.
            If DataVariables.SouthPlay <> "P" Then
                Exit Sub '  takes them out of subroutine
            End If
            DataVariables.TimerInterval = 300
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
                Msg.Text = ""

                ' Only a card that follows the lead is checked here. An Answer of "N" keeps the
                ' turn open for another choice.
                Call ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub '#  This skip if the card is not valid
                End If
            End If
            '########################################################################################
            DataVariables.SouthPlay = ""
            '########################################################################################
            If DataVariables.PlayTrumpSuit = "N" Then
                ' The same no-trump joker rule applies: a joker is refused while the lead suit's
                ' count for South is not zero.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If DataVariables.PlayLead <> "S" Then
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If DataVariables.SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                ' Reopens the play gate so the refused click does not use up the
                                ' turn.
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If DataVariables.SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            If DataVariables.SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If DataVariables.SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        ' The joker is accepted because South holds none of the lead suit.
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If
            '########################################################################################

            SouthCard.Image = S2.Image
            ' Shows a back from the deck chosen by UsingDeck in place of the card that was moved
            ' to the table.
            If DataVariables.UsingDeck = 0 Then
                S2.Image = RedBackImage.Image
            Else
                S2.Image = BlueBackImage.Image
            End If
            ' Disables the slot so the played card cannot be played again.
            S2.Enabled = False


            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            ' Records South's card for this PlayRound in the per-round arrays.
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed


            '############################################################################
            '#####THIS CODE DETERMINES WHICH JOKER IS PLAYED FOR EVAL PURPOSES ######
            If DataVariables.PlayTrumpSuit <> "N" Then
                ' In a trump game, a value of 0 chooses the big or small joker flag from
                ' SortedSouthHandJokerValue.
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then
                        DataVariables.SouthPlayedBigJoker = "Y"
                    End If
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then
                        DataVariables.SouthPlayedSmallJoker = "Y"
                    End If
                End If
            End If

            ' If both flags are "Y", the later assignment leaves "S" in this round's entry.
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
                End If
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
                End If
            End If
            '########################################################################################


            If DataVariables.SouthCardSuitPlayed = "S" Then
                ' Here the suit counts are lowered after the joker record, while S1 lowers them
                ' before. The two steps touch separate variables, so the order does not change the
                ' result.
                DataVariables.SouthTotalSpadeCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "H" Then
                DataVariables.SouthTotalHeartCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "C" Then
                DataVariables.SouthTotalClubCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "D" Then
                DataVariables.SouthTotalDiamondCount -= 1
            End If


            ' A lead by South fixes the suit that followers must match.
            If DataVariables.PlayLead = "S" Then
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)

            End If
            ' Records the played card under seat "S", then records the discard for South.
            Call SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            Call RecordSouthDiscard() ' records D)iscard with hole punch

            ' If West led, South's card ends the trick, so the next-round flags are set instead of
            ' passing the turn.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = ""
                DataVariables.PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                ' Hands the turn to West and starts Timer1.
                DataVariables.PlayTurn = "W"
                Timer1.Enabled = True
            End If
            '########## CLICK ON CARD TO DISCARD #################################################
        ElseIf DataVariables.Action = "B" Then
            ' The discard toggle for index 1 keeps DiscardCount and SouthHandJokerCount balanced
            ' across a mark and an unmark.
            If DataVariables.SouthHandDiscard(I) = "D" Then
                DataVariables.SouthHandDiscard(I) = ""
                S2.Image = DataVariables.SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                ' Marking a joker for discard lowers the joker count.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S2.Image = RedBackImage.Image
                Else
                    S2.Image = BlueBackImage.Image
                End If
                ' Marks the slot and adds one to DiscardCount.
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1

            End If
            '########## SHOW CARD #################################################
        Else
            ' Passes this card's suit letter and value to SetSelection, which shows its name.
            Card = DataVariables.SortedSouthHandSuit(I)
            Pos = DataVariables.SortedSouthHandValue(I)
            Suit = ""
            Desc = ""
            SetSelection(Card, Suit, Pos, Desc)
        End If
    End Sub

    ''' <summary>
    ''' Click handler for the third slot. It works the same way as the other two, with I = 2 and the
    ''' S3 picture.
    ''' </summary>
    Private Sub S3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S3.Click
        Msg.Text = ""
        I = 2
        '############################################################################
        '########## CLICK ON CARD TO PLAY #################################################
        If DataVariables.Action = "P" Then
            ' Ignores the click unless SouthPlay is "P".
            If DataVariables.SouthPlay <> "P" Then
                Exit Sub '  takes them out of subroutine
            End If
            DataVariables.TimerInterval = 300
            ' When South leads, the table from the last trick is cleared and repainted before the
            ' new card is shown.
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
                Msg.Text = ""

                ' A card that follows the lead must pass ValidateSelectedCard, or the handler
                ' leaves with the turn still open.
                Call ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer)
                If Answer = "N" Then
                    Exit Sub '#  This skip if the card is not valid
                End If
            End If
            '########################################################################################
            DataVariables.SouthPlay = ""
            '########################################################################################
            If DataVariables.PlayTrumpSuit = "N" Then
                ' A joker in no-trump is refused while South still holds the lead suit. For
                ' example, with diamonds led and SouthTotalDiamondCount at 1, the message is
                ' shown.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    If DataVariables.PlayLead <> "S" Then
                        If DataVariables.LeadCardSuitPlayed = "S" Then
                            If DataVariables.SouthTotalSpadeCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                ' Restores SouthPlay so the player can pick another card.
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "H" Then
                            If DataVariables.SouthTotalHeartCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "C" Then
                            If DataVariables.SouthTotalClubCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        If DataVariables.LeadCardSuitPlayed = "D" Then
                            If DataVariables.SouthTotalDiamondCount <> 0 Then
                                Msg.Text = "You cannot play a joker until you have been played all cards in the lead suit."
                                DataVariables.SouthPlay = "P"
                                DataVariables.SouthHandJokerCount += 1
                                Exit Sub
                            End If
                        End If
                        ' No cards of the lead suit remain, so the joker is accepted.
                        DataVariables.SouthHandJokerCount += 1
                    End If
                End If
            End If
            '########################################################################################

            SouthCard.Image = S3.Image
            ' Puts a back image in the slot that has been emptied.
            If DataVariables.UsingDeck = 0 Then
                S3.Image = RedBackImage.Image
            Else
                S3.Image = BlueBackImage.Image
            End If
            ' Disables the slot once its card is on the table.
            S3.Enabled = False

            DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
            ' Stores South's suit and value for the current PlayRound.
            DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
            DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed


            '############################################################################
            '#####THIS CODE DETERMINES WHICH JOKER IS PLAYED FOR EVAL PURPOSES ######
            If DataVariables.PlayTrumpSuit <> "N" Then
                ' Sets the big or small joker flag in a trump game when the value is 0.
                If DataVariables.SortedSouthHandValue(I) = 0 Then
                    If DataVariables.SortedSouthHandJokerValue(I) = 1 Then
                        DataVariables.SouthPlayedBigJoker = "Y"
                    End If
                    If DataVariables.SortedSouthHandJokerValue(I) = 2 Then
                        DataVariables.SouthPlayedSmallJoker = "Y"
                    End If
                End If
            End If

            ' Copies the joker flags into SouthJokerPlayed. If both flags are set, the small-joker
            ' letter wins.
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedBigJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "B"
                End If
            End If
            If DataVariables.SouthCardValuePlayed = 0 Then
                If DataVariables.SouthPlayedSmallJoker = "Y" Then
                    DataVariables.SouthJokerPlayed(DataVariables.PlayRound) = "S"
                End If
            End If
            '########################################################################################


            If DataVariables.SouthCardSuitPlayed = "S" Then
                ' Lowers the matching suit count. Jokers change none of the four counts.
                DataVariables.SouthTotalSpadeCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "H" Then
                DataVariables.SouthTotalHeartCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "C" Then
                DataVariables.SouthTotalClubCount -= 1
            End If
            If DataVariables.SouthCardSuitPlayed = "D" Then
                DataVariables.SouthTotalDiamondCount -= 1
            End If

            ' A lead by South sets the lead suit and value for this trick.
            If DataVariables.PlayLead = "S" Then
                DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
                DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)

            End If
            ' Records the played card under seat "S", then records the discard for South.
            Call SharedCodewithJokers.RecordPlayedCardWithJokers("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
            Call RecordSouthDiscard() ' records D)iscard with hole punch

            ' When West led, South's card closes the trick; otherwise the turn moves to West.
            ' Timer1 is started on both paths.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayFirstLoop = ""
                DataVariables.PlayNextRound = "Y"
                Timer1.Enabled = True
            Else
                DataVariables.PlayTurn = "W"
                Timer1.Enabled = True
            End If
            '########## CLICK ON CARD TO DISCARD #################################################
        ElseIf DataVariables.Action = "B" Then
            ' Unmarking the slot restores its face, lowers DiscardCount and adds a joker back to
            ' the count.
            If DataVariables.SouthHandDiscard(I) = "D" Then
                DataVariables.SouthHandDiscard(I) = ""
                S3.Image = DataVariables.SortedSouthHand(I)
                DiscardCount = DiscardCount - 1
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount += 1
                End If
            Else
                ' Marking the slot turns it face down, raises DiscardCount and lowers the joker
                ' count for a joker.
                If DataVariables.SortedSouthHandSuit(I) = "A" Or DataVariables.SortedSouthHandSuit(I) = "B" Then
                    DataVariables.SouthHandJokerCount -= 1
                End If
                If DataVariables.UsingDeck = 0 Then
                    S3.Image = RedBackImage.Image
                Else
                    S3.Image = BlueBackImage.Image
                End If
                DataVariables.SouthHandDiscard(I) = "D"
                DiscardCount = DiscardCount + 1
            End If
            '########## SHOW CARD #################################################
        Else
            ' Outside play and discard modes, the card's name is shown in a message box.
            Card = DataVariables.SortedSouthHandSuit(I)
            Pos = DataVariables.SortedSouthHandValue(I)
            Suit = ""
            Desc = ""
            SetSelection(Card, Suit, Pos, Desc)

        End If
    End Sub

End Class
