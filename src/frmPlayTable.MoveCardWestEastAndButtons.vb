' Animates face-down cards flying from DeckOfCards to the West (W4–W12) and East (E1–E12) hand
' slots, and handles the table's timers, the half-bid menu option and the play buttons. Each
' MoveCard method is one step: it bumps the shared counter NDX, moves BackImage by that side's
' increment and stores the new position in the slot's coordinate fields. When NDX reaches 20 the
' card lands: the slot takes BackImage's image and BackImage snaps back to the deck. Each landing
' advances IX; when the receiving side matches CurrentDealer (1 for West, 3 for East), IX is reset
' and CTL usually advances, and for the twelfth slot of that side the deck is hidden, Timer2
' stopped and control handed to ShowKittyBacks and ContinueDeal1. Timer2 and Timer10 run small
' tick-counted state machines on IZ/IX and FlashCount, and the buttons hide themselves while
' pressed and act on release.
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One animation step for West slot 4. NDX is shared by every MoveCard method, so the same
    ''' method must keep being called until it lands. With NDX starting at 0, calls 1–19 move the
    ''' card and call 20 lands it.
    ''' </summary>
    Private Sub MoveCardW4()
        NDX = NDX + 1

        ' Landing: NDX goes back to 0 so the next card's flight starts fresh, and BackImage
        ' returns to the deck's position, ready to carry the next card.
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            ' W4 takes whatever image BackImage currently holds (the card back) and becomes
            ' visible. BackImage's own visibility is not changed in this branch.
            W4.Image = BackImage.Image
            W4.Visible = True
            ' IX was just incremented, but when West is the current dealer (CurrentDealer = 1)
            ' that value is overwritten with 0 and CTL advances. With any other dealer, IX keeps
            ' counting up.
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W4.Refresh()

        Else
            ' Flight step: BackImage is hidden, then placed one increment beyond the stored slot
            ' coordinates.
            BackImage.Visible = False
            BackImage.Top = WC4T + MoveWTIncrement
            BackImage.Left = WC4L + MoveWLIncrement

            ' The stored coordinates advance by the same increment, so they keep tracking
            ' BackImage. For example, WC4T = 100 and MoveWTIncrement = 5 give tops of 105, 110 and
            ' so on, and after 19 steps WC4T = 195. This method never resets these fields, so they
            ' must be set before the next flight.
            WC4T = WC4T + MoveWTIncrement
            WC4L = WC4L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()
        End If

    End Sub
    ''' <summary>
    ''' Same step-and-land cycle as MoveCardW4, but for slot W5, using WC5T and WC5L.
    ''' </summary>
    Private Sub MoveCardW5()
        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W5.Image = BackImage.Image
            W5.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W5.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC5T + MoveWTIncrement
            BackImage.Left = WC5L + MoveWLIncrement

            WC5T = WC5T + MoveWTIncrement
            WC5L = WC5L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W6 using WC6T and WC6L. Landing follows the same CurrentDealer = 1 rule.
    ''' </summary>
    Private Sub MoveCardW6()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W6.Image = BackImage.Image
            W6.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W6.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC6T + MoveWTIncrement
            BackImage.Left = WC6L + MoveWLIncrement

            WC6T = WC6T + MoveWTIncrement
            WC6L = WC6L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W7 using WC7T and WC7L.
    ''' </summary>
    Private Sub MoveCardW7()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W7.Image = BackImage.Image
            W7.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W7.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = WC7T + MoveWTIncrement
            BackImage.Left = WC7L + MoveWLIncrement

            WC7T = WC7T + MoveWTIncrement
            WC7L = WC7L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W8 using WC8T and WC8L.
    ''' </summary>
    Private Sub MoveCardW8()

        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W8.Image = BackImage.Image
            W8.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W8.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = WC8T + MoveWTIncrement
            BackImage.Left = WC8L + MoveWLIncrement

            WC8T = WC8T + MoveWTIncrement
            WC8L = WC8L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W9 using WC9T and WC9L.
    ''' </summary>
    Private Sub MoveCardW9()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W9.Image = BackImage.Image
            W9.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W9.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC9T + MoveWTIncrement
            BackImage.Left = WC9L + MoveWLIncrement

            WC9T = WC9T + MoveWTIncrement
            WC9L = WC9L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W10 using WC10T and WC10L.
    ''' </summary>
    Private Sub MoveCardW10()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W10.Image = BackImage.Image
            W10.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W10.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC10T + MoveWTIncrement
            BackImage.Left = WC10L + MoveWLIncrement

            WC10T = WC10T + MoveWTIncrement
            WC10L = WC10L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for slot W11 using WC11T and WC11L.
    ''' </summary>
    Private Sub MoveCardW11()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W11.Image = BackImage.Image
            W11.Visible = True
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            W11.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC11T + MoveWTIncrement
            BackImage.Left = WC11L + MoveWLIncrement

            WC11T = WC11T + MoveWTIncrement
            WC11L = WC11L + MoveWLIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub
    ''' <summary>
    ''' Step for W12, the last West slot. Unlike W4–W11, it refreshes both images before checking
    ''' the dealer. When West is dealer, it finishes the West deal instead of advancing CTL.
    ''' </summary>
    Private Sub MoveCardW12()
        NDX = NDX + 1
        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W12.Image = BackImage.Image
            W12.Visible = True
            BackImage.Refresh()
            W12.Refresh()
            If CurrentDealer = 1 Then
                IX = 0



                ' The deck and the moving card are hidden because no more cards fly from the deck
                ' on this path.
                DeckOfCards.Visible = False
                BackImage.Visible = False

                ' Timer2 is disabled before the hand-over and stays stopped unless the called code
                ' enables it again.
                Timer2.Enabled = False

                ' ShowKittyBacks runs before ContinueDeal1, so the kitty's backs are placed before
                ' the deal continues.
                ShowKittyBacks()
                ContinueDeal1()

                Exit Sub

            End If
        Else
            ' Flight step for W12, the same as the other West slots, using WC12T and WC12L.
            BackImage.Visible = False
            BackImage.Top = WC12T + MoveWTIncrement
            BackImage.Left = WC12L + MoveWLIncrement

            WC12T = WC12T + MoveWTIncrement
            WC12L = WC12L + MoveWLIncrement

            If NDX < 30 Then Exit Sub


            BackImage.Visible = True
            BackImage.Refresh()
        End If
    End Sub


    ''' <summary>
    ''' Step for East slot 1. East uses MoveETIncrement, MoveELIncrement and its own EC fields, and
    ''' its dealer check is CurrentDealer = 3. Here NDX is cleared before IX is bumped, the reverse
    ''' of West, which does not change the result.
    ''' </summary>
    Private Sub MoveCardE1()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E1.Image = BackImage.Image
            E1.Visible = True

            ' When East is dealer, each East landing resets IX to 0 and advances CTL.
            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E1.Refresh()

        Else
            ' EC1T and EC1L advance with BackImage, so after 19 steps they sit 19 increments away
            ' from where they started.
            BackImage.Visible = False
            BackImage.Top = EC1T + MoveETIncrement
            BackImage.Left = EC1L + MoveELIncrement
            EC1T = EC1T + MoveETIncrement
            EC1L = EC1L + MoveELIncrement

            If NDX < 30 Then Exit Sub

            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub

    ''' <summary>
    ''' Step for East slot 2 using EC2T and EC2L.
    ''' </summary>
    Private Sub MoveCardE2()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E2.Image = BackImage.Image
            E2.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E2.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC2T + MoveETIncrement
            BackImage.Left = EC2L + MoveELIncrement
            EC2T = EC2T + MoveETIncrement
            EC2L = EC2L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Step for East slot 3 using EC3T and EC3L.
    ''' </summary>
    Private Sub MoveCardE3()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E3.Image = BackImage.Image
            E3.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E3.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC3T + MoveETIncrement
            BackImage.Left = EC3L + MoveELIncrement
            EC3T = EC3T + MoveETIncrement
            EC3L = EC3L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If
    End Sub
    ''' <summary>
    ''' Step for East slot 4 using EC4T and EC4L.
    ''' </summary>
    Private Sub MoveCardE4()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E4.Image = BackImage.Image
            E4.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E4.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = EC4T + MoveETIncrement
            BackImage.Left = EC4L + MoveELIncrement
            EC4T = EC4T + MoveETIncrement
            EC4L = EC4L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 5 using EC5T and EC5L.
    ''' </summary>
    Private Sub MoveCardE5()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E5.Image = BackImage.Image
            E5.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E5.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC5T + MoveETIncrement
            BackImage.Left = EC5L + MoveELIncrement
            EC5T = EC5T + MoveETIncrement
            EC5L = EC5L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 6 using EC6T and EC6L.
    ''' </summary>
    Private Sub MoveCardE6()

        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E6.Image = BackImage.Image
            E6.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E6.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC6T + MoveETIncrement
            BackImage.Left = EC6L + MoveELIncrement
            EC6T = EC6T + MoveETIncrement
            EC6L = EC6L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 7 using EC7T and EC7L.
    ''' </summary>
    Private Sub MoveCardE7()

        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E7.Image = BackImage.Image
            E7.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E7.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC7T + MoveETIncrement
            BackImage.Left = EC7L + MoveELIncrement
            EC7T = EC7T + MoveETIncrement
            EC7L = EC7L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 8 using EC8T and EC8L.
    ''' </summary>
    Private Sub MoveCardE8()

        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E8.Image = BackImage.Image
            E8.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E8.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC8T + MoveETIncrement
            BackImage.Left = EC8L + MoveELIncrement
            EC8T = EC8T + MoveETIncrement
            EC8L = EC8L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 9 using EC9T and EC9L.
    ''' </summary>
    Private Sub MoveCardE9()

        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E9.Image = BackImage.Image
            E9.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E9.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC9T + MoveETIncrement
            BackImage.Left = EC9L + MoveELIncrement
            EC9T = EC9T + MoveETIncrement
            EC9L = EC9L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 10 using EC10T and EC10L.
    ''' </summary>
    Private Sub MoveCardE10()

        NDX = NDX + 1

        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E10.Image = BackImage.Image
            E10.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E10.Refresh()

        Else
            BackImage.Visible = False
            BackImage.Top = EC10T + MoveETIncrement
            BackImage.Left = EC10L + MoveELIncrement
            EC10T = EC10T + MoveETIncrement
            EC10L = EC10L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for East slot 11 using EC11T and EC11L.
    ''' </summary>
    Private Sub MoveCardE11()

        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E11.Image = BackImage.Image
            E11.Visible = True

            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If
            BackImage.Refresh()
            E11.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = EC11T + MoveETIncrement
            BackImage.Left = EC11L + MoveELIncrement
            EC11T = EC11T + MoveETIncrement
            EC11L = EC11L + MoveELIncrement

            If NDX < 30 Then Exit Sub
            BackImage.Visible = True
            BackImage.Refresh()

        End If

    End Sub
    ''' <summary>
    ''' Step for E12, the last East slot. When East is dealer, it advances CTL and also finishes the
    ''' deal: it hides the deck and BackImage, stops Timer2, then calls ShowKittyBacks and
    ''' ContinueDeal1. W12 skips the CTL step.
    ''' </summary>
    Private Sub MoveCardE12()
        NDX = NDX + 1
        If NDX = 20 Then

            FirstTime = "F"
            NDX = 0
            IX = IX + 1

            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E12.Image = BackImage.Image
            E12.Visible = True
            ' Both images are repainted before the dealer check, so E12 shows even when the deal
            ' is handed over below.
            BackImage.Refresh()
            E12.Refresh()
            If CurrentDealer = 3 Then


                DeckOfCards.Visible = False
                BackImage.Visible = False
                IX = 0
                CTL = CTL + 1

                Timer2.Enabled = False


                ShowKittyBacks()

                ContinueDeal1()
            End If

        Else

            BackImage.Visible = False
            BackImage.Top = EC12T + MoveETIncrement
            BackImage.Left = EC12L + MoveELIncrement

            EC12T = EC12T + MoveETIncrement
            EC12L = EC12L + MoveELIncrement

            If NDX < 30 Then Exit Sub


            BackImage.Visible = True
            BackImage.Refresh()


        End If

    End Sub

    ''' <summary>
    ''' Tick handler driven by IZ. IZ 10, 11 and 12 form a three-tick sequence; on 12, IZ returns to
    ''' 0, the timer is stopped and SetForPlayReal runs. IZ 9 uses IX as a one-tick delay before
    ''' ContinueDeal2. Any other IZ value makes a tick do nothing.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Each line changes IZ and then exits, so one tick advances only one state. Without the
        ' Exit Sub, IZ = 10 would cascade through 11 and 12 in a single tick.
        If IZ = 10 Then IZ = 11 : Exit Sub
        If IZ = 11 Then IZ = 12 : Exit Sub
        ' The interval is set back to 1 ms as the timer stops, so code that re-enables Timer2
        ' starts from that interval unless it sets its own.
        If IZ = 12 Then IZ = 0 : Timer2.Interval = 1 : Timer2.Enabled = False : SetForPlayReal() : Exit Sub
        If IZ = 9 Then
            ' First IZ = 9 tick: IX goes from 0 to 1 and nothing else happens, which delays the
            ' hand-over by one tick.
            If IX = 0 Then
                IX = IX + 1

                Exit Sub
            End If


            ' Second tick: IX is cleared back to 0, the timer is stopped and the deal continues in
            ' ContinueDeal2. If IX is neither 0 nor 1 on entry, the tick does nothing and the
            ' timer keeps running.
            If IX = 1 Then
                IX = 0

                Timer2.Enabled = False
                Timer2.Interval = 1

                ContinueDeal2()

                Exit Sub
            End If



            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Creates a new frmPlayBack2 on every call and stores it in frmPB2, replacing any earlier
    ''' reference. Show is non-modal, so the table stays usable.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmPB2 = New frmPlayBack2
        frmPB2.Show()
    End Sub

    ''' <summary>
    ''' Hides and disables the start button so it cannot fire again, clears PictureBox2 and
    ''' TextBox2–TextBox6 from view, then starts the game through StartNow.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button2.Visible = False
        Button2.Enabled = False
        PictureBox2.Visible = False

        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox4.Visible = False
        TextBox5.Visible = False
        TextBox6.Visible = False
        StartNow()
    End Sub


    ''' <summary>
    ''' Menu choice that allows half bids. It sets PlayHalfBid to "Y", saves it to the option file,
    ''' and marks the choice by inverting this item's colours and restoring the other item's.
    ''' </summary>
    Private Sub ToolStripTextBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox9.Click
        Path = CheckDirectory & "\BidwhistHalfBidOption.txt"

        PlayHalfBid = "Y"

        Fo = New Scripting.FileSystemObject
        ' OpenMode.Output creates or overwrites the file, so it holds only the latest choice as a
        ' single line. FileOpen throws if file number 1 is already open or the CheckDirectory
        ' folder does not exist.
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, PlayHalfBid)
        FileClose(1)
        Fo = Nothing

        ' Black on tan marks the selected item. ToolStripTextBox10 gets the unselected colours, so
        ' only one of the pair looks chosen.
        ToolStripTextBox9.BackColor = Color.Black
        ToolStripTextBox9.ForeColor = Color.Tan

        ToolStripTextBox10.BackColor = Color.Tan
        ToolStripTextBox10.ForeColor = Color.Black

        Msg.Text = "Playing half bids permitted."

    End Sub

    ''' <summary>
    ''' Counterpart to the half-bid item above: it saves "N" to the same file and swaps the
    ''' highlight the other way.
    ''' </summary>
    Private Sub ToolStripTextBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox10.Click
        Path = CheckDirectory & "\BidwhistHalfBidOption.txt"

        PlayHalfBid = "N"

        Fo = New Scripting.FileSystemObject
        FileOpen(1, Path, OpenMode.Output)
        PrintLine(1, PlayHalfBid)
        FileClose(1)
        Fo = Nothing

        ToolStripTextBox10.BackColor = Color.Black
        ToolStripTextBox10.ForeColor = Color.Tan

        ToolStripTextBox9.BackColor = Color.Tan
        ToolStripTextBox9.ForeColor = Color.Black

        Msg.Text = "Playing half bids not permitted."
    End Sub

    ''' <summary>
    ''' Flashes txtBoston. Counts 0 and 1 both show it, then odd counts show it and even counts hide
    ''' it, so it stays up for two ticks and then toggles each tick. On count 20 it is hidden and
    ''' Timer10 stops, about 21 ticks in all. FlashCount is left at 20, so it must be reset to 0
    ''' before Timer10 is enabled again; otherwise the next tick just stops the timer.
    ''' </summary>
    Private Sub Timer10_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer10.Tick
        If FlashCount = 0 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 1 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 3 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 5 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 7 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 9 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 11 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 13 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 15 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 17 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 19 Then txtBoston.Visible = True : FlashCount = FlashCount + 1 : Exit Sub
        ' Even counts 2–18 hide the text. Because every line ends with Exit Sub, exactly one line
        ' acts per tick.
        If FlashCount = 2 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 4 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 6 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 8 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 10 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 12 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 14 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 16 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 18 Then txtBoston.Visible = False : FlashCount = FlashCount + 1 : Exit Sub
        If FlashCount = 20 Then txtBoston.Visible = False : Timer10.Enabled = False : txtBoston.Visible = False : Exit Sub
    End Sub

    ''' <summary>
    ''' Click handler that only shows the hands through ShowHands.
    ''' </summary>
    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowHands()
    End Sub

    ''' <summary>
    ''' Opens a new frmPlayBack2 in the same way as Button3_Click, replacing frmPB2.
    ''' </summary>
    Private Sub Label7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmPB2 = New frmPlayBack2
        frmPB2.Show()
    End Sub

    ''' <summary>
    ''' Hiding the button on press and forcing a repaint gives a visible pressed effect; the action
    ''' itself waits for MouseUp.
    ''' </summary>
    Private Sub Button13_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button13.MouseDown
        Button13.Hide()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' On release the button comes back and both teams' trick counts are zeroed before NextDeal
    ''' runs, so NextDeal starts from empty counts.
    ''' </summary>
    Private Sub Button13_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button13.MouseUp
        Button13.Show()
        Me.Refresh()
        TricksWonByNorthSouth = 0 : TricksWonByEastWest = 0
        NextDeal()

    End Sub

    ''' <summary>
    ''' While the button is pressed, PictureBox13 appears in its place.
    ''' </summary>
    Private Sub Button5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseDown
        Button5.Hide()
        PictureBox13.Visible = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Show followed by Visible = False leaves the button hidden once this handler ends. It stays
    ''' hidden after NextRound takes over until other code shows it.
    ''' </summary>
    Private Sub Button5_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button5.MouseUp
        Button5.Show()
        Me.Refresh()
        Button5.Visible = False
        PictureBox13.Visible = False
        NextRound()
    End Sub

    Private Sub Button4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseDown

        Button4.Hide()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' On release the button is restored and repainted, then the End statement stops the whole
    ''' application at once, without raising form closing events.
    ''' </summary>
    Private Sub Button4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button4.MouseUp

        Button4.Show()
        Me.Refresh()
        End

    End Sub

    ''' <summary>
    ''' Pressing hides the start button immediately; MouseUp does the actual work.
    ''' </summary>
    Private Sub Button2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseDown
        Button2.Visible = False

        Me.Refresh()

    End Sub

    ''' <summary>
    ''' On release the button is disabled, the table form and the start-screen pictures and text
    ''' boxes are hidden, and StartNow runs. ToolStrip1 is enabled only after StartNow has returned.
    ''' </summary>
    Private Sub Button2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button2.MouseUp
        Button2.Enabled = False
        Me.Refresh()
        Me.Hide()

        PictureBox2.Visible = False
        PictureBox14.Visible = False

        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox5.Visible = False
        TextBox6.Visible = False
        TextBox4.Visible = False

        StartNow()

        ToolStrip1.Enabled = True

    End Sub


End Class
