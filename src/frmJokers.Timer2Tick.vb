Imports System.IO.StringWriter
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office.Interop
Imports Microsoft.VisualBasic.DateAndTime
Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one step of the deal animation on each Timer2 tick. The hand-over states (IZ 10 to 12,
    ''' and IZ 9) are checked first. Otherwise CTL picks the slot number (CTL 0 to 11 for slots 1 to
    ''' 12), CurrentDealer picks the seat order, and IX picks the position within that order.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' IZ is tested before anything else, so once it reaches 10 no card moves, whatever CTL and
        ' IX hold. From IZ 10 the handler waits through the ticks that see 10 and 11, and starts
        ' play on the third tick, the one that sees 12.
        If IZ = 10 Then
            ' IZ advances by one per tick and no card routine runs on this tick, so the pause
            ' before play lasts three ticks at whatever Interval Timer2 already had. The Interval
            ' is only reset to 1 on the third of them.
            IZ = 11
        ElseIf IZ = 11 Then
            ' Nothing but IZ is written on this tick, so CTL, IX, IY and FirstTime keep the values
            ' the deal left in them until SetForPlayReal runs.
            IZ = 12
        ElseIf IZ = 12 Then
            ' IZ goes back to 0, so the next run of Timer2 does not jump straight into this
            ' start-of-play branch.
            IZ = 0
            ' The interval is set to 1 before the timer stops, so the next enable ticks after 1
            ' millisecond unless the caller sets another interval.
            Timer2.Interval = 1
            ' Timer2 is stopped before SetForPlayReal runs. A Windows Forms timer ticks on the UI
            ' thread, so if SetForPlayReal turns Timer2 on again, this handler does not undo that
            ' afterward.
            Timer2.Enabled = False
            ' SetForPlayReal runs only after IZ, Interval and Enabled have all been written.
            ' Anything it reads from them sees 0, 1 and False unless it changes them itself.
            SetForPlayReal()
        ElseIf IZ = 9 AndAlso (IX = 0 OrElse IX = 1) Then
            ' This test only ever sees IX 0 or 1, because the arm condition required one of them.
            ' With IZ 9 and IX 2 or 3 the whole arm is skipped and the chain falls through to the
            ' CTL dispatch, so a card can still move while IZ is 9.
            If IX = 0 Then
                ' The first tick of the pair changes nothing on screen, which gives one timer
                ' interval of pause before ContinueDeal2.
                IX = IX + 1
            ElseIf IX = 1 Then
                '#getting the last card, so turn the timer off now
                IX = 0
                ' The timer is stopped before ContinueDeal2 runs, for the same reason as at start
                ' of play: a re-enable inside ContinueDeal2 stays in effect.
                Timer2.Enabled = False
                ' Here the interval is reset after the timer is off, the reverse of the
                ' start-of-play branch. Either order leaves Timer2 stopped with an interval of 1.
                Timer2.Interval = 1
                ' ContinueDeal2 is entered with IX back at 0, Timer2 off and the Interval at 1,
                ' and no statement after the call in this handler alters them again.
                ContinueDeal2()
            End If
        ElseIf CTL = 0 Then
            ' CTL 0 moves cards into slot 1 of each seat (W1, N1, E1, S1). Dealer 0 deals West,
            ' North, East, South for IX 0 to 3, and only while IY is 0; any other IY leaves the
            ' tick idle.
            If DataVariables.CurrentDealer = 0 Then
                ' While IY is nonzero the whole dealer-0 block is skipped and FirstTime is left as
                ' it was, so a setup that is due waits for the first tick that sees IY 0.
                If IY = 0 Then
                    ' IX values 0 to 3 select the four seats in turn. Any other IX matches none of
                    ' these arms, and the tick then moves nothing.
                    If IX = 0 Then
                        ' A non-empty FirstTime marks the first tick of a new card's flight. That
                        ' tick records the target and step sizes before moving. Every later tick
                        ' for the same card only calls the move routine.
                        If FirstTime = "" Then
                            ' On a continuation tick nothing is recomputed. This call runs with
                            ' whatever FinalWT, FinalWL and the West increments hold, and that is
                            ' the latest West setup of any slot.
                            MoveCardW1()
                        Else
                            ' FirstTime is cleared first so later ticks for this card skip the
                            ' setup. If the setup ran again, WC1T and WC1L would go back to the
                            ' deck position and the flight would start over.
                            FirstTime = ""
                            ' The target is read from the slot W1 itself, so where W1 sits on the
                            ' form is where the card lands.
                            FinalWT = W1.Top
                            ' Top and Left are copied once, on the setup tick. If W1 is moved on
                            ' the form while the card is in flight, FinalWT and FinalWL still hold
                            ' the position read here.
                            FinalWL = W1.Left
                            ' Each step is a twentieth of the distance from the deck image to the
                            ' slot. The "/" gives a Double, and CInt rounds half to even.
                            MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
                            ' The sign follows the direction of travel. W1.Left 50 with
                            ' BackImage.Left 300 gives -250 / 20 = -12.5, which CInt rounds to
                            ' -12. If the slot and the deck share a coordinate, that increment is
                            ' 0 and the card does not move on that axis.
                            MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
                            ' WC1T and WC1L start at the deck image, the same point the increments
                            ' are measured from, so the steps run from the deck toward W1.
                            WC1T = BackImage.Top
                            ' Twenty steps of -12 from 300 come to 60, ten short of W1.Left 50.
                            ' That rounding gap is never more than 10, because CInt shifts each
                            ' twentieth by at most 0.5.
                            WC1L = BackImage.Left
                            ' The first step is taken on the setup tick itself, so the flight does
                            ' not lose a tick to setup.
                            MoveCardW1()
                        End If
                    ElseIf IX = 1 Then
                        ' North's slot 1 follows the same pattern: FirstTime decides whether this
                        ' tick sets up the flight or only continues it.
                        If FirstTime = "" Then
                            ' No field is written here before the call, so it sees NC1T, NC1L and
                            ' the shared North fields exactly as the previous tick left them.
                            MoveCardN1()
                        Else
                            ' Same setup for North's slot 1: the target comes from N1, each step
                            ' is a twentieth of the distance from BackImage, and the start is at
                            ' the deck.
                            FirstTime = ""
                            ' FinalNT and FinalNL are written by every North setup from N1 to N12.
                            ' They hold one target at a time: the one from the most recent North
                            ' setup.
                            FinalNT = N1.Top
                            FinalNL = N1.Left
                            ' Worked example: N1.Top 30 and BackImage.Top 150 give -120 / 20 = -6
                            ' exactly, so twenty steps land on the top target.
                            MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
                            ' Worked example: N1.Left 420 with BackImage.Left 300 gives 120 / 20 =
                            ' 6, an exact step, so twenty steps cover the full 120 to the right.
                            MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
                            ' NC1T and NC1L belong to slot 1 alone. A North setup for slot 2
                            ' writes NC2T and NC2L instead and leaves these untouched, unlike the
                            ' shared Final and increment fields.
                            NC1T = BackImage.Top
                            NC1L = BackImage.Left
                            ' The move comes after all six assignments, so on this tick it sees
                            ' the fresh target, steps and start, never those of an earlier North
                            ' card.
                            MoveCardN1()
                        End If
                    ElseIf IX = 2 Then
                        ' East's slot 1 follows the same pattern, with the East variables.
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 1, reached on dealer 0's
                            ' third seat. E1 and BackImage are not read again until the next East
                            ' setup.
                            MoveCardE1()
                        Else
                            ' Same setup for East's slot 1, using E1 for the target and EC1T and
                            ' EC1L for the start.
                            FirstTime = ""
                            ' FinalET and FinalEL take the East target for every slot, so they
                            ' follow only the latest East setup.
                            FinalET = E1.Top
                            FinalEL = E1.Left
                            ' Worked example: E1.Top 250 with BackImage.Top 150 gives 100 / 20 = 5
                            ' per step, downward because the difference is positive.
                            MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
                            ' Worked example: E1.Left 700 and BackImage.Left 300 give 400 / 20 =
                            ' 20, so each tick moves the card 20 to the right.
                            MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
                            ' EC1T and EC1L begin at BackImage, the point both East steps are
                            ' measured from. Starting them anywhere else would shift the whole
                            ' path by that offset and miss E1 by the same amount.
                            EC1T = BackImage.Top
                            EC1L = BackImage.Left
                            ' Like each setup arm in this handler, this one prepares and moves in
                            ' the same tick.
                            MoveCardE1()
                        End If
                    ElseIf IX = 3 Then
                        ' South is last in dealer 0's order, so its slot 1 card is the fourth card
                        ' of the round.
                        If FirstTime = "" Then
                            ' This is the South continuation for slot 1, reached while IY is 0 and
                            ' IX is 3 under dealer 0.
                            MoveCardS1()
                        Else
                            ' Same setup for South's slot 1, using S1 and the SC1 start values.
                            ' The top target goes to FinalST.
                            FirstTime = ""
                            ' FinalST is shared with every South slot, so the next South setup in
                            ' any slot overwrites it.
                            FinalST = S1.Top
                            FinalEL = S1.Left
                            ' Worked example: S1.Top 500 and BackImage.Top 150 give 350 / 20 =
                            ' 17.5, which CInt rounds to 18 (half to even). Twenty steps then
                            ' cover 360, which is 10 past the target.
                            MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
                            ' Worked example: S1.Left 310 with BackImage.Left 300 gives 10 / 20 =
                            ' 0.5, which CInt rounds to 0 because 0 is the even neighbour. The
                            ' sideways step is then 0 although the distance is 10. Any distance
                            ' under 10 also gives 0, and exactly 30 gives 1.5, which rounds to 2.
                            MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
                            SC1T = BackImage.Top
                            ' SC1T and SC1L are slot 1's own start values. A South setup for
                            ' another slot writes its own SCn pair and leaves these as they were.
                            SC1L = BackImage.Left
                            ' No statement in the CTL arms writes CTL, IX or IY; they are only
                            ' read here. Going from this seat to the next, or from slot 1 to slot
                            ' 2, therefore needs those values changed between ticks.
                            MoveCardS1()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' With dealer 1 the order shifts one seat: North, East, South, West for IX 0 to 3,
                ' again only while IY is 0. West now gets the last card of each round instead of
                ' the first.
                If IY = 0 Then
                    ' The seat arms below repeat the dealer-0 ones in a rotated order. A change to
                    ' one seat's setup has to be made again in every dealer block and every CTL
                    ' block.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' Under dealer 1, IX 0 leads the round, so this North continuation
                            ' runs before any other seat's card in this slot.
                            MoveCardN1()
                        Else
                            FirstTime = ""
                            ' The target is read from N1 as under dealer 0; the dealer only
                            ' changes which IX value leads to this arm.
                            FinalNT = N1.Top
                            FinalNL = N1.Left
                            ' Worked example: N1.Top 145 with BackImage.Top 150 gives -5 / 20 =
                            ' -0.25, which CInt rounds to 0. The vertical step is then 0, and that
                            ' gap of 5 is never covered by the steps.
                            MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
                            NC1T = BackImage.Top
                            NC1L = BackImage.Left
                            ' This setup clears FirstTime. When IX reaches 1, the East arm takes
                            ' the continuation path unless FirstTime has been made non-empty again
                            ' in between.
                            MoveCardN1()
                        End If
                    ElseIf IX = 1 Then
                        ' East is second under dealer 1, and it goes through the same FirstTime
                        ' test that every seat uses.
                        If FirstTime = "" Then
                            MoveCardE1()
                        Else
                            FirstTime = ""
                            FinalET = E1.Top
                            FinalEL = E1.Left
                            MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
                            ' Worked example: E1.Left 690 with BackImage.Left 300 gives 390 / 20 =
                            ' 19.5, which CInt rounds to 20. Twenty steps then cover 400, ending
                            ' 10 past E1.Left.
                            MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
                            EC1T = BackImage.Top
                            EC1L = BackImage.Left
                            ' None of the East setup values depends on CurrentDealer or IX, so
                            ' East slot 1 is prepared the same way whichever dealer and position
                            ' bring the code here.
                            MoveCardE1()
                        End If
                    ElseIf IX = 2 Then
                        ' South is third under dealer 1, at IX 2, one position earlier than under
                        ' dealer 0.
                        If FirstTime = "" Then
                            MoveCardS1()
                        Else
                            FirstTime = ""
                            FinalST = S1.Top
                            FinalEL = S1.Left
                            ' Worked example: S1.Top 490 with BackImage.Top 150 gives 340 / 20 =
                            ' 17 exactly, so the top lands with no rounding gap.
                            MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
                            SC1T = BackImage.Top
                            SC1L = BackImage.Left
                            ' SC1T and SC1L are set before the call, so on this tick MoveCardS1
                            ' never sees start values left from an earlier South slot-1 card.
                            MoveCardS1()
                        End If
                    ElseIf IX = 3 Then
                        ' West's setup here is the same as under dealer 0. Only the IX that
                        ' reaches it differs (3 instead of 0).
                        If FirstTime = "" Then
                            ' This is the West continuation under dealer 1, at IX 3. West's slot-1
                            ' card now follows the other three seats.
                            MoveCardW1()
                        Else
                            FirstTime = ""
                            FinalWT = W1.Top
                            FinalWL = W1.Left
                            ' Worked example: W1.Top 155 with BackImage.Top 150 gives 5 / 20 =
                            ' 0.25, which CInt rounds to 0, so a target 5 below the deck gets no
                            ' vertical step.
                            MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
                            WC1T = BackImage.Top
                            WC1L = BackImage.Left
                            ' This call starts the last card of dealer 1's slot-1 round. The next
                            ' card in this handler belongs to whichever CTL and IX hold on the
                            ' next tick.
                            MoveCardW1()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2 deals East, South, West, North for IX 0 to 3, only while IY is 0. East
                ' gets the first card and North the last.
                If IY = 0 Then
                    ' Dealer 2 opens with East: IX 0 goes to East and IX 3 to North, two seats on
                    ' from dealer 0's order.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation under dealer 2. The shared East fields
                            ' must still hold E1's setup for this card.
                            MoveCardE1()
                        Else
                            FirstTime = ""
                            ' E1's target is read exactly as under the other dealers.
                            FinalET = E1.Top
                            FinalEL = E1.Left
                            MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
                            ' Worked example: E1.Left 270 with BackImage.Left 300 gives -30 / 20 =
                            ' -1.5, which CInt rounds to -2, the even neighbour. Twenty steps of
                            ' -2 cover -40, ending 10 past the target to the left.
                            MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
                            EC1T = BackImage.Top
                            EC1L = BackImage.Left
                            ' After this first step the East card of slot 1 is in flight. Later
                            ' ticks at IX 0 take the continuation path while FirstTime stays
                            ' empty.
                            MoveCardE1()
                        End If
                    ElseIf IX = 1 Then
                        ' South is second for dealer 2, at IX 1.
                        If FirstTime = "" Then
                            MoveCardS1()
                        Else
                            FirstTime = ""
                            FinalST = S1.Top
                            FinalEL = S1.Left
                            ' Worked example: S1.Top 150, equal to BackImage.Top 150, gives a step
                            ' of 0, so this card travels only sideways.
                            MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
                            SC1T = BackImage.Top
                            SC1L = BackImage.Left
                            ' Slot 1's South start values are written just before this call, so
                            ' the first step is taken from the deck coordinates read on this tick.
                            MoveCardS1()
                        End If
                    ElseIf IX = 2 Then
                        ' West is third for dealer 2, at IX 2.
                        If FirstTime = "" Then
                            MoveCardW1()
                        Else
                            FirstTime = ""
                            FinalWT = W1.Top
                            FinalWL = W1.Left
                            ' Worked example: W1.Left 30 with BackImage.Left 300 gives -270 / 20 =
                            ' -13.5, which CInt rounds to -14. Twenty steps cover -280, ending at
                            ' 20, ten past W1.Left.
                            MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
                            WC1T = BackImage.Top
                            WC1L = BackImage.Left
                            ' The West fields now hold W1's values. A West setup in another slot
                            ' before this flight finishes would replace them.
                            MoveCardW1()
                        End If
                    ElseIf IX = 3 Then
                        ' North is last for dealer 2, at IX 3, so its slot-1 flight starts after
                        ' the other three seats.
                        If FirstTime = "" Then
                            MoveCardN1()
                        Else
                            FirstTime = ""
                            FinalNT = N1.Top
                            FinalNL = N1.Left
                            ' Worked example: N1.Top 10 with BackImage.Top 150 gives -140 / 20 =
                            ' -7 exactly, so the upward path has no rounding gap.
                            MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
                            NC1T = BackImage.Top
                            NC1L = BackImage.Left
                            ' NC1T and NC1L are written here under dealer 2 as well. Each dealer
                            ' that reaches North slot 1 overwrites the same pair.
                            MoveCardN1()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3 deals South, West, North, East for IX 0 to 3. South gets the first card
                ' and East the last.
                If IX = 0 Then
                    ' Each arm below prepares and moves only its own seat, so no tick moves two
                    ' cards at once.
                    If FirstTime = "" Then
                        MoveCardS1()
                    Else
                        FirstTime = ""
                        FinalST = S1.Top
                        FinalEL = S1.Left
                        ' Worked example: S1.Top 600 with BackImage.Top 150 gives 450 / 20 = 22.5,
                        ' which CInt rounds to 22. Twenty steps then cover 440, ending 10 short of
                        ' S1.Top.
                        MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
                        SC1T = BackImage.Top
                        SC1L = BackImage.Left
                        MoveCardS1()
                    End If
                ElseIf IX = 1 Then
                    ' West is second for dealer 3, at IX 1.
                    If FirstTime = "" Then
                        MoveCardW1()
                    Else
                        FirstTime = ""
                        FinalWT = W1.Top
                        FinalWL = W1.Left
                        ' Worked example: W1.Top 250 with BackImage.Top 150 gives 100 / 20 = 5, an
                        ' exact step with no gap at the end.
                        MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
                        WC1T = BackImage.Top
                        WC1L = BackImage.Left
                        ' This is the same single-tick prepare-and-move as every other West slot-1
                        ' arm; only the IX that reaches it differs between dealers.
                        MoveCardW1()
                    End If
                ElseIf IX = 2 Then
                    ' North is third for dealer 3, at IX 2.
                    If FirstTime = "" Then
                        MoveCardN1()
                    Else
                        FirstTime = ""
                        FinalNT = N1.Top
                        FinalNL = N1.Left
                        ' Worked example: N1.Top 50 with BackImage.Top 150 gives -100 / 20 = -5,
                        ' an exact upward step of 5.
                        MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
                        NC1T = BackImage.Top
                        NC1L = BackImage.Left
                        MoveCardN1()
                    End If
                ElseIf IX = 3 Then
                    ' East is last for dealer 3, at IX 3, the final arm of the CTL 0 block.
                    If FirstTime = "" Then
                        MoveCardE1()
                    Else
                        FirstTime = ""
                        FinalET = E1.Top
                        FinalEL = E1.Left
                        ' Worked example: E1.Top 160 with BackImage.Top 150 gives 10 / 20 = 0.5,
                        ' which CInt rounds to 0, so a 10-pixel drop gets no vertical step.
                        MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
                        EC1T = BackImage.Top
                        EC1L = BackImage.Left
                        ' Once FirstTime is empty, later ticks with CTL 0, dealer 3 and IX 3 reach
                        ' only the MoveCardE1 call above, until CTL or IX changes.
                        MoveCardE1()
                    End If
                End If
            End If

        ElseIf CTL = 1 Then
            ' CTL 1 deals into slot 2 (W2, N2, E2, S2) with the same seat orders as slot 1. Only
            ' the targets and the start values (WC2, NC2, EC2, SC2) change. Dealer 0 goes West,
            ' North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' FirstTime is the same flag for every slot, so it has to be non-empty again
                ' before each new card. Otherwise the next seat's arm goes straight to the
                ' continuation path with whatever its shared Final and increment fields last held.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the continuation for West slot 2. The West fields hold W2's
                            ' values only once the setup below has run for this card.
                            MoveCardW2()
                        Else
                            ' The W2 setup overwrites FinalWT, FinalWL and the W increments left
                            ' from W1. A W1 flight still using them would now head for W2.
                            FirstTime = ""
                            FinalWT = W2.Top
                            FinalWL = W2.Left
                            MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
                            ' Worked example: W2.Left 80 with BackImage.Left 300 gives -220 / 20 =
                            ' -11 exactly, so twenty steps end at 80.
                            MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
                            ' WC2T and WC2L are slot 2's own start pair. WC1T and WC1L, set for
                            ' the slot-1 card, are not touched.
                            WC2T = BackImage.Top
                            WC2L = BackImage.Left
                            MoveCardW2()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN2()
                        Else
                            FirstTime = ""
                            ' The N2 target replaces whatever FinalNT and FinalNL held from the N1
                            ' setup.
                            FinalNT = N2.Top
                            FinalNL = N2.Left
                            MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
                            NC2T = BackImage.Top
                            NC2L = BackImage.Left
                            ' MoveCardN2 rather than MoveCardN1 is called, so each slot keeps its
                            ' own move routine while the Final and increment fields are shared.
                            MoveCardN2()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE2()
                        Else
                            FirstTime = ""
                            FinalET = E2.Top
                            FinalEL = E2.Left
                            MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
                            ' Worked example: E2.Left 750 with BackImage.Left 300 gives 450 / 20 =
                            ' 22.5, which rounds to 22. Twenty steps cover 440 and stop 10 short.
                            MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
                            EC2T = BackImage.Top
                            EC2L = BackImage.Left
                            MoveCardE2()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS2()
                        Else
                            FirstTime = ""
                            FinalST = S2.Top
                            FinalEL = S2.Left
                            MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
                            ' Worked example: S2.Left 330 with BackImage.Left 300 gives 30 / 20 =
                            ' 1.5, which rounds to 2. Twenty steps cover 40, ending 10 past the
                            ' target.
                            MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
                            SC2T = BackImage.Top
                            SC2L = BackImage.Left
                            ' South is dealer 0's fourth seat, so this call starts the last card
                            ' of slot 2 for that dealer.
                            MoveCardS2()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 2: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' No field is written here before the call, so it sees NC2T, NC2L and
                            ' the shared North fields exactly as the previous tick left them.
                            MoveCardN2()
                        Else
                            FirstTime = ""
                            FinalNT = N2.Top
                            FinalNL = N2.Left
                            ' Worked example: N2.Top 50 with BackImage.Top 150 gives -100 / 20 =
                            ' -5, an exact upward step.
                            MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
                            NC2T = BackImage.Top
                            NC2L = BackImage.Left
                            ' The North slot-2 flight starts at IX 0 under dealer 1, ahead of the
                            ' other seats in this slot.
                            MoveCardN2()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE2()
                        Else
                            FirstTime = ""
                            FinalET = E2.Top
                            FinalEL = E2.Left
                            MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
                            EC2T = BackImage.Top
                            EC2L = BackImage.Left
                            ' East slot 2 under dealer 1 is reached at IX 1 and prepared exactly
                            ' as under dealer 0.
                            MoveCardE2()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS2()
                        Else
                            FirstTime = ""
                            FinalST = S2.Top
                            FinalEL = S2.Left
                            MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
                            SC2T = BackImage.Top
                            SC2L = BackImage.Left
                            ' South slot 2 takes IX 2 under dealer 1, one position earlier than
                            ' under dealer 0.
                            MoveCardS2()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 2 under dealer 1, the round's
                            ' last seat.
                            MoveCardW2()
                        Else
                            FirstTime = ""
                            FinalWT = W2.Top
                            FinalWL = W2.Left
                            MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
                            WC2T = BackImage.Top
                            WC2L = BackImage.Left
                            ' This ends dealer 1's slot-2 round. CTL has to change between ticks
                            ' before this handler deals slot 3.
                            MoveCardW2()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 2: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 2 at IX 0, the first seat
                            ' under dealer 2.
                            MoveCardE2()
                        Else
                            FirstTime = ""
                            FinalET = E2.Top
                            FinalEL = E2.Left
                            ' Worked example: E2.Top 170 with BackImage.Top 150 gives 20 / 20 = 1,
                            ' a one-pixel step downward.
                            MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
                            EC2T = BackImage.Top
                            EC2L = BackImage.Left
                            MoveCardE2()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS2()
                        Else
                            FirstTime = ""
                            FinalST = S2.Top
                            FinalEL = S2.Left
                            MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
                            SC2T = BackImage.Top
                            SC2L = BackImage.Left
                            ' South slot 2 is prepared here with the same six assignments as in
                            ' each other dealer block.
                            MoveCardS2()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW2()
                        Else
                            FirstTime = ""
                            FinalWT = W2.Top
                            FinalWL = W2.Left
                            MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
                            WC2T = BackImage.Top
                            WC2L = BackImage.Left
                            ' West slot 2 sits at IX 2 under dealer 2. WC2T and WC2L are set to
                            ' the deck again for this card.
                            MoveCardW2()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN2()
                        Else
                            FirstTime = ""
                            FinalNT = N2.Top
                            FinalNL = N2.Left
                            MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
                            NC2T = BackImage.Top
                            NC2L = BackImage.Left
                            ' North takes the last card of slot 2 under dealer 2.
                            MoveCardN2()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 2: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation at IX 0 under dealer 3, the leading seat.
                        MoveCardS2()
                    Else
                        FirstTime = ""
                        FinalST = S2.Top
                        FinalEL = S2.Left
                        ' Worked example: S2.Top 520 with BackImage.Top 150 gives 370 / 20 = 18.5,
                        ' which rounds to 18, the even neighbour. Twenty steps cover 360, ending
                        ' 10 short.
                        MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
                        SC2T = BackImage.Top
                        SC2L = BackImage.Left
                        MoveCardS2()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW2()
                    Else
                        FirstTime = ""
                        FinalWT = W2.Top
                        FinalWL = W2.Left
                        MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
                        WC2T = BackImage.Top
                        WC2L = BackImage.Left
                        ' West slot 2 under dealer 3 is reached at IX 1.
                        MoveCardW2()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN2()
                    Else
                        FirstTime = ""
                        FinalNT = N2.Top
                        FinalNL = N2.Left
                        MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
                        NC2T = BackImage.Top
                        NC2L = BackImage.Left
                        ' North slot 2 under dealer 3 is reached at IX 2.
                        MoveCardN2()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE2()
                    Else
                        FirstTime = ""
                        FinalET = E2.Top
                        FinalEL = E2.Left
                        MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
                        EC2T = BackImage.Top
                        EC2L = BackImage.Left
                        ' East at IX 3 closes the CTL 1 block for dealer 3.
                        MoveCardE2()
                    End If
                End If
            End If

        ElseIf CTL = 2 Then
            ' CTL 2 deals into slot 3 (W3, N3, E3, S3), with start values in WC3, NC3, EC3 and
            ' SC3. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' A tick that sees IY nonzero here writes no slot-3 field at all, so FirstTime and
                ' every West, North, East and South field stay as they were.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            MoveCardW3()
                        Else
                            FirstTime = ""
                            FinalWT = W3.Top
                            FinalWL = W3.Left
                            ' Worked example: W3.Top 410 and BackImage.Top 150 give 260 / 20 = 13
                            ' exactly, so the West flight to slot 3 lands without a rounding gap
                            ' on that axis.
                            MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
                            WC3T = BackImage.Top
                            WC3L = BackImage.Left
                            ' The slot-3 start values WC3T and WC3L were just set to BackImage, so
                            ' the first step leaves from the deck's position as read on this tick.
                            MoveCardW3()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN3()
                        Else
                            FirstTime = ""
                            FinalNT = N3.Top
                            FinalNL = N3.Left
                            ' Worked example: N3.Top 90 with BackImage.Top 150 gives -60 / 20 = -3
                            ' exactly, an upward step.
                            MoveNTIncrement = CInt((N3.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N3.Left - BackImage.Left) / 20)
                            NC3T = BackImage.Top
                            NC3L = BackImage.Left
                            MoveCardN3()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE3()
                        Else
                            FirstTime = ""
                            FinalET = E3.Top
                            FinalEL = E3.Left
                            ' Each setup reads BackImage afresh. If BackImage itself has moved
                            ' since the last card, E3's steps are measured from its new place.
                            MoveETIncrement = CInt((E3.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E3.Left - BackImage.Left) / 20)
                            EC3T = BackImage.Top
                            EC3L = BackImage.Left
                            MoveCardE3()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS3()
                        Else
                            FirstTime = ""
                            FinalST = S3.Top
                            FinalEL = S3.Left
                            ' Worked example: S3.Top 470 with BackImage.Top 150 gives 320 / 20 =
                            ' 16 exactly.
                            MoveSTIncrement = CInt((S3.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S3.Left - BackImage.Left) / 20)
                            SC3T = BackImage.Top
                            SC3L = BackImage.Left
                            MoveCardS3()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 3: North first, West last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' North slot 3 starts moving on this setup tick at IX 0 under dealer
                            ' 1.
                            MoveCardN3()
                        Else
                            FirstTime = ""
                            FinalNT = N3.Top
                            FinalNL = N3.Left
                            MoveNTIncrement = CInt((N3.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N3.Left - BackImage.Left) / 20)
                            NC3T = BackImage.Top
                            NC3L = BackImage.Left
                            MoveCardN3()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE3()
                        Else
                            FirstTime = ""
                            FinalET = E3.Top
                            FinalEL = E3.Left
                            ' Worked example: E3.Top 110 with BackImage.Top 150 gives -40 / 20 =
                            ' -2, so this East card climbs 2 per step.
                            MoveETIncrement = CInt((E3.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E3.Left - BackImage.Left) / 20)
                            EC3T = BackImage.Top
                            EC3L = BackImage.Left
                            MoveCardE3()
                        End If
                    ElseIf IX = 2 Then
                        ' South slot 3 is reached at IX 2 under dealer 1.
                        If FirstTime = "" Then
                            MoveCardS3()
                        Else
                            FirstTime = ""
                            FinalST = S3.Top
                            FinalEL = S3.Left
                            MoveSTIncrement = CInt((S3.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S3.Left - BackImage.Left) / 20)
                            SC3T = BackImage.Top
                            SC3L = BackImage.Left
                            MoveCardS3()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW3()
                        Else
                            FirstTime = ""
                            FinalWT = W3.Top
                            FinalWL = W3.Left
                            MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
                            ' Worked example: W3.Left 105 with BackImage.Left 300 gives -195 / 20
                            ' = -9.75, which CInt rounds to -10. Twenty steps cover -200, ending
                            ' at 100, 5 past the target.
                            MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
                            WC3T = BackImage.Top
                            WC3L = BackImage.Left
                            MoveCardW3()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 3: East first, North last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' East leads slot 3 under dealer 2; its card starts moving on this
                            ' setup tick.
                            MoveCardE3()
                        Else
                            FirstTime = ""
                            FinalET = E3.Top
                            FinalEL = E3.Left
                            MoveETIncrement = CInt((E3.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E3.Left - BackImage.Left) / 20)
                            EC3T = BackImage.Top
                            EC3L = BackImage.Left
                            MoveCardE3()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS3()
                        Else
                            FirstTime = ""
                            FinalST = S3.Top
                            FinalEL = S3.Left
                            ' Worked example: S3.Top 151 with BackImage.Top 150 gives 1 / 20 =
                            ' 0.05, which rounds to 0.
                            MoveSTIncrement = CInt((S3.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S3.Left - BackImage.Left) / 20)
                            SC3T = BackImage.Top
                            SC3L = BackImage.Left
                            MoveCardS3()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW3()
                        Else
                            FirstTime = ""
                            FinalWT = W3.Top
                            FinalWL = W3.Left
                            ' Worked example: W3.Top 345 with BackImage.Top 150 gives 195 / 20 =
                            ' 9.75, which rounds to 10. Twenty steps cover 200, ending 5 past.
                            MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
                            WC3T = BackImage.Top
                            WC3L = BackImage.Left
                            MoveCardW3()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN3()
                        Else
                            FirstTime = ""
                            FinalNT = N3.Top
                            FinalNL = N3.Left
                            ' Worked example: N3.Top 125 with BackImage.Top 150 gives -25 / 20 =
                            ' -1.25, which rounds to -1. Twenty steps cover -20, ending 5 short.
                            MoveNTIncrement = CInt((N3.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N3.Left - BackImage.Left) / 20)
                            NC3T = BackImage.Top
                            NC3L = BackImage.Left
                            MoveCardN3()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 3: South first, East last.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' South leads dealer 3's slot-3 round; this call is its first step.
                        MoveCardS3()
                    Else
                        FirstTime = ""
                        FinalST = S3.Top
                        FinalEL = S3.Left
                        MoveSTIncrement = CInt((S3.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S3.Left - BackImage.Left) / 20)
                        SC3T = BackImage.Top
                        SC3L = BackImage.Left
                        MoveCardS3()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW3()
                    Else
                        FirstTime = ""
                        FinalWT = W3.Top
                        FinalWL = W3.Left
                        MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
                        ' Worked example: W3.Left 0 with BackImage.Left 300 gives -300 / 20 = -15
                        ' exactly.
                        MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
                        WC3T = BackImage.Top
                        WC3L = BackImage.Left
                        MoveCardW3()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN3()
                    Else
                        FirstTime = ""
                        FinalNT = N3.Top
                        FinalNL = N3.Left
                        ' Worked example: N3.Top 55 with BackImage.Top 150 gives -95 / 20 = -4.75,
                        ' which rounds to -5. Twenty steps cover -100, ending 5 past.
                        MoveNTIncrement = CInt((N3.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N3.Left - BackImage.Left) / 20)
                        NC3T = BackImage.Top
                        NC3L = BackImage.Left
                        MoveCardN3()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE3()
                    Else
                        FirstTime = ""
                        FinalET = E3.Top
                        FinalEL = E3.Left
                        MoveETIncrement = CInt((E3.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E3.Left - BackImage.Left) / 20)
                        EC3T = BackImage.Top
                        EC3L = BackImage.Left
                        ' East slot 3 closes the CTL 2 block for dealer 3.
                        MoveCardE3()
                    End If
                End If
            End If
        ElseIf CTL = 3 Then
            ' CTL 3 deals into slot 4 (W4, N4, E4, S4), with start values in WC4, NC4, EC4 and
            ' SC4. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' Each CTL block tests CurrentDealer for 0 to 3 only; any other dealer value
                ' matches none of them, and the tick moves nothing.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the continuation for West slot 4. FinalWT and FinalWL hold
                            ' W4's target only if no other West setup has run since this card's
                            ' setup.
                            MoveCardW4()
                        Else
                            FirstTime = ""
                            FinalWT = W4.Top
                            FinalWL = W4.Left
                            ' For any slot, twenty steps of the rounded increment miss the true
                            ' distance by at most 10, because CInt changes each twentieth by no
                            ' more than 0.5, and twenty times 0.5 is 10.
                            MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
                            WC4T = BackImage.Top
                            WC4L = BackImage.Left
                            MoveCardW4()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN4()
                        Else
                            FirstTime = ""
                            FinalNT = N4.Top
                            FinalNL = N4.Left
                            ' Worked example: N4.Top 175 with BackImage.Top 150 gives 25 / 20 =
                            ' 1.25, which rounds to 1. Twenty steps cover 20, stopping 5 short of
                            ' N4.Top.
                            MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
                            NC4T = BackImage.Top
                            NC4L = BackImage.Left
                            MoveCardN4()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE4()
                        Else
                            FirstTime = ""
                            FinalET = E4.Top
                            FinalEL = E4.Left
                            MoveETIncrement = CInt((E4.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E4.Left - BackImage.Left) / 20)
                            ' EC4T and EC4L are slot 4's own East start pair, separate from EC1 to
                            ' EC3 and from EC5 onward.
                            EC4T = BackImage.Top
                            EC4L = BackImage.Left
                            MoveCardE4()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS4()
                        Else
                            FirstTime = ""
                            FinalST = S4.Top
                            FinalEL = S4.Left
                            ' Worked example: S4.Top 155 with BackImage.Top 150 gives 0.25, which
                            ' rounds to 0, so the card gets no vertical step toward a target 5
                            ' below the deck.
                            MoveSTIncrement = CInt((S4.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S4.Left - BackImage.Left) / 20)
                            SC4T = BackImage.Top
                            SC4L = BackImage.Left
                            MoveCardS4()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 4: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This call starts the North slot-4 card, the first of dealer 1's
                            ' round.
                            MoveCardN4()
                        Else
                            FirstTime = ""
                            FinalNT = N4.Top
                            FinalNL = N4.Left
                            MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
                            NC4T = BackImage.Top
                            NC4L = BackImage.Left
                            MoveCardN4()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE4()
                        Else
                            FirstTime = ""
                            FinalET = E4.Top
                            FinalEL = E4.Left
                            MoveETIncrement = CInt((E4.Top - BackImage.Top) / 20)
                            ' Worked example: E4.Left 315 with BackImage.Left 300 gives 15 / 20 =
                            ' 0.75, which rounds to 1. Twenty steps cover 20, ending 5 past the
                            ' target.
                            MoveELIncrement = CInt((E4.Left - BackImage.Left) / 20)
                            EC4T = BackImage.Top
                            EC4L = BackImage.Left
                            MoveCardE4()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS4()
                        Else
                            FirstTime = ""
                            FinalST = S4.Top
                            FinalEL = S4.Left
                            ' Worked example: S4.Top 585 with BackImage.Top 150 gives 435 / 20 =
                            ' 21.75, which rounds to 22. Twenty steps cover 440, ending 5 past.
                            MoveSTIncrement = CInt((S4.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S4.Left - BackImage.Left) / 20)
                            SC4T = BackImage.Top
                            SC4L = BackImage.Left
                            ' The first South slot-4 step is taken on this tick with the values
                            ' set on the lines above.
                            MoveCardS4()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW4()
                        Else
                            FirstTime = ""
                            FinalWT = W4.Top
                            FinalWL = W4.Left
                            ' Worked example: W4.Top 150, level with BackImage.Top, gives a step
                            ' of 0, so this West card moves only sideways.
                            MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
                            WC4T = BackImage.Top
                            WC4L = BackImage.Left
                            ' West is dealer 1's last seat, so this call starts the final card of
                            ' the slot-4 round.
                            MoveCardW4()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 4: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 4, leading dealer 2's round.
                            MoveCardE4()
                        Else
                            FirstTime = ""
                            FinalET = E4.Top
                            FinalEL = E4.Left
                            MoveETIncrement = CInt((E4.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E4.Left - BackImage.Left) / 20)
                            EC4T = BackImage.Top
                            EC4L = BackImage.Left
                            MoveCardE4()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS4()
                        Else
                            FirstTime = ""
                            FinalST = S4.Top
                            FinalEL = S4.Left
                            ' Worked example: S4.Top 250 with BackImage.Top 150 gives 100 / 20 = 5
                            ' exactly.
                            MoveSTIncrement = CInt((S4.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S4.Left - BackImage.Left) / 20)
                            SC4T = BackImage.Top
                            SC4L = BackImage.Left
                            MoveCardS4()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW4()
                        Else
                            FirstTime = ""
                            FinalWT = W4.Top
                            FinalWL = W4.Left
                            MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
                            ' Worked example: W4.Left 290 with BackImage.Left 300 gives -10 / 20 =
                            ' -0.5, which CInt rounds to 0. The card makes no sideways step toward
                            ' a target 10 to the left.
                            MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
                            WC4T = BackImage.Top
                            WC4L = BackImage.Left
                            MoveCardW4()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN4()
                        Else
                            FirstTime = ""
                            FinalNT = N4.Top
                            FinalNL = N4.Left
                            MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
                            NC4T = BackImage.Top
                            NC4L = BackImage.Left
                            ' North closes dealer 2's slot-4 round at IX 3.
                            MoveCardN4()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 4: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 4, leading dealer 3's round.
                        MoveCardS4()
                    Else
                        FirstTime = ""
                        FinalST = S4.Top
                        FinalEL = S4.Left
                        MoveSTIncrement = CInt((S4.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S4.Left - BackImage.Left) / 20)
                        SC4T = BackImage.Top
                        SC4L = BackImage.Left
                        MoveCardS4()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW4()
                    Else
                        FirstTime = ""
                        FinalWT = W4.Top
                        FinalWL = W4.Left
                        ' Worked example: W4.Top 330 with BackImage.Top 150 gives 180 / 20 = 9
                        ' exactly.
                        MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
                        WC4T = BackImage.Top
                        WC4L = BackImage.Left
                        MoveCardW4()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN4()
                    Else
                        FirstTime = ""
                        FinalNT = N4.Top
                        FinalNL = N4.Left
                        ' Worked example: N4.Top 0 with BackImage.Top 150 gives -150 / 20 = -7.5,
                        ' which CInt rounds to -8, the even neighbour. Twenty steps cover -160,
                        ' ending 10 above the target.
                        MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
                        NC4T = BackImage.Top
                        NC4L = BackImage.Left
                        ' North is third in dealer 3's slot-4 order, at IX 2.
                        MoveCardN4()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE4()
                    Else
                        FirstTime = ""
                        FinalET = E4.Top
                        FinalEL = E4.Left
                        MoveETIncrement = CInt((E4.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E4.Left - BackImage.Left) / 20)
                        EC4T = BackImage.Top
                        EC4L = BackImage.Left
                        ' East slot 4 closes the CTL 3 block for dealer 3.
                        MoveCardE4()
                    End If
                End If
            End If
        ElseIf CTL = 4 Then
            ' CTL 4 deals into slot 5 (W5, N5, E5, S5), with start values in WC5, NC5, EC5 and
            ' SC5. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' Inside each setup arm, only two steps have a fixed place: FirstTime is cleared
                ' first and the move is called last. The six assignments between them read only
                ' control positions, not each other, so their order does not change the result.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 5 under dealer 0.
                            MoveCardW5()
                        Else
                            FirstTime = ""
                            FinalWT = W5.Top
                            FinalWL = W5.Left
                            ' Worked example: W5.Top 95 with BackImage.Top 150 gives -55 / 20 =
                            ' -2.75, which rounds to -3. Twenty steps cover -60, ending at 90, 5
                            ' above W5.Top.
                            MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
                            WC5T = BackImage.Top
                            WC5L = BackImage.Left
                            MoveCardW5()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN5()
                        Else
                            FirstTime = ""
                            FinalNT = N5.Top
                            FinalNL = N5.Left
                            ' Worked example: N5.Top 20 with BackImage.Top 150 gives -130 / 20 =
                            ' -6.5, which CInt rounds to -6, the even neighbour. Twenty steps
                            ' cover -120, ending 10 short.
                            MoveNTIncrement = CInt((N5.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N5.Left - BackImage.Left) / 20)
                            NC5T = BackImage.Top
                            NC5L = BackImage.Left
                            MoveCardN5()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE5()
                        Else
                            FirstTime = ""
                            FinalET = E5.Top
                            FinalEL = E5.Left
                            MoveETIncrement = CInt((E5.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E5.Left - BackImage.Left) / 20)
                            ' EC5T and EC5L begin at the deck for this East slot-5 card. Earlier
                            ' East slots keep their own start pairs.
                            EC5T = BackImage.Top
                            EC5L = BackImage.Left
                            MoveCardE5()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS5()
                        Else
                            FirstTime = ""
                            FinalST = S5.Top
                            FinalEL = S5.Left
                            ' Worked example: S5.Top 530 with BackImage.Top 150 gives 380 / 20 =
                            ' 19 exactly.
                            MoveSTIncrement = CInt((S5.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S5.Left - BackImage.Left) / 20)
                            SC5T = BackImage.Top
                            SC5L = BackImage.Left
                            MoveCardS5()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 5: North first, West last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This call continues the North slot-5 card; it runs while dealer 1,
                            ' IX 0 and an empty FirstTime hold.
                            MoveCardN5()
                        Else
                            FirstTime = ""
                            FinalNT = N5.Top
                            FinalNL = N5.Left
                            MoveNTIncrement = CInt((N5.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N5.Left - BackImage.Left) / 20)
                            NC5T = BackImage.Top
                            NC5L = BackImage.Left
                            MoveCardN5()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE5()
                        Else
                            FirstTime = ""
                            FinalET = E5.Top
                            FinalEL = E5.Left
                            ' Worked example: E5.Top 130 with BackImage.Top 150 gives -20 / 20 =
                            ' -1, a one-pixel upward step.
                            MoveETIncrement = CInt((E5.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E5.Left - BackImage.Left) / 20)
                            EC5T = BackImage.Top
                            EC5L = BackImage.Left
                            MoveCardE5()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS5()
                        Else
                            FirstTime = ""
                            FinalST = S5.Top
                            FinalEL = S5.Left
                            ' Worked example: S5.Top 265 with BackImage.Top 150 gives 115 / 20 =
                            ' 5.75, which rounds to 6. Twenty steps cover 120, ending 5 past.
                            MoveSTIncrement = CInt((S5.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S5.Left - BackImage.Left) / 20)
                            SC5T = BackImage.Top
                            SC5L = BackImage.Left
                            ' South slot 5 is at IX 2 under dealer 1, and its first step is taken
                            ' on this tick.
                            MoveCardS5()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW5()
                        Else
                            FirstTime = ""
                            FinalWT = W5.Top
                            FinalWL = W5.Left
                            MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
                            ' Worked example: W5.Left 60 with BackImage.Left 300 gives -240 / 20 =
                            ' -12 exactly.
                            MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
                            WC5T = BackImage.Top
                            WC5L = BackImage.Left
                            MoveCardW5()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 5: East first, North last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 5, leading dealer 2's round.
                            MoveCardE5()
                        Else
                            FirstTime = ""
                            FinalET = E5.Top
                            FinalEL = E5.Left
                            MoveETIncrement = CInt((E5.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E5.Left - BackImage.Left) / 20)
                            EC5T = BackImage.Top
                            EC5L = BackImage.Left
                            MoveCardE5()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS5()
                        Else
                            FirstTime = ""
                            FinalST = S5.Top
                            FinalEL = S5.Left
                            MoveSTIncrement = CInt((S5.Top - BackImage.Top) / 20)
                            ' Worked example: S5.Left 300, equal to BackImage.Left, gives a step
                            ' of 0, so this card moves only vertically.
                            MoveSLIncrement = CInt((S5.Left - BackImage.Left) / 20)
                            SC5T = BackImage.Top
                            SC5L = BackImage.Left
                            MoveCardS5()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW5()
                        Else
                            FirstTime = ""
                            ' West slot 5 under dealer 2 writes the same FinalWT and FinalWL as
                            ' every other West setup.
                            FinalWT = W5.Top
                            FinalWL = W5.Left
                            MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
                            WC5T = BackImage.Top
                            WC5L = BackImage.Left
                            MoveCardW5()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN5()
                        Else
                            FirstTime = ""
                            FinalNT = N5.Top
                            FinalNL = N5.Left
                            MoveNTIncrement = CInt((N5.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N5.Left - BackImage.Left) / 20)
                            NC5T = BackImage.Top
                            NC5L = BackImage.Left
                            ' North takes the last slot-5 card under dealer 2.
                            MoveCardN5()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 5: South first, East last.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 5, leading dealer 3's round.
                        MoveCardS5()
                    Else
                        FirstTime = ""
                        FinalST = S5.Top
                        FinalEL = S5.Left
                        MoveSTIncrement = CInt((S5.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S5.Left - BackImage.Left) / 20)
                        SC5T = BackImage.Top
                        SC5L = BackImage.Left
                        MoveCardS5()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW5()
                    Else
                        FirstTime = ""
                        FinalWT = W5.Top
                        FinalWL = W5.Left
                        MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
                        ' Worked example: W5.Left 350 with BackImage.Left 300 gives 50 / 20 = 2.5,
                        ' which CInt rounds to 2. Twenty steps cover 40, ending 10 short.
                        MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
                        WC5T = BackImage.Top
                        WC5L = BackImage.Left
                        MoveCardW5()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN5()
                    Else
                        FirstTime = ""
                        FinalNT = N5.Top
                        FinalNL = N5.Left
                        MoveNTIncrement = CInt((N5.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N5.Left - BackImage.Left) / 20)
                        NC5T = BackImage.Top
                        NC5L = BackImage.Left
                        ' North slot 5 is at IX 2 under dealer 3; this call is its first step.
                        MoveCardN5()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE5()
                    Else
                        FirstTime = ""
                        FinalET = E5.Top
                        FinalEL = E5.Left
                        MoveETIncrement = CInt((E5.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E5.Left - BackImage.Left) / 20)
                        EC5T = BackImage.Top
                        EC5L = BackImage.Left
                        ' East closes the CTL 4 block under dealer 3.
                        MoveCardE5()
                    End If
                End If
            End If
        ElseIf CTL = 5 Then
            ' CTL 5 deals into slot 6 (W6, N6, E6, S6), with start values in WC6, NC6, EC6 and
            ' SC6. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' Targets are read from the controls at setup, so moving W6, N6, E6 or S6 on the
                ' form changes where the next slot-6 card goes without any change to this handler.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 6. No field is written before
                            ' the call.
                            MoveCardW6()
                        Else
                            FirstTime = ""
                            FinalWT = W6.Top
                            FinalWL = W6.Left
                            ' Worked example: W6.Top 70 with BackImage.Top 150 gives -80 / 20 = -4
                            ' exactly.
                            MoveWTIncrement = CInt((W6.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W6.Left - BackImage.Left) / 20)
                            WC6T = BackImage.Top
                            WC6L = BackImage.Left
                            MoveCardW6()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN6()
                        Else
                            FirstTime = ""
                            FinalNT = N6.Top
                            FinalNL = N6.Left
                            ' Worked example: N6.Top 165 with BackImage.Top 150 gives 15 / 20 =
                            ' 0.75, which rounds to 1. This North card drops 1 per step and ends 5
                            ' past.
                            MoveNTIncrement = CInt((N6.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N6.Left - BackImage.Left) / 20)
                            NC6T = BackImage.Top
                            NC6L = BackImage.Left
                            MoveCardN6()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE6()
                        Else
                            FirstTime = ""
                            FinalET = E6.Top
                            FinalEL = E6.Left
                            MoveETIncrement = CInt((E6.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E6.Left - BackImage.Left) / 20)
                            EC6T = BackImage.Top
                            EC6L = BackImage.Left
                            ' East slot 6 starts moving on this setup tick under dealer 0.
                            MoveCardE6()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS6()
                        Else
                            FirstTime = ""
                            FinalST = S6.Top
                            FinalEL = S6.Left
                            ' Worked example: S6.Top 450 with BackImage.Top 150 gives 300 / 20 =
                            ' 15 exactly.
                            MoveSTIncrement = CInt((S6.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S6.Left - BackImage.Left) / 20)
                            SC6T = BackImage.Top
                            SC6L = BackImage.Left
                            MoveCardS6()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 6: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 6, leading dealer 1's round.
                            MoveCardN6()
                        Else
                            FirstTime = ""
                            FinalNT = N6.Top
                            FinalNL = N6.Left
                            MoveNTIncrement = CInt((N6.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N6.Left - BackImage.Left) / 20)
                            NC6T = BackImage.Top
                            NC6L = BackImage.Left
                            MoveCardN6()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE6()
                        Else
                            FirstTime = ""
                            FinalET = E6.Top
                            FinalEL = E6.Left
                            ' Worked example: E6.Top 150, equal to BackImage.Top, gives a step of
                            ' 0, so this card moves only sideways.
                            MoveETIncrement = CInt((E6.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E6.Left - BackImage.Left) / 20)
                            EC6T = BackImage.Top
                            EC6L = BackImage.Left
                            MoveCardE6()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS6()
                        Else
                            FirstTime = ""
                            FinalST = S6.Top
                            FinalEL = S6.Left
                            ' Worked example: S6.Top 570 with BackImage.Top 150 gives 420 / 20 =
                            ' 21 exactly.
                            MoveSTIncrement = CInt((S6.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S6.Left - BackImage.Left) / 20)
                            SC6T = BackImage.Top
                            SC6L = BackImage.Left
                            MoveCardS6()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW6()
                        Else
                            FirstTime = ""
                            FinalWT = W6.Top
                            FinalWL = W6.Left
                            MoveWTIncrement = CInt((W6.Top - BackImage.Top) / 20)
                            ' Worked example: W6.Left 10 with BackImage.Left 300 gives -290 / 20 =
                            ' -14.5, which CInt rounds to -14. Twenty steps cover -280, ending at
                            ' 20, 10 short of W6.Left.
                            MoveWLIncrement = CInt((W6.Left - BackImage.Left) / 20)
                            WC6T = BackImage.Top
                            WC6L = BackImage.Left
                            MoveCardW6()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 6: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 6, leading dealer 2's round.
                            MoveCardE6()
                        Else
                            FirstTime = ""
                            FinalET = E6.Top
                            FinalEL = E6.Left
                            MoveETIncrement = CInt((E6.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E6.Left - BackImage.Left) / 20)
                            EC6T = BackImage.Top
                            EC6L = BackImage.Left
                            MoveCardE6()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS6()
                        Else
                            FirstTime = ""
                            FinalST = S6.Top
                            FinalEL = S6.Left
                            MoveSTIncrement = CInt((S6.Top - BackImage.Top) / 20)
                            ' Worked example: S6.Left 370 with BackImage.Left 300 gives 70 / 20 =
                            ' 3.5, which CInt rounds to 4. Twenty steps cover 80, ending 10 past.
                            MoveSLIncrement = CInt((S6.Left - BackImage.Left) / 20)
                            SC6T = BackImage.Top
                            SC6L = BackImage.Left
                            MoveCardS6()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW6()
                        Else
                            FirstTime = ""
                            FinalWT = W6.Top
                            FinalWL = W6.Left
                            MoveWTIncrement = CInt((W6.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W6.Left - BackImage.Left) / 20)
                            WC6T = BackImage.Top
                            WC6L = BackImage.Left
                            ' West slot 6 is third under dealer 2; its first step is taken here.
                            MoveCardW6()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN6()
                        Else
                            FirstTime = ""
                            FinalNT = N6.Top
                            FinalNL = N6.Left
                            MoveNTIncrement = CInt((N6.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N6.Left - BackImage.Left) / 20)
                            NC6T = BackImage.Top
                            NC6L = BackImage.Left
                            ' North closes dealer 2's slot-6 round.
                            MoveCardN6()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 6: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 6, leading dealer 3's round.
                        MoveCardS6()
                    Else
                        FirstTime = ""
                        FinalST = S6.Top
                        FinalEL = S6.Left
                        MoveSTIncrement = CInt((S6.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S6.Left - BackImage.Left) / 20)
                        SC6T = BackImage.Top
                        SC6L = BackImage.Left
                        MoveCardS6()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW6()
                    Else
                        FirstTime = ""
                        FinalWT = W6.Top
                        FinalWL = W6.Left
                        ' Worked example: W6.Top 230 with BackImage.Top 150 gives 80 / 20 = 4
                        ' exactly.
                        MoveWTIncrement = CInt((W6.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W6.Left - BackImage.Left) / 20)
                        WC6T = BackImage.Top
                        WC6L = BackImage.Left
                        MoveCardW6()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN6()
                    Else
                        FirstTime = ""
                        FinalNT = N6.Top
                        FinalNL = N6.Left
                        MoveNTIncrement = CInt((N6.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N6.Left - BackImage.Left) / 20)
                        NC6T = BackImage.Top
                        NC6L = BackImage.Left
                        ' North is third under dealer 3 for slot 6.
                        MoveCardN6()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE6()
                    Else
                        FirstTime = ""
                        FinalET = E6.Top
                        FinalEL = E6.Left
                        MoveETIncrement = CInt((E6.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E6.Left - BackImage.Left) / 20)
                        EC6T = BackImage.Top
                        EC6L = BackImage.Left
                        ' East closes the CTL 5 block under dealer 3.
                        MoveCardE6()
                    End If
                End If
            End If
        ElseIf CTL = 6 Then
            ' CTL 6 deals into slot 7 (W7, N7, E7, S7), with start values in WC7, NC7, EC7 and
            ' SC7. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' CurrentDealer is tested again on every tick. If it changes in the middle of a
                ' round, the next tick already follows the new dealer's seat order.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 7. It sees WC7T and WC7L as
                            ' the previous tick left them.
                            MoveCardW7()
                        Else
                            FirstTime = ""
                            FinalWT = W7.Top
                            FinalWL = W7.Left
                            ' Worked example: W7.Top 112 with BackImage.Top 150 gives -38 / 20 =
                            ' -1.9, which rounds to -2. Twenty steps cover -40, ending at 110, 2
                            ' past.
                            MoveWTIncrement = CInt((W7.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W7.Left - BackImage.Left) / 20)
                            WC7T = BackImage.Top
                            WC7L = BackImage.Left
                            MoveCardW7()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN7()
                        Else
                            FirstTime = ""
                            FinalNT = N7.Top
                            FinalNL = N7.Left
                            ' Worked example: N7.Top 40 with BackImage.Top 150 gives -110 / 20 =
                            ' -5.5, which CInt rounds to -6. Twenty steps cover -120, ending 10
                            ' past.
                            MoveNTIncrement = CInt((N7.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N7.Left - BackImage.Left) / 20)
                            NC7T = BackImage.Top
                            NC7L = BackImage.Left
                            MoveCardN7()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE7()
                        Else
                            FirstTime = ""
                            FinalET = E7.Top
                            FinalEL = E7.Left
                            MoveETIncrement = CInt((E7.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E7.Left - BackImage.Left) / 20)
                            EC7T = BackImage.Top
                            EC7L = BackImage.Left
                            ' East slot 7 starts moving on this setup tick.
                            MoveCardE7()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS7()
                        Else
                            FirstTime = ""
                            FinalST = S7.Top
                            FinalEL = S7.Left
                            ' Worked example: S7.Top 350 with BackImage.Top 150 gives 200 / 20 =
                            ' 10 exactly.
                            MoveSTIncrement = CInt((S7.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S7.Left - BackImage.Left) / 20)
                            SC7T = BackImage.Top
                            SC7L = BackImage.Left
                            MoveCardS7()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 7: North first, West last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 7, leading dealer 1's round.
                            MoveCardN7()
                        Else
                            FirstTime = ""
                            FinalNT = N7.Top
                            FinalNL = N7.Left
                            MoveNTIncrement = CInt((N7.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N7.Left - BackImage.Left) / 20)
                            NC7T = BackImage.Top
                            NC7L = BackImage.Left
                            MoveCardN7()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE7()
                        Else
                            FirstTime = ""
                            FinalET = E7.Top
                            FinalEL = E7.Left
                            ' Worked example: E7.Top 190 with BackImage.Top 150 gives 40 / 20 = 2
                            ' exactly.
                            MoveETIncrement = CInt((E7.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E7.Left - BackImage.Left) / 20)
                            EC7T = BackImage.Top
                            EC7L = BackImage.Left
                            MoveCardE7()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS7()
                        Else
                            FirstTime = ""
                            FinalST = S7.Top
                            FinalEL = S7.Left
                            ' Worked example: S7.Top 440 with BackImage.Top 150 gives 290 / 20 =
                            ' 14.5, which CInt rounds to 14. Twenty steps cover 280, ending 10
                            ' short.
                            MoveSTIncrement = CInt((S7.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S7.Left - BackImage.Left) / 20)
                            SC7T = BackImage.Top
                            SC7L = BackImage.Left
                            MoveCardS7()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW7()
                        Else
                            FirstTime = ""
                            FinalWT = W7.Top
                            FinalWL = W7.Left
                            ' Worked example: W7.Top 160 with BackImage.Top 150 gives 0.5, which
                            ' rounds to 0, so this West card gets no vertical step.
                            MoveWTIncrement = CInt((W7.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W7.Left - BackImage.Left) / 20)
                            WC7T = BackImage.Top
                            WC7L = BackImage.Left
                            MoveCardW7()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 7: East first, North last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 7, leading dealer 2's round.
                            MoveCardE7()
                        Else
                            FirstTime = ""
                            FinalET = E7.Top
                            FinalEL = E7.Left
                            MoveETIncrement = CInt((E7.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E7.Left - BackImage.Left) / 20)
                            EC7T = BackImage.Top
                            EC7L = BackImage.Left
                            MoveCardE7()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS7()
                        Else
                            FirstTime = ""
                            FinalST = S7.Top
                            FinalEL = S7.Left
                            MoveSTIncrement = CInt((S7.Top - BackImage.Top) / 20)
                            ' Worked example: S7.Left 260 with BackImage.Left 300 gives -40 / 20 =
                            ' -2 exactly.
                            MoveSLIncrement = CInt((S7.Left - BackImage.Left) / 20)
                            SC7T = BackImage.Top
                            SC7L = BackImage.Left
                            MoveCardS7()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW7()
                        Else
                            FirstTime = ""
                            FinalWT = W7.Top
                            FinalWL = W7.Left
                            MoveWTIncrement = CInt((W7.Top - BackImage.Top) / 20)
                            ' Worked example: W7.Left 45 with BackImage.Left 300 gives -255 / 20 =
                            ' -12.75, which rounds to -13. Twenty steps cover -260, ending at 40,
                            ' 5 past.
                            MoveWLIncrement = CInt((W7.Left - BackImage.Left) / 20)
                            WC7T = BackImage.Top
                            WC7L = BackImage.Left
                            MoveCardW7()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN7()
                        Else
                            FirstTime = ""
                            FinalNT = N7.Top
                            FinalNL = N7.Left
                            MoveNTIncrement = CInt((N7.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N7.Left - BackImage.Left) / 20)
                            NC7T = BackImage.Top
                            NC7L = BackImage.Left
                            ' North closes dealer 2's slot-7 round.
                            MoveCardN7()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 7: South first, East last.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 7, leading dealer 3's round.
                        MoveCardS7()
                    Else
                        FirstTime = ""
                        FinalST = S7.Top
                        FinalEL = S7.Left
                        MoveSTIncrement = CInt((S7.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S7.Left - BackImage.Left) / 20)
                        SC7T = BackImage.Top
                        SC7L = BackImage.Left
                        MoveCardS7()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW7()
                    Else
                        FirstTime = ""
                        FinalWT = W7.Top
                        FinalWL = W7.Left
                        ' Worked example: W7.Top 395 with BackImage.Top 150 gives 245 / 20 =
                        ' 12.25, which rounds to 12. Twenty steps cover 240, ending 5 short.
                        MoveWTIncrement = CInt((W7.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W7.Left - BackImage.Left) / 20)
                        WC7T = BackImage.Top
                        WC7L = BackImage.Left
                        MoveCardW7()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN7()
                    Else
                        FirstTime = ""
                        FinalNT = N7.Top
                        FinalNL = N7.Left
                        MoveNTIncrement = CInt((N7.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N7.Left - BackImage.Left) / 20)
                        NC7T = BackImage.Top
                        NC7L = BackImage.Left
                        ' North is third under dealer 3 for slot 7.
                        MoveCardN7()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE7()
                    Else
                        FirstTime = ""
                        FinalET = E7.Top
                        FinalEL = E7.Left
                        MoveETIncrement = CInt((E7.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E7.Left - BackImage.Left) / 20)
                        EC7T = BackImage.Top
                        EC7L = BackImage.Left
                        ' East closes the CTL 6 block under dealer 3.
                        MoveCardE7()
                    End If
                End If
            End If
        ElseIf CTL = 7 Then
            ' CTL 7 deals into slot 8 (W8, N8, E8, S8), with start values in WC8, NC8, EC8 and
            ' SC8. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' When the distance is an exact multiple of 20, the Double from "/" is already
                ' whole and CInt returns it unchanged, so such targets pick up no rounding gap.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 8. No field is written before
                            ' the call.
                            MoveCardW8()
                        Else
                            FirstTime = ""
                            FinalWT = W8.Top
                            FinalWL = W8.Left
                            ' Worked example: W8.Top 285 with BackImage.Top 150 gives 135 / 20 =
                            ' 6.75, which rounds to 7. Twenty steps cover 140, ending 5 past.
                            MoveWTIncrement = CInt((W8.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W8.Left - BackImage.Left) / 20)
                            WC8T = BackImage.Top
                            WC8L = BackImage.Left
                            MoveCardW8()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN8()
                        Else
                            FirstTime = ""
                            FinalNT = N8.Top
                            FinalNL = N8.Left
                            ' Worked example: N8.Top 100 with BackImage.Top 150 gives -50 / 20 =
                            ' -2.5, which CInt rounds to -2. Twenty steps cover -40, ending 10
                            ' short.
                            MoveNTIncrement = CInt((N8.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N8.Left - BackImage.Left) / 20)
                            NC8T = BackImage.Top
                            NC8L = BackImage.Left
                            MoveCardN8()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE8()
                        Else
                            FirstTime = ""
                            FinalET = E8.Top
                            FinalEL = E8.Left
                            MoveETIncrement = CInt((E8.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E8.Left - BackImage.Left) / 20)
                            EC8T = BackImage.Top
                            EC8L = BackImage.Left
                            ' East slot 8 starts moving on this setup tick.
                            MoveCardE8()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS8()
                        Else
                            FirstTime = ""
                            FinalST = S8.Top
                            FinalEL = S8.Left
                            ' Worked example: S8.Top 610 with BackImage.Top 150 gives 460 / 20 =
                            ' 23 exactly.
                            MoveSTIncrement = CInt((S8.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S8.Left - BackImage.Left) / 20)
                            SC8T = BackImage.Top
                            SC8L = BackImage.Left
                            MoveCardS8()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 8: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 8, leading dealer 1's round.
                            MoveCardN8()
                        Else
                            FirstTime = ""
                            FinalNT = N8.Top
                            FinalNL = N8.Left
                            MoveNTIncrement = CInt((N8.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N8.Left - BackImage.Left) / 20)
                            NC8T = BackImage.Top
                            NC8L = BackImage.Left
                            MoveCardN8()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE8()
                        Else
                            FirstTime = ""
                            FinalET = E8.Top
                            FinalEL = E8.Left
                            ' Worked example: E8.Top 70 with BackImage.Top 150 gives -80 / 20 = -4
                            ' exactly.
                            MoveETIncrement = CInt((E8.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E8.Left - BackImage.Left) / 20)
                            EC8T = BackImage.Top
                            EC8L = BackImage.Left
                            MoveCardE8()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS8()
                        Else
                            FirstTime = ""
                            FinalST = S8.Top
                            FinalEL = S8.Left
                            ' Worked example: S8.Top 375 with BackImage.Top 150 gives 225 / 20 =
                            ' 11.25, which rounds to 11. Twenty steps cover 220, ending 5 short.
                            MoveSTIncrement = CInt((S8.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S8.Left - BackImage.Left) / 20)
                            SC8T = BackImage.Top
                            SC8L = BackImage.Left
                            MoveCardS8()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW8()
                        Else
                            FirstTime = ""
                            FinalWT = W8.Top
                            FinalWL = W8.Left
                            MoveWTIncrement = CInt((W8.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W8.Left - BackImage.Left) / 20)
                            WC8T = BackImage.Top
                            WC8L = BackImage.Left
                            ' West is dealer 1's last seat for slot 8.
                            MoveCardW8()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 8: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 8, leading dealer 2's round.
                            MoveCardE8()
                        Else
                            FirstTime = ""
                            FinalET = E8.Top
                            FinalEL = E8.Left
                            MoveETIncrement = CInt((E8.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E8.Left - BackImage.Left) / 20)
                            EC8T = BackImage.Top
                            EC8L = BackImage.Left
                            MoveCardE8()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS8()
                        Else
                            FirstTime = ""
                            FinalST = S8.Top
                            FinalEL = S8.Left
                            ' Worked example: S8.Top 545 with BackImage.Top 150 gives 395 / 20 =
                            ' 19.75, which rounds to 20. Twenty steps cover 400, ending 5 past.
                            MoveSTIncrement = CInt((S8.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S8.Left - BackImage.Left) / 20)
                            SC8T = BackImage.Top
                            SC8L = BackImage.Left
                            MoveCardS8()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW8()
                        Else
                            FirstTime = ""
                            FinalWT = W8.Top
                            FinalWL = W8.Left
                            ' Worked example: W8.Top 65 with BackImage.Top 150 gives -85 / 20 =
                            ' -4.25, which rounds to -4. Twenty steps cover -80, ending 5 short.
                            MoveWTIncrement = CInt((W8.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W8.Left - BackImage.Left) / 20)
                            WC8T = BackImage.Top
                            WC8L = BackImage.Left
                            MoveCardW8()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN8()
                        Else
                            FirstTime = ""
                            FinalNT = N8.Top
                            FinalNL = N8.Left
                            MoveNTIncrement = CInt((N8.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N8.Left - BackImage.Left) / 20)
                            NC8T = BackImage.Top
                            NC8L = BackImage.Left
                            ' North closes dealer 2's slot-8 round.
                            MoveCardN8()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 8: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 8, leading dealer 3's round.
                        MoveCardS8()
                    Else
                        FirstTime = ""
                        FinalST = S8.Top
                        FinalEL = S8.Left
                        MoveSTIncrement = CInt((S8.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S8.Left - BackImage.Left) / 20)
                        SC8T = BackImage.Top
                        SC8L = BackImage.Left
                        MoveCardS8()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW8()
                    Else
                        FirstTime = ""
                        FinalWT = W8.Top
                        FinalWL = W8.Left
                        ' Worked example: W8.Top 450 with BackImage.Top 150 gives 300 / 20 = 15
                        ' exactly.
                        MoveWTIncrement = CInt((W8.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W8.Left - BackImage.Left) / 20)
                        WC8T = BackImage.Top
                        WC8L = BackImage.Left
                        MoveCardW8()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN8()
                    Else
                        FirstTime = ""
                        FinalNT = N8.Top
                        FinalNL = N8.Left
                        MoveNTIncrement = CInt((N8.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N8.Left - BackImage.Left) / 20)
                        NC8T = BackImage.Top
                        NC8L = BackImage.Left
                        ' North is third under dealer 3 for slot 8.
                        MoveCardN8()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE8()
                    Else
                        FirstTime = ""
                        FinalET = E8.Top
                        FinalEL = E8.Left
                        MoveETIncrement = CInt((E8.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E8.Left - BackImage.Left) / 20)
                        EC8T = BackImage.Top
                        EC8L = BackImage.Left
                        ' East closes the CTL 7 block under dealer 3.
                        MoveCardE8()
                    End If
                End If
            End If
        ElseIf CTL = 8 Then
            ' CTL 8 deals into slot 9 (W9, N9, E9, S9), with start values in WC9, NC9, EC9 and
            ' SC9. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' CTL picks the slot, while CurrentDealer and IX together pick the seat. Only one
                ' of the sixteen seat arms in a block can run on a tick.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 9. It sees WC9T and WC9L as
                            ' the previous tick left them.
                            MoveCardW9()
                        Else
                            FirstTime = ""
                            FinalWT = W9.Top
                            FinalWL = W9.Left
                            MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
                            ' Worked example: W9.Left 620 and BackImage.Left 400 give 220 / 20 =
                            ' 11 exactly, so twenty steps of 11 land on the target.
                            MoveWLIncrement = CInt((W9.Left - BackImage.Left) / 20)
                            WC9T = BackImage.Top
                            WC9L = BackImage.Left
                            MoveCardW9()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN9()
                        Else
                            FirstTime = ""
                            FinalNT = N9.Top
                            FinalNL = N9.Left
                            ' Worked example: N9.Top 60 with BackImage.Top 150 gives -90 / 20 =
                            ' -4.5, which CInt rounds to -4. Twenty steps cover -80, ending 10
                            ' short.
                            MoveNTIncrement = CInt((N9.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N9.Left - BackImage.Left) / 20)
                            NC9T = BackImage.Top
                            NC9L = BackImage.Left
                            MoveCardN9()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE9()
                        Else
                            FirstTime = ""
                            FinalET = E9.Top
                            FinalEL = E9.Left
                            ' Worked example: E9.Top 230 with BackImage.Top 150 gives 80 / 20 = 4
                            ' exactly.
                            MoveETIncrement = CInt((E9.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E9.Left - BackImage.Left) / 20)
                            EC9T = BackImage.Top
                            EC9L = BackImage.Left
                            MoveCardE9()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS9()
                        Else
                            FirstTime = ""
                            FinalST = S9.Top
                            FinalEL = S9.Left
                            ' Worked example: S9.Top 560 with BackImage.Top 150 gives 410 / 20 =
                            ' 20.5, which CInt rounds to 20. Twenty steps cover 400, ending 10
                            ' short.
                            MoveSTIncrement = CInt((S9.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S9.Left - BackImage.Left) / 20)
                            SC9T = BackImage.Top
                            SC9L = BackImage.Left
                            MoveCardS9()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 9: North first, West last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 9, leading dealer 1's round.
                            MoveCardN9()
                        Else
                            FirstTime = ""
                            FinalNT = N9.Top
                            FinalNL = N9.Left
                            MoveNTIncrement = CInt((N9.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N9.Left - BackImage.Left) / 20)
                            NC9T = BackImage.Top
                            NC9L = BackImage.Left
                            MoveCardN9()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE9()
                        Else
                            FirstTime = ""
                            FinalET = E9.Top
                            FinalEL = E9.Left
                            ' Worked example: E9.Top 150, equal to BackImage.Top, gives a step of
                            ' 0, so this card moves only sideways.
                            MoveETIncrement = CInt((E9.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E9.Left - BackImage.Left) / 20)
                            EC9T = BackImage.Top
                            EC9L = BackImage.Left
                            MoveCardE9()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS9()
                        Else
                            FirstTime = ""
                            FinalST = S9.Top
                            FinalEL = S9.Left
                            ' Worked example: S9.Top 415 with BackImage.Top 150 gives 265 / 20 =
                            ' 13.25, which rounds to 13. Twenty steps cover 260, ending 5 short.
                            MoveSTIncrement = CInt((S9.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S9.Left - BackImage.Left) / 20)
                            SC9T = BackImage.Top
                            SC9L = BackImage.Left
                            MoveCardS9()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW9()
                        Else
                            FirstTime = ""
                            FinalWT = W9.Top
                            FinalWL = W9.Left
                            ' Worked example: W9.Top 185 with BackImage.Top 150 gives 35 / 20 =
                            ' 1.75, which rounds to 2. Twenty steps cover 40, ending 5 past.
                            MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W9.Left - BackImage.Left) / 20)
                            WC9T = BackImage.Top
                            WC9L = BackImage.Left
                            MoveCardW9()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 9: East first, North last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 9, leading dealer 2's round.
                            MoveCardE9()
                        Else
                            FirstTime = ""
                            FinalET = E9.Top
                            FinalEL = E9.Left
                            MoveETIncrement = CInt((E9.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E9.Left - BackImage.Left) / 20)
                            EC9T = BackImage.Top
                            EC9L = BackImage.Left
                            MoveCardE9()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS9()
                        Else
                            FirstTime = ""
                            FinalST = S9.Top
                            FinalEL = S9.Left
                            ' Worked example: S9.Top 330 with BackImage.Top 150 gives 180 / 20 = 9
                            ' exactly.
                            MoveSTIncrement = CInt((S9.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S9.Left - BackImage.Left) / 20)
                            SC9T = BackImage.Top
                            SC9L = BackImage.Left
                            MoveCardS9()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW9()
                        Else
                            FirstTime = ""
                            FinalWT = W9.Top
                            FinalWL = W9.Left
                            ' Worked example: W9.Top 130 with BackImage.Top 150 gives -20 / 20 =
                            ' -1, a one-pixel upward step.
                            MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W9.Left - BackImage.Left) / 20)
                            WC9T = BackImage.Top
                            WC9L = BackImage.Left
                            MoveCardW9()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN9()
                        Else
                            FirstTime = ""
                            FinalNT = N9.Top
                            FinalNL = N9.Left
                            MoveNTIncrement = CInt((N9.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N9.Left - BackImage.Left) / 20)
                            NC9T = BackImage.Top
                            NC9L = BackImage.Left
                            ' North closes dealer 2's slot-9 round.
                            MoveCardN9()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 9: South first, East last.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 9, leading dealer 3's round.
                        MoveCardS9()
                    Else
                        FirstTime = ""
                        FinalST = S9.Top
                        FinalEL = S9.Left
                        MoveSTIncrement = CInt((S9.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S9.Left - BackImage.Left) / 20)
                        SC9T = BackImage.Top
                        SC9L = BackImage.Left
                        MoveCardS9()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW9()
                    Else
                        FirstTime = ""
                        FinalWT = W9.Top
                        FinalWL = W9.Left
                        ' Worked example: W9.Top 210 with BackImage.Top 150 gives 60 / 20 = 3
                        ' exactly.
                        MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W9.Left - BackImage.Left) / 20)
                        WC9T = BackImage.Top
                        WC9L = BackImage.Left
                        MoveCardW9()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN9()
                    Else
                        FirstTime = ""
                        FinalNT = N9.Top
                        FinalNL = N9.Left
                        ' Worked example: N9.Top 115 with BackImage.Top 150 gives -35 / 20 =
                        ' -1.75, which rounds to -2. Twenty steps cover -40, ending 5 past.
                        MoveNTIncrement = CInt((N9.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N9.Left - BackImage.Left) / 20)
                        NC9T = BackImage.Top
                        NC9L = BackImage.Left
                        MoveCardN9()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE9()
                    Else
                        FirstTime = ""
                        FinalET = E9.Top
                        FinalEL = E9.Left
                        MoveETIncrement = CInt((E9.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E9.Left - BackImage.Left) / 20)
                        EC9T = BackImage.Top
                        EC9L = BackImage.Left
                        ' East closes the CTL 8 block under dealer 3.
                        MoveCardE9()
                    End If
                End If
            End If
        ElseIf CTL = 9 Then
            ' CTL 9 deals into slot 10 (W10, N10, E10, S10), with start values in WC10, NC10, EC10
            ' and SC10. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' The names ending in 10 here, such as W10 and WC10T, go with CTL 9. Every CTL
                ' value n reads and writes the names ending in n + 1.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 10. No field is written
                            ' before the call.
                            MoveCardW10()
                        Else
                            FirstTime = ""
                            FinalWT = W10.Top
                            FinalWL = W10.Left
                            ' Worked example: W10.Top 30 with BackImage.Top 150 gives -120 / 20 =
                            ' -6 exactly.
                            MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W10.Left - BackImage.Left) / 20)
                            WC10T = BackImage.Top
                            WC10L = BackImage.Left
                            MoveCardW10()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN10()
                        Else
                            FirstTime = ""
                            FinalNT = N10.Top
                            FinalNL = N10.Left
                            ' Worked example: N10.Top 125 with BackImage.Top 150 gives -25 / 20 =
                            ' -1.25, which rounds to -1. Twenty steps cover -20, ending 5 short.
                            MoveNTIncrement = CInt((N10.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N10.Left - BackImage.Left) / 20)
                            NC10T = BackImage.Top
                            NC10L = BackImage.Left
                            MoveCardN10()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE10()
                        Else
                            FirstTime = ""
                            FinalET = E10.Top
                            FinalEL = E10.Left
                            ' Worked example: E10.Top 205 with BackImage.Top 150 gives 55 / 20 =
                            ' 2.75, which rounds to 3. Twenty steps cover 60, ending 5 past.
                            MoveETIncrement = CInt((E10.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E10.Left - BackImage.Left) / 20)
                            EC10T = BackImage.Top
                            EC10L = BackImage.Left
                            MoveCardE10()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS10()
                        Else
                            FirstTime = ""
                            FinalST = S10.Top
                            FinalEL = S10.Left
                            ' Worked example: S10.Top 630 with BackImage.Top 150 gives 480 / 20 =
                            ' 24 exactly.
                            MoveSTIncrement = CInt((S10.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S10.Left - BackImage.Left) / 20)
                            SC10T = BackImage.Top
                            SC10L = BackImage.Left
                            MoveCardS10()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 10: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 10, leading dealer 1's
                            ' round.
                            MoveCardN10()
                        Else
                            FirstTime = ""
                            FinalNT = N10.Top
                            FinalNL = N10.Left
                            MoveNTIncrement = CInt((N10.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N10.Left - BackImage.Left) / 20)
                            NC10T = BackImage.Top
                            NC10L = BackImage.Left
                            MoveCardN10()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE10()
                        Else
                            FirstTime = ""
                            FinalET = E10.Top
                            FinalEL = E10.Left
                            ' Worked example: E10.Top 90 with BackImage.Top 150 gives -60 / 20 =
                            ' -3 exactly.
                            MoveETIncrement = CInt((E10.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E10.Left - BackImage.Left) / 20)
                            EC10T = BackImage.Top
                            EC10L = BackImage.Left
                            MoveCardE10()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS10()
                        Else
                            FirstTime = ""
                            FinalST = S10.Top
                            FinalEL = S10.Left
                            ' Worked example: S10.Top 510 with BackImage.Top 150 gives 360 / 20 =
                            ' 18 exactly.
                            MoveSTIncrement = CInt((S10.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S10.Left - BackImage.Left) / 20)
                            SC10T = BackImage.Top
                            SC10L = BackImage.Left
                            MoveCardS10()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW10()
                        Else
                            FirstTime = ""
                            FinalWT = W10.Top
                            FinalWL = W10.Left
                            ' Worked example: W10.Top 370 with BackImage.Top 150 gives 220 / 20 =
                            ' 11 exactly.
                            MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W10.Left - BackImage.Left) / 20)
                            WC10T = BackImage.Top
                            WC10L = BackImage.Left
                            MoveCardW10()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 10: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 10, leading dealer 2's round.
                            MoveCardE10()
                        Else
                            FirstTime = ""
                            FinalET = E10.Top
                            FinalEL = E10.Left
                            MoveETIncrement = CInt((E10.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E10.Left - BackImage.Left) / 20)
                            EC10T = BackImage.Top
                            EC10L = BackImage.Left
                            MoveCardE10()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS10()
                        Else
                            FirstTime = ""
                            FinalST = S10.Top
                            FinalEL = S10.Left
                            ' Worked example: S10.Top 590 with BackImage.Top 150 gives 440 / 20 =
                            ' 22 exactly.
                            MoveSTIncrement = CInt((S10.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S10.Left - BackImage.Left) / 20)
                            SC10T = BackImage.Top
                            SC10L = BackImage.Left
                            MoveCardS10()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW10()
                        Else
                            FirstTime = ""
                            FinalWT = W10.Top
                            FinalWL = W10.Left
                            ' Worked example: W10.Top 135 with BackImage.Top 150 gives -15 / 20 =
                            ' -0.75, which rounds to -1. Twenty steps cover -20, ending 5 past.
                            MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W10.Left - BackImage.Left) / 20)
                            WC10T = BackImage.Top
                            WC10L = BackImage.Left
                            MoveCardW10()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN10()
                        Else
                            FirstTime = ""
                            FinalNT = N10.Top
                            FinalNL = N10.Left
                            MoveNTIncrement = CInt((N10.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N10.Left - BackImage.Left) / 20)
                            NC10T = BackImage.Top
                            NC10L = BackImage.Left
                            ' North closes dealer 2's slot-10 round.
                            MoveCardN10()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 10: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 10, leading dealer 3's round.
                        MoveCardS10()
                    Else
                        FirstTime = ""
                        FinalST = S10.Top
                        FinalEL = S10.Left
                        MoveSTIncrement = CInt((S10.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S10.Left - BackImage.Left) / 20)
                        SC10T = BackImage.Top
                        SC10L = BackImage.Left
                        MoveCardS10()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW10()
                    Else
                        FirstTime = ""
                        FinalWT = W10.Top
                        FinalWL = W10.Left
                        ' Worked example: W10.Top 260 with BackImage.Top 150 gives 110 / 20 = 5.5,
                        ' which CInt rounds to 6. Twenty steps cover 120, ending 10 past.
                        MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W10.Left - BackImage.Left) / 20)
                        WC10T = BackImage.Top
                        WC10L = BackImage.Left
                        MoveCardW10()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN10()
                    Else
                        FirstTime = ""
                        FinalNT = N10.Top
                        FinalNL = N10.Left
                        ' Worked example: N10.Top 5 with BackImage.Top 150 gives -145 / 20 =
                        ' -7.25, which rounds to -7. Twenty steps cover -140, ending 5 short.
                        MoveNTIncrement = CInt((N10.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N10.Left - BackImage.Left) / 20)
                        NC10T = BackImage.Top
                        NC10L = BackImage.Left
                        MoveCardN10()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE10()
                    Else
                        FirstTime = ""
                        FinalET = E10.Top
                        FinalEL = E10.Left
                        MoveETIncrement = CInt((E10.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E10.Left - BackImage.Left) / 20)
                        EC10T = BackImage.Top
                        EC10L = BackImage.Left
                        ' East closes the CTL 9 block under dealer 3.
                        MoveCardE10()
                    End If
                End If
            End If
        ElseIf CTL = 10 Then
            ' CTL 10 deals into slot 11 (W11, N11, E11, S11), with start values in WC11, NC11,
            ' EC11 and SC11. Dealer 0 goes West, North, East, South while IY is 0.
            If DataVariables.CurrentDealer = 0 Then
                ' Slot 11's start pairs, WC11 through SC11, are written only by the arms in this
                ' block. The start pairs of earlier slots are left as they were.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 11. It sees WC11T and WC11L
                            ' as the previous tick left them.
                            MoveCardW11()
                        Else
                            FirstTime = ""
                            FinalWT = W11.Top
                            FinalWL = W11.Left
                            ' Worked example: W11.Top 310 with BackImage.Top 150 gives 160 / 20 =
                            ' 8 exactly.
                            MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
                            ' Worked example: W11.Left 200 with BackImage.Left 300 gives -100 / 20
                            ' = -5 exactly.
                            MoveWLIncrement = CInt((W11.Left - BackImage.Left) / 20)
                            WC11T = BackImage.Top
                            WC11L = BackImage.Left
                            MoveCardW11()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN11()
                        Else
                            FirstTime = ""
                            FinalNT = N11.Top
                            FinalNL = N11.Left
                            ' Worked example: N11.Top 70 with BackImage.Top 150 gives -80 / 20 =
                            ' -4 exactly.
                            MoveNTIncrement = CInt((N11.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N11.Left - BackImage.Left) / 20)
                            NC11T = BackImage.Top
                            NC11L = BackImage.Left
                            MoveCardN11()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE11()
                        Else
                            FirstTime = ""
                            FinalET = E11.Top
                            FinalEL = E11.Left
                            ' Worked example: E11.Top 270 with BackImage.Top 150 gives 120 / 20 =
                            ' 6 exactly.
                            MoveETIncrement = CInt((E11.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E11.Left - BackImage.Left) / 20)
                            EC11T = BackImage.Top
                            EC11L = BackImage.Left
                            MoveCardE11()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS11()
                        Else
                            FirstTime = ""
                            FinalST = S11.Top
                            FinalEL = S11.Left
                            ' Worked example: S11.Top 640 with BackImage.Top 150 gives 490 / 20 =
                            ' 24.5, which CInt rounds to 24. Twenty steps cover 480, ending 10
                            ' short.
                            MoveSTIncrement = CInt((S11.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S11.Left - BackImage.Left) / 20)
                            SC11T = BackImage.Top
                            SC11L = BackImage.Left
                            MoveCardS11()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 11: North first, West last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 11, leading dealer 1's
                            ' round.
                            MoveCardN11()
                        Else
                            FirstTime = ""
                            FinalNT = N11.Top
                            FinalNL = N11.Left
                            MoveNTIncrement = CInt((N11.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N11.Left - BackImage.Left) / 20)
                            NC11T = BackImage.Top
                            NC11L = BackImage.Left
                            MoveCardN11()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE11()
                        Else
                            FirstTime = ""
                            FinalET = E11.Top
                            FinalEL = E11.Left
                            ' Worked example: E11.Top 175 with BackImage.Top 150 gives 25 / 20 =
                            ' 1.25, which rounds to 1. Twenty steps cover 20, ending 5 short.
                            MoveETIncrement = CInt((E11.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E11.Left - BackImage.Left) / 20)
                            EC11T = BackImage.Top
                            EC11L = BackImage.Left
                            MoveCardE11()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS11()
                        Else
                            FirstTime = ""
                            FinalST = S11.Top
                            FinalEL = S11.Left
                            ' Worked example: S11.Top 480 with BackImage.Top 150 gives 330 / 20 =
                            ' 16.5, which CInt rounds to 16. Twenty steps cover 320, ending 10
                            ' short.
                            MoveSTIncrement = CInt((S11.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S11.Left - BackImage.Left) / 20)
                            SC11T = BackImage.Top
                            SC11L = BackImage.Left
                            MoveCardS11()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW11()
                        Else
                            FirstTime = ""
                            FinalWT = W11.Top
                            FinalWL = W11.Left
                            ' Worked example: W11.Top 150, level with BackImage.Top, gives a step
                            ' of 0, so this card moves only sideways.
                            MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W11.Left - BackImage.Left) / 20)
                            WC11T = BackImage.Top
                            WC11L = BackImage.Left
                            MoveCardW11()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 11: East first, North last, while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 11, leading dealer 2's round.
                            MoveCardE11()
                        Else
                            FirstTime = ""
                            FinalET = E11.Top
                            FinalEL = E11.Left
                            MoveETIncrement = CInt((E11.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E11.Left - BackImage.Left) / 20)
                            EC11T = BackImage.Top
                            EC11L = BackImage.Left
                            MoveCardE11()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS11()
                        Else
                            FirstTime = ""
                            FinalST = S11.Top
                            FinalEL = S11.Left
                            ' Worked example: S11.Top 690 with BackImage.Top 150 gives 540 / 20 =
                            ' 27 exactly.
                            MoveSTIncrement = CInt((S11.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S11.Left - BackImage.Left) / 20)
                            SC11T = BackImage.Top
                            SC11L = BackImage.Left
                            MoveCardS11()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW11()
                        Else
                            FirstTime = ""
                            FinalWT = W11.Top
                            FinalWL = W11.Left
                            ' Worked example: W11.Top 345 with BackImage.Top 150 gives 195 / 20 =
                            ' 9.75, which rounds to 10. Twenty steps cover 200, ending 5 past.
                            MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W11.Left - BackImage.Left) / 20)
                            WC11T = BackImage.Top
                            WC11L = BackImage.Left
                            MoveCardW11()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN11()
                        Else
                            FirstTime = ""
                            FinalNT = N11.Top
                            FinalNL = N11.Left
                            MoveNTIncrement = CInt((N11.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N11.Left - BackImage.Left) / 20)
                            NC11T = BackImage.Top
                            NC11L = BackImage.Left
                            ' North closes dealer 2's slot-11 round.
                            MoveCardN11()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 11: South first, East last.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 11, leading dealer 3's round.
                        MoveCardS11()
                    Else
                        FirstTime = ""
                        FinalST = S11.Top
                        FinalEL = S11.Left
                        MoveSTIncrement = CInt((S11.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S11.Left - BackImage.Left) / 20)
                        SC11T = BackImage.Top
                        SC11L = BackImage.Left
                        MoveCardS11()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW11()
                    Else
                        FirstTime = ""
                        FinalWT = W11.Top
                        FinalWL = W11.Left
                        ' Worked example: W11.Top 80 with BackImage.Top 150 gives -70 / 20 = -3.5,
                        ' which CInt rounds to -4. Twenty steps cover -80, ending 10 past.
                        MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
                        MoveWLIncrement = CInt((W11.Left - BackImage.Left) / 20)
                        WC11T = BackImage.Top
                        WC11L = BackImage.Left
                        MoveCardW11()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN11()
                    Else
                        FirstTime = ""
                        FinalNT = N11.Top
                        FinalNL = N11.Left
                        ' Worked example: N11.Top 35 with BackImage.Top 150 gives -115 / 20 =
                        ' -5.75, which rounds to -6. Twenty steps cover -120, ending 5 past.
                        MoveNTIncrement = CInt((N11.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N11.Left - BackImage.Left) / 20)
                        NC11T = BackImage.Top
                        NC11L = BackImage.Left
                        MoveCardN11()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE11()
                    Else
                        FirstTime = ""
                        FinalET = E11.Top
                        FinalEL = E11.Left
                        MoveETIncrement = CInt((E11.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E11.Left - BackImage.Left) / 20)
                        EC11T = BackImage.Top
                        EC11L = BackImage.Left
                        ' East closes the CTL 10 block under dealer 3.
                        MoveCardE11()
                    End If
                End If
            End If
        ElseIf CTL = 11 Then
            ' CTL 11 is the last slot handled here, slot 12 (W12, N12, E12, S12), with start
            ' values in WC12, NC12, EC12 and SC12. A CTL of 12 or more matches no branch, so the
            ' tick then does nothing unless an IZ state applies.
            If DataVariables.CurrentDealer = 0 Then
                ' Each slot-12 setup writes its seat's shared target and step fields, replacing
                ' whatever that seat's slot-11 card left there.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the West continuation for slot 12. No field is written
                            ' before the call.
                            MoveCardW12()
                        Else
                            FirstTime = ""
                            FinalWT = W12.Top
                            FinalWL = W12.Left
                            ' Worked example: W12.Top 290 with BackImage.Top 150 gives 140 / 20 =
                            ' 7 exactly.
                            MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W12.Left - BackImage.Left) / 20)
                            WC12T = BackImage.Top
                            WC12L = BackImage.Left
                            MoveCardW12()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardN12()
                        Else
                            FirstTime = ""
                            FinalNT = N12.Top
                            FinalNL = N12.Left
                            ' Worked example: N12.Top 95 with BackImage.Top 150 gives -55 / 20 =
                            ' -2.75, which rounds to -3. Twenty steps cover -60, ending 5 past.
                            MoveNTIncrement = CInt((N12.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N12.Left - BackImage.Left) / 20)
                            NC12T = BackImage.Top
                            NC12L = BackImage.Left
                            MoveCardN12()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardE12()
                        Else
                            FirstTime = ""
                            FinalET = E12.Top
                            FinalEL = E12.Left
                            ' Worked example: E12.Top 215 with BackImage.Top 150 gives 65 / 20 =
                            ' 3.25, which rounds to 3. Twenty steps cover 60, ending 5 short.
                            MoveETIncrement = CInt((E12.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E12.Left - BackImage.Left) / 20)
                            EC12T = BackImage.Top
                            EC12L = BackImage.Left
                            MoveCardE12()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardS12()
                        Else
                            FirstTime = ""
                            FinalST = S12.Top
                            FinalEL = S12.Left
                            ' Worked example: S12.Top 670 with BackImage.Top 150 gives 520 / 20 =
                            ' 26 exactly.
                            MoveSTIncrement = CInt((S12.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S12.Left - BackImage.Left) / 20)
                            SC12T = BackImage.Top
                            SC12L = BackImage.Left
                            MoveCardS12()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 1 Then
                ' Dealer 1, slot 12: North, East, South, West while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the North continuation for slot 12, leading dealer 1's
                            ' round.
                            MoveCardN12()
                        Else
                            FirstTime = ""
                            FinalNT = N12.Top
                            FinalNL = N12.Left
                            MoveNTIncrement = CInt((N12.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N12.Left - BackImage.Left) / 20)
                            NC12T = BackImage.Top
                            NC12L = BackImage.Left
                            MoveCardN12()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardE12()
                        Else
                            FirstTime = ""
                            FinalET = E12.Top
                            FinalEL = E12.Left
                            ' Worked example: E12.Top 150, equal to BackImage.Top, gives a step of
                            ' 0, so this card moves only sideways.
                            MoveETIncrement = CInt((E12.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E12.Left - BackImage.Left) / 20)
                            EC12T = BackImage.Top
                            EC12L = BackImage.Left
                            MoveCardE12()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardS12()
                        Else
                            FirstTime = ""
                            FinalST = S12.Top
                            FinalEL = S12.Left
                            ' Worked example: S12.Top 505 with BackImage.Top 150 gives 355 / 20 =
                            ' 17.75, which rounds to 18. Twenty steps cover 360, ending 5 past.
                            MoveSTIncrement = CInt((S12.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S12.Left - BackImage.Left) / 20)
                            SC12T = BackImage.Top
                            SC12L = BackImage.Left
                            MoveCardS12()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardW12()
                        Else
                            FirstTime = ""
                            FinalWT = W12.Top
                            FinalWL = W12.Left
                            ' Worked example: W12.Top 110 with BackImage.Top 150 gives -40 / 20 =
                            ' -2 exactly.
                            MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W12.Left - BackImage.Left) / 20)
                            WC12T = BackImage.Top
                            WC12L = BackImage.Left
                            MoveCardW12()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 2 Then
                ' Dealer 2, slot 12: East, South, West, North while IY is 0.
                If IY = 0 Then
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' This is the East continuation for slot 12, leading dealer 2's round.
                            MoveCardE12()
                        Else
                            FirstTime = ""
                            FinalET = E12.Top
                            FinalEL = E12.Left
                            MoveETIncrement = CInt((E12.Top - BackImage.Top) / 20)
                            MoveELIncrement = CInt((E12.Left - BackImage.Left) / 20)
                            EC12T = BackImage.Top
                            EC12L = BackImage.Left
                            MoveCardE12()
                        End If
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            MoveCardS12()
                        Else
                            FirstTime = ""
                            FinalST = S12.Top
                            FinalEL = S12.Left
                            ' Worked example: S12.Top 630 with BackImage.Top 150 gives 480 / 20 =
                            ' 24 exactly.
                            MoveSTIncrement = CInt((S12.Top - BackImage.Top) / 20)
                            MoveSLIncrement = CInt((S12.Left - BackImage.Left) / 20)
                            SC12T = BackImage.Top
                            SC12L = BackImage.Left
                            MoveCardS12()
                        End If
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            MoveCardW12()
                        Else
                            FirstTime = ""
                            FinalWT = W12.Top
                            FinalWL = W12.Left
                            ' Worked example: W12.Top 430 with BackImage.Top 150 gives 280 / 20 =
                            ' 14 exactly.
                            MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
                            MoveWLIncrement = CInt((W12.Left - BackImage.Left) / 20)
                            WC12T = BackImage.Top
                            WC12L = BackImage.Left
                            MoveCardW12()
                        End If
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            MoveCardN12()
                        Else
                            FirstTime = ""
                            FinalNT = N12.Top
                            FinalNL = N12.Left
                            MoveNTIncrement = CInt((N12.Top - BackImage.Top) / 20)
                            MoveNLIncrement = CInt((N12.Left - BackImage.Left) / 20)
                            NC12T = BackImage.Top
                            NC12L = BackImage.Left
                            ' North closes dealer 2's slot-12 round.
                            MoveCardN12()
                        End If
                    End If
                End If
            ElseIf DataVariables.CurrentDealer = 3 Then
                ' Dealer 3, slot 12: South, West, North, East.
                If IX = 0 Then
                    If FirstTime = "" Then
                        ' This is the South continuation for slot 12, leading dealer 3's round.
                        MoveCardS12()
                    Else
                        FirstTime = ""
                        FinalST = S12.Top
                        FinalEL = S12.Left
                        MoveSTIncrement = CInt((S12.Top - BackImage.Top) / 20)
                        MoveSLIncrement = CInt((S12.Left - BackImage.Left) / 20)
                        SC12T = BackImage.Top
                        SC12L = BackImage.Left
                        MoveCardS12()
                    End If
                ElseIf IX = 1 Then
                    If FirstTime = "" Then
                        MoveCardW12()
                    Else
                        FirstTime = ""
                        FinalWT = W12.Top
                        FinalWL = W12.Left
                        ' Worked example: W12.Top 210 with BackImage.Top 150 gives 60 / 20 = 3
                        ' exactly.
                        MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
                        ' Worked example: W12.Left 650 with BackImage.Left 300 gives 350 / 20 =
                        ' 17.5, which CInt rounds to 18. Twenty steps cover 360, ending 10 past.
                        MoveWLIncrement = CInt((W12.Left - BackImage.Left) / 20)
                        WC12T = BackImage.Top
                        WC12L = BackImage.Left
                        MoveCardW12()
                    End If
                ElseIf IX = 2 Then
                    If FirstTime = "" Then
                        MoveCardN12()
                    Else
                        FirstTime = ""
                        FinalNT = N12.Top
                        FinalNL = N12.Left
                        ' Worked example: N12.Top 0 with BackImage.Top 150 gives -150 / 20 = -7.5,
                        ' which CInt rounds to -8. Twenty steps cover -160, ending 10 above the
                        ' target.
                        MoveNTIncrement = CInt((N12.Top - BackImage.Top) / 20)
                        MoveNLIncrement = CInt((N12.Left - BackImage.Left) / 20)
                        NC12T = BackImage.Top
                        NC12L = BackImage.Left
                        MoveCardN12()
                    End If
                ElseIf IX = 3 Then
                    If FirstTime = "" Then
                        MoveCardE12()
                    Else
                        FirstTime = ""
                        FinalET = E12.Top
                        FinalEL = E12.Left
                        MoveETIncrement = CInt((E12.Top - BackImage.Top) / 20)
                        MoveELIncrement = CInt((E12.Left - BackImage.Left) / 20)
                        EC12T = BackImage.Top
                        EC12L = BackImage.Left
                        ' This last arm leaves FirstTime empty once it has run. A later tick with
                        ' the same CTL, dealer and IX only continues East slot 12.
                        MoveCardE12()
                    End If
                End If
            End If
        End If
    End Sub

End Class
