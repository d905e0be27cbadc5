' Runs the table between bidding and trick play and between tricks. The kitty handlers set each
' computer bidder's trump choice (with "N" meaning no trump) or show South the four kitty cards.
' NextRound checks that South discarded exactly four cards, then loads the shared play state
' (trump suit, direction, leader, turn and trick counts) from whoever WBB names. After that, the
' leader's card routine runs. Timer1_Tick and StartNextRound pass control through the string flag
' PlayNextRound, so each pause between tricks lasts a set number of ticks. The BidContinue and
' PassContinue routines run the remaining computer players' evaluations in seat order, West, North
' and East, before SetForPlay.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.VisualBasic.Constants
Imports Microsoft.Office.Interop.Outlook

Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' East is the only kitty handler that hides the four trick cards before evaluating, then shows
    ''' them again in both branches.
    ''' </summary>
    Private Sub ProcessEastKitty()
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        WestCard.Visible = False
        ' A suit of "N" means no trump, so the no-trump evaluation runs and the high/low values
        ' are reset. Any other value goes to the suit-based evaluation.
        If SelectedEastTrumpSuit = "N" Then
            EastSharedCode.EastNo("N")
            ResetHighLowValues()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
        Else
            EastSuits()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            ' Only the suit branch forces a repaint here, so the revealed trick cards are drawn
            ' before control returns.
            Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the East handler, except that the trick cards are not hidden first.
    ''' </summary>
    Private Sub ProcessNorthKitty()
        If SelectedNorthTrumpSuit = "N" Then
            NorthSharedCode.NorthNo("N")
            ResetHighLowValues()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
        Else
            NorthSuits()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the North handler for the West seat.
    ''' </summary>
    Private Sub ProcessWestKitty()
        If SelectedWestTrumpSuit = "N" Then
            WestSharedCode.WestNo("N")
            ResetHighLowValues()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
        Else
            WestSuits()
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            Refresh()
        End If
    End Sub
    ''' <summary>
    ''' South is the human player, so nothing is evaluated here. Action "B" and the visible Button5
    ''' wait for the discard, and the kitty is shown for selection. Button5 then leads into
    ''' NextRound.
    ''' </summary>
    Private Sub ProcessSouthKitty()
        Action = "B"
        Button5.Visible = True
        ShowKitty()
        Refresh()

    End Sub

    ''' <summary>
    ''' Any error, such as a missing SavedKitty entry, jumps to ExitSub. When that happens the
    ''' remaining kitty pictures are left as they were, and no message is shown.
    ''' </summary>
    Public Sub ShowKitty()
        'Show the kitty
        On Error GoTo ExitSub
        TextBox1.Visible = True
        D1.Visible = True
        D2.Visible = True
        D3.Visible = True
        D4.Visible = True
        ' The trick cards are hidden so the four kitty images D1 to D4 stand alone in the play
        ' area.
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        WestCard.Visible = False
        ' SavedKitty holds the four kitty cards at indices 0 to 3, one for each display slot.
        D1.Image = SavedKitty(0)
        D2.Image = SavedKitty(1)
        D3.Image = SavedKitty(2)
        D4.Image = SavedKitty(3)
        D1.Refresh()
        D2.Refresh()
        D3.Refresh()
        D4.Refresh()
        Refresh()
ExitSub:
    End Sub
    ''' <summary>
    ''' End stops the whole application at once, without running form closing code.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Exit
        End
    End Sub

    ''' <summary>
    ''' Hides the button before NextRound runs. NextRound shows it again if the discard count is
    ''' wrong, so the user can retry.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        Button5.Visible = False
        NextRound()

    End Sub

    ''' <summary>
    ''' Must follow the kitty stage. Its first block is a gate that returns early until South has
    ''' discarded exactly four cards. Everything after that sets up the first trick of play for the
    ''' winning bidder.
    ''' </summary>
    Public Sub NextRound()

        'If user is West starting team determine their lead for the next game.
        If WBB.Text = "South" Then
            ' The count must be exactly 4. For example, with DiscardCount = 2 the message asks for
            ' 2 more, and with DiscardCount = 6 it asks for 2 to be taken back. In both cases
            ' Button5 comes back and nothing below runs.
            If DiscardCount < 4 Then
                I = 4 - DiscardCount
                MsgBox("You have not completed kitty selection.  Please discard " & I & " additional cards.", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                Button5.Visible = True
                Refresh()
                Exit Sub
            ElseIf DiscardCount > 4 Then
                I = DiscardCount - 4
                MsgBox("You have discarded too many cards.  Please take back " & I & " cards.", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                Button5.Visible = True
                Refresh()
                Exit Sub
            End If
            Button13.Visible = True
            PictureBox12.Visible = True
            Refresh()
        End If

        ' The tableau is cleared of kitty and bidding displays before the play state is set. MsgW,
        ' MsgN and MsgE and the bid and hand labels are hidden here.
        PlayTrumpAcePlayedThisRound = ""
        PictureBox1.Visible = False
        TextBox1.Visible = False
        D2.Visible = False
        D3.Visible = False
        D4.Visible = False
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        TextBox1.Visible = False
        WestCard.Visible = False

        Msg.Text = ""
        Call ResetSouthHand()
        MsgW.Visible = False
        MsgN.Visible = False
        MsgE.Visible = False
        WHB.Visible = False
        WHD.Visible = False
        NB.Visible = False
        NHD.Visible = False
        EB.Visible = False
        EHD.Visible = False
        Msg.Text = ""
        ' The West card is played here only when PlayFirstLoop is anything other than "F".
        If PlayFirstLoop = "F" Then
        Else
            PlayWestCard()
        End If

        ' When South leads, the prompt is shown and MergeSouth runs before the play state below is
        ' set.
        If WBB.Text = "South" Then
            Button5.Visible = False
            Action = "P"
            SouthPlay = "P"
            Msg.Text = "You have the lead play."
            Refresh()
            MergeSouth()
        Else
            Button5.Visible = False
        End If

        Action = "P"
        ' All twelve South card slots are enabled, so the user can click any card once play
        ' begins.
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
        TextBox1.Visible = False
        PictureBox1.Visible = False
        D1.Visible = False
        D2.Visible = False
        D3.Visible = False
        D4.Visible = False
        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        TextBox1.Visible = False
        'Let's begin eval system
        PlayBidLevel = CStr(WinningBidLevel)
        ' Each branch follows the same pattern for its seat. It copies that bidder's trump choice
        ' and hand direction, names the bidder as leader, and sets PlayTurn to the next seat
        ' clockwise (S then W, W then N, N then E, E then S). It resets the opponents' trump
        ' ranges and starts the bidding side's trick count at 1. The computer seats then play
        ' their lead card straight away.
        If WBB.Text = "South" Then
            PlayTrumpSuit = SelectedSouthTrumpSuit
            ' With no trump, every seat is marked out of trump, so no card can count as a trump in
            ' later checks.
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
            End If
            PlayHandDirection = SouthHandDirection
            WinningBidder = "S"
            PlayLead = "S"
            PlayTurn = "W"
            ' These three calls reset the West, North and East trump ranges whichever seat won the
            ' bid.
            ResetWestTrumpRange() : ResetNorthTrumpRange() : ResetEastTrumpRange()
            SouthPlay = "P"

            ResetSouthHand()

            ' North and South share one counter, so a South or North win starts
            ' TricksWonByNorthSouth at 1, and a West or East win starts TricksWonByEastWest at 1.
            TricksWonByNorthSouth = 1

        ElseIf WBB.Text = "West" Then
            PlayTrumpSuit = SelectedWestTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
            End If
            PlayHandDirection = WestHandDirection
            PlayLead = "W"
            WinningBidder = "W"
            PlayTurn = "N"
            'Let's adjust trump probable.
            ResetWestTrumpRange() : ResetNorthTrumpRange() : ResetEastTrumpRange()
            TricksWonByEastWest = 1
            PlayWestCard()
        ElseIf WBB.Text = "North" Then
            PlayTrumpSuit = SelectedNorthTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
            End If
            PlayHandDirection = NorthHandDirection
            PlayLead = "N"
            WinningBidder = "N"
            PlayTurn = "E"
            'Let's adjust trump probable.
            ResetWestTrumpRange() : ResetNorthTrumpRange() : ResetEastTrumpRange()
            TricksWonByNorthSouth = 1
            PlayNorthCard()
        ElseIf WBB.Text = "East" Then
            PlayTrumpSuit = SelectedEastTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
            End If
            PlayHandDirection = EastHandDirection
            PlayLead = "E"
            WinningBidder = "E"
            PlayTurn = "S"
            'Let's adjust trump probable.
            ResetWestTrumpRange() : ResetNorthTrumpRange() : ResetEastTrumpRange()
            TricksWonByEastWest = 1
            PlayEastCard()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Toggles the computer hands between face up and face down, using SHOWSUITS as the state flag.
    ''' "Y" means the faces are currently shown. Each call flips the state, so calling it twice
    ''' restores the original view.
    ''' </summary>
    Public Sub ShowHands()
        'Hide Suits
        On Error GoTo ExitSub
        ' Faces are shown, so every slot is cleared and the card backs are drawn. Clearing
        ' SHOWSUITS makes the next call show the faces again.
        If SHOWSUITS = "Y" Then
            N1.Image = Nothing
            N2.Image = Nothing
            N3.Image = Nothing
            N4.Image = Nothing
            N5.Image = Nothing
            N7.Image = Nothing
            N6.Image = Nothing
            N8.Image = Nothing
            N9.Image = Nothing
            N10.Image = Nothing
            N11.Image = Nothing
            N12.Image = Nothing
            E1.Image = Nothing
            E2.Image = Nothing
            E3.Image = Nothing
            E4.Image = Nothing
            E5.Image = Nothing
            E6.Image = Nothing
            E7.Image = Nothing
            E8.Image = Nothing
            E9.Image = Nothing
            E10.Image = Nothing
            E11.Image = Nothing
            E12.Image = Nothing
            W1.Image = Nothing
            W2.Image = Nothing
            W3.Image = Nothing
            W4.Image = Nothing
            W5.Image = Nothing
            W6.Image = Nothing
            W7.Image = Nothing
            W8.Image = Nothing
            W9.Image = Nothing
            W10.Image = Nothing
            W11.Image = Nothing
            W12.Image = Nothing
            ShowBacks()
            SHOWSUITS = ""
            GoTo ExitSub
        End If
        'Show Suits
        SHOWSUITS = "Y"
        ' The images are cleared first, then each slot gets the card at the same index in the
        ' sorted hand. Slot N1 takes SortedNorthHand(0) through to N12, which takes index 11.
        N1.Image = Nothing : N2.Image = Nothing : N3.Image = Nothing
        N4.Image = Nothing : N5.Image = Nothing : N6.Image = Nothing
        N7.Image = Nothing : N8.Image = Nothing : N9.Image = Nothing
        N10.Image = Nothing : N11.Image = Nothing : N12.Image = Nothing
        E1.Image = Nothing : E2.Image = Nothing : E3.Image = Nothing
        E4.Image = Nothing : E5.Image = Nothing : E6.Image = Nothing
        E7.Image = Nothing : E8.Image = Nothing : E9.Image = Nothing
        E10.Image = Nothing : E11.Image = Nothing : E12.Image = Nothing
        W1.Image = Nothing : W2.Image = Nothing : W3.Image = Nothing
        W4.Image = Nothing : W5.Image = Nothing : W6.Image = Nothing
        W7.Image = Nothing : W8.Image = Nothing : W9.Image = Nothing
        W10.Image = Nothing : W11.Image = Nothing : W12.Image = Nothing
        N1.Image = SortedNorthHand(0) : N2.Image = SortedNorthHand(1)
        N3.Image = SortedNorthHand(2) : N4.Image = SortedNorthHand(3)
        N5.Image = SortedNorthHand(4) : N6.Image = SortedNorthHand(5)
        N7.Image = SortedNorthHand(6) : N8.Image = SortedNorthHand(7)
        N9.Image = SortedNorthHand(8) : N10.Image = SortedNorthHand(9)
        N11.Image = SortedNorthHand(10) : N12.Image = SortedNorthHand(11)
        E1.Image = SortedEastHand(0) : E2.Image = SortedEastHand(1)
        E3.Image = SortedEastHand(2) : E4.Image = SortedEastHand(3)
        E5.Image = SortedEastHand(4) : E6.Image = SortedEastHand(5)
        E7.Image = SortedEastHand(6) : E8.Image = SortedEastHand(7)
        E9.Image = SortedEastHand(8) : E10.Image = SortedEastHand(9)
        E11.Image = SortedEastHand(10) : E12.Image = SortedEastHand(11)
        W1.Image = SortedWestHand(0) : W2.Image = SortedWestHand(1)
        W3.Image = SortedWestHand(2) : W4.Image = SortedWestHand(3)
        W5.Image = SortedWestHand(4) : W6.Image = SortedWestHand(5)
        W7.Image = SortedWestHand(6) : W8.Image = SortedWestHand(7)
        W9.Image = SortedWestHand(8) : W10.Image = SortedWestHand(9)
        W11.Image = SortedWestHand(10) : W12.Image = SortedWestHand(11)
        'Lets Show South
        Respond = MsgBox("Reshow your hand also?", MsgBoxStyle.YesNo, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
        If Respond = MsgBoxResult.No Then Exit Sub
        S1.Image = Nothing : S2.Image = Nothing : S3.Image = Nothing
        S4.Image = Nothing : S5.Image = Nothing : S6.Image = Nothing
        S7.Image = Nothing : S8.Image = Nothing : S9.Image = Nothing
        S10.Image = Nothing : S11.Image = Nothing : S12.Image = Nothing


        S1.Image = SortedSouthHand(0) : S2.Image = SortedSouthHand(1)
        S3.Image = SortedSouthHand(2) : S4.Image = SortedSouthHand(3)
        S5.Image = SortedSouthHand(4) : S6.Image = SortedSouthHand(5)
        S7.Image = SortedSouthHand(6) : S8.Image = SortedSouthHand(7)
        S9.Image = SortedSouthHand(8) : S10.Image = SortedSouthHand(9)
        S11.Image = SortedSouthHand(10) : S12.Image = SortedSouthHand(11)
ExitSub:
    End Sub
    ''' <summary>
    ''' North is drawn with the blue back, and East and West with the red back, which sets the
    ''' partnership apart from the opponents.
    ''' </summary>
    Private Sub ShowBacks()
        'ShowBacks
        N1.Image = BlueBackImage.Image : N2.Image = BlueBackImage.Image
        N3.Image = BlueBackImage.Image : N4.Image = BlueBackImage.Image
        N5.Image = BlueBackImage.Image : N6.Image = BlueBackImage.Image
        N7.Image = BlueBackImage.Image : N8.Image = BlueBackImage.Image
        N9.Image = BlueBackImage.Image : N10.Image = BlueBackImage.Image
        N11.Image = BlueBackImage.Image : N12.Image = BlueBackImage.Image
        E1.Image = RedBackImage.Image : E2.Image = RedBackImage.Image
        E3.Image = RedBackImage.Image : E4.Image = RedBackImage.Image
        E5.Image = RedBackImage.Image : E6.Image = RedBackImage.Image
        E7.Image = RedBackImage.Image : E8.Image = RedBackImage.Image
        E9.Image = RedBackImage.Image : E10.Image = RedBackImage.Image
        E11.Image = RedBackImage.Image : E12.Image = RedBackImage.Image
        W1.Image = RedBackImage.Image : W2.Image = RedBackImage.Image
        W3.Image = RedBackImage.Image : W4.Image = RedBackImage.Image
        W5.Image = RedBackImage.Image : W6.Image = RedBackImage.Image
        W7.Image = RedBackImage.Image : W8.Image = RedBackImage.Image
        W9.Image = RedBackImage.Image : W10.Image = RedBackImage.Image
        W11.Image = RedBackImage.Image : W12.Image = RedBackImage.Image
        Refresh()
    End Sub


    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1, so the result covers Low to High
    ''' inclusive. For example, with Low = 1 and High = 4, the value 4*Rnd+1 lies in [1, 5), and
    ''' Floor gives 1, 2, 3 or 4. Option Strict Off lets the Double from Floor be narrowed into the
    ''' Integer.
    ''' </summary>
    Public Sub Get_Random(ByVal Low As Integer, ByVal High As Integer, ByRef RandomNumber As Integer)
        RandomNumber = Math.Floor((High - Low + 1) * Rnd() + Low)
    End Sub
    ''' <summary>
    ''' A single Shared instance is used, so repeated calls draw from one sequence.
    ''' </summary>
    Private Shared ReadOnly SharedRandomObject As New System.Random()
    ''' <summary>
    ''' Random.Next excludes its upper bound, so MaxNumber is never returned. For example, MinNumber
    ''' 1 and MaxNumber 4 give 1, 2 or 3. The value is both stored in myNewRandomNum and returned.
    ''' </summary>
    Function RandomNumber(ByRef MaxNumber As Integer, ByRef MinNumber As Integer, ByRef myNewRandomNum As Integer) As Integer
        Randomize()
        myNewRandomNum = SharedRandomObject.Next(MinNumber, MaxNumber)
        Return myNewRandomNum
    End Function
    ''' <summary>
    ''' Brings back the kitty display that NextRound hides, without changing any play state.
    ''' </summary>
    Private Sub Button7_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Visible = True
        PictureBox1.Visible = True
        D1.Visible = True
        D2.Visible = True
        D3.Visible = True
        D4.Visible = True
    End Sub
    ''' <summary>
    ''' Drives the pauses in play through PlayNextRound. The flag "H" (set by StartNextRound)
    ''' becomes "Q", then "R", then "T", taking two ticks before StartNextRound runs again. "N"
    ''' applies TimerInterval and becomes "M", then empty. "Y" becomes "X", and on the next tick the
    ''' timer stops and AwardTheRound runs. With no pending flag, the tick hands the turn to
    ''' whichever seat PlayTurn names.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If PlayNextRound = "Q" Then
            ' This step only spends one tick, so the cards from the finished trick stay visible
            ' for an extra interval.
            PlayNextRound = "R"
        ElseIf PlayNextRound = "R" Then
            ' The timer is stopped before StartNextRound runs. Setting "T" tells that routine that
            ' the delay is over, so it proceeds instead of starting another wait.
            Timer1.Enabled = False
            PlayNextRound = "T"
            StartNextRound()
        ElseIf PlayNextRound = "N" Then
            Timer1.Interval = TimerInterval
            PlayNextRound = "M"
        ElseIf PlayNextRound = "M" Then
            PlayNextRound = ""
        ElseIf PlayNextRound = "Y" Then
            PlayNextRound = "X"
            Timer1.Enabled = True
        ElseIf PlayNextRound = "X" Then
            PlayNextRound = ""
            Timer1.Enabled = False
            AwardTheRound()
        Else
            ' The default interval is stored for the next "N" step. The timer's current Interval
            ' is not changed here.
            TimerInterval = 300

            ' Each branch stops the timer before acting, so a computer seat's play routine decides
            ' when the next tick happens. For South, play just waits for a card click.
            If PlayTurn = "S" Then
                Timer1.Enabled = False
                If PlayLead = "S" Then
                    Msg.Text = "You have the lead play."
                End If
                SouthPlay = "P"
            ElseIf PlayTurn = "W" Then
                Timer1.Enabled = False
                PlayWestCard()
            ElseIf PlayTurn = "N" Then
                Timer1.Enabled = False
                PlayNorthCard()
            ElseIf PlayTurn = "E" Then
                Timer1.Enabled = False
                PlayEastCard()
            Else

            End If

        End If
    End Sub

    ''' <summary>
    ''' Both partnership trick counts are cleared before the new deal, so no tricks carry over.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        NextDeal()
    End Sub
    ''' <summary>
    ''' Entered from the timer. A pending new game goes straight to a fresh deal. Flag "H" starts
    ''' the two-tick delay and returns. Flag "T", or any other value, clears the last trick and
    ''' passes the lead.
    ''' </summary>
    Public Sub StartNextRound()
        If PlayNextGame = "Y" Then
            NextDeal()
            Exit Sub
        End If

        'Alright here, we will set up for starting next round


        If PlayNextRound = "T" Then
            ' Clearing "T" here stops the next timer tick from treating the flag as a pending
            ' step.
            PlayNextRound = ""
        ElseIf PlayNextRound = "H" Then
            PlayNextRound = "Q"
            Timer1.Enabled = True
            Exit Sub
        End If
        Timer1.Enabled = False
        ' The trick cards are removed and each picture box is refreshed at once, so the table is
        ' empty before the next lead is drawn.
        SouthCard.Image = Nothing : WestCard.Image = Nothing
        NorthCard.Image = Nothing : EastCard.Image = Nothing
        SouthCard.Refresh() : WestCard.Refresh()
        NorthCard.Refresh() : EastCard.Refresh()
        PlayTrumpAcePlayedThisRound = ""
        ' A value of -1 means no card has been played yet this trick. An empty string means the
        ' same for suit and winner fields.
        LastHighestTrumpCardValuePlayed = -1
        WinningHand = ""
        WinningTrumpBy = ""
        WasTrumped = ""
        SouthCardSuitPlayed = "" : WestCardSuitPlayed = "" : NorthCardSuitPlayed = "" : EastCardSuitPlayed = ""
        PlayTrumpAcePlayedThisRound = ""
        SouthCardValuePlayed = -1 : WestCardValuePlayed = -1 : NorthCardValuePlayed = -1 : EastCardValuePlayed = -1
        LeadCardSuitPlayed = "" : LeadCardValuePlayed = -1
        ' When West won the bid, South's off-suit plays are recorded in the first empty discard
        ' slot, first then second. A South trump on a trump lead is skipped through MoveAlong, and
        ' once both slots are filled nothing more is recorded.
        If WinningBidder = "W" Then 'WestEast
            If LeadCardSuitPlayed = PlayTrumpSuit Then
                If SouthCardSuitPlayed = PlayTrumpSuit Then
                    GoTo MoveAlong
                ElseIf SouthFirstCardSuitDiscard = "" Then
                    SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                    SouthFirstCardValueDiscard = SouthCardValuePlayed
                ElseIf SouthSecondCardSuitDiscard = "" Then
                    SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                    SouthSecondCardValueDiscard = SouthCardValuePlayed
                Else
                End If
            Else
                If LeadCardSuitPlayed <> SouthCardSuitPlayed Then
                    If SouthFirstCardSuitDiscard = "" Then
                        SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                        SouthFirstCardValueDiscard = SouthCardValuePlayed
                    ElseIf SouthSecondCardSuitDiscard = "" Then
                        SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                        SouthSecondCardValueDiscard = SouthCardValuePlayed
                    Else
                    End If
                Else
                End If
            End If
        Else
        End If
MoveAlong:
        Timer1.Enabled = False
        ' PlayLead names who starts the new trick. South waits for a click, and a computer seat
        ' plays straight away.
        If PlayLead = "S" Then
            Msg.Text = "You have the lead play."
            SouthPlay = "P"
        ElseIf PlayLead = "W" Then
            PlayWestCard()
        ElseIf PlayLead = "N" Then
            PlayNorthCard()
        ElseIf PlayLead = "E" Then
            PlayEastCard()
        Else
        End If
    End Sub


    ''' <summary>
    ''' The number in each name matches how many computer seats, taken in the order West, North,
    ''' East, still have to evaluate before play starts. Zero goes straight to SetForPlay.
    ''' </summary>
    Public Sub BidContinueAt0()
        SetForPlay()
    End Sub
    Public Sub BidContinueAt1()
        ' "Evaluating" is shown and repainted before WestP runs, so the label is on screen while
        ' that evaluation works. It is cleared and hidden afterwards.
        MsgW.Text = "Evaluating"
        Refresh()
        WestP()
        MsgW.Text = ""
        MsgW.Visible = False
        Refresh()
        SetForPlay()
        Msg.Text = ""
    End Sub
    ''' <summary>
    ''' West is evaluated and then North, each with its own status label shown during the call and
    ''' hidden after it. Only then does SetForPlay run.
    ''' </summary>
    Public Sub BidContinueAt2()
        MsgW.Text = "Evaluating"
        Refresh()
        WestP()
        MsgW.Text = ""
        MsgW.Visible = False
        MsgN.Text = "Evaluating"
        Refresh()
        NorthP()
        MsgN.Text = ""
        MsgN.Visible = False
        Msg.Text = ""
        MsgW.Text = ""
        SetForPlay()
        Msg.Text = ""
    End Sub
    ''' <summary>
    ''' All three computer seats are evaluated in order, West, North, then East, before play is set
    ''' up.
    ''' </summary>
    Public Sub BidContinueAt3()
        MsgW.Text = "Evaluating"
        Refresh()
        WestP()
        MsgW.Text = ""
        MsgW.Visible = False
        MsgN.Text = "Evaluating"
        Refresh()
        NorthP()
        MsgN.Text = ""
        MsgN.Visible = False
        MsgE.Text = "Evaluating"
        Refresh()
        EastP()
        Msg.Text = ""
        MsgE.Text = ""
        MsgE.Visible = False
        Refresh()
        SetForPlay()
        Msg.Text = ""
    End Sub
    ''' <summary>
    ''' The Pass versions follow the same seat order and label handling as the Bid versions with the
    ''' same number.
    ''' </summary>
    Public Sub PassContinueAt0()
        SetForPlay()
    End Sub
    ''' <summary>
    ''' Only West is evaluated, then play is set up.
    ''' </summary>
    Public Sub PassContinueAt1()
        MsgW.Text = "Evaluating"
        Refresh()
        WestP()
        Msg.Text = ""
        MsgW.Text = ""
        MsgW.Visible = False
        Refresh()
        SetForPlay()
        Msg.Text = ""
    End Sub
    ''' <summary>
    ''' West and then North are evaluated, each label being hidden after its call, and SetForPlay
    ''' runs last.
    ''' </summary>
    Public Sub PassContinueAt2()
        MsgW.Text = "Evaluating"
        Refresh()
        WestP()
        MsgW.Text = ""
        MsgW.Visible = False
        MsgN.Text = "Evaluating"
        Refresh()
        NorthP()
        MsgN.Text = ""
        Msg.Text = ""
        MsgN.Visible = False
        Refresh()
        SetForPlay()
        Msg.Text = ""
    End Sub


End Class
