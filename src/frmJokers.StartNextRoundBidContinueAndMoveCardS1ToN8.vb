' Clears the table between tricks, runs the computer seats' bid or pass evaluations, stores the
' scoring option and animates the deal. StartNextRound resets each seat's played card and suit,
' then gives the lead to South by waiting for the player, or to the West, North or East play
' routine. A new deal or a Timer1 pause can take over first. The BidContinueAt and PassContinueAt
' routines evaluate zero to three opponents in West, North, East order before SetForPlay. The
' MoveCard routines share the NDX step counter and the BackImage picture; each call moves one card
' back one step toward a South or North slot, and the twelfth South card shows the sorted hand and
' can end the deal.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.IO

Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' PlayNextGame and PlayNextRound are one-letter flags checked in this order. "Y" for the game
    ''' starts NextDeal and returns. A round flag of "H" becomes "Q" and Timer1 is switched back on,
    ''' so this call returns without clearing the table. "T" is emptied and then, like any other
    ''' value, falls through to the reset below.
    ''' </summary>
    Public Sub StartNextRound()
        If PlayNextGame = "Y" Then
            NextDeal()
            Exit Sub
        Else
            If PlayNextRound = "T" Then
                PlayNextRound = ""
                ' The jump lands on the same code the Else path reaches on its own, so "T" differs
                ' from other values only in that the flag is emptied first.
                GoTo contPlayNextRound
            Else
                If PlayNextRound = "H" Then
                    ' After the change to "Q", a later call no longer matches "H" and falls
                    ' through to the reset instead of restarting the timer again.
                    PlayNextRound = "Q"
                    Timer1.Enabled = True
                    Exit Sub
                End If
            End If
contPlayNextRound:
            ' Timer1 is switched off here, so a pause started by the "H" branch does not tick
            ' again once the round moves on.
            Timer1.Enabled = False
            SouthCard.Image = Nothing
            WestCard.Image = Nothing
            NorthCard.Image = Nothing
            EastCard.Image = Nothing
            ' Refresh repaints each emptied slot at once instead of waiting for a paint message,
            ' so the cleared table is on screen before a computer seat starts its lead.
            SouthCard.Refresh()
            WestCard.Refresh()
            NorthCard.Refresh()
            EastCard.Refresh()
            PlayTrumpAcePlayedThisRound = ""
            ' A value of -1 means no card has been played, for the trump tracker and for each
            ' seat's value below. An empty string means no suit.
            LastHighestTrumpCardValuePlayed = -1
            WinningHand = ""
            WinningTrumpBy = ""
            WasTrumped = ""
            SouthCardSuitPlayed = ""
            WestCardSuitPlayed = ""
            NorthCardSuitPlayed = ""
            EastCardSuitPlayed = ""
            PlayTrumpAcePlayedThisRound = ""
            SouthCardValuePlayed = -1
            WestCardValuePlayed = -1
            NorthCardValuePlayed = -1
            EastCardValuePlayed = -1
            LeadCardSuitPlayed = ""
            LeadCardValuePlayed = -1
            If WinningBidder = "W" Then
                If LeadCardSuitPlayed = PlayTrumpSuit Then
                    If SouthCardSuitPlayed = PlayTrumpSuit Then

                    ElseIf SouthFirstCardSuitDiscard = "" Then
                        SouthFirstCardSuitDiscard = SouthCardSuitPlayed
                        SouthFirstCardValueDiscard = SouthCardValuePlayed
                    ElseIf SouthSecondCardSuitDiscard = "" Then
                        SouthSecondCardSuitDiscard = SouthCardSuitPlayed
                        SouthSecondCardValueDiscard = SouthCardValuePlayed
                    Else
                    End If
                ElseIf LeadCardSuitPlayed <> SouthCardSuitPlayed Then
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
            Else
            End If
            Timer1.Enabled = False
            ' Only "S", "W", "N" and "E" start a play; any other PlayLead value leaves the table
            ' cleared with nothing started. For South no card is chosen here: SouthPlay is set to
            ' "P" and the method returns, leaving the lead to the human player.
            If PlayLead = "S" Then
                Msg.Text = "You have the lead play."
                SouthPlay = "P"
            ElseIf PlayLead = "W" Then
                WestWithJokers.PlayWestCardWithJokers()
            ElseIf PlayLead = "N" Then
                NorthWithJokers.PlayNorthCardWithJokers()
            ElseIf PlayLead = "E" Then
                EastWithJokers.PlayEastCardWithJokers()
            Else
            End If
        End If
    End Sub

    Public Sub BidContinueAt0()

        'Spoke 1 in bump bid sequence
        SetForPlay()

    End Sub

    ''' <summary>
    ''' Runs only West's evaluation. The label is set and the form refreshed before the call because
    ''' WestPWithJokers runs on the UI thread; without the explicit Refresh the "Evaluating" text
    ''' would not paint until the call had returned.
    ''' </summary>
    Public Sub BidContinueAt1()

        'Spoke 2 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        MsgW.Text = ""
        MsgW.Visible = False
        Me.Refresh()

        ' SetForPlay comes after every evaluation in each continue routine, so all computer seats
        ' that take part have finished before play is set up.
        SetForPlay()

        Msg.Text = ""

    End Sub

    ''' <summary>
    ''' Same pattern extended to West, then North. Each seat's label is hidden as soon as its call
    ''' returns and before the next seat's label is shown.
    ''' </summary>
    Public Sub BidContinueAt2()

        'Spoke 3 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        MsgW.Text = ""
        MsgW.Visible = False

        MsgN.Text = "Evaluating"
        ' This single Refresh paints both the hidden West label and North's "Evaluating" text
        ' before North's evaluation blocks the form.
        Me.Refresh()

        NorthWithJokers.NorthPWithJokers()

        MsgN.Text = ""
        MsgN.Visible = False
        Msg.Text = ""
        MsgW.Text = ""

        SetForPlay()

        Msg.Text = ""

    End Sub

    ''' <summary>
    ''' Evaluates all three opponents in seat order, West, North, East; across these routines the
    ''' number in the name is how many seats run, from 0 for none to 3.
    ''' </summary>
    Public Sub BidContinueAt3()

        'Spoke 4 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        MsgW.Text = ""
        MsgW.Visible = False

        MsgN.Text = "Evaluating"
        Me.Refresh()

        NorthWithJokers.NorthPWithJokers()

        MsgN.Text = ""
        MsgN.Visible = False

        MsgE.Text = "Evaluating"
        Me.Refresh()

        ' East is evaluated last, so its label is the only one still visible when the final
        ' clearing and Refresh run.
        EastWithJokers.EastPWithJokers()

        Msg.Text = ""
        MsgE.Text = ""
        MsgE.Visible = False
        Me.Refresh()

        SetForPlay()

        Msg.Text = ""

    End Sub

    ''' <summary>
    ''' With no opponent left to evaluate, the pass path, like BidContinueAt0, goes straight to
    ''' SetForPlay.
    ''' </summary>
    Public Sub PassContinueAt0()

        'Spoke 1 in bump bid sequence

        SetForPlay()

    End Sub

    ''' <summary>
    ''' Pass-path copy of BidContinueAt1: only West is evaluated, with its label painted first and
    ''' cleared afterward.
    ''' </summary>
    Public Sub PassContinueAt1()

        'Spoke 2 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        Msg.Text = ""
        MsgW.Text = ""
        MsgW.Visible = False
        Me.Refresh()

        SetForPlay()

        Msg.Text = ""

    End Sub

    ''' <summary>
    ''' The clearing order differs from BidContinueAt2, but the result is the same: both labels are
    ''' empty and hidden before SetForPlay.
    ''' </summary>
    Public Sub PassContinueAt2()

        'Spoke 3 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        MsgW.Text = ""
        MsgW.Visible = False

        MsgN.Text = "Evaluating"
        Me.Refresh()

        NorthWithJokers.NorthPWithJokers()

        MsgN.Text = ""
        Msg.Text = ""
        MsgN.Visible = False
        Me.Refresh()

        SetForPlay()

        Msg.Text = ""

    End Sub

    ''' <summary>
    ''' Each of the three calls is wrapped by showing and then hiding that seat's label. One Refresh
    ''' per seat is enough, because hiding the previous label and showing the next are painted
    ''' together.
    ''' </summary>
    Public Sub PassContinueAt3()

        'Spoke 4 in bump bid sequence

        MsgW.Text = "Evaluating"
        Me.Refresh()

        WestWithJokers.WestPWithJokers()

        MsgW.Text = ""
        MsgW.Visible = False

        MsgN.Text = "Evaluating"
        Me.Refresh()

        NorthWithJokers.NorthPWithJokers()

        MsgN.Text = ""
        MsgN.Visible = False

        MsgE.Text = "Evaluating"
        Me.Refresh()

        EastWithJokers.EastPWithJokers()

        MsgE.Text = ""
        MsgE.Visible = False
        Msg.Text = ""
        Me.Refresh()
        SetForPlay()

        Msg.Text = ""

    End Sub

    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        ' Button8 only hands off to ShowHands.
        ShowHands()

    End Sub

    Private Sub ToolStripTextBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox6.Click

        ' A new frmNames is created and shown modeless on every click; reassigning FN does not
        ' close a window opened by an earlier click.
        FN = New frmNames
        FN.Show()

    End Sub

    Private Sub ToolStripTextBox7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox7.Click

        ' The option file sits under CheckDirectory and holds one line: "B" from this item or "G"
        ' from the other one.
        Path = CheckDirectory + "\BidwhistGameOption.txt"

        GameOptions = "B"
        Fo = New Scripting.FileSystemObject
        ' OpenMode.Output replaces the file's contents, so only the latest choice is kept. File
        ' number 1 must not already be open elsewhere when this runs, or FileOpen raises an error.
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, GameOptions)
        FileClose(1)
        Fo = Nothing

        ' The colour swap marks the chosen item: the selected one shows tan on black, the other
        ' black on tan.
        ToolStripTextBox7.BackColor = Color.Black
        ToolStripTextBox7.ForeColor = Color.Tan
        ToolStripTextBox8.BackColor = Color.Tan
        ToolStripTextBox8.ForeColor = Color.Black

        Msg.Text = "Playing the bump system."

    End Sub

    Private Sub ToolStripTextBox8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripTextBox8.Click

        Path = CheckDirectory + "\BidwhistGameOption.txt"

        ' Writes "G" to the same file and reverses both items' colours.
        GameOptions = "G"
        Fo = New Scripting.FileSystemObject
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, GameOptions)
        FileClose(1)
        Fo = Nothing

        ToolStripTextBox7.BackColor = Color.Tan
        ToolStripTextBox7.ForeColor = Color.Black
        ToolStripTextBox8.BackColor = Color.Black
        ToolStripTextBox8.ForeColor = Color.Tan

        Msg.Text = "Playing to end of game."
    End Sub

    '****South

    Private Sub MoveCardS1()

        ' Each call is one step of the card back's move into slot S1. NDX counts the steps. On the
        ' 20th call the card arrives: NDX returns to 0 for the next card, BackImage jumps back to
        ' the deck and S1 takes the back image. For example, after 19 steps SC1T has grown by 19
        ' times MoveSTIncrement, 95 pixels if the increment is 5.
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S1.Image = BackImage.Image
            S1.Visible = True

            ' IX is set back to 0 and CTL advanced only when CurrentDealer is 0; for other dealers
            ' IX keeps the increment made above.
            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S1.Refresh()
        Else
            BackImage.Visible = False
            ' The next position is the stored SC1T/SC1L plus the increment, and the stored values
            ' move forward too. They keep the last position after the card lands, because nothing
            ' here sets them back to a start point.
            BackImage.Top = SC1T + MoveSTIncrement
            BackImage.Left = SC1L + MoveSLIncrement

            SC1T = SC1T + MoveSTIncrement
            SC1L = SC1L + MoveSLIncrement

            ' When NDX counts up from 0, this branch only sees 1 to 19, so BackImage stays hidden
            ' while it moves. It is shown and repainted only if NDX is already 30 or more on
            ' entry.
            If NDX < 30 Then
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Same step routine as MoveCardS1, aimed at slot S2, with SC2T/SC2L as the running position.
    ''' </summary>
    Private Sub MoveCardS2()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S2.Image = BackImage.Image
            S2.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S2.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC2T + MoveSTIncrement
            BackImage.Left = SC2L + MoveSLIncrement
            SC2T = SC2T + MoveSTIncrement
            SC2L = SC2L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S3, with SC3T/SC3L advanced by the South increments on every step that
    ''' is not the 20th.
    ''' </summary>
    Private Sub MoveCardS3()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S3.Image = BackImage.Image
            S3.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S3.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC3T + MoveSTIncrement
            BackImage.Left = SC3L + MoveSLIncrement
            SC3T = SC3T + MoveSTIncrement
            SC3L = SC3L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S4; on arrival it also sets IX to 0 and advances CTL when
    ''' CurrentDealer is 0.
    ''' </summary>
    Private Sub MoveCardS4()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S4.Image = BackImage.Image
            S4.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S4.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC4T + MoveSTIncrement
            BackImage.Left = SC4L + MoveSLIncrement
            SC4T = SC4T + MoveSTIncrement
            SC4L = SC4L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S5, with SC5T/SC5L as the running position.
    ''' </summary>
    Private Sub MoveCardS5()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S5.Image = BackImage.Image
            S5.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S5.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC5T + MoveSTIncrement
            BackImage.Left = SC5L + MoveSLIncrement
            SC5T = SC5T + MoveSTIncrement
            SC5L = SC5L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S6, using the same NDX count of 20 steps per card.
    ''' </summary>
    Private Sub MoveCardS6()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S6.Image = BackImage.Image
            S6.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S6.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC6T + MoveSTIncrement
            BackImage.Left = SC6L + MoveSLIncrement
            SC6T = SC6T + MoveSTIncrement
            SC6L = SC6L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S7, with SC7T/SC7L as the running position.
    ''' </summary>
    Private Sub MoveCardS7()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S7.Image = BackImage.Image
            S7.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S7.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC7T + MoveSTIncrement
            BackImage.Left = SC7L + MoveSLIncrement
            SC7T = SC7T + MoveSTIncrement
            SC7L = SC7L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S8; the card back is placed in S8 when NDX reaches 20.
    ''' </summary>
    Private Sub MoveCardS8()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S8.Image = BackImage.Image
            S8.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S8.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC8T + MoveSTIncrement
            BackImage.Left = SC8L + MoveSLIncrement
            SC8T = SC8T + MoveSTIncrement
            SC8L = SC8L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S9, with SC9T/SC9L as the running position.
    ''' </summary>
    Private Sub MoveCardS9()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S9.Image = BackImage.Image
            S9.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S9.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC9T + MoveSTIncrement
            BackImage.Left = SC9L + MoveSLIncrement
            SC9T = SC9T + MoveSTIncrement
            SC9L = SC9L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S10, with SC10T/SC10L as the running position.
    ''' </summary>
    Private Sub MoveCardS10()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S10.Image = BackImage.Image
            S10.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S10.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC10T + MoveSTIncrement
            BackImage.Left = SC10L + MoveSLIncrement
            SC10T = SC10T + MoveSTIncrement
            SC10L = SC10L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot S11, the last South slot that receives a plain card back on arrival.
    ''' </summary>
    Private Sub MoveCardS11()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S11.Image = BackImage.Image
            S11.Visible = True

            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            S11.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = SC11T + MoveSTIncrement
            BackImage.Left = SC11L + MoveSLIncrement
            SC11T = SC11T + MoveSTIncrement
            SC11L = SC11L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Step routine for the twelfth South card, which also completes South's hand and, for dealer
    ''' 0, closes the deal.
    ''' </summary>
    Private Sub MoveCardS12()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left

            ' On arrival the twelve slots are filled in order from SortedSouthHand, replacing the
            ' backs placed by S1 to S11, so the whole hand changes at once. SortedSouthHand must
            ' hold at least twelve entries, indexes 0 to 11.
            S1.Image = SortedSouthHand(0)
            S2.Image = SortedSouthHand(1)
            S3.Image = SortedSouthHand(2)
            S4.Image = SortedSouthHand(3)
            S5.Image = SortedSouthHand(4)
            S6.Image = SortedSouthHand(5)
            S7.Image = SortedSouthHand(6)
            S8.Image = SortedSouthHand(7)
            S9.Image = SortedSouthHand(8)
            S10.Image = SortedSouthHand(9)
            S11.Image = SortedSouthHand(10)
            S12.Image = SortedSouthHand(11)
            S12.Visible = True

            BackImage.Refresh()
            S12.Refresh()

            ' When CurrentDealer is 0 this card ends the deal animation. The deck and the moving
            ' back are hidden, Timer2 is stopped, the kitty backs are drawn and ContinueDeal1
            ' takes over. Unlike the other slots, CTL is not advanced here.
            If CurrentDealer = 0 Then
                IX = 0
                DeckOfCards.Visible = False
                BackImage.Visible = False
                Timer2.Enabled = False
                ShowKittyBacks()
                ContinueDeal1()
            Else
            End If

        Else
            BackImage.Visible = False
            BackImage.Top = SC12T + MoveSTIncrement
            BackImage.Left = SC12L + MoveSLIncrement
            SC12T = SC12T + MoveSTIncrement
            SC12L = SC12L + MoveSLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    '**North

    Private Sub MoveCardN1()

        ' North steps work like South's but use MoveNTIncrement/MoveNLIncrement and the NC1T/NC1L
        ' running position. IX is set to 0 and CTL advanced only when CurrentDealer is 2.
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N1.Image = BackImage.Image
            N1.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N1.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC1T + MoveNTIncrement
            BackImage.Left = NC1L + MoveNLIncrement

            NC1T = NC1T + MoveNTIncrement
            NC1L = NC1L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N2, with NC2T/NC2L as the running position.
    ''' </summary>
    Private Sub MoveCardN2()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N2.Image = BackImage.Image
            N2.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N2.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC2T + MoveNTIncrement
            BackImage.Left = NC2L + MoveNLIncrement

            NC2T = NC2T + MoveNTIncrement
            NC2L = NC2L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N3, with NC3T/NC3L advanced by the North increments.
    ''' </summary>
    Private Sub MoveCardN3()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N3.Image = BackImage.Image
            N3.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N3.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC3T + MoveNTIncrement
            BackImage.Left = NC3L + MoveNLIncrement

            NC3T = NC3T + MoveNTIncrement
            NC3L = NC3L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N4; on the 20th call N4 takes the back image.
    ''' </summary>
    Private Sub MoveCardN4()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N4.Image = BackImage.Image
            N4.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N4.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC4T + MoveNTIncrement
            BackImage.Left = NC4L + MoveNLIncrement

            NC4T = NC4T + MoveNTIncrement
            NC4L = NC4L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N5, with NC5T/NC5L as the running position.
    ''' </summary>
    Private Sub MoveCardN5()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N5.Image = BackImage.Image
            N5.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N5.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC5T + MoveNTIncrement
            BackImage.Left = NC5L + MoveNLIncrement

            NC5T = NC5T + MoveNTIncrement
            NC5L = NC5L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N6, using the shared NDX count of 20 steps per card.
    ''' </summary>
    Private Sub MoveCardN6()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N6.Image = BackImage.Image
            N6.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N6.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC6T + MoveNTIncrement
            BackImage.Left = NC6L + MoveNLIncrement

            NC6T = NC6T + MoveNTIncrement
            NC6L = NC6L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N7, with NC7T/NC7L as the running position.
    ''' </summary>
    Private Sub MoveCardN7()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N7.Image = BackImage.Image
            N7.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N7.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC7T + MoveNTIncrement
            BackImage.Left = NC7L + MoveNLIncrement

            NC7T = NC7T + MoveNTIncrement
            NC7L = NC7L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Step routine for slot N8. Like the other North slots it checks CurrentDealer against 2 and
    ''' does not end the deal.
    ''' </summary>
    Private Sub MoveCardN8()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N8.Image = BackImage.Image
            N8.Visible = True

            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N8.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC8T + MoveNTIncrement
            BackImage.Left = NC8L + MoveNLIncrement

            NC8T = NC8T + MoveNTIncrement
            NC8L = NC8L + MoveNLIncrement

            If NDX < 30 Then
                'Nothing
            Else
                BackImage.Visible = True
                BackImage.Refresh()
            End If

        End If

    End Sub

End Class
