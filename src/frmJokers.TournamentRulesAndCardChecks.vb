' Handles South's side of the card game on this form: it picks the first dealer before play, and
' it checks and records each card South plays. CheckForTournamentRules deals face-up cards from
' the Shuffle1 arrays around the table until the first diamond names the dealer, then shuffles the
' deck chosen by TypeDeck. ValidateSelectedCard decides through its ByRef Ans whether South's
' chosen card obeys the follow-suit and joker rules, and uses GiveMessage to turn a suit letter
' into a name for the prompt. RecordSouthDiscard notes South's honor cards and up to two off-suit
' discards. All of these read and write shared form fields instead of returning values.
Imports Outlook = Microsoft.Office.Interop.Outlook
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Either hands off to NextDeal when the user is continuing a round, or starts round 1 and
    ''' picks the first dealer. The prompt appears only while AlreadyRestarted is not "Y", so it
    ''' shows at most once until that flag changes.
    ''' </summary>
    Private Sub CheckForTournamentRules()

        Msg.Multiline = True
        ToolStripTextBox2.BackColor = Color.Black
        ToolStripTextBox2.ForeColor = Color.Tan
        SouthCard.Visible = True
        WestCard.Visible = True
        NorthCard.Visible = True
        EastCard.Visible = True
        I = 0
        Dim Suit As String = ""
        ' Each pass shows up to four cards, in the order South, West, North, East. The only ways
        ' out are the reload branch and the jump to D1 when a card of suit "D" turns up.
        While True
            SouthCard.Image = Nothing
            WestCard.Image = Nothing
            NorthCard.Image = Nothing
            EastCard.Image = Nothing
            Tlabel.BringToFront()
            TRound.BringToFront()
            Tlabel.Visible = True
            TRound.Visible = True
            If AlreadyRestarted <> "Y" Then
                Response = MsgBox("Are you restarting or continuing with an existing round?", _
                        MsgBoxStyle.YesNo, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                AlreadyRestarted = "Y"
                ' Any answer other than No counts as continuing: Reloading becomes "Y" and
                ' NextDeal takes over, which skips the dealer draw and the shuffle below.
                If Response <> vbNo Then  ' User chose Yes.
                    Reloading = "Y"
                    Call NextDeal()
                    Exit Sub
                End If
            End If
            ' Reached after a No answer, or on every pass once the prompt has already been
            ' answered; the round counters restart at 1.
            TRound.Text = 1
            DealRound = 1
            Reloading = ""

            SouthCard.Image = Shuffle1(I)
            Suit = Shuffle1Suit(I)
            If Suit = "D" Then
                MsgBox("South deals first hand.")
                ' Dealer codes set in this loop: South 3, West 0, North 1, East 2. Example: spade
                ' to South, club to West, then a diamond to North gives CurrentDealer 1.
                CurrentDealer = 3
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Visible = False
                WestCard.Visible = False
                NorthCard.Visible = False
                EastCard.Visible = False
                ' TypeDeck "N" picks the CardDeck arrays and any other value picks the Card2
                ' arrays. The same choice is made again at D1, so the chosen deck is shuffled
                ' twice before play.
                If TypeDeck = "N" Then
                    Call ShuffleCards(CardDeck, CardSuit, CardPosition)
                Else : Call ShuffleCards(Card2Deck, Card2Suit, Card2Position)
                End If
                GoTo D1
            End If
            I = I + 1

            WestCard.Image = Shuffle1(I)
            Suit = Shuffle1Suit(I)
            If Suit = "D" Then
                MsgBox("West deals first hand.")
                CurrentDealer = 0
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Visible = False
                WestCard.Visible = False
                NorthCard.Visible = False
                EastCard.Visible = False
                If TypeDeck = "N" Then
                    Call ShuffleCards(CardDeck, CardSuit, CardPosition)
                Else : Call ShuffleCards(Card2Deck, Card2Suit, Card2Position)
                End If
                GoTo D1
            End If
            I = I + 1

            NorthCard.Image = Shuffle1(I)
            Suit = Shuffle1Suit(I)
            If Suit = "D" Then
                MsgBox("North deals first hand.")
                CurrentDealer = 1
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Visible = False
                WestCard.Visible = False
                NorthCard.Visible = False
                EastCard.Visible = False
                If TypeDeck = "N" Then
                    Call ShuffleCards(CardDeck, CardSuit, CardPosition)
                Else : Call ShuffleCards(Card2Deck, Card2Suit, Card2Position)
                End If
                GoTo D1
            End If
            I = I + 1

            EastCard.Image = Shuffle1(I)
            Suit = Shuffle1Suit(I)
            If Suit = "D" Then
                MsgBox("East deals first hand.")
                CurrentDealer = 2
                SouthCard.Image = Nothing
                WestCard.Image = Nothing
                NorthCard.Image = Nothing
                EastCard.Image = Nothing
                SouthCard.Visible = False
                WestCard.Visible = False
                NorthCard.Visible = False
                EastCard.Visible = False
                If TypeDeck = "N" Then
                    Call ShuffleCards(CardDeck, CardSuit, CardPosition)
                Else : Call ShuffleCards(Card2Deck, Card2Suit, Card2Position)
                End If
                GoTo D1
            End If
            I = I + 1
        End While
' Common end of the dealer draw: it shuffles, shows Button13 and zeroes both partnerships' trick
' counts.
D1:
        If TypeDeck = "N" Then
            Call ShuffleCards(CardDeck, CardSuit, CardPosition)
        Else : Call ShuffleCards(Card2Deck, Card2Suit, Card2Position)
        End If


        Button13.Show()
        Me.Refresh()
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
    End Sub

    ''' <summary>
    ''' Works from the card South has just played (the SouthCard...Played fields), first for the
    ''' honor flags and then for the discard slots.
    ''' </summary>
    Private Sub RecordSouthDiscard()
        If SouthCardSuitPlayed = "S" Then
            ' The honor test depends on PlayHandDirection: with "U", any value of 4 or less
            ' counts.
            If PlayHandDirection = "U" Then
                If SouthCardValuePlayed <= 4 Then
                    SouthPlayedHonorCardSpade = "Y"
                    SouthPlayedHonorCardSpadeInRound = PlayRound
                End If
            Else
                ' And binds tighter than Or, so this reads v < 2 Or (v > 1 And v >= 11), which is
                ' v < 2 or v >= 11. Example: 1 and 12 count, 5 does not.
                If SouthCardValuePlayed < 2 Or SouthCardValuePlayed > 1 And SouthCardValuePlayed >= 11 Then
                    SouthPlayedHonorCardSpade = "Y"
                    SouthPlayedHonorCardSpadeInRound = PlayRound
                End If
            End If
        ElseIf SouthCardSuitPlayed = "H" Then
            If PlayHandDirection = "U" Then
                If SouthCardValuePlayed <= 4 Then
                    SouthPlayedHonorCardHeart = "Y"
                    SouthPlayedHonorCardHeartInRound = PlayRound
                End If
            Else
                If SouthCardValuePlayed < 2 Or SouthCardValuePlayed > 1 And SouthCardValuePlayed >= 11 Then
                    SouthPlayedHonorCardHeart = "Y"
                    SouthPlayedHonorCardHeartInRound = PlayRound
                End If
            End If
        ElseIf SouthCardSuitPlayed = "C" Then
            If PlayHandDirection = "U" Then
                If SouthCardValuePlayed <= 4 Then
                    SouthPlayedHonorCardClub = "Y"
                    SouthPlayedHonorCardClubInRound = PlayRound
                End If
            Else
                If SouthCardValuePlayed < 2 Or SouthCardValuePlayed > 1 And SouthCardValuePlayed >= 11 Then
                    SouthPlayedHonorCardClub = "Y"
                    SouthPlayedHonorCardClubInRound = PlayRound
                End If
            End If
        ElseIf SouthCardSuitPlayed = "D" Then
            If PlayHandDirection = "U" Then
                If SouthCardValuePlayed <= 4 Then
                    SouthPlayedHonorCardDiamond = "Y"
                    SouthPlayedHonorCardDiamondInRound = PlayRound
                End If
            Else
                If SouthCardValuePlayed < 2 Or SouthCardValuePlayed > 1 And SouthCardValuePlayed >= 11 Then
                    SouthPlayedHonorCardDiamond = "Y"
                    SouthPlayedHonorCardDiamondInRound = PlayRound
                End If
            End If
        Else
        End If
        ' The discard slots keep up to two distinct suits that are neither trump nor joker. Once a
        ' slot is filled, nothing here overwrites it.
        If LeadCardSuitPlayed = PlayTrumpSuit Or PlayTrumpSuit = "N" Then
            If PlayTrumpSuit = "N" Then
                ' In no-trump, a card of suit A or B (the code counts these as jokers) only lowers
                ' SouthHandJokerCount. If someone else led and South followed suit, nothing is
                ' recorded.
                If SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B" Then
                    SouthHandJokerCount = SouthHandJokerCount - 1
                    Exit Sub
                ElseIf PlayLead <> "S" And SouthCardSuitPlayed = LeadCardSuitPlayed Then
                    Exit Sub
                End If
            End If
            ' Reached on a trump lead, or in no-trump when South led. A trump card is never
            ' recorded, and the second slot takes only a suit different from the first.
            If SouthCardSuitPlayed = PlayTrumpSuit Then
                Exit Sub
            ElseIf SouthFirstCardSuitDiscard = "" Then
                If SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B" Then
                    Exit Sub
                Else
                    SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                    SouthFirstCardValueDiscard = SouthCardValuePlayed
                End If
            ElseIf SouthSecondCardSuitDiscard = "" And SouthCardSuitPlayed <> SouthFirstCardSuitDiscard Then
                If SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B" Then
                    Exit Sub
                ElseIf SouthFirstCardSuitDiscard <> SouthCardSuitPlayed Then
                    SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                    SouthSecondCardValueDiscard = SouthCardValuePlayed
                Else : Exit Sub
                End If
            End If
            Exit Sub
        ElseIf PlayLead = "S" Then
            If SouthCardSuitPlayed <> PlayTrumpSuit Then
                If SouthFirstCardSuitDiscard = "" Then
                    SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                    SouthFirstCardValueDiscard = SouthCardValuePlayed
                    Exit Sub
                ElseIf SouthSecondCardSuitDiscard = "" And SouthCardSuitPlayed <> SouthFirstCardSuitDiscard Then
                    If SouthFirstCardSuitDiscard <> SouthCardSuitPlayed Then
                        SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                        SouthSecondCardValueDiscard = SouthCardValuePlayed
                        Exit Sub
                    End If
                End If
                Exit Sub
            End If
        ElseIf LeadCardSuitPlayed <> SouthCardSuitPlayed Then
            If SouthCardSuitPlayed <> PlayTrumpSuit Then
                If SouthFirstCardSuitDiscard = "" Then
                    SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                    SouthFirstCardValueDiscard = SouthCardValuePlayed
                    Exit Sub
                ElseIf SouthSecondCardSuitDiscard = "" Then
                    If SouthFirstCardSuitDiscard <> SouthCardSuitPlayed Then
                        SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                        SouthSecondCardValueDiscard = SouthCardValuePlayed
                    Else : Exit Sub
                    End If
                Else : Exit Sub
                End If
            Else : Exit Sub
            End If
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Writes the suit name into the ByRef Suit. For any other letter, including A and B, Suit
    ''' keeps the value it came in with.
    ''' </summary>
    Private Sub GiveMessage(ByRef Card As String, ByRef Suit As String)
        If Card = "S" Then
            Suit = "Spades"
            Exit Sub
        ElseIf Card = "H" Then
            Suit = "Hearts"
            Exit Sub
        ElseIf Card = "C" Then
            Suit = "Clubs"
            Exit Sub
        ElseIf Card = "D" Then
            Suit = "Diamonds"
            Exit Sub
        Else : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns "Y" or "N" through ByRef Ans; before any "N" the user has been told why, through Msg
    ''' and for follow-suit also a message box. A card accepted by the follow-suit checks while West
    ''' leads sets PlayNextRound to "N".
    ''' </summary>
    Private Sub ValidateSelectedCard(ByRef Suit As String, ByRef Ans As String)
        Dim SuitLead As String = ""
        ' Cleared first so the caller never reads a stale answer from an earlier call.
        Ans = ""
        If Suit = LeadCardSuitPlayed Then
            If PlayLead = "W" Then
                PlayNextRound = "N"
            End If
        Else
            ' Joker rule for no-trump: while South holds jokers and any suited card, only a card
            ' of suit A or B may go off the lead. Example: 1 joker and 3 hearts, spade lead; a
            ' heart gives "N", the joker gives "Y" and the count drops to 0. This check runs
            ' before follow-suit, so its message wins even when South holds spades.
            If PlayTrumpSuit = "N" Then
                If SouthHandJokerCount > 0 Then
                    R = SouthTotalSpadeCount + SouthTotalHeartCount + SouthTotalClubCount + SouthTotalDiamondCount
                    If R > 0 And (Suit <> "A" And Suit <> "B") Then
                        Msg.Text = "You must discard jokers before discarding any other suit."
                        Ans = "N"
                        Exit Sub
                    Else
                        SouthHandJokerCount = SouthHandJokerCount - 1
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
            ' Follow-suit rule: a card off the lead is refused while South still holds any card of
            ' the led suit. A lead of any other letter passes all four tests.
            If LeadCardSuitPlayed = "S" Then
                If SouthTotalSpadeCount > 0 Then
                    Call GiveMessage(LeadCardSuitPlayed, SuitLead)
                    MsgBox("Lead suit is " & SuitLead)
                    Msg.Text = "Please follow suit."
                    Ans = "N"
                    Exit Sub
                End If
            End If
            If LeadCardSuitPlayed = "H" Then
                If SouthTotalHeartCount > 0 Then
                    Call GiveMessage(LeadCardSuitPlayed, SuitLead)
                    MsgBox("Lead suit is " & SuitLead)
                    Msg.Text = "Please follow suit."
                    Ans = "N"
                    Exit Sub
                End If
            End If
            If LeadCardSuitPlayed = "C" Then
                If SouthTotalClubCount > 0 Then
                    Call GiveMessage(LeadCardSuitPlayed, SuitLead)
                    MsgBox("Lead suit is " & SuitLead)
                    Msg.Text = "Please follow suit."
                    Ans = "N"
                    Exit Sub
                End If
            End If
            If LeadCardSuitPlayed = "D" Then
                If SouthTotalDiamondCount > 0 Then
                    Call GiveMessage(LeadCardSuitPlayed, SuitLead)
                    MsgBox("Lead suit is " & SuitLead)
                    Msg.Text = "Please follow suit."
                    Ans = "N"
                    Exit Sub
                End If
            End If
            ' South holds none of the lead suit, so the discard or trump play is allowed.
            If PlayLead = "W" Then
                PlayNextRound = "N"
            End If
        End If
        Ans = "Y"
        ' Set only on this path, so a card accepted by the no-trump joker branch above never marks
        ' SouthPlayedTrump.
        If Suit = PlayTrumpSuit Then
            SouthPlayedTrump = "Y"
        End If


    End Sub

End Class
