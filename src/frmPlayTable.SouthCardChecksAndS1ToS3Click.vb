' Handles South's card slots S1 to S3 on the play table. In bid mode ("B") a click toggles the
' card as marked for discard, in other non-play modes it names the card, and in play mode ("P") it
' plays the card, but only while SouthPlay is "P". A played card first passes through
' ValidateSelectedCard, which refuses it while South can still follow the lead suit. The handler
' then updates the shared DataVariables state (round arrays, suit counts, lead card) before
' SharedCode.RecordPlayedCard and RecordSouthDiscard log the card. Each handler ends by enabling
' Timer1 so the automatic play of the other seats resumes, and the three differ only in the slot
' control and the index I.
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records two facts about the card South just played, read from SouthCardSuitPlayed and
    ''' SouthCardValuePlayed: a per-suit honor flag with the round it happened in, and the first two
    ''' discards in different suits. It relies on LeadCardSuitPlayed already holding this trick's
    ''' lead suit, which the click handlers set before calling it when South leads.
    ''' </summary>
    Private Sub RecordSouthDiscard()
        If DataVariables.SouthCardSuitPlayed = "S" Then
            ' With PlayHandDirection "U" the values 1 through 4 set the flag; otherwise value 1 or
            ' any value of 11 and up does, so for example 12 sets it but 5 does not.
            If DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.SouthCardValuePlayed > 0) And (DataVariables.SouthCardValuePlayed <= 4) Then
                    DataVariables.SouthPlayedHonorCardSpade = "Y"
                    DataVariables.SouthPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            Else
                ' The part after Or reduces to a value of 11 or more, since any such value is also
                ' greater than 1.
                If DataVariables.SouthCardValuePlayed = 1 Or (DataVariables.SouthCardValuePlayed > 1 And DataVariables.SouthCardValuePlayed >= 11) Then
                    DataVariables.SouthPlayedHonorCardSpade = "Y"
                    DataVariables.SouthPlayedHonorCardSpadeInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf DataVariables.SouthCardSuitPlayed = "H" Then
            ' Hearts, clubs and diamonds below use the same two value rules as spades, each
            ' writing its own flag and round.
            If DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.SouthCardValuePlayed > 0) And (DataVariables.SouthCardValuePlayed <= 4) Then
                    DataVariables.SouthPlayedHonorCardHeart = "Y"
                    DataVariables.SouthPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            Else
                If DataVariables.SouthCardValuePlayed = 1 Or (DataVariables.SouthCardValuePlayed > 1 And DataVariables.SouthCardValuePlayed >= 11) Then
                    DataVariables.SouthPlayedHonorCardHeart = "Y"
                    DataVariables.SouthPlayedHonorCardHeartInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf DataVariables.SouthCardSuitPlayed = "C" Then
            If DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.SouthCardValuePlayed > 0) And (DataVariables.SouthCardValuePlayed <= 4) Then
                    DataVariables.SouthPlayedHonorCardClub = "Y"
                    DataVariables.SouthPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            Else
                If DataVariables.SouthCardValuePlayed = 1 Or (DataVariables.SouthCardValuePlayed > 1 And DataVariables.SouthCardValuePlayed >= 11) Then
                    DataVariables.SouthPlayedHonorCardClub = "Y"
                    DataVariables.SouthPlayedHonorCardClubInRound = DataVariables.PlayRound
                End If
            End If
        ElseIf DataVariables.SouthCardSuitPlayed = "D" Then
            If DataVariables.PlayHandDirection = "U" Then
                If (DataVariables.SouthCardValuePlayed > 0) And (DataVariables.SouthCardValuePlayed <= 4) Then
                    DataVariables.SouthPlayedHonorCardDiamond = "Y"
                    DataVariables.SouthPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            Else
                If DataVariables.SouthCardValuePlayed = 1 Or (DataVariables.SouthCardValuePlayed > 1 And DataVariables.SouthCardValuePlayed >= 11) Then
                    DataVariables.SouthPlayedHonorCardDiamond = "Y"
                    DataVariables.SouthPlayedHonorCardDiamondInRound = DataVariables.PlayRound
                End If
            End If
        Else
        End If
        ' Three cases follow: a trump lead or a no-trump contract ("N"); a non-trump lead by South
        ' in a suit contract; and a non-trump lead by another seat. In none of them is a trump
        ' card recorded as a discard.
        If (DataVariables.LeadCardSuitPlayed = DataVariables.PlayTrumpSuit Or DataVariables.PlayTrumpSuit = "N") Then
            ' In no-trump, a card that follows the lead suit from a seat other than the leader is
            ' not a discard. South's own lead is not excluded here, so it falls through and is
            ' recorded below.
            If DataVariables.PlayTrumpSuit = "N" Then
                If Not (DataVariables.PlayLead = "S") Then
                    If DataVariables.SouthCardSuitPlayed = DataVariables.LeadCardSuitPlayed Then
                        Exit Sub
                    End If
                End If
            End If
            ' After a trump lead this also drops South following suit, because the lead suit is
            ' the trump suit. In no-trump, PlayTrumpSuit is "N", which matches none of the suit
            ' letters S, H, C or D.
            If DataVariables.SouthCardSuitPlayed = DataVariables.PlayTrumpSuit Then
                Exit Sub
            End If
            ' The first slot takes any card that reaches this point. The second is filled only by
            ' a suit different from the first, so further cards of the first suit leave both slots
            ' unchanged. Example: the first discard is S 7, a later spade is ignored, and a
            ' diamond then fills the second slot.
            If DataVariables.SouthFirstCardSuitDiscard = "" Then
                DataVariables.SouthFirstCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                DataVariables.SouthFirstCardValueDiscard = DataVariables.SouthCardValuePlayed
            ElseIf DataVariables.SouthSecondCardSuitDiscard = "" And DataVariables.SouthCardSuitPlayed <> DataVariables.SouthFirstCardSuitDiscard Then
                If DataVariables.SouthFirstCardSuitDiscard <> DataVariables.SouthCardSuitPlayed Then
                    DataVariables.SouthSecondCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                    DataVariables.SouthSecondCardValueDiscard = DataVariables.SouthCardValuePlayed
                Else
                End If
            End If
        ElseIf DataVariables.PlayLead = "S" Then
            ' When South leads in a suit contract, LeadCardSuitPlayed is South's own card, so a
            ' non-trump lead is stored in the discard slots exactly as a discard would be.
            If Not (DataVariables.SouthCardSuitPlayed = DataVariables.PlayTrumpSuit) Then
                If DataVariables.SouthFirstCardSuitDiscard = "" Then
                    DataVariables.SouthFirstCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                    DataVariables.SouthFirstCardValueDiscard = DataVariables.SouthCardValuePlayed
                    Exit Sub
                ElseIf DataVariables.SouthSecondCardSuitDiscard = "" And DataVariables.SouthCardSuitPlayed <> DataVariables.SouthFirstCardSuitDiscard Then
                    If DataVariables.SouthFirstCardSuitDiscard <> DataVariables.SouthCardSuitPlayed Then
                        DataVariables.SouthSecondCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                        DataVariables.SouthSecondCardValueDiscard = DataVariables.SouthCardValuePlayed
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        Else
            ' Another seat led a non-trump suit in a suit contract, so only a card that neither
            ' follows the lead nor trumps counts. Example: hearts are trump, clubs are led, and
            ' South plays the spade 7 with no earlier discard, so S and 7 fill the first slot.
            If Not (DataVariables.LeadCardSuitPlayed = DataVariables.SouthCardSuitPlayed) Then
                If Not (DataVariables.SouthCardSuitPlayed = DataVariables.PlayTrumpSuit) Then
                    If DataVariables.SouthFirstCardSuitDiscard = "" Then
                        DataVariables.SouthFirstCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                        DataVariables.SouthFirstCardValueDiscard = DataVariables.SouthCardValuePlayed
                        Exit Sub
                    ElseIf DataVariables.SouthSecondCardSuitDiscard = "" Then
                        ' Here the comparison with the first discard's suit sits inside the ElseIf
                        ' rather than in its condition, which gives the same result as the
                        ' branches above.
                        If DataVariables.SouthFirstCardSuitDiscard <> DataVariables.SouthCardSuitPlayed Then
                            DataVariables.SouthSecondCardSuitDiscard = DataVariables.SouthCardSuitPlayed
                            DataVariables.SouthSecondCardValueDiscard = DataVariables.SouthCardValuePlayed
                        Else
                        End If
                    Else
                    End If
                Else
                End If
            Else
            End If
        End If
    End Sub


    ''' <summary>
    ''' Turns a suit letter into its name through the ByRef Suit. Any other letter leaves Suit as it
    ''' was passed, which for the callers below is empty.
    ''' </summary>
    Private Sub GiveMessage(ByRef Card As String, ByRef Suit As String)
        If Card = "S" Then
            Suit = "Spades"
        ElseIf Card = "H" Then
            Suit = "Hearts"
        ElseIf Card = "C" Then
            Suit = "Clubs"
        ElseIf Card = "D" Then
            Suit = "Diamonds"
        Else
        End If
    End Sub
    ''' <summary>
    ''' Decides whether South may play a card of suit Suit to the current trick and returns "Y" or
    ''' "N" in Ans. A card of the lead suit is always accepted. A different suit is refused with a
    ''' message box only while South's count for the lead suit is above zero. Example: hearts are
    ''' led and South picks a spade while SouthTotalHeartCount is 2, so Ans is "N" and nothing is
    ''' played.
    ''' </summary>
    Private Sub ValidateSelectedCard(ByRef Suit As String, ByRef Ans As String)
        Dim SuitLead As String = ""
        Ans = ""
        If Suit = DataVariables.LeadCardSuitPlayed Then
            ' When West led, each accepted card resets PlayNextRound to "N". The click handler
            ' sets it back to "Y" once South's card has been recorded.
            If DataVariables.PlayLead = "W" Then
                DataVariables.PlayNextRound = "N"
            End If
        ElseIf DataVariables.LeadCardSuitPlayed = "S" Then
            ' The click handlers lower these counts only after a card is accepted, so at this
            ' point they still include every card South holds.
            If DataVariables.SouthTotalSpadeCount > 0 Then
                GiveMessage(DataVariables.LeadCardSuitPlayed, SuitLead) 'added to display correct lead msg
                MsgBox("Lead suit is " & SuitLead)
                Msg.Text = "Please follow suit."
                Ans = "N"
                Exit Sub
            End If
        ElseIf DataVariables.LeadCardSuitPlayed = "H" Then
            If DataVariables.SouthTotalHeartCount > 0 Then
                GiveMessage(DataVariables.LeadCardSuitPlayed, SuitLead) 'added to display correct lead msg
                MsgBox("Lead suit is " & SuitLead)
                Msg.Text = "Please follow suit."
                Ans = "N"
                Exit Sub
            End If
        ElseIf DataVariables.LeadCardSuitPlayed = "C" Then
            If DataVariables.SouthTotalClubCount > 0 Then
                GiveMessage(DataVariables.LeadCardSuitPlayed, SuitLead) 'added to display correct lead msg
                MsgBox("Lead suit is " & SuitLead)
                Msg.Text = "Please follow suit."
                Ans = "N"
                Exit Sub
            End If
        ElseIf DataVariables.LeadCardSuitPlayed = "D" Then
            If DataVariables.SouthTotalDiamondCount > 0 Then
                GiveMessage(DataVariables.LeadCardSuitPlayed, SuitLead) 'added to display correct lead msg
                MsgBox("Lead suit is " & SuitLead)
                Msg.Text = "Please follow suit."
                Ans = "N"
                Exit Sub
            End If
        Else
        End If
        ' Reached when South follows suit, or holds no card of the lead suit, or the lead suit is
        ' none of the four letters.
        If DataVariables.PlayLead = "W" Then
            DataVariables.PlayNextRound = "N"
        End If
        Ans = "Y"
        ' Only an accepted card sets SouthPlayedTrump, and that includes a trump played while
        ' following a trump lead.
        If Suit = DataVariables.PlayTrumpSuit Then
            DataVariables.SouthPlayedTrump = "Y"
        End If
    End Sub
    ''' <summary>
    ''' Click on the first South slot. I = 0 indexes SortedSouthHand, SortedSouthHandSuit,
    ''' SortedSouthHandValue and SouthHandDiscard for this slot.
    ''' </summary>
    Private Sub S1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S1.Click
        Msg.Text = ""
        I = 0
        If DataVariables.Action = "P" Then
        Else
            ' In bid mode a click toggles the discard mark. A marked card shows its face again and
            ' lowers DiscardCount, while an unmarked card shows the back of the deck in use (red
            ' when UsingDeck is 0, otherwise blue) and raises it.
            If DataVariables.Action = "B" Then
                If DataVariables.SouthHandDiscard(I) = "D" Then
                    DataVariables.SouthHandDiscard(I) = ""
                    S1.Image = DataVariables.SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                Else
                    If DataVariables.UsingDeck = 0 Then
                        S1.Image = RedBackImage.Image
                    Else
                        S1.Image = BlueBackImage.Image
                    End If
                    DataVariables.SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                End If
            Else
                ' In any other non-play mode the click only shows the card's name, and nothing in
                ' the hand or the trick changes.
                Card = DataVariables.SortedSouthHandSuit(I)
                Pos = DataVariables.SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                SetSelection(Card, Suit, Pos, Desc)
            End If
            Exit Sub
        End If
        ' SouthPlay is "P" only while South is due to play. Clearing it further down stops a
        ' second click from playing another card into the same trick.
        If DataVariables.SouthPlay = "P" Then
        Else
            Exit Sub
        End If
        DataVariables.TimerInterval = 300
        ' When South leads, the previous trick's four images are cleared here, with no validation,
        ' since a lead may be any card.
        If DataVariables.PlayLead = "S" Then
            'clear the play table if save is first play, not able to do it on the first loop at end of bid rounds
            'as phsyical clicks erase this message along with selecting a card
            SouthCard.Image = Nothing
            WestCard.Image = Nothing
            NorthCard.Image = Nothing
            EastCard.Image = Nothing
            SouthCard.Refresh()
            WestCard.Refresh()
            NorthCard.Refresh()
            EastCard.Refresh()
        Else
            'in automatic play test to see if user have the trick in another hand
            'display suit required msg
            Msg.Text = ""
            ' Validation applies only when another seat led. An "N" answer leaves the card in hand
            ' and SouthPlay still "P", so the user can pick again.
            ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer) 'add a box msg that tells user he does not follow suit
            If Answer = "N" Then
                Exit Sub
            End If
        End If
        DataVariables.SouthPlay = ""
        ' The card's face moves to South's place on the table, and the slot shows a card back and
        ' is disabled so it cannot be played twice.
        SouthCard.Image = S1.Image
        If DataVariables.UsingDeck = 0 Then
            S1.Image = RedBackImage.Image
        Else
            S1.Image = BlueBackImage.Image
        End If
        S1.Enabled = False
        DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
        DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        ' PlayRound indexes the per-round arrays, so it must already hold the current round when
        ' the card is played.
        DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
        DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed
        ' Only one of these four tests matches. The lowered count is what ValidateSelectedCard
        ' checks on later tricks.
        If DataVariables.SouthCardSuitPlayed = "S" Then
            DataVariables.SouthTotalSpadeCount = DataVariables.SouthTotalSpadeCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "H" Then
            DataVariables.SouthTotalHeartCount = DataVariables.SouthTotalHeartCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "C" Then
            DataVariables.SouthTotalClubCount = DataVariables.SouthTotalClubCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "D" Then
            DataVariables.SouthTotalDiamondCount = DataVariables.SouthTotalDiamondCount - 1
        End If
        ' The lead card is set before RecordSouthDiscard runs, so that method compares South's
        ' card with this trick's lead.
        If DataVariables.PlayLead = "S" Then
            DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        End If
        SharedCode.RecordPlayedCard("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
        Call RecordSouthDiscard()
        ' West plays after South, so when West led, South's card is the last of the trick.
        ' PlayNextRound "Y" and an empty PlayFirstLoop are then left for the timer-driven play,
        ' whereas any other leader hands the turn to West.
        If DataVariables.PlayLead = "W" Then
            DataVariables.PlayFirstLoop = ""
            DataVariables.PlayNextRound = "Y"
            Timer1.Enabled = True 'continue play
            Exit Sub
        End If
        DataVariables.PlayTurn = "W"
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Shows the card's name in a message box. Card, Suit and Desc are ByVal, so the values
    ''' assigned here never reach the caller. Any letter other than C, S or H is shown as Diamonds,
    ''' and the word before "of" is DataVariables.VX at index Position, the card's value.
    ''' </summary>
    Private Sub SetSelection(ByVal Card As String, ByVal Suit As String, ByVal Position As Integer, ByVal Desc As String)
        If Card = "C" Then
            Suit = "Clubs"
        ElseIf Card = "S" Then
            Suit = "Spades"
        ElseIf Card = "H" Then
            Suit = "Hearts"
        Else
            Suit = "Diamonds"
        End If
        Desc = DataVariables.VX(Position)
        MsgBox(Desc & " of " & Suit)
    End Sub
    ''' <summary>
    ''' Click on the second South slot, with I = 1. Every step and its order match S1_Click, so a
    ''' change to one handler must be repeated in the others.
    ''' </summary>
    Private Sub S2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S2.Click
        Msg.Text = ""
        I = 1
        If DataVariables.Action = "P" Then
        Else
            If DataVariables.Action = "B" Then
                ' The same discard toggle as the first slot, kept in step with DiscardCount.
                If DataVariables.SouthHandDiscard(I) = "D" Then
                    DataVariables.SouthHandDiscard(I) = ""
                    S2.Image = DataVariables.SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                Else
                    If DataVariables.UsingDeck = 0 Then
                        S2.Image = RedBackImage.Image
                    Else
                        S2.Image = BlueBackImage.Image
                    End If
                    DataVariables.SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                End If
            Else
                Card = DataVariables.SortedSouthHandSuit(I)
                Pos = DataVariables.SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                SetSelection(Card, Suit, Pos, Desc)
            End If
            Exit Sub
        End If
        ' The same turn gate: a click while SouthPlay is not "P" changes nothing.
        If DataVariables.SouthPlay = "P" Then
        Else
            Exit Sub
        End If
        DataVariables.TimerInterval = 300
        If DataVariables.PlayLead = "S" Then
            'clear the play table if save is first play, not able to do it on the first loop at end of bid rounds
            'as phsyical clicks erase this message along with selecting a card
            SouthCard.Image = Nothing
            WestCard.Image = Nothing
            NorthCard.Image = Nothing
            EastCard.Image = Nothing
            SouthCard.Refresh()
            WestCard.Refresh()
            NorthCard.Refresh()
            EastCard.Refresh()
        Else
            'in automatic play test to see if user have the trick in another hand
            'display suit required msg
            Msg.Text = ""
            ' A refused card returns here with no state changed, and the slot stays enabled.
            ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer) 'add a box msg that tells user he does not follow suit
            If Answer = "N" Then
                Exit Sub
            End If
        End If
        ' From here the card is committed: it is shown on the table, counted off its suit, and
        ' recorded for the round before the timer resumes.
        DataVariables.SouthPlay = ""
        SouthCard.Image = S2.Image
        If DataVariables.UsingDeck = 0 Then
            S2.Image = RedBackImage.Image
        Else
            S2.Image = BlueBackImage.Image
        End If
        S2.Enabled = False
        DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
        DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
        DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed
        If DataVariables.SouthCardSuitPlayed = "S" Then
            DataVariables.SouthTotalSpadeCount = DataVariables.SouthTotalSpadeCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "H" Then
            DataVariables.SouthTotalHeartCount = DataVariables.SouthTotalHeartCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "C" Then
            DataVariables.SouthTotalClubCount = DataVariables.SouthTotalClubCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "D" Then
            DataVariables.SouthTotalDiamondCount = DataVariables.SouthTotalDiamondCount - 1
        End If
        If DataVariables.PlayLead = "S" Then
            DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        End If
        ' The played card is logged through SharedCode first, and then South's honor and discard
        ' tracking is updated.
        SharedCode.RecordPlayedCard("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
        Call RecordSouthDiscard()
        If DataVariables.PlayLead = "W" Then
            DataVariables.PlayFirstLoop = ""
            DataVariables.PlayNextRound = "Y"
            Timer1.Enabled = True 'continue play
            Exit Sub
        End If
        DataVariables.PlayTurn = "W"
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Click on the third South slot, with I = 2. It follows the same steps in the same order as
    ''' S1_Click and S2_Click.
    ''' </summary>
    Private Sub S3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles S3.Click
        Msg.Text = ""
        I = 2
        If DataVariables.Action = "P" Then
        Else
            If DataVariables.Action = "B" Then
                If DataVariables.SouthHandDiscard(I) = "D" Then
                    DataVariables.SouthHandDiscard(I) = ""
                    S3.Image = DataVariables.SortedSouthHand(I)
                    DiscardCount = DiscardCount - 1
                Else
                    If DataVariables.UsingDeck = 0 Then
                        S3.Image = RedBackImage.Image
                    Else
                        S3.Image = BlueBackImage.Image
                    End If
                    DataVariables.SouthHandDiscard(I) = "D"
                    DiscardCount = DiscardCount + 1
                End If
            Else
                Card = DataVariables.SortedSouthHandSuit(I)
                Pos = DataVariables.SortedSouthHandValue(I)
                Suit = ""
                Desc = ""
                ' Only the card's name is shown here, because the bid and play state are untouched
                ' outside those two modes.
                SetSelection(Card, Suit, Pos, Desc)
            End If
            Exit Sub
        End If
        If DataVariables.SouthPlay = "P" Then
        Else
            Exit Sub
        End If
        DataVariables.TimerInterval = 300
        If DataVariables.PlayLead = "S" Then
            'clear the play table if save is first play, not able to do it on the first loop at end of bid rounds
            'as phsyical clicks erase this message along with selecting a card
            SouthCard.Image = Nothing
            WestCard.Image = Nothing
            NorthCard.Image = Nothing
            EastCard.Image = Nothing
            SouthCard.Refresh()
            WestCard.Refresh()
            NorthCard.Refresh()
            EastCard.Refresh()
        Else
            'in automatic play test to see if user have the trick in another hand
            'display suit required msg
            Msg.Text = ""
            ' As in the other slots, validation runs only when South is not the leader.
            ValidateSelectedCard(DataVariables.SortedSouthHandSuit(I), Answer) 'add a box msg that tells user he does not follow suit
            If Answer = "N" Then
                Exit Sub
            End If
        End If
        DataVariables.SouthPlay = ""
        SouthCard.Image = S3.Image
        If DataVariables.UsingDeck = 0 Then
            S3.Image = RedBackImage.Image
        Else
            S3.Image = BlueBackImage.Image
        End If
        S3.Enabled = False
        DataVariables.SouthCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
        DataVariables.SouthCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        ' These writes use the current PlayRound, as in the other slots, so every slot fills the
        ' same round entries.
        DataVariables.SouthRoundSuitPlayed(DataVariables.PlayRound) = DataVariables.SouthCardSuitPlayed
        DataVariables.SouthRoundValuePlayed(DataVariables.PlayRound) = DataVariables.SouthCardValuePlayed
        If DataVariables.SouthCardSuitPlayed = "S" Then
            DataVariables.SouthTotalSpadeCount = DataVariables.SouthTotalSpadeCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "H" Then
            DataVariables.SouthTotalHeartCount = DataVariables.SouthTotalHeartCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "C" Then
            DataVariables.SouthTotalClubCount = DataVariables.SouthTotalClubCount - 1
        End If
        If DataVariables.SouthCardSuitPlayed = "D" Then
            DataVariables.SouthTotalDiamondCount = DataVariables.SouthTotalDiamondCount - 1
        End If
        If DataVariables.PlayLead = "S" Then
            DataVariables.LeadCardSuitPlayed = DataVariables.SortedSouthHandSuit(I)
            DataVariables.LeadCardValuePlayed = DataVariables.SortedSouthHandValue(I)
        End If
        SharedCode.RecordPlayedCard("S", DataVariables.SortedSouthHandSuit(I), DataVariables.SortedSouthHandValue(I))
        Call RecordSouthDiscard()
        ' This ends the trick after West's lead, just as in the other slots, and otherwise passes
        ' the turn to West.
        If DataVariables.PlayLead = "W" Then
            DataVariables.PlayFirstLoop = ""
            DataVariables.PlayNextRound = "Y"
            Timer1.Enabled = True 'continue play
            Exit Sub
        End If
        DataVariables.PlayTurn = "W"
        Timer1.Enabled = True
    End Sub
End Class
