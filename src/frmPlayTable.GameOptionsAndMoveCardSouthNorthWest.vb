' Runs the computer bids for West, North and East, saves the chosen game option, and steps the
' deal animation one tick at a time. Each MoveCard routine is one tick of a shared animation in
' which BackImage slides from the deck toward one seat slot. The shared counters NDX, IX and CTL
' and the per-slot running coordinates (SCnT/SCnL, NCnT/NCnL, WCnT/WCnL) carry state from tick to
' tick. A card lands on the 20th call after 19 movement steps: its slot gets the back image and
' BackImage jumps back to the deck. When South or North is dealer, that seat's twelfth landing
' switches Timer2 off and the deal goes on through ShowKittyBacks and ContinueDeal1.
Imports Scripting
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Evaluates the three computer hands one after another on the UI thread, West, then North,
    ''' then East, and hands over to SetForPlay only after all three have returned. Each seat's
    ''' label reads "Evaluating" only while that seat's evaluation runs.
    ''' </summary>
    Public Sub PassContinueAt3()
        'Now do the bids for the other hands.

        MsgW.Text = "Evaluating"
        ' Refresh paints the label at once. WestP runs on the UI thread and blocks the message
        ' loop, so without this the text would not show until the evaluation had finished.
        Refresh()
        West.WestP()

        ' The label is emptied and hidden after WestP returns, so it is gone before North's label
        ' appears.
        MsgW.Text = ""
        MsgW.Visible = False

        MsgN.Text = "Evaluating"
        Refresh()
        ' NorthP starts only after WestP has returned; nothing here runs the evaluations in
        ' parallel.
        North.NorthP()

        MsgN.Text = ""
        MsgN.Visible = False

        MsgE.Text = "Evaluating"
        Refresh()
        ' East goes last, so the three calls always run in the order West, North, East.
        East.EastP()
        MsgE.Text = ""
        MsgE.Visible = False

        ' The main message line is cleared and the whole form repainted before SetForPlay, so the
        ' hidden seat labels are gone from the screen first.
        Msg.Text = ""
        Me.Refresh()
        Call SetForPlay()

        ' Msg is emptied again after SetForPlay returns, which clears any text set during that
        ' call.
        Msg.Text = ""
    End Sub

    ''' <summary>
    ''' Redraws the hands through ShowHands, then repaints the form so the change shows at once.
    ''' </summary>
    Private Sub Button8_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call ShowHands()
        Me.Refresh()
    End Sub

    Private Sub ToolStripTextBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox6.Click
        ' Each click builds a new frmNames and replaces the reference in FN. Show opens it
        ' modeless, so the play table stays usable underneath.
        FN = New frmNames
        FN.Show()
    End Sub

    ''' <summary>
    ''' Chooses the bump system. It stores "B" in GameOptions and writes that letter as the only
    ''' line of the option file under CheckDirectory.
    ''' </summary>
    Private Sub ToolStripTextBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox7.Click

        Path = CheckDirectory & "\BidwhistGameOption.txt"
        GameOptions = "B"
        Fo = New Scripting.FileSystemObject
        ' OpenMode.Output creates the file or truncates an existing one, so the file holds only
        ' the latest choice. File number 1 must be free at this point; opening it while another
        ' routine still holds number 1 raises an error.
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, GameOptions)
        FileClose(1)

        ' The two menu items work as a pair of radio choices. The chosen one gets a black
        ' background with tan text, and the other goes back to tan with black text.
        ToolStripTextBox7.BackColor = Drawing.Color.Black
        ToolStripTextBox7.ForeColor = Drawing.Color.Tan
        ToolStripTextBox8.BackColor = Drawing.Color.Tan
        ToolStripTextBox8.ForeColor = Drawing.Color.Black

        Fo = Nothing

        ' Confirms the choice on the main message line.
        Msg.Text = "Playing the bump system."
    End Sub

    ''' <summary>
    ''' Mirror of the bump handler for playing to the end of the game. It writes "G" instead of "B"
    ''' and swaps the two items' colours the other way.
    ''' </summary>
    Private Sub ToolStripTextBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox8.Click
        Path = CheckDirectory & "\BidwhistGameOption.txt"
        GameOptions = "G"
        Fo = New Scripting.FileSystemObject
        ' This is the same truncating write, so switching options replaces the stored letter
        ' instead of adding a second line.
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, GameOptions)
        FileClose(1)

        ToolStripTextBox7.BackColor = Drawing.Color.Tan
        ToolStripTextBox7.ForeColor = Drawing.Color.Black
        ToolStripTextBox8.BackColor = Drawing.Color.Black
        ToolStripTextBox8.ForeColor = Drawing.Color.Tan

        Fo = Nothing

        Msg.Text = "Playing to end of game."
    End Sub

    ''' <summary>
    ''' One animation tick for South's first card. It must be called repeatedly until the card
    ''' lands. Example: starting from NDX = 0, calls 1 to 19 take the Else branch and the 20th lands
    ''' the card, so the card makes 19 moves; with MoveSTIncrement = 5 its top moves down 95 pixels.
    ''' </summary>
    Private Sub MoveCardS1()
        NDX = NDX + 1
        ' This is the landing step. NDX is reset to 0 here, so the next card's ticks count from
        ' scratch.
        If NDX = 20 Then
            ' FirstTime is set to "F" on every landing, not only the first.
            FirstTime = "F"
            NDX = 0
            ' IX counts landings since its last reset and goes back to 0 when the dealer's seat
            ' receives a card.
            IX = IX + 1
            ' BackImage returns to the deck before the slot copies its picture, so the next card
            ' starts from the deck.
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            S1.Image = BackImage.Image
            S1.Visible = True
            ' In the South routines the dealer test compares against 0. When it matches, IX
            ' restarts and CTL gains one.
            If CurrentDealer = 0 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            S1.Refresh()
        Else
            ' This is a movement step. The image is hidden, then moved one increment, and the
            ' stored coordinate advances by the same amount, so Top and SC1T hold the same value
            ' after each step.
            BackImage.Visible = False
            BackImage.Top = SC1T + MoveSTIncrement
            BackImage.Left = SC1L + MoveSLIncrement
            SC1T = SC1T + MoveSTIncrement
            SC1L = SC1L + MoveSLIncrement
            ' During movement the image is shown and repainted only when NDX is 30 or more; below
            ' that it moves while hidden.
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same tick as MoveCardS1, but for slot S2 and its own SC2T/SC2L. NDX, IX and CTL are shared
    ''' by every MoveCard routine, so interleaving the ticks of two cards would mix their counts.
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
            ' The path is computed from SC2T/SC2L, not from BackImage's current position. The
            ' slide therefore starts wherever those fields stand at the first tick, and this
            ' routine only ever adds to them.
            BackImage.Top = SC2T + MoveSTIncrement
            BackImage.Left = SC2L + MoveSLIncrement
            SC2T = SC2T + MoveSTIncrement
            SC2L = SC2L + MoveSLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the third South slot, with the same 20-tick cycle and its own running position
    ''' SC3T/SC3L.
    ''' </summary>
    Private Sub MoveCardS3()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            ' The slot receives the card back here. South's faces are assigned only when the
            ' twelfth card lands.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the fourth South slot. Its landing, dealer test and counter updates match the other
    ''' South ticks.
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
            ' Example: with SC4T = 300 and MoveSTIncrement = -10, the first step puts the card at
            ' 290 and the nineteenth at 110.
            SC4T = SC4T + MoveSTIncrement
            SC4L = SC4L + MoveSLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the fifth South slot. A landing at NDX = 20 copies the back image into S5 and makes
    ''' it visible.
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
            ' SC5T/SC5L keep their moved values after landing, because nothing in this routine
            ' puts them back.
            SC5T = SC5T + MoveSTIncrement
            SC5L = SC5L + MoveSLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the sixth South slot, moved by MoveSTIncrement/MoveSLIncrement like every South
    ''' card.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the seventh South slot. IX rises by one on landing unless CurrentDealer is 0, in
    ''' which case it ends at 0 and CTL rises.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the eighth South slot, following the same hide-move-accumulate step on every
    ''' non-landing tick.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the ninth South slot. S9 is refreshed immediately after it becomes visible so the
    ''' back shows without waiting for a repaint.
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
            ' Example: with MoveSLIncrement = -3, the card drifts 57 pixels to the left over its
            ' 19 moves.
            SC9T = SC9T + MoveSTIncrement
            SC9L = SC9L + MoveSLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the tenth South slot, with the same counters and dealer test as the earlier South
    ''' ticks.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the eleventh South slot, the last one that only shows a back. Its dealer test still
    ''' resets IX and increments CTL.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Final South tick. On landing, all twelve slots are reloaded from SortedSouthHand indices 0
    ''' to 11, which replaces the backs S1 to S11 received and shows South's hand face up.
    ''' SortedSouthHand must therefore be filled before this card lands.
    ''' </summary>
    Private Sub MoveCardS12()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            ' Index n−1 goes to slot Sn, so the slots show the cards in SortedSouthHand's order.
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
            ' Unlike the earlier South slots, CTL does not change here. When CurrentDealer is 0,
            ' IX is cleared, the deck and moving image are hidden and Timer2 is switched off, and
            ' only then are ShowKittyBacks and ContinueDeal1 called.
            If CurrentDealer = 0 Then
                IX = 0
                DeckOfCards.Visible = False
                BackImage.Visible = False
                Timer2.Enabled = False
                Call ShowKittyBacks()
                Call ContinueDeal1()
            End If
        Else
            ' The Else branch is the same movement step as the other South ticks, using
            ' SC12T/SC12L.
            BackImage.Visible = False
            BackImage.Top = SC12T + MoveSTIncrement
            BackImage.Left = SC12L + MoveSLIncrement
            SC12T = SC12T + MoveSTIncrement
            SC12L = SC12L + MoveSLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' North counterpart of the South ticks, moving along MoveNTIncrement/MoveNLIncrement from
    ''' NC1T/NC1L. Its dealer test compares against 2 instead of 0.
    ''' </summary>
    Private Sub MoveCardN1()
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
            ' NC1T/NC1L advance in step with BackImage, so after 19 moves they stand 19 increments
            ' from where they started.
            NC1T = NC1T + MoveNTIncrement
            NC1L = NC1L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the second North slot. Its landing puts the back image in N2 and resets NDX for the
    ''' next card.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the third North slot. It shares NDX, IX and CTL with every other seat's ticks.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the fourth North slot. When CurrentDealer is 2, IX ends at 0 after this landing and
    ''' CTL rises by one.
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
            ' Example: with MoveNTIncrement = -6, the card rises 114 pixels before it lands.
            NC4T = NC4T + MoveNTIncrement
            NC4L = NC4L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the fifth North slot, the same 20-tick cycle as the other North ticks.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the sixth North slot. It moves while hidden unless NDX is at least 30.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the seventh North slot, using its own running position NC7T/NC7L.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the eighth North slot. BackImage jumps back to the deck top and left on landing.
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
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the ninth North slot. N9 becomes visible and is refreshed as soon as the card lands.
    ''' </summary>
    Private Sub MoveCardN9()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N9.Image = BackImage.Image
            N9.Visible = True
            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            N9.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC9T + MoveNTIncrement
            BackImage.Left = NC9L + MoveNLIncrement
            NC9T = NC9T + MoveNTIncrement
            NC9L = NC9L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the tenth North slot, with the same dealer test against 2.
    ''' </summary>
    Private Sub MoveCardN10()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N10.Image = BackImage.Image
            N10.Visible = True
            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            N10.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC10T + MoveNTIncrement
            BackImage.Left = NC10L + MoveNLIncrement
            NC10T = NC10T + MoveNTIncrement
            NC10L = NC10L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the eleventh North slot, the last North tick that can increment CTL.
    ''' </summary>
    Private Sub MoveCardN11()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N11.Image = BackImage.Image
            N11.Visible = True
            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            N11.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = NC11T + MoveNTIncrement
            BackImage.Left = NC11L + MoveNLIncrement
            NC11T = NC11T + MoveNTIncrement
            NC11L = NC11L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Final North tick. North's slots keep showing backs; nothing is turned face up here.
    ''' </summary>
    Private Sub MoveCardN12()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N12.Image = BackImage.Image
            N12.Visible = True
            BackImage.Refresh()
            N12.Refresh()
            ' When CurrentDealer is 2, the deck and moving image are hidden and Timer2 is switched
            ' off before the deal continues. IX and CTL are left as they are.
            If CurrentDealer = 2 Then
                DeckOfCards.Visible = False
                BackImage.Visible = False
                Timer2.Enabled = False
                Call ShowKittyBacks()
                Call ContinueDeal1()
            End If

        Else
            BackImage.Visible = False
            BackImage.Top = NC12T + MoveNTIncrement
            BackImage.Left = NC12L + MoveNLIncrement
            NC12T = NC12T + MoveNTIncrement
            NC12L = NC12L + MoveNLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' West counterpart of the deal ticks, moving along MoveWTIncrement/MoveWLIncrement. Its dealer
    ''' test compares against 1. IX is incremented before NDX is cleared, which changes nothing
    ''' because neither value is read in between.
    ''' </summary>
    Private Sub MoveCardW1()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W1.Image = BackImage.Image
            W1.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W1.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC1T + MoveWTIncrement
            BackImage.Left = WC1L + MoveWLIncrement
            ' Example: with WC1L = 400 and MoveWLIncrement = -15, the card's left edge ends at 115
            ' after 19 moves.
            WC1T = WC1T + MoveWTIncrement
            WC1L = WC1L + MoveWLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the second West slot. It uses the same landing at NDX = 20 and the same dealer test
    ''' against 1.
    ''' </summary>
    Private Sub MoveCardW2()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W2.Image = BackImage.Image
            W2.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W2.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC2T + MoveWTIncrement
            BackImage.Left = WC2L + MoveWLIncrement
            WC2T = WC2T + MoveWTIncrement
            WC2L = WC2L + MoveWLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the third West slot, following the same 20-tick cycle with WC3T/WC3L as its running
    ''' position.
    ''' </summary>
    Private Sub MoveCardW3()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W3.Image = BackImage.Image
            W3.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W3.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC3T + MoveWTIncrement
            BackImage.Left = WC3L + MoveWLIncrement
            WC3T = WC3T + MoveWTIncrement
            WC3L = WC3L + MoveWLIncrement
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub

End Class
