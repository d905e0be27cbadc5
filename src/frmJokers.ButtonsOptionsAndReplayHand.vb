' Event handlers for the jokers game form cover option toggles, the kitty view, kitty discards,
' the no-trump discard check, and replaying a hand. Each option handler rewrites one Y/N value to
' a text file under DataVariables.CheckDirectory and swaps the colours of its paired menu entries.
' The handlers share state through DataVariables and through the form fields I, Card, Pos, Suit,
' Desc, Path, DiscardCount and ShowingKitty. The MouseDown handlers hide their button and repaint,
' and the matching MouseUp handlers restore it and do the real work.
Imports Scripting
Imports System.IO

Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each click builds a fresh playback form and overwrites the reference kept in
    ''' DataVariables.frmPB2.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        DataVariables.frmPB2 = New frmPlayBack2
        DataVariables.frmPB2.Show()
    End Sub

    Private Sub ToolStripTextBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox9.Click
        ' OpenMode.Output truncates the file, so it always holds just the latest choice on one
        ' line; file number 1 is opened and closed within this handler.
        Path = DataVariables.CheckDirectory & "\BidwhistHalfBidOption.txt"

        DataVariables.PlayHalfBid = "Y"
        SharedCode.Fo = New FileSystemObjectClass
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, DataVariables.PlayHalfBid)
        FileClose(1)
        SharedCode.Fo = Nothing
        ' The chosen entry is drawn tan on black and its partner black on tan, marking which
        ' half-bid setting is active.
        ToolStripTextBox9.BackColor = Color.Black
        ToolStripTextBox9.ForeColor = Color.Tan
        ToolStripTextBox10.BackColor = Color.Tan
        ToolStripTextBox10.ForeColor = Color.Black
        Msg.Text = "Playing half bids permitted."

    End Sub

    Private Sub ToolStripTextBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox10.Click
        Path = DataVariables.CheckDirectory & "\BidwhistHalfBidOption.txt"

        ' Mirror of the half-bid "Y" handler: it writes "N" to the same file and swaps the
        ' highlight the other way.
        DataVariables.PlayHalfBid = "N"
        SharedCode.Fo = New FileSystemObjectClass
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, DataVariables.PlayHalfBid)
        FileClose(1)
        SharedCode.Fo = Nothing
        ToolStripTextBox10.BackColor = Color.Black
        ToolStripTextBox10.ForeColor = Color.Tan
        ToolStripTextBox9.BackColor = Color.Tan
        ToolStripTextBox9.ForeColor = Color.Black
        Msg.Text = "Playing half bids not permitted."

    End Sub

    ''' <summary>
    ''' FlashCount 0 and 1 both show txtBoston, and from then on odd counts show it and even counts
    ''' hide it, so it blinks until count 20. At 20 it is hidden and the timer stops, with no
    ''' increment. Values outside 0..20 fall into the empty Else, and the timer keeps ticking
    ''' without change. This handler never lowers FlashCount, so it must be set back below 20 before
    ''' Timer10 is enabled again.
    ''' </summary>
    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        If DataVariables.FlashCount = 0 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 1 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 3 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 5 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 7 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 9 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 11 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 13 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 15 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 17 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 19 Then
            txtBoston.Visible = True
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 2 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 4 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 6 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 8 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 10 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 12 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 14 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 16 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 18 Then
            txtBoston.Visible = False
            DataVariables.FlashCount = DataVariables.FlashCount + 1
        ElseIf DataVariables.FlashCount = 20 Then
            txtBoston.Visible = False
            Timer10.Enabled = False
            txtBoston.Visible = False
        Else

        End If
    End Sub

    ''' <summary>
    ''' Hiding the button on press and repainting gives visual feedback; the action runs on release.
    ''' </summary>
    Private Sub Button13_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button13.MouseDown
        Button13.Hide()
        Me.Refresh()
    End Sub

    Private Sub Button13_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button13.MouseUp
        Button13.Show()
        Me.Refresh()
        ' Both trick tallies are zeroed before NextDeal, so the new deal starts with no books
        ' counted.
        DataVariables.TricksWonByNorthSouth = 0
        DataVariables.TricksWonByEastWest = 0

        Call NextDeal()

    End Sub

    Private Sub Button5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseDown
        Button5.Hide()
        PictureBox13.Visible = True
        Me.Refresh()
    End Sub

    Private Sub Button5_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        ' The joker check runs only when South's trump suit is "N" and SouthHandJokerCount is 0;
        ' for any other trump suit, or if South holds a joker, it goes straight to NextRound.
        If DataVariables.SelectedSouthTrumpSuit <> "N" Then
        Else
            If DataVariables.SouthHandJokerCount <> 0 Then
            Else
                ' Suit codes "A" and "B", which the message below calls jokers, must not stay in
                ' South's 13 cards. A kept one sets DiscardError to "Y" and returns before
                ' NextRound.
                For I = 0 To 12
                    If DataVariables.SouthHandDiscard(I) = "D" Then
                    Else
                        If DataVariables.SortedSouthHandSuit(I) = "A" Then
                            DataVariables.DiscardError = "Y"
                            Exit Sub
                        ElseIf DataVariables.SortedSouthHandSuit(I) = "B" Then
                            DataVariables.DiscardError = "Y"
                            Exit Sub
                        End If
                    End If
                Next I
                ' Checks the six kitty slots the same way. For example, if slot 3 has suit "B" and
                ' KittyDiscard(3) is empty, control jumps to GoOn2.
                For I = 0 To 5
                    If DataVariables.KittyDiscard(I) = "D" Then
                    Else
                        If DataVariables.SortedKittySuit(I) = "A" Then
                            GoTo GoOn2
                        ElseIf DataVariables.SortedKittySuit(I) = "B" Then
                            GoTo GoOn2
                        End If
                    End If
                Next I
                GoTo GoOn1
' GoOn2 restores the button, hides PictureBox13 and asks for new discards; it is reached only
' through the GoTo above.
GoOn2:          Button5.Show()
                PictureBox13.Visible = False
                MsgBox("You are playing a no trump bid and did not discard  a joker(s).  Please reselect your discards.", vbOKOnly, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                Me.Refresh()
                Exit Sub
GoOn1:
            End If
        End If

        ' Only a passing check gets here: the button and PictureBox13 end up hidden before
        ' NextRound runs.
        Button5.Show()
        Me.Refresh()
        Button5.Visible = False
        PictureBox13.Visible = False
        Call NextRound()
    End Sub

    Private Sub Button4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown
        Button4.Hide()
        Me.Refresh()
    End Sub

    Private Sub Button4_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp
        Button4.Show()
        Me.Refresh()
        End
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowingKitty toggles between "Y" and empty. Hiding the kitty clears TextBox1 and slots
        ' D1 to D6 and shows the four played-card boxes again; showing it is left to ShowKitty.
        If ShowingKitty = "Y" Then
            TextBox1.Visible = False
            D1.Visible = False
            D2.Visible = False
            D3.Visible = False
            D4.Visible = False
            D5.Visible = False
            D6.Visible = False
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            ShowingKitty = ""
            Me.Refresh()
        Else
            ShowingKitty = "Y"
            Call ShowKitty()
        End If
    End Sub

    Private Sub D5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D5.Click
        ' D5 is kitty index 4. When Action is "B", clicks toggle the discard mark and keep
        ' DiscardCount in step with the number of marked cards.
        I = 4
        If DataVariables.Action = "B" Then
            If DataVariables.KittyDiscard(I) = "D" Then
                DataVariables.KittyDiscard(I) = ""
                D5.Image = DataVariables.SortedKitty(I)
                DiscardCount = DiscardCount - 1
            Else
                If DataVariables.UsingDeck = 0 Then
                    ' A marked card shows the red back when UsingDeck is 0 and the blue back for
                    ' any other value; unmarking restores the face image from SortedKitty.
                    D5.Image = RedBackImage.Image
                Else
                    D5.Image = BlueBackImage.Image
                End If
                DiscardCount = DiscardCount + 1
                DataVariables.KittyDiscard(I) = "D"
            End If
        Else
            ' Outside discard mode, the slot's suit code and position go to SetSelection, with
            ' Suit and Desc cleared first.
            Card = DataVariables.SortedKittySuit(I)
            Pos = DataVariables.SortedKittyPosition(I)
            Suit = ""
            Desc = ""
            Call SetSelection(Card, Suit, Pos, Desc)


        End If
    End Sub

    Private Sub D6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D6.Click
        ' Same logic as D5_Click for kitty index 5.
        I = 5
        If DataVariables.Action = "B" Then
            If DataVariables.KittyDiscard(I) = "D" Then
                DataVariables.KittyDiscard(I) = ""
                D6.Image = DataVariables.SortedKitty(I)
                DiscardCount = DiscardCount - 1
            Else
                If DataVariables.UsingDeck = 0 Then
                    D6.Image = RedBackImage.Image
                Else
                    D6.Image = BlueBackImage.Image
                End If
                DiscardCount = DiscardCount + 1
                DataVariables.KittyDiscard(I) = "D"
            End If
        Else
            Card = DataVariables.SortedKittySuit(I)
            Pos = DataVariables.SortedKittyPosition(I)
            Suit = ""
            Desc = ""
            Call SetSelection(Card, Suit, Pos, Desc)


        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Testing flips between "Y" and an empty string.
        If DataVariables.Testing = "Y" Then
            DataVariables.Testing = ""
        Else
            DataVariables.Testing = "Y"
        End If
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click
        ' Switches to the no-joker game: the kitty size drops to 4, the hand array size becomes 16
        ' and the joker display flag is cleared.
        DataVariables.Jokers = "N"
        DataVariables.MaxKittySize = 4

        GoingBack = "Y"
        DataVariables.HandArraySize = 16
        DataVariables.AlreadyShowingJokers = ""

        ' The "N" choice is saved to the joker option file before this form is closed, so it is on
        ' disk when frmPlayTable.BeginForReal runs.
        Path = DataVariables.CheckDirectory & "\BidwhistJokerOption.txt"
        SharedCode.Fo = New FileSystemObjectClass
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, DataVariables.Jokers)
        FileClose(1)
        SharedCode.Fo = Nothing
        frmPlayTable.ToolStripTextBox11.ForeColor = Color.Tan
        frmPlayTable.ToolStripTextBox11.BackColor = Color.Black
        Me.Hide()
        ' The form is closed through the DataVariables.frmJ reference, which is then cleared,
        ' after which play moves to frmPlayTable.
        DataVariables.frmJ.Close()
        DataVariables.frmJ = Nothing
        frmPlayTable.BeginForReal()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Call ReplayHand()
    End Sub

    ''' <summary>
    ''' Replays the current hand by setting the reload flags and ReloadRound to 1, then calling
    ''' NextDeal.
    ''' </summary>
    Private Sub ReplayHand()
        DataVariables.PlayLead = ""

        If DataVariables.PlayTournamentRules = "Y" Then
            ' With DealRound 5 and both flags "Y", DealRound becomes 4 and then TournamentRound
            ' becomes 3, because the subtraction uses the already lowered DealRound.
            If DataVariables.ReplayTournamentRound = "Y" Then
                DataVariables.DealRound = DataVariables.DealRound - 1
            End If

            If DataVariables.AlreadyRestarted = "Y" Then
                DataVariables.TournamentRound = DataVariables.DealRound - 1
            End If

            DataVariables.TricksWonByNorthSouth = 0
            DataVariables.TricksWonByEastWest = 0
            txtRedBooks.Text = ""
            txtBlueBooks.Text = ""

            ' Setting AlreadyRestarted here means the TournamentRound adjustment above takes
            ' effect from the second replay onward. Reloading stays "Y" after NextDeal in this
            ' branch.
            DataVariables.AlreadyRestarted = "Y"
            DataVariables.ReloadRound = 1
            DataVariables.Reloading = "Y"
            Me.Refresh()

            NextDeal()
        Else


            ' Outside tournament rules, the replay also clears board scores, bump flags and
            ' PlayNextGame, and resets the bump labels to "No".
            DataVariables.TricksWonByNorthSouth = 0
            DataVariables.TricksWonByEastWest = 0

            DataVariables.SouthNorthBoard = 0
            DataVariables.EastWestBoard = 0
            DataVariables.EastWestHasBump = ""
            DataVariables.SouthNorthHasBump = ""
            DataVariables.PlayNextGame = ""
            BTB.Text = "No"
            RTB.Text = "No"
            BTU.Text = ""
            RTU.Text = ""


            Me.Refresh()

            ' Reloading is "Y" only while NextDeal runs and is cleared right after it returns.
            DataVariables.Reloading = "Y"
            DataVariables.ReloadRound = 1
            Call NextDeal()
            DataVariables.Reloading = ""
        End If
    End Sub


End Class
