' Animates a blank card image from the deck to a slot in the North (N9 to N12), West (W1 to W12)
' or East (E1 to E12) hand, one step per call, and drops it into the slot on the twentieth call.
' All the methods share the form fields NDX (step counter), IX, CTL and FirstTime and the single
' BackImage control, so only one card can be in flight at a time, and the caller must call the
' method for the slot being dealt. Each step adds that hand's increment to the slot's stored top
' and left, so a flight from NDX 0 covers nineteen increments. A landing resets IX to 0 when
' CurrentDealer is 2 in a North method, 1 in a West method or 3 in an East method. On the twelfth
' slot of that hand the methods disable Timer2 and call ShowKittyBacks and then ContinueDeal1.
Option Strict Off
Option Explicit On 

Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call is one step keyed on NDX. Calls that bring NDX to 1 through 19 move BackImage, and
    ''' the call that brings it to 20 lands the card in N9 and clears NDX. Starting from NDX 0 with
    ''' a MoveNTIncrement of 6, NC9T ends 19 × 6 = 114 above its starting value before the card
    ''' lands.
    ''' </summary>
    Private Sub MoveCardN9()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        ' Only the exact count of 20 lands the card; every other count, including one already past
        ' 20, takes the movement branch.
        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            ' The image goes back to the deck's corner once the card lands. The next flight's
            ' steps place it from that slot's stored coordinates, not from this spot.
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            ' N9 takes the picture the flying image carried, and the slot is made visible only
            ' now, at the end of the flight.
            N9.Image = BackImage.Image
            N9.Visible = True

            ' With CurrentDealer 2, a North landing discards the IX increment made above, putting
            ' IX back to 0, and adds one to CTL.
            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            ' Refresh repaints both controls immediately instead of waiting for the message loop,
            ' so the landed card shows before the next step runs.
            BackImage.Refresh()
            N9.Refresh()
        Else
            ' The image is hidden before it moves, so during the counted steps it is repositioned
            ' without being drawn.
            BackImage.Visible = False
            ' The new position is the stored coordinate plus one increment, and the stored value
            ' is then advanced to match. NC9T and NC9L therefore carry the image's location
            ' between calls and keep their advanced values after the card lands.
            BackImage.Top = NC9T + MoveNTIncrement
            BackImage.Left = NC9L + MoveNLIncrement
            NC9T = NC9T + MoveNTIncrement
            NC9L = NC9L + MoveNLIncrement

            ' Because NDX is cleared at 20, this test passes only if NDX was already 29 or more on
            ' entry. The image is then shown and repainted at its new place.
            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same twenty-step cycle as MoveCardN9, driven by NC10T and NC10L and landing in N10. For
    ''' example, with a MoveNLIncrement of -4, NC10L shrinks by 76 over the nineteen moving steps.
    ''' </summary>
    Private Sub MoveCardN10()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N10.Image = BackImage.Image
            N10.Visible = True

            ' Under CurrentDealer 2 this North landing also sets IX to 0 and counts one more on
            ' CTL.
            If CurrentDealer = 2 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            N10.Refresh()
        Else
            BackImage.Visible = False
            ' Top and left move independently, so a zero in either increment gives a straight
            ' vertical or horizontal path.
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
    ''' Third North slot, driven by NC11T and NC11L. If NDX enters at 19, this call lands N11, makes
    ''' it visible and leaves NDX at 0 for the next card.
    ''' </summary>
    Private Sub MoveCardN11()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N11.Image = BackImage.Image
            N11.Visible = True

            ' Under CurrentDealer 2, IX returns to 0 here, just as in the N9 and N10 methods.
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
    ''' Last North slot. Besides landing the card, when CurrentDealer is 2 it ends the animated deal
    ''' and passes control to the next stage.
    ''' </summary>
    Private Sub MoveCardN12()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            N12.Image = BackImage.Image
            N12.Visible = True

            ' Both controls are repainted before the dealer test, so N12 is on screen before the
            ' deck is hidden and the next stage begins.
            BackImage.Refresh()
            N12.Refresh()

            ' Under CurrentDealer 2 the deck and the flying image are hidden, Timer2 is disabled,
            ' and ShowKittyBacks and then ContinueDeal1 run. IX keeps the increment from above and
            ' CTL is not changed here. Any other dealer value falls into the empty Else and leaves
            ' Timer2 running.
            If CurrentDealer = 2 Then
                DeckOfCards.Visible = False
                BackImage.Visible = False
                Timer2.Enabled = False
                ShowKittyBacks()
                ContinueDeal1()
            Else
            End If
        Else
            BackImage.Visible = False
            ' Same stepping as the other North slots: NC12T and NC12L advance by the North
            ' increments on every step except the landing.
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
    ''' First West slot. West methods test CurrentDealer 1 and step with MoveWTIncrement and
    ''' MoveWLIncrement. IX is raised before NDX is cleared; the two are independent, so the order
    ''' does not change the result.
    ''' </summary>
    Private Sub MoveCardW1()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W1.Image = BackImage.Image
            W1.Visible = True

            ' Under CurrentDealer 1 a West landing puts IX back to 0 and adds one to CTL.
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            W1.Refresh()
        Else
            BackImage.Visible = False
            ' WC1T and WC1L hold the image's running position for this slot and are changed on
            ' every moving step.
            BackImage.Top = WC1T + MoveWTIncrement
            BackImage.Left = WC1L + MoveWLIncrement
            WC1T = WC1T + MoveWTIncrement
            WC1L = WC1L + MoveWLIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W2 and steps with WC2T and WC2L. With a MoveWTIncrement of -3, WC2T falls by 57
    ''' across the nineteen moving steps.
    ''' </summary>
    Private Sub MoveCardW2()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W2.Image = BackImage.Image
            W2.Visible = True

            ' Same CurrentDealer 1 reset as W1: IX to 0 and CTL plus one.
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
    ''' Lands in W3. Starting from NDX 0, the eleventh call leaves NDX at 11 and WC3L advanced by
    ''' eleven MoveWLIncrement steps.
    ''' </summary>
    Private Sub MoveCardW3()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            ' The slot keeps whatever picture BackImage holds at this moment.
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

    ''' <summary>
    ''' Lands in W4 and steps with WC4T and WC4L. If NDX enters at 19, this call lands the card and
    ''' NDX becomes 0.
    ''' </summary>
    Private Sub MoveCardW4()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W4.Image = BackImage.Image
            W4.Visible = True

            ' The landing resets IX and advances CTL only when CurrentDealer is 1.
            If CurrentDealer = 1 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            W4.Refresh()
        Else
            BackImage.Visible = False
            BackImage.Top = WC4T + MoveWTIncrement
            BackImage.Left = WC4L + MoveWLIncrement
            WC4T = WC4T + MoveWTIncrement
            WC4L = WC4L + MoveWLIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W5 with WC5T and WC5L. With increments of 2 and 5, the image moves 38 down and 95
    ''' across before landing.
    ''' </summary>
    Private Sub MoveCardW5()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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
            ' The image is hidden at every moving step unless NDX has reached 30.
            BackImage.Visible = False
            BackImage.Top = WC5T + MoveWTIncrement
            BackImage.Left = WC5L + MoveWLIncrement
            WC5T = WC5T + MoveWTIncrement
            WC5L = WC5L + MoveWLIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W6, stepping with WC6T and WC6L. The shared NDX means that a flight started in
    ''' another slot method and finished here would count both methods' steps.
    ''' </summary>
    Private Sub MoveCardW6()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W6.Image = BackImage.Image
            W6.Visible = True

            ' CurrentDealer 1 is the only value that clears IX and adds to CTL here.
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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W7 using WC7T and WC7L. Each moving call changes both coordinates once, so after
    ''' five calls from NDX 0 the image sits five increments from the stored start.
    ''' </summary>
    Private Sub MoveCardW7()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W7.Image = BackImage.Image
            W7.Visible = True

            ' Same West dealer reset: IX back to 0 and CTL up by one.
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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W8 using WC8T and WC8L. FirstTime is set to "F" at every landing, not only the
    ''' first.
    ''' </summary>
    Private Sub MoveCardW8()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W9 with WC9T and WC9L. Repeated flights keep adding to these stored values unless
    ''' something outside this method resets them.
    ''' </summary>
    Private Sub MoveCardW9()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W10, stepping with WC10T and WC10L. If both West increments are 0, the image stays
    ''' put for nineteen calls before W10 is filled.
    ''' </summary>
    Private Sub MoveCardW10()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Lands in W11 with WC11T and WC11L, following the same twenty-call cycle as the other West
    ''' slots.
    ''' </summary>
    Private Sub MoveCardW11()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Last West slot. When CurrentDealer is 1 it lands the card and then closes the animated deal.
    ''' </summary>
    Private Sub MoveCardW12()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            IX = IX + 1
            NDX = 0
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            W12.Image = BackImage.Image
            W12.Visible = True

            ' The repaint comes before the dealer test, so W12 is drawn before the deck is hidden.
            BackImage.Refresh()
            W12.Refresh()

            ' Under CurrentDealer 1, IX is set to 0, while CTL is left as it was. The deck and
            ' image are hidden and Timer2 is disabled before ShowKittyBacks and ContinueDeal1 run
            ' in that order.
            If CurrentDealer = 1 Then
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
            ' WC12T and WC12L advance by the West increments on each moving step.
            BackImage.Top = WC12T + MoveWTIncrement
            BackImage.Left = WC12L + MoveWLIncrement
            WC12T = WC12T + MoveWTIncrement
            WC12L = WC12L + MoveWLIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' First East slot. East methods test CurrentDealer 3 and step with MoveETIncrement and
    ''' MoveELIncrement, landing here in E1.
    ''' </summary>
    Private Sub MoveCardE1()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E1.Image = BackImage.Image
            E1.Visible = True

            ' Under CurrentDealer 3 an East landing sets IX to 0 and adds one to CTL.
            If CurrentDealer = 3 Then
                IX = 0
                CTL = CTL + 1
            End If

            BackImage.Refresh()
            E1.Refresh()
        Else
            BackImage.Visible = False
            ' EC1T and EC1L carry the running position and end nineteen increments from where they
            ' started when NDX began at 0.
            BackImage.Top = EC1T + MoveETIncrement
            BackImage.Left = EC1L + MoveELIncrement
            EC1T = EC1T + MoveETIncrement
            EC1L = EC1L + MoveELIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E2 with EC2T and EC2L. With a MoveETIncrement of 4, EC2T rises by 76 over the
    ''' flight.
    ''' </summary>
    Private Sub MoveCardE2()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E2.Image = BackImage.Image
            E2.Visible = True

            ' The East reset uses CurrentDealer 3, unlike the North (2) and West (1) methods.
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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E3 using EC3T and EC3L; each call moves the image once or lands it, never both.
    ''' </summary>
    Private Sub MoveCardE3()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E4 with EC4T and EC4L. If NDX enters at 10, ten more calls are needed before the
    ''' card lands.
    ''' </summary>
    Private Sub MoveCardE4()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E5 with EC5T and EC5L, following the same step and landing rules as the other East
    ''' slots.
    ''' </summary>
    Private Sub MoveCardE5()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E6 using EC6T and EC6L. BackImage.Visible is not changed when the card lands, so
    ''' the image keeps the state set by the last moving step.
    ''' </summary>
    Private Sub MoveCardE6()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E7 with EC7T and EC7L. Negative East increments move the image up or left, since
    ''' Top and Left grow downward and rightward.
    ''' </summary>
    Private Sub MoveCardE7()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E8 using EC8T and EC8L, with the CurrentDealer 3 reset on landing.
    ''' </summary>
    Private Sub MoveCardE8()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E9 with EC9T and EC9L. IX is raised once per landing, so without a dealer reset it
    ''' grows by one for each card dealt.
    ''' </summary>
    Private Sub MoveCardE9()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E10 using EC10T and EC10L, with the same twenty-call cycle.
    ''' </summary>
    Private Sub MoveCardE10()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Lands in E11 with EC11T and EC11L, the last East slot before the closing one.
    ''' </summary>
    Private Sub MoveCardE11()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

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

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Last East slot. When CurrentDealer is 3 it lands the card and closes the animated deal.
    ''' </summary>
    Private Sub MoveCardE12()
        'MOVE AN ANIMATED BLANK CARD BACK INTO PLACE

        NDX = NDX + 1

        If NDX = 20 Then
            FirstTime = "F"
            NDX = 0
            IX = IX + 1
            BackImage.Top = DeckOfCards.Top
            BackImage.Left = DeckOfCards.Left
            E12.Image = BackImage.Image
            E12.Visible = True

            BackImage.Refresh()
            E12.Refresh()

            ' Under CurrentDealer 3 the deck and image are hidden, IX goes to 0 and CTL rises by
            ' one, and then Timer2 is disabled. Only after that do ShowKittyBacks and
            ' ContinueDeal1 run. With other dealer values the deal continues.
            If CurrentDealer = 3 Then
                DeckOfCards.Visible = False
                BackImage.Visible = False
                IX = 0
                CTL = CTL + 1
                Timer2.Enabled = False
                ShowKittyBacks()
                ContinueDeal1()
            Else
            End If
        Else
            BackImage.Visible = False
            ' EC12T and EC12L advance by the East increments on every moving step.
            BackImage.Top = EC12T + MoveETIncrement
            BackImage.Left = EC12L + MoveELIncrement
            EC12T = EC12T + MoveETIncrement
            EC12L = EC12L + MoveELIncrement

            If NDX >= 30 Then
                BackImage.Visible = True
                BackImage.Refresh()
            End If
        End If
    End Sub
End Class
