' Combines South's kept cards with the kitty into one suit-ordered hand, sorts the kitty by suit
' and rank, and starts play once bidding ends. All three jobs work on form-level arrays and share
' one bucket technique: each card's value is used as an index into a 14-slot array per suit, with
' -1 marking an empty slot, and the filled slots are then read back in suit order spades, hearts,
' clubs, diamonds. SortKitty must run before MergeHand, because MergeHand reads the SortedKitty
' arrays that SortKitty builds. SetForPlay either runs the play setup at once or starts Timer2,
' and the setup branches on the winning bidder shown in WBB.
Imports System.Drawing.Graphics

Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds SortedSouthHand, SortedSouthHandSuit and SortedSouthHandValue from the form-level
    ''' South and kitty arrays, leaving out cards marked "D" in Discard or KittyDiscard, and
    ''' recomputes South's per-suit totals.
    ''' </summary>
    Private Sub MergeHand(ByRef HandPosition As String, _
                          ByRef Hand() As Image, _
                          ByRef HandSuit() As String, _
                          ByRef HandValue() As Integer, _
                          ByRef SortedHand() As Image, _
                          ByRef SortedHandSuit() As String, _
                          ByRef SortedHandValue() As Integer, _
                          ByRef Discard() As String)

        ' ValueSub is first the bucket index, which is the card's value, and later the write
        ' cursor for the rebuilt hand.
        Dim ValueSub As Integer

        Dim x As Integer = 0

        ' The totals are only ever incremented in the rebuild loops below, so they must start from
        ' zero on each call.
        SouthTotalSpadeCount = 0
        SouthTotalHeartCount = 0
        SouthTotalClubCount = 0
        SouthTotalDiamondCount = 0

        ' Fills indices 0 to 13 of every work array with -1, the empty-slot marker that the
        ' rebuild loops test for; a slot left over from an earlier call would otherwise be taken
        ' for a card.
        Do

            SouthSpades(x) = -1
            SouthHearts(x) = -1
            SouthDiamonds(x) = -1
            SouthClubs(x) = -1

            MergedWorkSpadeValue(x) = -1
            MergedWorkHeartValue(x) = -1
            MergedWorkDiamondValue(x) = -1
            MergedWorkClubValue(x) = -1

            x = x + 1

        Loop Until x = 14

        x = 0

        '*** Do South Hand First
        For R = 0 To 11

            ' A discarded South card is not placed in any bucket; AdjustDeclarerSuits receives its
            ' suit and value instead.
            If Discard(R) = "D" Then
                Call AdjustDeclarerSuits(SortedSouthHandSuit(R), SortedSouthHandValue(R))
            Else

                ' The card is stored at the index equal to its value, which sorts it by value with
                ' no comparisons. The value must lie between 0 and 13, and two cards of one suit
                ' with the same value would leave only the later one.
                If SortedSouthHandSuit(R) = "H" Then
                    ValueSub = SortedSouthHandValue(R)
                    MergedWorkHeartValue(ValueSub) = ValueSub
                    MergedWorkHeartHand(ValueSub) = SortedSouthHand(R)
                    MergedWorkHeartSuit(ValueSub) = SortedSouthHandSuit(R)
                    MergedWorkHeartSource(ValueSub) = "H"
                ElseIf SortedSouthHandSuit(R) = "C" Then
                    ValueSub = SortedSouthHandValue(R)
                    MergedWorkClubValue(ValueSub) = ValueSub
                    MergedWorkClubHand(ValueSub) = SortedSouthHand(R)
                    MergedWorkClubSuit(ValueSub) = SortedSouthHandSuit(R)
                    MergedWorkClubSource(ValueSub) = "H"
                ElseIf SortedSouthHandSuit(R) = "D" Then
                    ValueSub = SortedSouthHandValue(R)
                    MergedWorkDiamondValue(ValueSub) = ValueSub
                    MergedWorkDiamondHand(ValueSub) = SortedSouthHand(R)
                    MergedWorkDiamondSuit(ValueSub) = SortedSouthHandSuit(R)
                    MergedWorkDiamondSource(ValueSub) = "H"
                Else
                    ' Any suit code other than "H", "C" or "D" falls through to this branch and is
                    ' bucketed as a spade.
                    ValueSub = SortedSouthHandValue(R)
                    MergedWorkSpadeValue(ValueSub) = ValueSub
                    MergedWorkSpadeHand(ValueSub) = SortedSouthHand(R)
                    MergedWorkSpadeSuit(ValueSub) = SortedSouthHandSuit(R)
                    MergedWorkSpadeSource(ValueSub) = "H"
                End If

            End If

        Next R

        ' Kitty cards go into the same buckets as South's cards, using SortedKittyPosition as the
        ' value and "K" as the source, so a later reader can tell kitty cards from hand cards.
        For R = 0 To MaxKittySize - 1

            If KittyDiscard(R) = "D" Then
                Call AdjustDeclarerSuits(SortedKittySuit(R), SortedKittyPosition(R))
            Else

                If SortedKittySuit(R) = "H" Then
                    ValueSub = SortedKittyPosition(R)
                    MergedWorkHeartValue(ValueSub) = ValueSub
                    MergedWorkHeartHand(ValueSub) = SortedKitty(R)
                    MergedWorkHeartSuit(ValueSub) = SortedKittySuit(R)
                    MergedWorkHeartSource(ValueSub) = "K"
                    ' A kitty card of value 0 sets this suit's Ace flag to "Y" and adds one to
                    ' CardCount(0). South's own cards of value 0 do not touch either one here.
                    If MergedWorkHeartValue(ValueSub) = 0 Then
                        SouthHeartsAce = "Y"
                        CardCount(0) = CardCount(0) + 1
                    End If
                ElseIf SortedKittySuit(R) = "C" Then
                    ValueSub = SortedKittyPosition(R)
                    MergedWorkClubValue(ValueSub) = ValueSub
                    MergedWorkClubHand(ValueSub) = SortedKitty(R)
                    MergedWorkClubSuit(ValueSub) = SortedKittySuit(R)
                    MergedWorkClubSource(ValueSub) = "K"
                    If MergedWorkClubValue(ValueSub) = 0 Then
                        SouthClubsAce = "Y"
                        CardCount(0) = CardCount(0) + 1
                    End If
                ElseIf SortedKittySuit(R) = "D" Then
                    ValueSub = SortedKittyPosition(R)
                    MergedWorkDiamondValue(ValueSub) = ValueSub
                    MergedWorkDiamondHand(ValueSub) = SortedKitty(R)
                    MergedWorkDiamondSuit(ValueSub) = SortedKittySuit(R)
                    MergedWorkDiamondSource(ValueSub) = "K"
                    If MergedWorkDiamondValue(ValueSub) = 0 Then
                        SouthDiamondsAce = "Y"
                        CardCount(0) = CardCount(0) + 1
                    End If
                Else
                    ValueSub = SortedKittyPosition(R)
                    MergedWorkSpadeValue(ValueSub) = ValueSub
                    MergedWorkSpadeHand(ValueSub) = SortedKitty(R)
                    MergedWorkSpadeSuit(ValueSub) = SortedKittySuit(R)
                    MergedWorkSpadeSource(ValueSub) = "K"
                    If MergedWorkSpadeValue(ValueSub) = 0 Then
                        SouthSpadesAce = "Y"
                        CardCount(0) = CardCount(0) + 1
                    End If
                End If

            End If

        Next R

        ' ReDim without Preserve discards the old contents, so the hand arrays end up with empty
        ' slots 0 to 16, seventeen in all, before the buckets are copied back.
        ReDim SortedSouthHand(0)
        ReDim SortedSouthHandSuit(0)
        ReDim SortedSouthHandValue(0)

        ReDim SortedSouthHand(16)
        ReDim SortedSouthHandSuit(16)
        ReDim SortedSouthHandValue(16)

        ' From here ValueSub counts the cards written so far, so each suit's cards follow straight
        ' after the previous suit's.
        ValueSub = 0

        ' For example, spades at values 2 and 5 and a heart at value 0 come out as spade 2, spade
        ' 5, heart 0 in slots 0 to 2, giving a spade total of 2 and a heart total of 1. Slots past
        ' the last card keep their default values.
        For R = 0 To 13

            If MergedWorkSpadeValue(R) <> -1 Then
                SortedSouthHand(ValueSub) = MergedWorkSpadeHand(R)
                SortedSouthHandSuit(ValueSub) = MergedWorkSpadeSuit(R)
                SortedSouthHandValue(ValueSub) = MergedWorkSpadeValue(R)
                SouthTotalSpadeCount = SouthTotalSpadeCount + 1
                ValueSub = ValueSub + 1
            End If

        Next R

        ' Hearts are appended after all spades, in ascending value.
        For R = 0 To 13

            If MergedWorkHeartValue(R) <> -1 Then
                SortedSouthHand(ValueSub) = MergedWorkHeartHand(R)
                SortedSouthHandSuit(ValueSub) = MergedWorkHeartSuit(R)
                SortedSouthHandValue(ValueSub) = MergedWorkHeartValue(R)
                SouthTotalHeartCount = SouthTotalHeartCount + 1
                ValueSub = ValueSub + 1
            End If

        Next R

        ' Clubs come third.
        For R = 0 To 13

            If MergedWorkClubValue(R) <> -1 Then
                SortedSouthHand(ValueSub) = MergedWorkClubHand(R)
                SortedSouthHandSuit(ValueSub) = MergedWorkClubSuit(R)
                SortedSouthHandValue(ValueSub) = MergedWorkClubValue(R)
                SouthTotalClubCount = SouthTotalClubCount + 1
                ValueSub = ValueSub + 1
            End If

        Next R

        ' Diamonds come last, so the four totals add up to the final value of ValueSub.
        For R = 0 To 13

            If MergedWorkDiamondValue(R) <> -1 Then
                SortedSouthHand(ValueSub) = MergedWorkDiamondHand(R)
                SortedSouthHandSuit(ValueSub) = MergedWorkDiamondSuit(R)
                SortedSouthHandValue(ValueSub) = MergedWorkDiamondValue(R)
                SouthTotalDiamondCount = SouthTotalDiamondCount + 1
                ValueSub = ValueSub + 1
            End If

        Next R

    End Sub
    ''' <summary>
    ''' Orders the kitty by suit, then by ascending position within the suit, into SortedKitty,
    ''' SortedKittySuit and SortedKittyPosition, and copies the first entries into the Saved arrays.
    ''' </summary>
    Private Sub SortKitty()

        ' Resizing to 0 and then to 13 without Preserve leaves each array with fresh slots 0 to
        ' 13.
        ReDim KittyWorkSpades(0)
        ReDim KittyWorkHearts(0)
        ReDim KittyWorkDiamonds(0)
        ReDim KittyWorkClubs(0)
        ReDim KittyWorkSpades(13)
        ReDim KittyWorkHearts(13)
        ReDim KittyWorkDiamonds(13)
        ReDim KittyWorkClubs(13)

        ReDim KittyWorkSpadesLocation(0)
        ReDim KittyWorkHeartsLocation(0)
        ReDim KittyWorkClubsLocation(0)
        ReDim KittyWorkDiamondsLocation(0)
        ReDim KittyWorkSpadesLocation(13)
        ReDim KittyWorkHeartsLocation(13)
        ReDim KittyWorkClubsLocation(13)
        ReDim KittyWorkDiamondsLocation(13)

        ReDim SortedKitty(0)
        ReDim SortedKittySuit(0)
        ReDim SortedKittyPosition(0)

        ' The sorted kitty arrays hold slots 0 to 7, so the kitty may contain at most eight cards.
        ReDim SortedKitty(7)
        ReDim SortedKittySuit(7)
        ReDim SortedKittyPosition(7)

        ReDim KittyWorkSpadesPosition(13)
        ReDim KittyWorkHeartsPosition(13)
        ReDim KittyWorkClubsPosition(13)
        ReDim KittyWorkDiamondsPosition(13)

        ' Repaints the form before the sort runs.
        Me.Refresh()

        Dim ValueSub As Integer

        Dim x As Integer = 0

        ' Sets -1 as the empty marker in all fourteen slots of each suit bucket.
        Do

            KittyWorkSpades(x) = -1
            KittyWorkHearts(x) = -1
            KittyWorkDiamonds(x) = -1
            KittyWorkClubs(x) = -1

            x = x + 1

        Loop Until x = 14

        x = 0

        ' Unlike MergeHand, these buckets store the kitty index R rather than the card. The image,
        ' suit and position are then looked up through that index. Equal positions within one suit
        ' keep only the later card, and any suit other than "H", "C" or "D" is treated as a spade.
        For R = 0 To MaxKittySize - 1

            If KittySuit(R) = "H" Then
                ValueSub = KittyPosition(R)
                KittyWorkHearts(ValueSub) = R
            ElseIf KittySuit(R) = "C" Then
                ValueSub = KittyPosition(R)
                KittyWorkClubs(ValueSub) = R
            ElseIf KittySuit(R) = "D" Then
                ValueSub = KittyPosition(R)
                KittyWorkDiamonds(ValueSub) = R
            Else
                ValueSub = KittyPosition(R)
                KittyWorkSpades(ValueSub) = R
            End If

        Next

        ' ValueSub is reset to serve as the write cursor into the sorted arrays.
        ValueSub = 0

        ' For example, a kitty holding a heart at position 3 at index 0 and a spade at position 1
        ' at index 1 sorts to the spade first and then the heart, so SortedKittyPosition becomes
        ' 1, 3.
        For R = 0 To 13
            If KittyWorkSpades(R) <> -1 Then
                I = KittyWorkSpades(R)
                SortedKittyPosition(ValueSub) = KittyPosition(I)
                SortedKittySuit(ValueSub) = KittySuit(I)
                SortedKitty(ValueSub) = Kitty(I)
                ValueSub = ValueSub + 1
            End If
        Next R

        For R = 0 To 13
            If KittyWorkHearts(R) <> -1 Then
                I = KittyWorkHearts(R)
                SortedKittyPosition(ValueSub) = KittyPosition(I)
                SortedKittySuit(ValueSub) = KittySuit(I)
                SortedKitty(ValueSub) = Kitty(I)
                ValueSub = ValueSub + 1
            End If
        Next R

        For R = 0 To 13
            If KittyWorkClubs(R) <> -1 Then
                I = KittyWorkClubs(R)
                SortedKittyPosition(ValueSub) = KittyPosition(I)
                SortedKittySuit(ValueSub) = KittySuit(I)
                SortedKitty(ValueSub) = Kitty(I)
                ValueSub = ValueSub + 1
            End If
        Next R

        For R = 0 To 13
            If KittyWorkDiamonds(R) <> -1 Then
                I = KittyWorkDiamonds(R)
                SortedKittyPosition(ValueSub) = KittyPosition(I)
                SortedKittySuit(ValueSub) = KittySuit(I)
                SortedKitty(ValueSub) = Kitty(I)
                ValueSub = ValueSub + 1
            End If
        Next R

        Me.Refresh()

        I = 0

        ' The Saved arrays get eight fresh slots, and then the sorted kitty is copied into them.
        ReDim SavedKitty(7)
        ReDim SavedKittySuit(7)
        ReDim SavedKittyPosition(7)

        Do
            SavedKittyPosition(I) = SortedKittyPosition(I)
            SavedKittySuit(I) = SortedKittySuit(I)
            SavedKitty(I) = SortedKitty(I)
            I = I + 1
        Loop Until I = 5

    End Sub
    ''' <summary>
    ''' Starts the play phase, either right away when CurrentDealer is 0 or by starting Timer2.
    ''' </summary>
    Public Sub SetForPlay()

        If CurrentDealer = 0 Then
            SetForPlayReal()
        Else
            ' When the dealer is not 0, nothing else runs here: Timer2 gets a 1000 ms interval, IZ
            ' is set to 10 and the timer is enabled.
            Timer2.Interval = 1000
            IZ = 10
            Timer2.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Switches the table into play mode, shows the winning bid, trump and direction, and passes
    ''' control to the winning bidder's kitty processing. The branch is chosen by the text of WBB.
    ''' </summary>
    Private Sub SetForPlayReal()

        ' Action "P" and an empty PlayLet are set before any branch runs, so they hold even when
        ' WBB matches no seat.
        Action = "P"
        Msg.Text = ""
        txtRedBooks.Text = ""
        txtBlueBooks.Text = ""
        PlayLet = ""

        ' All twelve South card controls S1 to S12 are re-enabled for play.
        S1.Enabled = True
        S2.Enabled = True
        S3.Enabled = True
        S4.Enabled = True
        S5.Enabled = True
        S6.Enabled = True
        S7.Enabled = True
        S8.Enabled = True
        S9.Enabled = True
        S10.Enabled = True
        S11.Enabled = True
        S12.Enabled = True

        PictureBox1.Visible = False

        ' The D1 to D4 boxes are hidden, and the four seat boxes for played cards are shown.
        D1.Visible = False
        D2.Visible = False
        D3.Visible = False
        D4.Visible = False

        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        TextBox1.Visible = False

        Me.Refresh()

        ' The East, North and West branches follow the same order: record the bidder, display the
        ' bid and trump, restore the other computer seats' suits, process the kitty, hide the
        ' bidding controls, then call NextRound.
        If WBB.Text = "East" Then

            WinningBidder = "E"
            WBN.Text = EastName
            WB.Text = SelectedEastBid

            ' These are separate If lines, not ElseIf, and each accepts either the one-letter code
            ' or the full upper-case word. If the suit matches none of them, WBS keeps its earlier
            ' text unless the "N" case below sets it.
            If SelectedEastTrumpSuit = "S" Or SelectedEastTrumpSuit = "SPADES" Then WBS.Text = "Spades"
            If SelectedEastTrumpSuit = "H" Or SelectedEastTrumpSuit = "HEARTS" Then WBS.Text = "Hearts"
            If SelectedEastTrumpSuit = "C" Or SelectedEastTrumpSuit = "CLUBS" Then WBS.Text = "Clubs"
            If SelectedEastTrumpSuit = "D" Or SelectedEastTrumpSuit = "DIAMONDS" Then WBS.Text = "Diamonds"
            ' Trump "N" is shown as "No", with direction "D" giving "Downtown" and any other
            ' giving "Uptown". With a real trump suit, direction "D" shows "Special" and anything
            ' else clears WBD.
            If SelectedEastTrumpSuit = "N" Then
                WBS.Text = "No"
                If EastHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else
                If EastHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            ' Any other computer seat whose selected trump is still "N" gets back its held suit
            ' before play, while the winning seat keeps its own choice.
            If SelectedWestTrumpSuit = "N" Then SelectedWestTrumpSuit = HoldSelectedWestTrumpSuit
            If SelectedNorthTrumpSuit = "N" Then SelectedNorthTrumpSuit = HoldSelectedNorthTrumpSuit

            Msg.Text = EastName & "  is processing the kitty."

            ' Refreshing here paints the processing message before ProcessEastKitty runs.
            Me.Refresh()

            ProcessEastKitty()

            MsgW.Visible = False
            MsgN.Visible = False
            MsgE.Visible = False

            WHB.Visible = False
            WHD.Visible = False
            NB.Visible = False
            NHD.Visible = False
            EB.Visible = False
            EHD.Visible = False

            Me.Refresh()

            ' NextRound is called only after the kitty is processed and the bid display has been
            ' cleaned up.
            NextRound()

            ' Leaving here means no later seat test runs, even if the called code changes
            ' WBB.Text.
            Exit Sub

        End If

        ' North's branch follows East's order, except that the form is not repainted before
        ' ProcessNorthKitty.
        If WBB.Text = "North" Then

            WinningBidder = "N"
            WBN.Text = NorthName

            WB.Text = SelectedNorthBid

            If SelectedNorthTrumpSuit = "S" Or SelectedNorthTrumpSuit = "SPADES" Then WBS.Text = "Spades"
            If SelectedNorthTrumpSuit = "H" Or SelectedNorthTrumpSuit = "HEARTS" Then WBS.Text = "Hearts"
            If SelectedNorthTrumpSuit = "C" Or SelectedNorthTrumpSuit = "CLUBS" Then WBS.Text = "Clubs"
            If SelectedNorthTrumpSuit = "D" Or SelectedNorthTrumpSuit = "DIAMONDS" Then WBS.Text = "Diamonds"
            If SelectedNorthTrumpSuit = "N" Then
                WBS.Text = "No"
                If NorthHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else
                If NorthHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            If SelectedWestTrumpSuit = "N" Then SelectedWestTrumpSuit = HoldSelectedWestTrumpSuit
            If SelectedEastTrumpSuit = "N" Then SelectedEastTrumpSuit = HoldSelectedEastTrumpSuit

            Msg.Text = NorthName & " is processing the kitty."

            ProcessNorthKitty()

            MsgW.Visible = False
            MsgN.Visible = False
            MsgE.Visible = False

            WHB.Visible = False
            WHD.Visible = False
            NB.Visible = False
            NHD.Visible = False
            EB.Visible = False
            EHD.Visible = False

            Me.Refresh()

            NextRound()

            Exit Sub

        End If

        ' West's branch follows North's order.
        If WBB.Text = "West" Then

            WinningBidder = "W"
            WBN.Text = WestName
            WB.Text = SelectedWestBid

            If SelectedWestTrumpSuit = "S" Or SelectedWestTrumpSuit = "SPADES" Then WBS.Text = "Spades"
            If SelectedWestTrumpSuit = "H" Or SelectedWestTrumpSuit = "HEARTS" Then WBS.Text = "Hearts"
            If SelectedWestTrumpSuit = "C" Or SelectedWestTrumpSuit = "CLUBS" Then WBS.Text = "Clubs"
            If SelectedWestTrumpSuit = "D" Or SelectedWestTrumpSuit = "DIAMONDS" Then WBS.Text = "Diamonds"
            If SelectedWestTrumpSuit = "N" Then
                WBS.Text = "No"
                If WestHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else
                If WestHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            If SelectedEastTrumpSuit = "N" Then SelectedEastTrumpSuit = HoldSelectedEastTrumpSuit
            If SelectedNorthTrumpSuit = "N" Then SelectedNorthTrumpSuit = HoldSelectedNorthTrumpSuit

            Msg.Text = WestName & " is processing the kitty."

            ProcessWestKitty()

            MsgW.Visible = False
            MsgN.Visible = False
            MsgE.Visible = False

            WHB.Visible = False
            WHD.Visible = False
            NB.Visible = False
            NHD.Visible = False
            EB.Visible = False
            EHD.Visible = False

            Me.Refresh()

            NextRound()

            Exit Sub

        End If

        ' When South wins, Button5 is shown and Button13 and PictureBox12 are hidden before the
        ' bid details are filled in.
        If WBB.Text = "South" Then

            Button5.Visible = True
            Button13.Visible = False
            PictureBox12.Visible = False
            Me.Refresh()

            WinningBidder = "S"
            WBN.Text = SouthName
            WB.Text = SelectedSouthBid

            If SelectedSouthTrumpSuit = "S" Or SelectedSouthTrumpSuit = "SPADES" Then WBS.Text = "Spades"
            If SelectedSouthTrumpSuit = "H" Or SelectedSouthTrumpSuit = "HEARTS" Then WBS.Text = "Hearts"
            If SelectedSouthTrumpSuit = "C" Or SelectedSouthTrumpSuit = "CLUBS" Then WBS.Text = "Clubs"
            If SelectedSouthTrumpSuit = "D" Or SelectedSouthTrumpSuit = "DIAMONDS" Then WBS.Text = "Diamonds"

            If SelectedSouthTrumpSuit = "N" Then
                ' ResetHighLowValues runs only in this branch, when South chose no trump.
                Call ResetHighLowValues()
                WBS.Text = "No"
                If SouthHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else
                If SouthHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            ' All three computer seats may still hold "N", so each one is restored from its held
            ' suit.
            If SelectedWestTrumpSuit = "N" Then SelectedWestTrumpSuit = HoldSelectedWestTrumpSuit
            If SelectedEastTrumpSuit = "N" Then SelectedEastTrumpSuit = HoldSelectedEastTrumpSuit
            If SelectedNorthTrumpSuit = "N" Then SelectedNorthTrumpSuit = HoldSelectedNorthTrumpSuit

            MsgW.Visible = False
            MsgN.Visible = False
            MsgE.Visible = False

            WHB.Visible = False
            WHD.Visible = False
            NB.Visible = False
            NHD.Visible = False
            EB.Visible = False
            EHD.Visible = False

            Me.Refresh()

            ' This branch ends after ProcessSouthKitty and does not call NextRound itself, unlike
            ' the three computer-seat branches.
            ProcessSouthKitty()

            Exit Sub

        End If

    End Sub
End Class
