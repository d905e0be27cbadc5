Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one step of the deal animation each time it is called, then returns. A call either
    ''' spends a pause step, hands off to ContinueDeal2, or moves a single card one step toward its
    ''' seat's slot. CTL picks the slot number (CTL 0 is slot 1, up to CTL 11 for slot 12).
    ''' DataVariables.CurrentDealer and IX together pick the seat. FirstTime says whether the slide
    ''' path for the current card still has to be worked out. This method never advances CTL or IY,
    ''' and it changes IX only in the IZ = 9 branch.
    ''' </summary>
    Private Sub Deal()
        ' IZ values 10, 11 and 12 are pause steps. Each one uses up a whole call without moving a
        ' card, so the three of them give three idle calls. After that IZ is 0 and dealing resumes
        ' on the following call.
        If IZ = 10 Then
            ' Nothing else happens on this call. The Else branch below only runs when IZ is not
            ' 10, 11 or 12.
            IZ = 11
        ElseIf IZ = 11 Then
            ' This is the second idle call of the pause.
            IZ = 12
        ElseIf IZ = 12 Then
            ' This is the last idle call. Setting IZ to 0 here does not deal a card now; the next
            ' call goes through the Else branch.
            IZ = 0
        Else
            ' IZ = 9 is a two-call hand-off. The first call only sets IX to 1 and returns. The
            ' second call puts IX back to 0 and passes control to ContinueDeal2. If IX is neither
            ' 0 nor 1 when IZ is 9, neither case matches and the call falls through to the
            ' card-moving code below.
            If IZ = 9 Then
                ' Deal never changes IZ inside the IZ = 9 branch, so IX is what tells the two
                ' hand-off calls apart. The first call finds IX at 0 and only bumps it. The second
                ' call finds IX at 1 and hands off, as long as no other code has changed IZ in
                ' between.
                If IX = 0 Then
                    ' Using IX as a step flag here means IX carries no seat meaning while IZ is 9.
                    IX = IX + 1
                    ' Returning here means the first hand-off call moves no card. Without it, IX
                    ' would now be 1, and the code below would step whichever card IX 1 selects in
                    ' the current CTL round.
                    Exit Sub
                ElseIf IX = 1 Then
                    ' IX is reset before ContinueDeal2 runs, so that routine sees IX = 0.
                    IX = 0
                    ' ContinueDeal2 runs while IZ is still 9, because nothing in this branch
                    ' resets it. The next call of Deal starts from whatever IZ, CTL, IX and
                    ' FirstTime values that routine leaves behind.
                    ContinueDeal2()
                    ' Returning here keeps the card-moving code below from running on the same
                    ' call as ContinueDeal2.
                    Exit Sub
                End If
            End If
            ' First card round: every seat's card goes to slot 1 (W1, N1, E1, S1). All twelve CTL
            ' blocks follow the same seat rule. With seats counted 0 = west, 1 = north, 2 = east,
            ' 3 = south, the card goes to seat (CurrentDealer + IX) mod 4. For example, dealer 2
            ' with IX 3 gives (2 + 3) mod 4 = 1, which is north. A CTL value outside 0 to 11, or a
            ' dealer outside 0 to 3, matches no block, and the call does nothing.
            If CTL = 0 Then 'First card dealt
                ' With dealer 0, IX 0 to 3 deal in the order west, north, east, south.
                If DataVariables.CurrentDealer = 0 Then
                    ' For this dealer a card only moves while IY is 0. Any other IY value skips
                    ' the whole block, and the call moves nothing.
                    If IY = 0 Then
                        ' With dealer 0, IX 0 gives (0 + 0) mod 4 = 0, which is west. By the count
                        ' 4 × CTL + IX + 1, this is card 1 of the 48 that twelve rounds of four
                        ' seats can place. An IX of 4 or more matches none of these cases. Control
                        ' then drops out of the IY block, every later dealer and CTL test fails,
                        ' and nothing moves.
                        If IX = 0 Then
                            ' An empty FirstTime means this card's path was set up on an earlier
                            ' call, so the code only advances the card one more step. Any other
                            ' value means this is the card's first call, and the target and step
                            ' sizes must be worked out before the first move.
                            If FirstTime = "" Then
                                ' Nothing is recomputed on this path; the west Final, Increment
                                ' and WC1 values stay as the setup call left them. Deal only ever
                                ' clears FirstTime and never sets it, so other code must make it
                                ' non-empty before each new card. If it stays empty, a new card
                                ' lands on this move-only path and no path is worked out for it.
                                MoveCardW1()
                            Else
                                ' FirstTime is cleared first, so the next call for this same card
                                ' takes the short path above. If it were not cleared, the path
                                ' would be recomputed from the deck position every call, and the
                                ' card would never get past its first step.
                                FirstTime = ""
                                ' The slot's final position is recorded apart from the step sizes,
                                ' so the exact landing point is still known if the per-step values
                                ' are rounded or fractional.
                                FinalWT = W1.Top
                                ' FinalWT and FinalWL are shared by every west slot. Each west
                                ' setup in rounds 2 to 12 writes them again, so at any moment they
                                ' hold only the target of the most recently set up west card.
                                FinalWL = W1.Left
                                ' The distance from the deck to the slot is split into 20 equal
                                ' steps. For example, BackImage.Top 40 and W1.Top 240 give (240 -
                                ' 40) / 20 = 10 per step.
                                MoveWTIncrement = ((W1.Top - BackImage.Top) / 20)
                                ' The step can be negative when the slot lies left of or above the
                                ' deck. For example, BackImage.Left 500 and W1.Left 100 give (100
                                ' - 500) / 20 = -20, so each step moves the card 20 to the left.
                                ' When the distance is not a multiple of 20, the quotient is
                                ' fractional, e.g. 205 / 20 = 10.25.
                                MoveWLIncrement = ((W1.Left - BackImage.Left) / 20)
                                ' The moving card starts at the deck's position. Both deck and
                                ' slot positions are read once, here, so moving the deck or the
                                ' slot later does not change this card's path.
                                WC1T = BackImage.Top
                                ' WC1T and WC1L belong to west slot 1 alone. Later west cards use
                                ' WC2 through WC12, so starting a new west card never resets the
                                ' position of one already dealt.
                                WC1L = BackImage.Left
                                ' The move routine is only called after all of the path values
                                ' above are set. That way even the first step starts at the deck
                                ' and heads for this slot.
                                MoveCardW1()
                            End If
                            ' Returning after each card means at most one card moves per call.
                            ' This holds even if the move routine changes CTL, IX or the dealer
                            ' during the call.
                            Exit Sub
                        ElseIf IX = 1 Then
                            ' Same two-stage pattern as for west: set the path up once, then only
                            ' step the card on later calls.
                            If FirstTime = "" Then
                                ' With dealer 0, IX 1 gives (0 + 1) mod 4 = 1, which is north:
                                ' card 2 of the deal. In VB a FirstTime of Nothing also compares
                                ' equal to "", so Nothing leads here too, not to the setup below.
                                MoveCardN1()
                            Else
                                ' This is cleared before the setup, so only this first call
                                ' computes the north path.
                                FirstTime = ""
                                ' FinalNT and FinalNL are written by every north setup in every
                                ' round. After this line they hold N1's position, and they keep it
                                ' only until the next north card is set up.
                                FinalNT = N1.Top
                                FinalNL = N1.Left
                                ' The same 20-step split is used for every seat, so cards dealt to
                                ' all four seats arrive after the same number of steps.
                                MoveNTIncrement = ((N1.Top - BackImage.Top) / 20)
                                ' Example: deck Left 300 and N1.Left 300 give 0 / 20 = 0, so a
                                ' slot straight above or below the deck gets no sideways step. The
                                ' divisor is the constant 20, so no setup in this method can
                                ' divide by zero.
                                MoveNLIncrement = ((N1.Left - BackImage.Left) / 20)
                                ' The north card's current position starts at the deck.
                                NC1T = BackImage.Top
                                ' NC1T and NC1L are the first north card's own position. Later
                                ' north cards use NC2 to NC12, so setting them up leaves this card
                                ' where it is.
                                NC1L = BackImage.Left
                                MoveCardN1()
                            End If
                            ' Deal does not change IX here. Unless the move routine or other code
                            ' advances IX, the next call selects north again and keeps stepping
                            ' this same card.
                            Exit Sub
                        ElseIf IX = 2 Then
                            ' East uses its own Final, Increment and current-position variables. A
                            ' west or north card's path stays untouched while the east card is set
                            ' up.
                            If FirstTime = "" Then
                                ' With dealer 0, IX 2 gives (0 + 2) mod 4 = 2, which is east: card
                                ' 3 of the deal. The move-only path leaves EC1T, EC1L and the east
                                ' increments as they are.
                                MoveCardE1()
                            Else
                                ' This is cleared so later calls only advance the east card.
                                FirstTime = ""
                                FinalET = E1.Top
                                ' The east target is read from E1 at this moment. The next east
                                ' setup in any round writes FinalET and FinalEL again, so they
                                ' describe this card only until then.
                                FinalEL = E1.Left
                                ' Example: deck Top 100 and E1.Top 180 give (180 - 100) / 20 = 4
                                ' per step.
                                MoveETIncrement = ((E1.Top - BackImage.Top) / 20)
                                ' The left step is worked out apart from the top step. A slot 100
                                ' to the right of and 60 below the deck gets 5 across and 3 down
                                ' per step. If the move routine adds both on each step, the card
                                ' travels a straight diagonal.
                                MoveELIncrement = ((E1.Left - BackImage.Left) / 20)
                                EC1T = BackImage.Top
                                ' Deal resets EC1T and EC1L only on this setup call. On each later
                                ' call for this card, the move-only branch leaves them alone.
                                EC1L = BackImage.Left
                                MoveCardE1()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            ' South, IX 3, is the last seat of the rotation when dealer 0 deals.
                            If FirstTime = "" Then
                                ' With dealer 0, IX 3 gives (0 + 3) mod 4 = 3, which is south:
                                ' card 4 of the deal and the last card of round one for this
                                ' dealer.
                                MoveCardS1()
                            Else
                                ' This is cleared so later calls only advance the south card.
                                FirstTime = ""
                                ' FinalST takes S1's top here and keeps it until the next south
                                ' setup, in a later round, writes over it.
                                FinalST = S1.Top
                                FinalEL = S1.Left
                                ' The south card's path is split into 20 steps like the other
                                ' seats.
                                MoveSTIncrement = ((S1.Top - BackImage.Top) / 20)
                                ' Example: deck Left 400 and S1.Left 390 give -10 / 20 = -0.5. The
                                ' / operator always returns a Double, so the fraction exists until
                                ' it is stored. If MoveSLIncrement is an integer type, VB rounds
                                ' -0.5 to 0 (half to even), and the card gets no sideways step.
                                MoveSLIncrement = ((S1.Left - BackImage.Left) / 20)
                                ' The south card's current position starts at the deck.
                                SC1T = BackImage.Top
                                ' SC1T and SC1L are used only for south slot 1. SC2 to SC12 hold
                                ' the later south cards, so those cards never disturb this one's
                                ' position.
                                SC1L = BackImage.Left
                                MoveCardS1()
                            End If
                            ' After this case, an IX of 4 matches nothing in round one. Deal
                            ' changes neither CTL nor IX here, so whether the deal stays on slot 1
                            ' or moves on to slot 2 depends on how they are set between calls.
                            Exit Sub
                        End If
                    End If
                End If
                ' With dealer 1, IX 0 to 3 deal in the order north, east, south, west.
                If DataVariables.CurrentDealer = 1 Then
                    ' Nothing moves for this dealer while IY is not 0.
                    If IY = 0 Then
                        ' With dealer 1, IX 0 gives (1 + 0) mod 4 = 1, which is north. Control
                        ' reaches this test only after the dealer 0 test failed without touching
                        ' anything, so no earlier state changed on this call.
                        If IX = 0 Then
                            ' As above, an empty FirstTime means the path is already set, so the
                            ' card is only moved.
                            If FirstTime = "" Then
                                ' North slot 1 is stepped here and also from dealer 0's IX 1 case.
                                ' Both combinations map to the same seat and use the same NC1
                                ' position variables.
                                MoveCardN1()
                            Else
                                ' This is cleared before the path is computed, so the setup runs
                                ' once per card.
                                FirstTime = ""
                                FinalNT = N1.Top
                                FinalNL = N1.Left
                                ' Example: deck Top 200 and N1.Top 20 give (20 - 200) / 20 = -9,
                                ' so the card climbs 9 per step.
                                MoveNTIncrement = ((N1.Top - BackImage.Top) / 20)
                                ' Top and Left of a Windows Forms control are whole numbers, so
                                ' each difference is an integer. Only the division by 20 can bring
                                ' in a fraction, for example 190 / 20 = 9.5.
                                MoveNLIncrement = ((N1.Left - BackImage.Left) / 20)
                                NC1T = BackImage.Top
                                NC1L = BackImage.Left
                                ' The first step runs on the same call as the setup, so no call is
                                ' spent on setup alone. The card is already one step from the deck
                                ' when this call returns.
                                MoveCardN1()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            ' With dealer 1, IX 1 gives (1 + 1) mod 4 = 2, which is east: card 2
                            ' of this dealer's deal. The east slot 1 setup here is the same as the
                            ' one dealer 0 reaches with IX 2.
                            If FirstTime = "" Then
                                MoveCardE1()
                            Else
                                FirstTime = ""
                                ' FinalET and FinalEL take E1's position here, replacing whatever
                                ' the last east setup left in them.
                                FinalET = E1.Top
                                FinalEL = E1.Left
                                MoveETIncrement = ((E1.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E1.Left - BackImage.Left) / 20)
                                EC1T = BackImage.Top
                                EC1L = BackImage.Left
                                MoveCardE1()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            ' With dealer 1, IX 2 gives (1 + 2) mod 4 = 3, which is south: card 3
                            ' of this dealer's deal.
                            If FirstTime = "" Then
                                MoveCardS1()
                            Else
                                FirstTime = ""
                                FinalST = S1.Top
                                FinalEL = S1.Left
                                ' Example: deck Top 100 and S1.Top 500 give (500 - 100) / 20 = 20.
                                ' The card drops 20 per step, and twenty such steps add up to the
                                ' 400 between deck and slot.
                                MoveSTIncrement = ((S1.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S1.Left - BackImage.Left) / 20)
                                ' SC1T and SC1L are reset only on this setup call. The south slot
                                ' 1 card therefore begins at the deck position read right now, not
                                ' where an earlier south card was.
                                SC1T = BackImage.Top
                                SC1L = BackImage.Left
                                MoveCardS1()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            ' West comes last, IX 3, when north leads off the rotation.
                            If FirstTime = "" Then
                                ' With dealer 1, IX 3 gives (1 + 3) mod 4 = 0, which is west. The
                                ' seat number wraps here, so for this dealer the west card comes
                                ' fourth in each round.
                                MoveCardW1()
                            Else
                                FirstTime = ""
                                FinalWT = W1.Top
                                FinalWL = W1.Left
                                ' These are the same west increments the dealer 0 block writes.
                                ' MoveWTIncrement and MoveWLIncrement are shared by all twelve
                                ' west slots, so this setup replaces whatever an earlier west card
                                ' stored in them.
                                MoveWTIncrement = ((W1.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W1.Left - BackImage.Left) / 20)
                                WC1T = BackImage.Top
                                WC1L = BackImage.Left
                                MoveCardW1()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' With dealer 2, IX 0 to 3 deal in the order east, south, west, north.
                If DataVariables.CurrentDealer = 2 Then
                    ' Nothing moves for this dealer while IY is not 0.
                    If IY = 0 Then
                        ' With dealer 2, IX 0 gives (2 + 0) mod 4 = 2, so east opens each of this
                        ' dealer's rounds.
                        If IX = 0 Then
                            ' As above, an empty FirstTime means the path is already set, so the
                            ' card is only moved.
                            If FirstTime = "" Then
                                MoveCardE1()
                            Else
                                ' This is cleared before the setup, so only the first call for
                                ' this card computes the path.
                                FirstTime = ""
                                FinalET = E1.Top
                                FinalEL = E1.Left
                                ' Example: deck Top 300 and E1.Top 300 give 0. An east slot level
                                ' with the deck gets no vertical step, and the card slides purely
                                ' sideways.
                                MoveETIncrement = ((E1.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E1.Left - BackImage.Left) / 20)
                                EC1T = BackImage.Top
                                EC1L = BackImage.Left
                                MoveCardE1()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            ' With dealer 2, IX 1 gives (2 + 1) mod 4 = 3, which is south: the
                            ' second card of each round for this dealer.
                            If FirstTime = "" Then
                                MoveCardS1()
                            Else
                                FirstTime = ""
                                FinalST = S1.Top
                                FinalEL = S1.Left
                                ' Example: deck Top 150 and S1.Top 555 give 405 / 20 = 20.25 per
                                ' step. The quarter survives only if MoveSTIncrement can hold a
                                ' fraction.
                                MoveSTIncrement = ((S1.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S1.Left - BackImage.Left) / 20)
                                SC1T = BackImage.Top
                                SC1L = BackImage.Left
                                MoveCardS1()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            ' With dealer 2, IX 2 gives (2 + 2) mod 4 = 0, which is west. For this
                            ' dealer the seat number wraps right after south.
                            If FirstTime = "" Then
                                MoveCardW1()
                            Else
                                FirstTime = ""
                                FinalWT = W1.Top
                                FinalWL = W1.Left
                                ' Example: deck Top 260 and W1.Top 200 give (200 - 260) / 20 = -3,
                                ' so the west card rises 3 per step.
                                MoveWTIncrement = ((W1.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W1.Left - BackImage.Left) / 20)
                                WC1T = BackImage.Top
                                WC1L = BackImage.Left
                                MoveCardW1()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            ' North comes last, IX 3, when east leads off the rotation.
                            If FirstTime = "" Then
                                ' With dealer 2, IX 3 gives (2 + 3) mod 4 = 1, which is north: the
                                ' fourth and last card of this dealer's round one.
                                MoveCardN1()
                            Else
                                FirstTime = ""
                                FinalNT = N1.Top
                                FinalNL = N1.Left
                                MoveNTIncrement = ((N1.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N1.Left - BackImage.Left) / 20)
                                NC1T = BackImage.Top
                                NC1L = BackImage.Left
                                MoveCardN1()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' With dealer 3, IX 0 to 3 deal in the order south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Unlike the blocks for dealers 0, 1 and 2, this block has no IY = 0 test.
                    ' With dealer 3, a card is set up or moved whatever IY holds, including values
                    ' that make the other dealers' blocks skip the round. The same holds for
                    ' dealer 3 in every round below.
                    If IX = 0 Then
                        ' As above, an empty FirstTime means the path is already set, so the card
                        ' is only moved.
                        If FirstTime = "" Then
                            ' With dealer 3, IX 0 gives (3 + 0) mod 4 = 3, so south opens each
                            ' round for this dealer.
                            MoveCardS1()
                        Else
                            ' This is cleared before the setup, so only the first call for this
                            ' card computes the path.
                            FirstTime = ""
                            FinalST = S1.Top
                            FinalEL = S1.Left
                            ' Example: deck Top 50 and S1.Top 470 give 420 / 20 = 21 per step
                            ' downward.
                            MoveSTIncrement = ((S1.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S1.Left - BackImage.Left) / 20)
                            SC1T = BackImage.Top
                            SC1L = BackImage.Left
                            MoveCardS1()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' With dealer 3, IX 1 gives (3 + 1) mod 4 = 0, which is west. For this
                            ' dealer the seat number wraps right after the first card.
                            MoveCardW1()
                        Else
                            FirstTime = ""
                            FinalWT = W1.Top
                            FinalWL = W1.Left
                            ' Example: deck Top 500 and W1.Top 140 give -360 / 20 = -18, a rise of
                            ' 18 per step.
                            MoveWTIncrement = ((W1.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W1.Left - BackImage.Left) / 20)
                            WC1T = BackImage.Top
                            WC1L = BackImage.Left
                            MoveCardW1()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' With dealer 3, IX 2 gives (3 + 2) mod 4 = 1, which is north: the
                            ' third card of each round for this dealer.
                            MoveCardN1()
                        Else
                            FirstTime = ""
                            FinalNT = N1.Top
                            FinalNL = N1.Left
                            MoveNTIncrement = ((N1.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N1.Left - BackImage.Left) / 20)
                            ' NC1T and NC1L are written here just as in the other dealers' north
                            ' slot 1 cases. The position variables belong to the slot, not to the
                            ' dealer.
                            NC1T = BackImage.Top
                            NC1L = BackImage.Left
                            MoveCardN1()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        ' East comes last, IX 3, when south leads off the rotation.
                        If FirstTime = "" Then
                            ' With dealer 3, IX 3 gives (3 + 3) mod 4 = 2, which is east and ends
                            ' this dealer's first round.
                            MoveCardE1()
                        Else
                            FirstTime = ""
                            FinalET = E1.Top
                            FinalEL = E1.Left
                            MoveETIncrement = ((E1.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E1.Left - BackImage.Left) / 20)
                            EC1T = BackImage.Top
                            EC1L = BackImage.Left
                            MoveCardE1()
                        End If
                        ' Deal does not change CTL, so once any case of the CTL = 0 block has run
                        ' and returned, the round 2 to round 12 tests are never reached on that
                        ' call. When no case ran, each of those tests simply fails for CTL 0.
                        Exit Sub
                    End If
                End If
            End If 'First card dealt
            ' Second card round: cards go to slot 2 (W2, N2, E2, S2). The seat order per dealer is
            ' the same as in the first round.
            If CTL = 1 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' The IY test sits inside the dealer test. With dealer 0 and a nonzero IY,
                    ' control falls to the dealer 1, 2 and 3 tests, which all fail for dealer 0,
                    ' and the call ends with nothing moved.
                    If IY = 0 Then
                        If IX = 0 Then
                            ' An empty FirstTime means the slot 2 path is already set, so the card
                            ' is only stepped.
                            If FirstTime = "" Then
                                ' Round two, dealer 0, IX 0 is west again: card 4 × 1 + 0 + 1 = 5
                                ' of the deal. MoveCardW2 pairs with W2 and the WC2 variables set
                                ' up below.
                                MoveCardW2()
                            Else
                                ' This is cleared so the slot 2 path is computed once.
                                FirstTime = ""
                                ' FinalWT and FinalWL now take W2's position, replacing the W1
                                ' values that the round-one west setup stored.
                                FinalWT = W2.Top
                                FinalWL = W2.Left
                                ' The slot 2 distance is split into 20 steps, the same count as
                                ' slot 1.
                                MoveWTIncrement = ((W2.Top - BackImage.Top) / 20)
                                ' Example: deck Left 100 and W2.Left 20 give (20 - 100) / 20 = -4
                                ' per step, a slide to the left.
                                MoveWLIncrement = ((W2.Left - BackImage.Left) / 20)
                                ' The second-round cards have their own current-position
                                ' variables, WC2T and WC2L, that start at the deck.
                                WC2T = BackImage.Top
                                WC2L = BackImage.Left
                                MoveCardW2()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' Dealer 0 with IX 1 is north, slot 2: card 6 of the deal. North
                                ' slot 2 is also reached by dealer 1 with IX 0, dealer 2 with IX 3
                                ' and dealer 3 with IX 2.
                                MoveCardN2()
                            Else
                                FirstTime = ""
                                FinalNT = N2.Top
                                FinalNL = N2.Left
                                ' The north increments are worked out again from N2 rather than
                                ' reused from round one, because N2's offset from the deck can
                                ' differ from N1's.
                                MoveNTIncrement = ((N2.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N2.Left - BackImage.Left) / 20)
                                ' NC2T and NC2L start at the deck, while NC1T and NC1L keep the
                                ' first north card's values untouched.
                                NC2T = BackImage.Top
                                NC2L = BackImage.Left
                                MoveCardN2()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' Dealer 0 with IX 2 is east, slot 2: card 7 of the deal.
                                MoveCardE2()
                            Else
                                FirstTime = ""
                                FinalET = E2.Top
                                FinalEL = E2.Left
                                MoveETIncrement = ((E2.Top - BackImage.Top) / 20)
                                ' Example: deck Left 220 and E2.Left 620 give (620 - 220) / 20 =
                                ' 20 per step to the right. With E2.Top equal to the deck's top,
                                ' the vertical step is 0.
                                MoveELIncrement = ((E2.Left - BackImage.Left) / 20)
                                EC2T = BackImage.Top
                                EC2L = BackImage.Left
                                MoveCardE2()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' Dealer 0 with IX 3 is south, slot 2: card 8 and the end of round
                                ' two for this dealer.
                                MoveCardS2()
                            Else
                                FirstTime = ""
                                ' FinalST takes S2's top here, so the value stored for the south
                                ' slot 1 card is gone after this line.
                                FinalST = S2.Top
                                FinalEL = S2.Left
                                MoveSTIncrement = ((S2.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S2.Left - BackImage.Left) / 20)
                                SC2T = BackImage.Top
                                SC2L = BackImage.Left
                                MoveCardS2()
                            End If
                            ' Returning keeps this round's dealer 1 to 3 tests from running on
                            ' this call and ends the call with exactly one card advanced.
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' For dealer 1 the IY gate works as it does for dealer 0. Any IY other than 0
                    ' lets control fall out of this round with nothing set up or moved.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' North comes first for dealer 1, so the second-round north card
                                ' is handled when IX is 0: card 5 of this dealer's deal.
                                MoveCardN2()
                            Else
                                FirstTime = ""
                                FinalNT = N2.Top
                                FinalNL = N2.Left
                                ' Example: deck Top 240 and N2.Top 30 give -210 / 20 = -10.5 per
                                ' step upward.
                                MoveNTIncrement = ((N2.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N2.Left - BackImage.Left) / 20)
                                NC2T = BackImage.Top
                                NC2L = BackImage.Left
                                MoveCardN2()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east for slot 2: card 6 of this dealer's
                                ' deal.
                                MoveCardE2()
                            Else
                                FirstTime = ""
                                FinalET = E2.Top
                                FinalEL = E2.Left
                                MoveETIncrement = ((E2.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E2.Left - BackImage.Left) / 20)
                                ' EC2T and EC2L hold the second east card's position, so the first
                                ' east card's EC1 values stay as round one left them.
                                EC2T = BackImage.Top
                                EC2L = BackImage.Left
                                MoveCardE2()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south for slot 2: card 7.
                                MoveCardS2()
                            Else
                                FirstTime = ""
                                FinalST = S2.Top
                                FinalEL = S2.Left
                                ' Example: deck Top 180 and S2.Top 480 give 300 / 20 = 15 per step
                                ' downward.
                                MoveSTIncrement = ((S2.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S2.Left - BackImage.Left) / 20)
                                SC2T = BackImage.Top
                                SC2L = BackImage.Left
                                MoveCardS2()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west for slot 2: card 8, the last of
                                ' dealer 1's second round.
                                MoveCardW2()
                            Else
                                FirstTime = ""
                                FinalWT = W2.Top
                                FinalWL = W2.Left
                                ' The west slot 2 increments written here are the same shared
                                ' variables the dealer 0 case writes. The dealer decides only
                                ' which IX value reaches them.
                                MoveWTIncrement = ((W2.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W2.Left - BackImage.Left) / 20)
                                WC2T = BackImage.Top
                                WC2L = BackImage.Left
                                MoveCardW2()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2, so east opens dealer 2's second round with
                                ' card 5.
                                MoveCardE2()
                            Else
                                FirstTime = ""
                                FinalET = E2.Top
                                FinalEL = E2.Left
                                ' Example: deck Top 90 and E2.Top 350 give 260 / 20 = 13 per step
                                ' downward.
                                MoveETIncrement = ((E2.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E2.Left - BackImage.Left) / 20)
                                EC2T = BackImage.Top
                                EC2L = BackImage.Left
                                MoveCardE2()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 2: card 6.
                                MoveCardS2()
                            Else
                                FirstTime = ""
                                FinalST = S2.Top
                                FinalEL = S2.Left
                                MoveSTIncrement = ((S2.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S2.Left - BackImage.Left) / 20)
                                ' SC2T and SC2L are set only on the setup call. Later calls for
                                ' this card reach MoveCardS2 through the move-only branch above
                                ' and leave them alone.
                                SC2T = BackImage.Top
                                SC2L = BackImage.Left
                                MoveCardS2()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 2: card 7.
                                MoveCardW2()
                            Else
                                FirstTime = ""
                                FinalWT = W2.Top
                                FinalWL = W2.Left
                                ' Example: deck Top 400 and W2.Top 101 give -299 / 20 = -14.95 per
                                ' step upward.
                                MoveWTIncrement = ((W2.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W2.Left - BackImage.Left) / 20)
                                WC2T = BackImage.Top
                                WC2L = BackImage.Left
                                MoveCardW2()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 2: card 8, the last of
                                ' dealer 2's second round.
                                MoveCardN2()
                            Else
                                FirstTime = ""
                                FinalNT = N2.Top
                                FinalNL = N2.Left
                                MoveNTIncrement = ((N2.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N2.Left - BackImage.Left) / 20)
                                NC2T = BackImage.Top
                                NC2L = BackImage.Left
                                MoveCardN2()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Again there is no IY test: dealer 3 sets up or moves slot 2 cards whatever
                    ' IY holds.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3, so south opens round two for dealer 3 with card
                            ' 5.
                            MoveCardS2()
                        Else
                            FirstTime = ""
                            FinalST = S2.Top
                            FinalEL = S2.Left
                            ' Example: deck Top 60 and S2.Top 460 give 400 / 20 = 20 per step
                            ' downward.
                            MoveSTIncrement = ((S2.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S2.Left - BackImage.Left) / 20)
                            SC2T = BackImage.Top
                            SC2L = BackImage.Left
                            MoveCardS2()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 2: card 6.
                            MoveCardW2()
                        Else
                            FirstTime = ""
                            FinalWT = W2.Top
                            FinalWL = W2.Left
                            ' Example: deck Left 500 and W2.Left 60 give -440 / 20 = -22 per step
                            ' to the left.
                            MoveWTIncrement = ((W2.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W2.Left - BackImage.Left) / 20)
                            WC2T = BackImage.Top
                            WC2L = BackImage.Left
                            MoveCardW2()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 2: card 7.
                            MoveCardN2()
                        Else
                            FirstTime = ""
                            FinalNT = N2.Top
                            FinalNL = N2.Left
                            ' N2's top is read fresh on this call. If the slot controls were moved
                            ' between round one and round two, this card heads for N2's current
                            ' place.
                            MoveNTIncrement = ((N2.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N2.Left - BackImage.Left) / 20)
                            NC2T = BackImage.Top
                            NC2L = BackImage.Left
                            MoveCardN2()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 2: card 8.
                            MoveCardE2()
                        Else
                            FirstTime = ""
                            FinalET = E2.Top
                            FinalEL = E2.Left
                            MoveETIncrement = ((E2.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E2.Left - BackImage.Left) / 20)
                            EC2T = BackImage.Top
                            EC2L = BackImage.Left
                            MoveCardE2()
                        End If
                        ' This is the last point at which a slot 2 card can be set up or moved. An
                        ' IX above 3 passes every case, and the call ends without moving a card.
                        Exit Sub
                    End If
                End If
            End If
            ' Third card round: cards go to slot 3 (W3, N3, E3, S3), using the same seat rotation.
            If CTL = 2 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Dealer 0's third round uses the same IY gate, so a nonzero IY means this
                    ' call touches no slot 3 card.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 3: (0 + 0) mod 4 = 0, and card 4 × 2 + 0 + 1 = 9 of
                                ' the deal.
                                MoveCardW3()
                            Else
                                ' This is cleared before the slot 3 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W3.Top
                                FinalWL = W3.Left
                                ' The slot 3 distance is split into 20 steps.
                                MoveWTIncrement = ((W3.Top - BackImage.Top) / 20)
                                ' Example: deck Left 260 and W3.Left 130 give -130 / 20 = -6.5 per
                                ' step. The half comes straight from the / operator and is kept or
                                ' rounded depending on the increment's declared type.
                                MoveWLIncrement = ((W3.Left - BackImage.Left) / 20)
                                ' WC3T and WC3L start at the deck, while WC1 and WC2 keep the
                                ' positions of the first two west cards.
                                WC3T = BackImage.Top
                                WC3L = BackImage.Left
                                MoveCardW3()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 3: card 10.
                                MoveCardN3()
                            Else
                                FirstTime = ""
                                FinalNT = N3.Top
                                FinalNL = N3.Left
                                ' Example: deck Top 300 and N3.Top 40 give -260 / 20 = -13 per
                                ' step upward.
                                MoveNTIncrement = ((N3.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N3.Left - BackImage.Left) / 20)
                                NC3T = BackImage.Top
                                NC3L = BackImage.Left
                                MoveCardN3()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 3: card 11.
                                MoveCardE3()
                            Else
                                FirstTime = ""
                                FinalET = E3.Top
                                FinalEL = E3.Left
                                MoveETIncrement = ((E3.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E3.Left - BackImage.Left) / 20)
                                ' EC3T and EC3L are the third east card's own position. East cards
                                ' one and two keep EC1 and EC2.
                                EC3T = BackImage.Top
                                EC3L = BackImage.Left
                                MoveCardE3()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 3: card 12, which closes
                                ' round three.
                                MoveCardS3()
                            Else
                                FirstTime = ""
                                FinalST = S3.Top
                                FinalEL = S3.Left
                                ' Example: deck Top 200 and S3.Top 530 give 330 / 20 = 16.5 per
                                ' step downward.
                                MoveSTIncrement = ((S3.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S3.Left - BackImage.Left) / 20)
                                SC3T = BackImage.Top
                                SC3L = BackImage.Left
                                MoveCardS3()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1, round three: any IY other than 0 skips the whole block.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 puts north first for slot 3: card 9 of this
                                ' dealer's deal.
                                MoveCardN3()
                            Else
                                FirstTime = ""
                                FinalNT = N3.Top
                                FinalNL = N3.Left
                                ' N3's increments replace those from round two here, so only the
                                ' newest north card's step sizes are held.
                                MoveNTIncrement = ((N3.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N3.Left - BackImage.Left) / 20)
                                NC3T = BackImage.Top
                                NC3L = BackImage.Left
                                MoveCardN3()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 3: card 10.
                                MoveCardE3()
                            Else
                                FirstTime = ""
                                FinalET = E3.Top
                                FinalEL = E3.Left
                                ' Example: deck Top 250 and E3.Top 210 give -40 / 20 = -2 per step
                                ' upward.
                                MoveETIncrement = ((E3.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E3.Left - BackImage.Left) / 20)
                                EC3T = BackImage.Top
                                EC3L = BackImage.Left
                                MoveCardE3()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 3: card 11.
                                MoveCardS3()
                            Else
                                FirstTime = ""
                                FinalST = S3.Top
                                FinalEL = S3.Left
                                MoveSTIncrement = ((S3.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S3.Left - BackImage.Left) / 20)
                                ' SC3T and SC3L start at the deck here. The first two south cards
                                ' keep SC1 and SC2.
                                SC3T = BackImage.Top
                                SC3L = BackImage.Left
                                MoveCardS3()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 3: card 12.
                                MoveCardW3()
                            Else
                                FirstTime = ""
                                FinalWT = W3.Top
                                FinalWL = W3.Left
                                ' Example: deck Top 320 and W3.Top 320 give 0, so a west slot
                                ' level with the deck gets only a sideways step.
                                MoveWTIncrement = ((W3.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W3.Left - BackImage.Left) / 20)
                                WC3T = BackImage.Top
                                WC3L = BackImage.Left
                                MoveCardW3()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round three is gated on IY being 0 as well.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 3: card 9 of this dealer's
                                ' deal.
                                MoveCardE3()
                            Else
                                FirstTime = ""
                                FinalET = E3.Top
                                FinalEL = E3.Left
                                MoveETIncrement = ((E3.Top - BackImage.Top) / 20)
                                ' Example: deck Left 200 and E3.Left 700 give 500 / 20 = 25 per
                                ' step to the right.
                                MoveELIncrement = ((E3.Left - BackImage.Left) / 20)
                                EC3T = BackImage.Top
                                EC3L = BackImage.Left
                                MoveCardE3()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 3: card 10.
                                MoveCardS3()
                            Else
                                FirstTime = ""
                                FinalST = S3.Top
                                FinalEL = S3.Left
                                MoveSTIncrement = ((S3.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S3.Left - BackImage.Left) / 20)
                                SC3T = BackImage.Top
                                SC3L = BackImage.Left
                                MoveCardS3()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 3: card 11.
                                MoveCardW3()
                            Else
                                FirstTime = ""
                                FinalWT = W3.Top
                                FinalWL = W3.Left
                                MoveWTIncrement = ((W3.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W3.Left - BackImage.Left) / 20)
                                ' WC3T and WC3L are set here just as in the west slot 3 cases of
                                ' dealers 0 and 1. All of these paths reach the same slot
                                ' variables.
                                WC3T = BackImage.Top
                                WC3L = BackImage.Left
                                MoveCardW3()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 3: card 12.
                                MoveCardN3()
                            Else
                                FirstTime = ""
                                FinalNT = N3.Top
                                FinalNL = N3.Left
                                ' Example: deck Top 310 and N3.Top 10 give -300 / 20 = -15 per
                                ' step upward.
                                MoveNTIncrement = ((N3.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N3.Left - BackImage.Left) / 20)
                                NC3T = BackImage.Top
                                NC3L = BackImage.Left
                                MoveCardN3()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3 again reaches its cases without an IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 3: card 9.
                            MoveCardS3()
                        Else
                            FirstTime = ""
                            FinalST = S3.Top
                            FinalEL = S3.Left
                            ' Example: deck Top 140 and S3.Top 540 give 400 / 20 = 20 per step
                            ' downward.
                            MoveSTIncrement = ((S3.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S3.Left - BackImage.Left) / 20)
                            SC3T = BackImage.Top
                            SC3L = BackImage.Left
                            MoveCardS3()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 3: card 10.
                            MoveCardW3()
                        Else
                            FirstTime = ""
                            FinalWT = W3.Top
                            FinalWL = W3.Left
                            MoveWTIncrement = ((W3.Top - BackImage.Top) / 20)
                            ' Example: deck Left 450 and W3.Left 50 give -400 / 20 = -20 per step
                            ' to the left.
                            MoveWLIncrement = ((W3.Left - BackImage.Left) / 20)
                            WC3T = BackImage.Top
                            WC3L = BackImage.Left
                            MoveCardW3()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 3: card 11.
                            MoveCardN3()
                        Else
                            FirstTime = ""
                            FinalNT = N3.Top
                            FinalNL = N3.Left
                            MoveNTIncrement = ((N3.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N3.Left - BackImage.Left) / 20)
                            NC3T = BackImage.Top
                            NC3L = BackImage.Left
                            MoveCardN3()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 3: card 12.
                            MoveCardE3()
                        Else
                            FirstTime = ""
                            FinalET = E3.Top
                            FinalEL = E3.Left
                            MoveETIncrement = ((E3.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E3.Left - BackImage.Left) / 20)
                            EC3T = BackImage.Top
                            EC3L = BackImage.Left
                            MoveCardE3()
                        End If
                        ' This ends the call after the east card. When IX matched no case, the
                        ' call reaches the same end by falling past the later round tests, which
                        ' all fail for CTL 2.
                        Exit Sub
                    End If
                End If
            End If
            ' Fourth card round: cards go to slot 4 (W4, N4, E4, S4), using the same seat
            ' rotation.
            If CTL = 3 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round four keeps the order of the earlier rounds: the dealer test first,
                    ' then the IY gate, then the IX case.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 4: card 4 × 3 + 0 + 1 = 13 of the deal. West slot 4
                                ' is also reached by dealer 1 with IX 3, dealer 2 with IX 2 and
                                ' dealer 3 with IX 1.
                                MoveCardW4()
                            Else
                                ' This is cleared before the slot 4 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W4.Top
                                FinalWL = W4.Left
                                ' Example: deck Top 20 and W4.Top 380 give 360 / 20 = 18 per step
                                ' downward, and twenty steps of 18 make up the 360.
                                MoveWTIncrement = ((W4.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W4.Left - BackImage.Left) / 20)
                                ' WC4T and WC4L start at the deck. WC1 to WC3 keep the three
                                ' earlier west cards.
                                WC4T = BackImage.Top
                                WC4L = BackImage.Left
                                MoveCardW4()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 4: card 14.
                                MoveCardN4()
                            Else
                                FirstTime = ""
                                FinalNT = N4.Top
                                FinalNL = N4.Left
                                MoveNTIncrement = ((N4.Top - BackImage.Top) / 20)
                                ' Example: deck Left 210 and N4.Left 250 give 40 / 20 = 2 per step
                                ' to the right.
                                MoveNLIncrement = ((N4.Left - BackImage.Left) / 20)
                                NC4T = BackImage.Top
                                NC4L = BackImage.Left
                                MoveCardN4()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 4: card 15.
                                MoveCardE4()
                            Else
                                FirstTime = ""
                                FinalET = E4.Top
                                FinalEL = E4.Left
                                ' Example: deck Top 250 and E4.Top 90 give -160 / 20 = -8 per step
                                ' upward.
                                MoveETIncrement = ((E4.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E4.Left - BackImage.Left) / 20)
                                EC4T = BackImage.Top
                                EC4L = BackImage.Left
                                MoveCardE4()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 4: card 16 and the close of
                                ' round four.
                                MoveCardS4()
                            Else
                                FirstTime = ""
                                FinalST = S4.Top
                                FinalEL = S4.Left
                                ' Example: deck Top 210 and S4.Top 600 give 390 / 20 = 19.5 per
                                ' step downward.
                                MoveSTIncrement = ((S4.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S4.Left - BackImage.Left) / 20)
                                SC4T = BackImage.Top
                                SC4L = BackImage.Left
                                MoveCardS4()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round four is again gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 4: card 13 of this dealer's
                                ' deal.
                                MoveCardN4()
                            Else
                                FirstTime = ""
                                FinalNT = N4.Top
                                FinalNL = N4.Left
                                ' All six path values are written before MoveCardN4 runs. Calling
                                ' it any earlier would run it while the north variables still held
                                ' the previous north card's values.
                                MoveNTIncrement = ((N4.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N4.Left - BackImage.Left) / 20)
                                NC4T = BackImage.Top
                                NC4L = BackImage.Left
                                MoveCardN4()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 4: card 14.
                                MoveCardE4()
                            Else
                                FirstTime = ""
                                FinalET = E4.Top
                                FinalEL = E4.Left
                                ' Example: deck Top 100 and E4.Top 500 give 400 / 20 = 20 per step
                                ' downward.
                                MoveETIncrement = ((E4.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E4.Left - BackImage.Left) / 20)
                                EC4T = BackImage.Top
                                EC4L = BackImage.Left
                                MoveCardE4()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 4: card 15.
                                MoveCardS4()
                            Else
                                FirstTime = ""
                                FinalST = S4.Top
                                FinalEL = S4.Left
                                MoveSTIncrement = ((S4.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S4.Left - BackImage.Left) / 20)
                                ' SC4T and SC4L begin at the deck. The three earlier south cards
                                ' keep SC1 to SC3.
                                SC4T = BackImage.Top
                                SC4L = BackImage.Left
                                MoveCardS4()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 4: card 16.
                                MoveCardW4()
                            Else
                                FirstTime = ""
                                FinalWT = W4.Top
                                FinalWL = W4.Left
                                ' Example: deck Top 300 and W4.Top 100 give -200 / 20 = -10 per
                                ' step upward.
                                MoveWTIncrement = ((W4.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W4.Left - BackImage.Left) / 20)
                                WC4T = BackImage.Top
                                WC4L = BackImage.Left
                                MoveCardW4()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round four is skipped whenever IY is not 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 4: card 13. East slot 4 is
                                ' also reached by dealer 0 with IX 2, dealer 1 with IX 1 and
                                ' dealer 3 with IX 3.
                                MoveCardE4()
                            Else
                                FirstTime = ""
                                FinalET = E4.Top
                                FinalEL = E4.Left
                                ' Example: deck Top 330 and E4.Top 330 give 0 vertical step, so
                                ' this east card moves only sideways.
                                MoveETIncrement = ((E4.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E4.Left - BackImage.Left) / 20)
                                EC4T = BackImage.Top
                                EC4L = BackImage.Left
                                MoveCardE4()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 4: card 14.
                                MoveCardS4()
                            Else
                                FirstTime = ""
                                FinalST = S4.Top
                                FinalEL = S4.Left
                                ' Example: deck Top 40 and S4.Top 545 give 505 / 20 = 25.25 per
                                ' step downward.
                                MoveSTIncrement = ((S4.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S4.Left - BackImage.Left) / 20)
                                SC4T = BackImage.Top
                                SC4L = BackImage.Left
                                MoveCardS4()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 4: card 15.
                                MoveCardW4()
                            Else
                                FirstTime = ""
                                FinalWT = W4.Top
                                FinalWL = W4.Left
                                MoveWTIncrement = ((W4.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W4.Left - BackImage.Left) / 20)
                                ' WC4T and WC4L are reset to the deck only on this setup call for
                                ' the card.
                                WC4T = BackImage.Top
                                WC4L = BackImage.Left
                                MoveCardW4()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 4: card 16.
                                MoveCardN4()
                            Else
                                FirstTime = ""
                                FinalNT = N4.Top
                                FinalNL = N4.Left
                                ' Example: deck Top 280 and N4.Top 60 give -220 / 20 = -11 per
                                ' step upward.
                                MoveNTIncrement = ((N4.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N4.Left - BackImage.Left) / 20)
                                NC4T = BackImage.Top
                                NC4L = BackImage.Left
                                MoveCardN4()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' As in the earlier rounds, dealer 3's cases for slot 4 run whatever IY holds.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 4: card 13. South slot 4 is also
                            ' reached by dealer 0 with IX 3, dealer 1 with IX 2 and dealer 2 with
                            ' IX 1.
                            MoveCardS4()
                        Else
                            FirstTime = ""
                            FinalST = S4.Top
                            FinalEL = S4.Left
                            ' Example: deck Top 70 and S4.Top 490 give 420 / 20 = 21 per step
                            ' downward.
                            MoveSTIncrement = ((S4.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S4.Left - BackImage.Left) / 20)
                            SC4T = BackImage.Top
                            SC4L = BackImage.Left
                            MoveCardS4()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 4: card 14.
                            MoveCardW4()
                        Else
                            FirstTime = ""
                            FinalWT = W4.Top
                            FinalWL = W4.Left
                            ' Example: deck Top 260 and W4.Top 380 give 120 / 20 = 6 per step
                            ' downward.
                            MoveWTIncrement = ((W4.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W4.Left - BackImage.Left) / 20)
                            WC4T = BackImage.Top
                            WC4L = BackImage.Left
                            MoveCardW4()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 4: card 15.
                            MoveCardN4()
                        Else
                            FirstTime = ""
                            FinalNT = N4.Top
                            FinalNL = N4.Left
                            MoveNTIncrement = ((N4.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N4.Left - BackImage.Left) / 20)
                            ' NC4T and NC4L start at the deck, separate from the NC1 to NC3 values
                            ' of earlier north cards.
                            NC4T = BackImage.Top
                            NC4L = BackImage.Left
                            MoveCardN4()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 4: card 16.
                            MoveCardE4()
                        Else
                            FirstTime = ""
                            FinalET = E4.Top
                            FinalEL = E4.Left
                            MoveETIncrement = ((E4.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E4.Left - BackImage.Left) / 20)
                            EC4T = BackImage.Top
                            EC4L = BackImage.Left
                            MoveCardE4()
                        End If
                        ' The call ends here with one east card advanced. CTL stays 3, so the
                        ' round five to twelve tests below would all have failed anyway.
                        Exit Sub
                    End If
                End If
            End If
            ' Fifth card round: cards go to slot 5 (W5, N5, E5, S5), using the same seat rotation.
            If CTL = 4 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round five, dealer 0: a nonzero IY means no slot 5 card is touched on this
                    ' call.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 5: card 4 × 4 + 0 + 1 = 17 of the deal.
                                MoveCardW5()
                            Else
                                ' This is cleared before the slot 5 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W5.Top
                                FinalWL = W5.Left
                                ' Example: deck Top 100 and W5.Top 310 give 210 / 20 = 10.5 per
                                ' step downward.
                                MoveWTIncrement = ((W5.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W5.Left - BackImage.Left) / 20)
                                ' WC5T starts at the deck's current top. The deck is read again at
                                ' each card's setup, so if BackImage has moved since the last
                                ' card, this card starts from the new place.
                                WC5T = BackImage.Top
                                WC5L = BackImage.Left
                                MoveCardW5()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 5: card 18.
                                MoveCardN5()
                            Else
                                FirstTime = ""
                                FinalNT = N5.Top
                                FinalNL = N5.Left
                                ' Example: deck Top 260 and N5.Top 20 give -240 / 20 = -12 per
                                ' step upward.
                                MoveNTIncrement = ((N5.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N5.Left - BackImage.Left) / 20)
                                NC5T = BackImage.Top
                                NC5L = BackImage.Left
                                MoveCardN5()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 5: card 19.
                                MoveCardE5()
                            Else
                                FirstTime = ""
                                FinalET = E5.Top
                                FinalEL = E5.Left
                                MoveETIncrement = ((E5.Top - BackImage.Top) / 20)
                                ' Example: deck Left 150 and E5.Left 690 give 540 / 20 = 27 per
                                ' step to the right.
                                MoveELIncrement = ((E5.Left - BackImage.Left) / 20)
                                EC5T = BackImage.Top
                                EC5L = BackImage.Left
                                MoveCardE5()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 5: card 20.
                                MoveCardS5()
                            Else
                                FirstTime = ""
                                FinalST = S5.Top
                                FinalEL = S5.Left
                                MoveSTIncrement = ((S5.Top - BackImage.Top) / 20)
                                ' Example: deck Left 300 and S5.Left 345 give 45 / 20 = 2.25 per
                                ' step to the right.
                                MoveSLIncrement = ((S5.Left - BackImage.Left) / 20)
                                SC5T = BackImage.Top
                                SC5L = BackImage.Left
                                MoveCardS5()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round five is gated on IY being 0, like the dealer 0 block above.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 5: card 17 of this dealer's
                                ' deal.
                                MoveCardN5()
                            Else
                                FirstTime = ""
                                FinalNT = N5.Top
                                FinalNL = N5.Left
                                MoveNTIncrement = ((N5.Top - BackImage.Top) / 20)
                                ' Example: deck Left 300 and N5.Left 280 give -20 / 20 = -1 per
                                ' step to the left.
                                MoveNLIncrement = ((N5.Left - BackImage.Left) / 20)
                                NC5T = BackImage.Top
                                NC5L = BackImage.Left
                                MoveCardN5()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 5: card 18.
                                MoveCardE5()
                            Else
                                FirstTime = ""
                                FinalET = E5.Top
                                FinalEL = E5.Left
                                ' Example: deck Top 220 and E5.Top 120 give -100 / 20 = -5 per
                                ' step upward.
                                MoveETIncrement = ((E5.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E5.Left - BackImage.Left) / 20)
                                EC5T = BackImage.Top
                                EC5L = BackImage.Left
                                MoveCardE5()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 5: card 19.
                                MoveCardS5()
                            Else
                                FirstTime = ""
                                FinalST = S5.Top
                                FinalEL = S5.Left
                                ' Example: deck Top 180 and S5.Top 520 give 340 / 20 = 17 per step
                                ' downward.
                                MoveSTIncrement = ((S5.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S5.Left - BackImage.Left) / 20)
                                SC5T = BackImage.Top
                                SC5L = BackImage.Left
                                MoveCardS5()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 5: card 20.
                                MoveCardW5()
                            Else
                                FirstTime = ""
                                FinalWT = W5.Top
                                FinalWL = W5.Left
                                ' Example: deck Top 350 and W5.Top 90 give -260 / 20 = -13 per
                                ' step upward.
                                MoveWTIncrement = ((W5.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W5.Left - BackImage.Left) / 20)
                                WC5T = BackImage.Top
                                WC5L = BackImage.Left
                                MoveCardW5()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round five skips every case unless IY is 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 5: card 17.
                                MoveCardE5()
                            Else
                                FirstTime = ""
                                FinalET = E5.Top
                                FinalEL = E5.Left
                                ' Example: deck Top 80 and E5.Top 200 give 120 / 20 = 6 per step
                                ' downward.
                                MoveETIncrement = ((E5.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E5.Left - BackImage.Left) / 20)
                                EC5T = BackImage.Top
                                EC5L = BackImage.Left
                                MoveCardE5()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 5: card 18.
                                MoveCardS5()
                            Else
                                FirstTime = ""
                                FinalST = S5.Top
                                FinalEL = S5.Left
                                ' Example: deck Top 50 and S5.Top 485 give 435 / 20 = 21.75 per
                                ' step downward.
                                MoveSTIncrement = ((S5.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S5.Left - BackImage.Left) / 20)
                                SC5T = BackImage.Top
                                SC5L = BackImage.Left
                                MoveCardS5()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 5: card 19.
                                MoveCardW5()
                            Else
                                FirstTime = ""
                                FinalWT = W5.Top
                                FinalWL = W5.Left
                                ' Example: deck Top 150 and W5.Top 150 give 0, so only the left
                                ' increment moves this west card.
                                MoveWTIncrement = ((W5.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W5.Left - BackImage.Left) / 20)
                                WC5T = BackImage.Top
                                WC5L = BackImage.Left
                                MoveCardW5()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 5: card 20.
                                MoveCardN5()
                            Else
                                FirstTime = ""
                                FinalNT = N5.Top
                                FinalNL = N5.Left
                                ' Example: deck Top 400 and N5.Top 0 give -400 / 20 = -20 per step
                                ' upward.
                                MoveNTIncrement = ((N5.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N5.Left - BackImage.Left) / 20)
                                NC5T = BackImage.Top
                                NC5L = BackImage.Left
                                MoveCardN5()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 5 cases again run without any IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 5: card 17.
                            MoveCardS5()
                        Else
                            FirstTime = ""
                            FinalST = S5.Top
                            FinalEL = S5.Left
                            ' Example: deck Top 110 and S5.Top 430 give 320 / 20 = 16 per step
                            ' downward.
                            MoveSTIncrement = ((S5.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S5.Left - BackImage.Left) / 20)
                            SC5T = BackImage.Top
                            SC5L = BackImage.Left
                            MoveCardS5()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 5: card 18.
                            MoveCardW5()
                        Else
                            FirstTime = ""
                            FinalWT = W5.Top
                            FinalWL = W5.Left
                            ' Example: deck Top 200 and W5.Top 230 give 30 / 20 = 1.5 per step
                            ' downward.
                            MoveWTIncrement = ((W5.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W5.Left - BackImage.Left) / 20)
                            WC5T = BackImage.Top
                            WC5L = BackImage.Left
                            MoveCardW5()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 5: card 19.
                            MoveCardN5()
                        Else
                            FirstTime = ""
                            FinalNT = N5.Top
                            FinalNL = N5.Left
                            ' Example: deck Top 330 and N5.Top 50 give -280 / 20 = -14 per step
                            ' upward.
                            MoveNTIncrement = ((N5.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N5.Left - BackImage.Left) / 20)
                            NC5T = BackImage.Top
                            NC5L = BackImage.Left
                            MoveCardN5()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 5: card 20.
                            MoveCardE5()
                        Else
                            FirstTime = ""
                            FinalET = E5.Top
                            FinalEL = E5.Left
                            ' Example: deck Top 240 and E5.Top 300 give 60 / 20 = 3 per step
                            ' downward.
                            MoveETIncrement = ((E5.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E5.Left - BackImage.Left) / 20)
                            EC5T = BackImage.Top
                            EC5L = BackImage.Left
                            MoveCardE5()
                        End If
                        ' With CTL 4, the call ends here after the east card, or falls past the
                        ' later rounds' failing tests when no case matched.
                        Exit Sub
                    End If
                End If
            End If
            ' Sixth card round: cards go to slot 6 (W6, N6, E6, S6), using the same seat rotation.
            If CTL = 5 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round six, dealer 0, continues only while IY is 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 6: card 4 × 5 + 0 + 1 = 21 of the deal.
                                MoveCardW6()
                            Else
                                ' This is cleared before the slot 6 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W6.Top
                                FinalWL = W6.Left
                                ' Example: deck Top 90 and W6.Top 450 give 360 / 20 = 18 per step
                                ' downward.
                                MoveWTIncrement = ((W6.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W6.Left - BackImage.Left) / 20)
                                ' WC6T and WC6L start at the deck. The five earlier west cards
                                ' keep WC1 to WC5.
                                WC6T = BackImage.Top
                                WC6L = BackImage.Left
                                MoveCardW6()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 6: card 22.
                                MoveCardN6()
                            Else
                                FirstTime = ""
                                FinalNT = N6.Top
                                FinalNL = N6.Left
                                ' Example: deck Top 290 and N6.Top 30 give -260 / 20 = -13 per
                                ' step upward.
                                MoveNTIncrement = ((N6.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N6.Left - BackImage.Left) / 20)
                                NC6T = BackImage.Top
                                NC6L = BackImage.Left
                                MoveCardN6()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 6: card 23.
                                MoveCardE6()
                            Else
                                FirstTime = ""
                                FinalET = E6.Top
                                FinalEL = E6.Left
                                ' Example: deck Top 260 and E6.Top 260 give 0 per step, so this
                                ' east card moves only sideways.
                                MoveETIncrement = ((E6.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E6.Left - BackImage.Left) / 20)
                                EC6T = BackImage.Top
                                EC6L = BackImage.Left
                                MoveCardE6()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 6: card 24, which closes
                                ' round six.
                                MoveCardS6()
                            Else
                                FirstTime = ""
                                FinalST = S6.Top
                                FinalEL = S6.Left
                                ' Example: deck Top 170 and S6.Top 590 give 420 / 20 = 21 per step
                                ' downward.
                                MoveSTIncrement = ((S6.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S6.Left - BackImage.Left) / 20)
                                SC6T = BackImage.Top
                                SC6L = BackImage.Left
                                MoveCardS6()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round six likewise requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 6: card 21 of this dealer's
                                ' deal.
                                MoveCardN6()
                            Else
                                FirstTime = ""
                                FinalNT = N6.Top
                                FinalNL = N6.Left
                                ' Example: deck Top 210 and N6.Top 15 give -195 / 20 = -9.75 per
                                ' step upward.
                                MoveNTIncrement = ((N6.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N6.Left - BackImage.Left) / 20)
                                NC6T = BackImage.Top
                                NC6L = BackImage.Left
                                MoveCardN6()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 6: card 22.
                                MoveCardE6()
                            Else
                                FirstTime = ""
                                FinalET = E6.Top
                                FinalEL = E6.Left
                                ' Example: deck Top 140 and E6.Top 340 give 200 / 20 = 10 per step
                                ' downward.
                                MoveETIncrement = ((E6.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E6.Left - BackImage.Left) / 20)
                                EC6T = BackImage.Top
                                EC6L = BackImage.Left
                                MoveCardE6()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 6: card 23.
                                MoveCardS6()
                            Else
                                FirstTime = ""
                                FinalST = S6.Top
                                FinalEL = S6.Left
                                ' Example: deck Top 120 and S6.Top 500 give 380 / 20 = 19 per step
                                ' downward.
                                MoveSTIncrement = ((S6.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S6.Left - BackImage.Left) / 20)
                                SC6T = BackImage.Top
                                SC6L = BackImage.Left
                                MoveCardS6()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 6: card 24.
                                MoveCardW6()
                            Else
                                FirstTime = ""
                                FinalWT = W6.Top
                                FinalWL = W6.Left
                                ' Example: deck Top 300 and W6.Top 260 give -40 / 20 = -2 per step
                                ' upward.
                                MoveWTIncrement = ((W6.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W6.Left - BackImage.Left) / 20)
                                WC6T = BackImage.Top
                                WC6L = BackImage.Left
                                MoveCardW6()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round six is skipped when IY is not 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 6: card 21.
                                MoveCardE6()
                            Else
                                FirstTime = ""
                                FinalET = E6.Top
                                FinalEL = E6.Left
                                ' Example: deck Top 60 and E6.Top 180 give 120 / 20 = 6 per step
                                ' downward.
                                MoveETIncrement = ((E6.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E6.Left - BackImage.Left) / 20)
                                EC6T = BackImage.Top
                                EC6L = BackImage.Left
                                MoveCardE6()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 6: card 22.
                                MoveCardS6()
                            Else
                                FirstTime = ""
                                FinalST = S6.Top
                                FinalEL = S6.Left
                                ' Example: deck Top 230 and S6.Top 530 give 300 / 20 = 15 per step
                                ' downward.
                                MoveSTIncrement = ((S6.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S6.Left - BackImage.Left) / 20)
                                SC6T = BackImage.Top
                                SC6L = BackImage.Left
                                MoveCardS6()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 6: card 23.
                                MoveCardW6()
                            Else
                                FirstTime = ""
                                FinalWT = W6.Top
                                FinalWL = W6.Left
                                ' Example: deck Top 210 and W6.Top 100 give -110 / 20 = -5.5 per
                                ' step upward.
                                MoveWTIncrement = ((W6.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W6.Left - BackImage.Left) / 20)
                                WC6T = BackImage.Top
                                WC6L = BackImage.Left
                                MoveCardW6()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 6: card 24.
                                MoveCardN6()
                            Else
                                FirstTime = ""
                                FinalNT = N6.Top
                                FinalNL = N6.Left
                                ' Example: deck Top 360 and N6.Top 40 give -320 / 20 = -16 per
                                ' step upward.
                                MoveNTIncrement = ((N6.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N6.Left - BackImage.Left) / 20)
                                NC6T = BackImage.Top
                                NC6L = BackImage.Left
                                MoveCardN6()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 6 cases run with no IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 6: card 21.
                            MoveCardS6()
                        Else
                            FirstTime = ""
                            FinalST = S6.Top
                            FinalEL = S6.Left
                            ' Example: deck Top 30 and S6.Top 470 give 440 / 20 = 22 per step
                            ' downward.
                            MoveSTIncrement = ((S6.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S6.Left - BackImage.Left) / 20)
                            SC6T = BackImage.Top
                            SC6L = BackImage.Left
                            MoveCardS6()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 6: card 22.
                            MoveCardW6()
                        Else
                            FirstTime = ""
                            FinalWT = W6.Top
                            FinalWL = W6.Left
                            ' Example: deck Top 240 and W6.Top 340 give 100 / 20 = 5 per step
                            ' downward.
                            MoveWTIncrement = ((W6.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W6.Left - BackImage.Left) / 20)
                            WC6T = BackImage.Top
                            WC6L = BackImage.Left
                            MoveCardW6()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 6: card 23.
                            MoveCardN6()
                        Else
                            FirstTime = ""
                            FinalNT = N6.Top
                            FinalNL = N6.Left
                            ' Example: deck Top 270 and N6.Top 10 give -260 / 20 = -13 per step
                            ' upward.
                            MoveNTIncrement = ((N6.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N6.Left - BackImage.Left) / 20)
                            NC6T = BackImage.Top
                            NC6L = BackImage.Left
                            MoveCardN6()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 6: card 24.
                            MoveCardE6()
                        Else
                            FirstTime = ""
                            FinalET = E6.Top
                            FinalEL = E6.Left
                            ' Example: deck Top 190 and E6.Top 150 give -40 / 20 = -2 per step
                            ' upward.
                            MoveETIncrement = ((E6.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E6.Left - BackImage.Left) / 20)
                            EC6T = BackImage.Top
                            EC6L = BackImage.Left
                            MoveCardE6()
                        End If
                        ' With CTL 5 the call ends here, halfway through the twelve rounds by slot
                        ' number.
                        Exit Sub
                    End If
                End If
            End If
            ' Seventh card round: cards go to slot 7 (W7, N7, E7, S7), using the same seat
            ' rotation.
            If CTL = 6 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round seven, dealer 0: nothing happens on this call unless IY is 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 7: card 4 × 6 + 0 + 1 = 25 of the deal, the first
                                ' card of the second half.
                                MoveCardW7()
                            Else
                                ' This is cleared before the slot 7 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W7.Top
                                FinalWL = W7.Left
                                ' Example: deck Top 130 and W7.Top 410 give 280 / 20 = 14 per step
                                ' downward.
                                MoveWTIncrement = ((W7.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W7.Left - BackImage.Left) / 20)
                                WC7T = BackImage.Top
                                WC7L = BackImage.Left
                                MoveCardW7()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 7: card 26.
                                MoveCardN7()
                            Else
                                FirstTime = ""
                                FinalNT = N7.Top
                                FinalNL = N7.Left
                                ' Example: deck Top 250 and N7.Top 25 give -225 / 20 = -11.25 per
                                ' step upward.
                                MoveNTIncrement = ((N7.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N7.Left - BackImage.Left) / 20)
                                NC7T = BackImage.Top
                                NC7L = BackImage.Left
                                MoveCardN7()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 7: card 27.
                                MoveCardE7()
                            Else
                                FirstTime = ""
                                FinalET = E7.Top
                                FinalEL = E7.Left
                                ' Example: deck Top 110 and E7.Top 230 give 120 / 20 = 6 per step
                                ' downward.
                                MoveETIncrement = ((E7.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E7.Left - BackImage.Left) / 20)
                                EC7T = BackImage.Top
                                EC7L = BackImage.Left
                                MoveCardE7()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 7: card 28.
                                MoveCardS7()
                            Else
                                FirstTime = ""
                                FinalST = S7.Top
                                FinalEL = S7.Left
                                ' Example: deck Top 200 and S7.Top 600 give 400 / 20 = 20 per step
                                ' downward.
                                MoveSTIncrement = ((S7.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S7.Left - BackImage.Left) / 20)
                                SC7T = BackImage.Top
                                SC7L = BackImage.Left
                                MoveCardS7()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round seven requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 7: card 25 of this dealer's
                                ' deal.
                                MoveCardN7()
                            Else
                                FirstTime = ""
                                FinalNT = N7.Top
                                FinalNL = N7.Left
                                ' Example: deck Top 320 and N7.Top 60 give -260 / 20 = -13 per
                                ' step upward.
                                MoveNTIncrement = ((N7.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N7.Left - BackImage.Left) / 20)
                                NC7T = BackImage.Top
                                NC7L = BackImage.Left
                                MoveCardN7()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 7: card 26.
                                MoveCardE7()
                            Else
                                FirstTime = ""
                                FinalET = E7.Top
                                FinalEL = E7.Left
                                ' Example: deck Top 160 and E7.Top 420 give 260 / 20 = 13 per step
                                ' downward.
                                MoveETIncrement = ((E7.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E7.Left - BackImage.Left) / 20)
                                EC7T = BackImage.Top
                                EC7L = BackImage.Left
                                MoveCardE7()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 7: card 27.
                                MoveCardS7()
                            Else
                                FirstTime = ""
                                FinalST = S7.Top
                                FinalEL = S7.Left
                                ' Example: deck Top 90 and S7.Top 510 give 420 / 20 = 21 per step
                                ' downward.
                                MoveSTIncrement = ((S7.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S7.Left - BackImage.Left) / 20)
                                SC7T = BackImage.Top
                                SC7L = BackImage.Left
                                MoveCardS7()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 7: card 28.
                                MoveCardW7()
                            Else
                                FirstTime = ""
                                FinalWT = W7.Top
                                FinalWL = W7.Left
                                ' Example: deck Top 280 and W7.Top 180 give -100 / 20 = -5 per
                                ' step upward.
                                MoveWTIncrement = ((W7.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W7.Left - BackImage.Left) / 20)
                                WC7T = BackImage.Top
                                WC7L = BackImage.Left
                                MoveCardW7()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round seven is gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 7: card 25.
                                MoveCardE7()
                            Else
                                FirstTime = ""
                                FinalET = E7.Top
                                FinalEL = E7.Left
                                ' Example: deck Top 75 and E7.Top 275 give 200 / 20 = 10 per step
                                ' downward.
                                MoveETIncrement = ((E7.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E7.Left - BackImage.Left) / 20)
                                EC7T = BackImage.Top
                                EC7L = BackImage.Left
                                MoveCardE7()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 7: card 26.
                                MoveCardS7()
                            Else
                                FirstTime = ""
                                FinalST = S7.Top
                                FinalEL = S7.Left
                                ' Example: deck Top 140 and S7.Top 590 give 450 / 20 = 22.5 per
                                ' step downward.
                                MoveSTIncrement = ((S7.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S7.Left - BackImage.Left) / 20)
                                SC7T = BackImage.Top
                                SC7L = BackImage.Left
                                MoveCardS7()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 7: card 27.
                                MoveCardW7()
                            Else
                                FirstTime = ""
                                FinalWT = W7.Top
                                FinalWL = W7.Left
                                ' Example: deck Top 380 and W7.Top 80 give -300 / 20 = -15 per
                                ' step upward.
                                MoveWTIncrement = ((W7.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W7.Left - BackImage.Left) / 20)
                                WC7T = BackImage.Top
                                WC7L = BackImage.Left
                                MoveCardW7()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 7: card 28.
                                MoveCardN7()
                            Else
                                FirstTime = ""
                                FinalNT = N7.Top
                                FinalNL = N7.Left
                                ' Example: deck Top 300 and N7.Top 300 give 0, so this north card
                                ' moves only sideways.
                                MoveNTIncrement = ((N7.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N7.Left - BackImage.Left) / 20)
                                NC7T = BackImage.Top
                                NC7L = BackImage.Left
                                MoveCardN7()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 7 cases run without an IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 7: card 25.
                            MoveCardS7()
                        Else
                            FirstTime = ""
                            FinalST = S7.Top
                            FinalEL = S7.Left
                            ' Example: deck Top 20 and S7.Top 400 give 380 / 20 = 19 per step
                            ' downward.
                            MoveSTIncrement = ((S7.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S7.Left - BackImage.Left) / 20)
                            SC7T = BackImage.Top
                            SC7L = BackImage.Left
                            MoveCardS7()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 7: card 26.
                            MoveCardW7()
                        Else
                            FirstTime = ""
                            FinalWT = W7.Top
                            FinalWL = W7.Left
                            ' Example: deck Top 350 and W7.Top 210 give -140 / 20 = -7 per step
                            ' upward.
                            MoveWTIncrement = ((W7.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W7.Left - BackImage.Left) / 20)
                            WC7T = BackImage.Top
                            WC7L = BackImage.Left
                            MoveCardW7()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 7: card 27.
                            MoveCardN7()
                        Else
                            FirstTime = ""
                            FinalNT = N7.Top
                            FinalNL = N7.Left
                            ' Example: deck Top 190 and N7.Top 5 give -185 / 20 = -9.25 per step
                            ' upward.
                            MoveNTIncrement = ((N7.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N7.Left - BackImage.Left) / 20)
                            NC7T = BackImage.Top
                            NC7L = BackImage.Left
                            MoveCardN7()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 7: card 28.
                            MoveCardE7()
                        Else
                            FirstTime = ""
                            FinalET = E7.Top
                            FinalEL = E7.Left
                            ' Example: deck Top 40 and E7.Top 380 give 340 / 20 = 17 per step
                            ' downward.
                            MoveETIncrement = ((E7.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E7.Left - BackImage.Left) / 20)
                            EC7T = BackImage.Top
                            EC7L = BackImage.Left
                            MoveCardE7()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Eighth card round: cards go to slot 8 (W8, N8, E8, S8), using the same seat
            ' rotation.
            If CTL = 7 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round eight, dealer 0, needs IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 8: card 4 × 7 + 0 + 1 = 29 of the deal.
                                MoveCardW8()
                            Else
                                ' This is cleared before the slot 8 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W8.Top
                                FinalWL = W8.Left
                                ' Example: deck Top 300 and W8.Top 420 give 120 / 20 = 6 per step
                                ' downward.
                                MoveWTIncrement = ((W8.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W8.Left - BackImage.Left) / 20)
                                WC8T = BackImage.Top
                                WC8L = BackImage.Left
                                MoveCardW8()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 8: card 30.
                                MoveCardN8()
                            Else
                                FirstTime = ""
                                FinalNT = N8.Top
                                FinalNL = N8.Left
                                ' Example: deck Top 230 and N8.Top 10 give -220 / 20 = -11 per
                                ' step upward.
                                MoveNTIncrement = ((N8.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N8.Left - BackImage.Left) / 20)
                                NC8T = BackImage.Top
                                NC8L = BackImage.Left
                                MoveCardN8()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 8: card 31.
                                MoveCardE8()
                            Else
                                FirstTime = ""
                                FinalET = E8.Top
                                FinalEL = E8.Left
                                ' Example: deck Top 170 and E8.Top 95 give -75 / 20 = -3.75 per
                                ' step upward.
                                MoveETIncrement = ((E8.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E8.Left - BackImage.Left) / 20)
                                EC8T = BackImage.Top
                                EC8L = BackImage.Left
                                MoveCardE8()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 8: card 32.
                                MoveCardS8()
                            Else
                                FirstTime = ""
                                FinalST = S8.Top
                                FinalEL = S8.Left
                                ' Example: deck Top 260 and S8.Top 560 give 300 / 20 = 15 per step
                                ' downward.
                                MoveSTIncrement = ((S8.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S8.Left - BackImage.Left) / 20)
                                SC8T = BackImage.Top
                                SC8L = BackImage.Left
                                MoveCardS8()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round eight is gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 8: card 29 of this dealer's
                                ' deal.
                                MoveCardN8()
                            Else
                                FirstTime = ""
                                FinalNT = N8.Top
                                FinalNL = N8.Left
                                ' Example: deck Top 270 and N8.Top 50 give -220 / 20 = -11 per
                                ' step upward.
                                MoveNTIncrement = ((N8.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N8.Left - BackImage.Left) / 20)
                                NC8T = BackImage.Top
                                NC8L = BackImage.Left
                                MoveCardN8()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 8: card 30.
                                MoveCardE8()
                            Else
                                FirstTime = ""
                                FinalET = E8.Top
                                FinalEL = E8.Left
                                ' Example: deck Top 100 and E8.Top 340 give 240 / 20 = 12 per step
                                ' downward.
                                MoveETIncrement = ((E8.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E8.Left - BackImage.Left) / 20)
                                EC8T = BackImage.Top
                                EC8L = BackImage.Left
                                MoveCardE8()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 8: card 31.
                                MoveCardS8()
                            Else
                                FirstTime = ""
                                FinalST = S8.Top
                                FinalEL = S8.Left
                                ' Example: deck Top 60 and S8.Top 520 give 460 / 20 = 23 per step
                                ' downward.
                                MoveSTIncrement = ((S8.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S8.Left - BackImage.Left) / 20)
                                SC8T = BackImage.Top
                                SC8L = BackImage.Left
                                MoveCardS8()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 8: card 32.
                                MoveCardW8()
                            Else
                                FirstTime = ""
                                FinalWT = W8.Top
                                FinalWL = W8.Left
                                ' Example: deck Top 410 and W8.Top 150 give -260 / 20 = -13 per
                                ' step upward.
                                MoveWTIncrement = ((W8.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W8.Left - BackImage.Left) / 20)
                                WC8T = BackImage.Top
                                WC8L = BackImage.Left
                                MoveCardW8()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round eight requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 8: card 29.
                                MoveCardE8()
                            Else
                                FirstTime = ""
                                FinalET = E8.Top
                                FinalEL = E8.Left
                                ' Example: deck Top 125 and E8.Top 205 give 80 / 20 = 4 per step
                                ' downward.
                                MoveETIncrement = ((E8.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E8.Left - BackImage.Left) / 20)
                                EC8T = BackImage.Top
                                EC8L = BackImage.Left
                                MoveCardE8()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 8: card 30.
                                MoveCardS8()
                            Else
                                FirstTime = ""
                                FinalST = S8.Top
                                FinalEL = S8.Left
                                ' Example: deck Top 210 and S8.Top 575 give 365 / 20 = 18.25 per
                                ' step downward.
                                MoveSTIncrement = ((S8.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S8.Left - BackImage.Left) / 20)
                                SC8T = BackImage.Top
                                SC8L = BackImage.Left
                                MoveCardS8()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 8: card 31.
                                MoveCardW8()
                            Else
                                FirstTime = ""
                                FinalWT = W8.Top
                                FinalWL = W8.Left
                                ' Example: deck Top 160 and W8.Top 260 give 100 / 20 = 5 per step
                                ' downward.
                                MoveWTIncrement = ((W8.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W8.Left - BackImage.Left) / 20)
                                WC8T = BackImage.Top
                                WC8L = BackImage.Left
                                MoveCardW8()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 8: card 32.
                                MoveCardN8()
                            Else
                                FirstTime = ""
                                FinalNT = N8.Top
                                FinalNL = N8.Left
                                ' Example: deck Top 340 and N8.Top 20 give -320 / 20 = -16 per
                                ' step upward.
                                MoveNTIncrement = ((N8.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N8.Left - BackImage.Left) / 20)
                                NC8T = BackImage.Top
                                NC8L = BackImage.Left
                                MoveCardN8()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 8 cases run whatever IY holds.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 8: card 29.
                            MoveCardS8()
                        Else
                            FirstTime = ""
                            FinalST = S8.Top
                            FinalEL = S8.Left
                            ' Example: deck Top 15 and S8.Top 455 give 440 / 20 = 22 per step
                            ' downward.
                            MoveSTIncrement = ((S8.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S8.Left - BackImage.Left) / 20)
                            SC8T = BackImage.Top
                            SC8L = BackImage.Left
                            MoveCardS8()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 8: card 30.
                            MoveCardW8()
                        Else
                            FirstTime = ""
                            FinalWT = W8.Top
                            FinalWL = W8.Left
                            ' Example: deck Top 330 and W8.Top 250 give -80 / 20 = -4 per step
                            ' upward.
                            MoveWTIncrement = ((W8.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W8.Left - BackImage.Left) / 20)
                            WC8T = BackImage.Top
                            WC8L = BackImage.Left
                            MoveCardW8()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 8: card 31.
                            MoveCardN8()
                        Else
                            FirstTime = ""
                            FinalNT = N8.Top
                            FinalNL = N8.Left
                            ' Example: deck Top 220 and N8.Top 30 give -190 / 20 = -9.5 per step
                            ' upward.
                            MoveNTIncrement = ((N8.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N8.Left - BackImage.Left) / 20)
                            NC8T = BackImage.Top
                            NC8L = BackImage.Left
                            MoveCardN8()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 8: card 32.
                            MoveCardE8()
                        Else
                            FirstTime = ""
                            FinalET = E8.Top
                            FinalEL = E8.Left
                            ' Example: deck Top 180 and E8.Top 440 give 260 / 20 = 13 per step
                            ' downward.
                            MoveETIncrement = ((E8.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E8.Left - BackImage.Left) / 20)
                            EC8T = BackImage.Top
                            EC8L = BackImage.Left
                            MoveCardE8()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Ninth card round: cards go to slot 9 (W9, N9, E9, S9), using the same seat rotation.
            If CTL = 8 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round nine, dealer 0, needs IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 9: card 4 × 8 + 0 + 1 = 33 of the deal.
                                MoveCardW9()
                            Else
                                ' This is cleared before the slot 9 path is computed, so the setup
                                ' runs once per card.
                                FirstTime = ""
                                FinalWT = W9.Top
                                FinalWL = W9.Left
                                ' Example: deck Top 55 and W9.Top 395 give 340 / 20 = 17 per step
                                ' downward.
                                MoveWTIncrement = ((W9.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W9.Left - BackImage.Left) / 20)
                                WC9T = BackImage.Top
                                WC9L = BackImage.Left
                                MoveCardW9()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 9: card 34.
                                MoveCardN9()
                            Else
                                FirstTime = ""
                                FinalNT = N9.Top
                                FinalNL = N9.Left
                                ' Example: deck Top 360 and N9.Top 80 give -280 / 20 = -14 per
                                ' step upward.
                                MoveNTIncrement = ((N9.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N9.Left - BackImage.Left) / 20)
                                NC9T = BackImage.Top
                                NC9L = BackImage.Left
                                MoveCardN9()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 9: card 35.
                                MoveCardE9()
                            Else
                                FirstTime = ""
                                FinalET = E9.Top
                                FinalEL = E9.Left
                                ' Example: deck Top 90 and E9.Top 150 give 60 / 20 = 3 per step
                                ' downward.
                                MoveETIncrement = ((E9.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E9.Left - BackImage.Left) / 20)
                                EC9T = BackImage.Top
                                EC9L = BackImage.Left
                                MoveCardE9()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 9: card 36.
                                MoveCardS9()
                            Else
                                FirstTime = ""
                                FinalST = S9.Top
                                FinalEL = S9.Left
                                ' Example: deck Top 145 and S9.Top 505 give 360 / 20 = 18 per step
                                ' downward.
                                MoveSTIncrement = ((S9.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S9.Left - BackImage.Left) / 20)
                                SC9T = BackImage.Top
                                SC9L = BackImage.Left
                                MoveCardS9()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round nine requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 9: card 33 of this dealer's
                                ' deal.
                                MoveCardN9()
                            Else
                                FirstTime = ""
                                FinalNT = N9.Top
                                FinalNL = N9.Left
                                ' Example: deck Top 205 and N9.Top 0 give -205 / 20 = -10.25 per
                                ' step upward.
                                MoveNTIncrement = ((N9.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N9.Left - BackImage.Left) / 20)
                                NC9T = BackImage.Top
                                NC9L = BackImage.Left
                                MoveCardN9()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 9: card 34.
                                MoveCardE9()
                            Else
                                FirstTime = ""
                                FinalET = E9.Top
                                FinalEL = E9.Left
                                ' Example: deck Top 300 and E9.Top 180 give -120 / 20 = -6 per
                                ' step upward.
                                MoveETIncrement = ((E9.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E9.Left - BackImage.Left) / 20)
                                EC9T = BackImage.Top
                                EC9L = BackImage.Left
                                MoveCardE9()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 9: card 35.
                                MoveCardS9()
                            Else
                                FirstTime = ""
                                FinalST = S9.Top
                                FinalEL = S9.Left
                                ' Example: deck Top 100 and S9.Top 580 give 480 / 20 = 24 per step
                                ' downward.
                                MoveSTIncrement = ((S9.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S9.Left - BackImage.Left) / 20)
                                SC9T = BackImage.Top
                                SC9L = BackImage.Left
                                MoveCardS9()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 9: card 36.
                                MoveCardW9()
                            Else
                                FirstTime = ""
                                FinalWT = W9.Top
                                FinalWL = W9.Left
                                ' Example: deck Top 190 and W9.Top 330 give 140 / 20 = 7 per step
                                ' downward.
                                MoveWTIncrement = ((W9.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W9.Left - BackImage.Left) / 20)
                                WC9T = BackImage.Top
                                WC9L = BackImage.Left
                                MoveCardW9()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round nine is skipped for any IY other than 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 9: card 33.
                                MoveCardE9()
                            Else
                                FirstTime = ""
                                FinalET = E9.Top
                                FinalEL = E9.Left
                                ' Example: deck Top 260 and E9.Top 390 give 130 / 20 = 6.5 per
                                ' step downward.
                                MoveETIncrement = ((E9.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E9.Left - BackImage.Left) / 20)
                                EC9T = BackImage.Top
                                EC9L = BackImage.Left
                                MoveCardE9()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 9: card 34.
                                MoveCardS9()
                            Else
                                FirstTime = ""
                                FinalST = S9.Top
                                FinalEL = S9.Left
                                ' Example: deck Top 80 and S9.Top 480 give 400 / 20 = 20 per step
                                ' downward.
                                MoveSTIncrement = ((S9.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S9.Left - BackImage.Left) / 20)
                                SC9T = BackImage.Top
                                SC9L = BackImage.Left
                                MoveCardS9()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 9: card 35.
                                MoveCardW9()
                            Else
                                FirstTime = ""
                                FinalWT = W9.Top
                                FinalWL = W9.Left
                                ' Example: deck Top 400 and W9.Top 220 give -180 / 20 = -9 per
                                ' step upward.
                                MoveWTIncrement = ((W9.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W9.Left - BackImage.Left) / 20)
                                WC9T = BackImage.Top
                                WC9L = BackImage.Left
                                MoveCardW9()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 9: card 36.
                                MoveCardN9()
                            Else
                                FirstTime = ""
                                FinalNT = N9.Top
                                FinalNL = N9.Left
                                ' Example: deck Top 250 and N9.Top 70 give -180 / 20 = -9 per step
                                ' upward.
                                MoveNTIncrement = ((N9.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N9.Left - BackImage.Left) / 20)
                                NC9T = BackImage.Top
                                NC9L = BackImage.Left
                                MoveCardN9()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 9 cases run without an IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 9: card 33.
                            MoveCardS9()
                        Else
                            FirstTime = ""
                            FinalST = S9.Top
                            FinalEL = S9.Left
                            ' Example: deck Top 130 and S9.Top 430 give 300 / 20 = 15 per step
                            ' downward.
                            MoveSTIncrement = ((S9.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S9.Left - BackImage.Left) / 20)
                            SC9T = BackImage.Top
                            SC9L = BackImage.Left
                            MoveCardS9()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 9: card 34.
                            MoveCardW9()
                        Else
                            FirstTime = ""
                            FinalWT = W9.Top
                            FinalWL = W9.Left
                            ' Example: deck Top 240 and W9.Top 190 give -50 / 20 = -2.5 per step
                            ' upward.
                            MoveWTIncrement = ((W9.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W9.Left - BackImage.Left) / 20)
                            WC9T = BackImage.Top
                            WC9L = BackImage.Left
                            MoveCardW9()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 9: card 35.
                            MoveCardN9()
                        Else
                            FirstTime = ""
                            FinalNT = N9.Top
                            FinalNL = N9.Left
                            ' Example: deck Top 310 and N9.Top 30 give -280 / 20 = -14 per step
                            ' upward.
                            MoveNTIncrement = ((N9.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N9.Left - BackImage.Left) / 20)
                            NC9T = BackImage.Top
                            NC9L = BackImage.Left
                            MoveCardN9()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 9: card 36.
                            MoveCardE9()
                        Else
                            FirstTime = ""
                            FinalET = E9.Top
                            FinalEL = E9.Left
                            ' Example: deck Top 200 and E9.Top 260 give 60 / 20 = 3 per step
                            ' downward.
                            MoveETIncrement = ((E9.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E9.Left - BackImage.Left) / 20)
                            EC9T = BackImage.Top
                            EC9L = BackImage.Left
                            MoveCardE9()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Tenth card round: cards go to slot 10 (W10, N10, E10, S10), using the same seat
            ' rotation.
            If CTL = 9 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round ten, dealer 0, continues only while IY is 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 10: card 4 × 9 + 0 + 1 = 37 of the deal.
                                MoveCardW10()
                            Else
                                ' This is cleared before the slot 10 path is computed, so the
                                ' setup runs once per card.
                                FirstTime = ""
                                FinalWT = W10.Top
                                FinalWL = W10.Left
                                ' Example: deck Top 35 and W10.Top 375 give 340 / 20 = 17 per step
                                ' downward.
                                MoveWTIncrement = ((W10.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W10.Left - BackImage.Left) / 20)
                                WC10T = BackImage.Top
                                WC10L = BackImage.Left
                                MoveCardW10()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 10: card 38.
                                MoveCardN10()
                            Else
                                FirstTime = ""
                                FinalNT = N10.Top
                                FinalNL = N10.Left
                                ' Example: deck Top 275 and N10.Top 15 give -260 / 20 = -13 per
                                ' step upward.
                                MoveNTIncrement = ((N10.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N10.Left - BackImage.Left) / 20)
                                NC10T = BackImage.Top
                                NC10L = BackImage.Left
                                MoveCardN10()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 10: card 39.
                                MoveCardE10()
                            Else
                                FirstTime = ""
                                FinalET = E10.Top
                                FinalEL = E10.Left
                                ' Example: deck Top 145 and E10.Top 245 give 100 / 20 = 5 per step
                                ' downward.
                                MoveETIncrement = ((E10.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E10.Left - BackImage.Left) / 20)
                                EC10T = BackImage.Top
                                EC10L = BackImage.Left
                                MoveCardE10()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 10: card 40.
                                MoveCardS10()
                            Else
                                FirstTime = ""
                                FinalST = S10.Top
                                FinalEL = S10.Left
                                ' Example: deck Top 65 and S10.Top 545 give 480 / 20 = 24 per step
                                ' downward.
                                MoveSTIncrement = ((S10.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S10.Left - BackImage.Left) / 20)
                                SC10T = BackImage.Top
                                SC10L = BackImage.Left
                                MoveCardS10()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round ten is gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 10: card 37 of this dealer's
                                ' deal.
                                MoveCardN10()
                            Else
                                FirstTime = ""
                                FinalNT = N10.Top
                                FinalNL = N10.Left
                                ' Example: deck Top 390 and N10.Top 90 give -300 / 20 = -15 per
                                ' step upward.
                                MoveNTIncrement = ((N10.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N10.Left - BackImage.Left) / 20)
                                NC10T = BackImage.Top
                                NC10L = BackImage.Left
                                MoveCardN10()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 10: card 38.
                                MoveCardE10()
                            Else
                                FirstTime = ""
                                FinalET = E10.Top
                                FinalEL = E10.Left
                                ' Example: deck Top 230 and E10.Top 270 give 40 / 20 = 2 per step
                                ' downward.
                                MoveETIncrement = ((E10.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E10.Left - BackImage.Left) / 20)
                                EC10T = BackImage.Top
                                EC10L = BackImage.Left
                                MoveCardE10()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 10: card 39.
                                MoveCardS10()
                            Else
                                FirstTime = ""
                                FinalST = S10.Top
                                FinalEL = S10.Left
                                ' Example: deck Top 185 and S10.Top 525 give 340 / 20 = 17 per
                                ' step downward.
                                MoveSTIncrement = ((S10.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S10.Left - BackImage.Left) / 20)
                                SC10T = BackImage.Top
                                SC10L = BackImage.Left
                                MoveCardS10()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 10: card 40.
                                MoveCardW10()
                            Else
                                FirstTime = ""
                                FinalWT = W10.Top
                                FinalWL = W10.Left
                                ' Example: deck Top 275 and W10.Top 125 give -150 / 20 = -7.5 per
                                ' step upward.
                                MoveWTIncrement = ((W10.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W10.Left - BackImage.Left) / 20)
                                WC10T = BackImage.Top
                                WC10L = BackImage.Left
                                MoveCardW10()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round ten requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 10: card 37.
                                MoveCardE10()
                            Else
                                FirstTime = ""
                                FinalET = E10.Top
                                FinalEL = E10.Left
                                ' Example: deck Top 50 and E10.Top 290 give 240 / 20 = 12 per step
                                ' downward.
                                MoveETIncrement = ((E10.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E10.Left - BackImage.Left) / 20)
                                EC10T = BackImage.Top
                                EC10L = BackImage.Left
                                MoveCardE10()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 10: card 38.
                                MoveCardS10()
                            Else
                                FirstTime = ""
                                FinalST = S10.Top
                                FinalEL = S10.Left
                                ' Example: deck Top 155 and S10.Top 455 give 300 / 20 = 15 per
                                ' step downward.
                                MoveSTIncrement = ((S10.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S10.Left - BackImage.Left) / 20)
                                SC10T = BackImage.Top
                                SC10L = BackImage.Left
                                MoveCardS10()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 10: card 39.
                                MoveCardW10()
                            Else
                                FirstTime = ""
                                FinalWT = W10.Top
                                FinalWL = W10.Left
                                ' Example: deck Top 330 and W10.Top 330 give 0, so this west card
                                ' slides only sideways.
                                MoveWTIncrement = ((W10.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W10.Left - BackImage.Left) / 20)
                                WC10T = BackImage.Top
                                WC10L = BackImage.Left
                                MoveCardW10()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 10: card 40.
                                MoveCardN10()
                            Else
                                FirstTime = ""
                                FinalNT = N10.Top
                                FinalNL = N10.Left
                                ' Example: deck Top 245 and N10.Top 5 give -240 / 20 = -12 per
                                ' step upward.
                                MoveNTIncrement = ((N10.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N10.Left - BackImage.Left) / 20)
                                NC10T = BackImage.Top
                                NC10L = BackImage.Left
                                MoveCardN10()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 10 cases run whatever IY holds.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 10: card 37.
                            MoveCardS10()
                        Else
                            FirstTime = ""
                            FinalST = S10.Top
                            FinalEL = S10.Left
                            ' Example: deck Top 95 and S10.Top 555 give 460 / 20 = 23 per step
                            ' downward.
                            MoveSTIncrement = ((S10.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S10.Left - BackImage.Left) / 20)
                            SC10T = BackImage.Top
                            SC10L = BackImage.Left
                            MoveCardS10()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 10: card 38.
                            MoveCardW10()
                        Else
                            FirstTime = ""
                            FinalWT = W10.Top
                            FinalWL = W10.Left
                            ' Example: deck Top 210 and W10.Top 290 give 80 / 20 = 4 per step
                            ' downward.
                            MoveWTIncrement = ((W10.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W10.Left - BackImage.Left) / 20)
                            WC10T = BackImage.Top
                            WC10L = BackImage.Left
                            MoveCardW10()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 10: card 39.
                            MoveCardN10()
                        Else
                            FirstTime = ""
                            FinalNT = N10.Top
                            FinalNL = N10.Left
                            ' Example: deck Top 355 and N10.Top 55 give -300 / 20 = -15 per step
                            ' upward.
                            MoveNTIncrement = ((N10.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N10.Left - BackImage.Left) / 20)
                            NC10T = BackImage.Top
                            NC10L = BackImage.Left
                            MoveCardN10()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 10: card 40.
                            MoveCardE10()
                        Else
                            FirstTime = ""
                            FinalET = E10.Top
                            FinalEL = E10.Left
                            ' Example: deck Top 285 and E10.Top 125 give -160 / 20 = -8 per step
                            ' upward.
                            MoveETIncrement = ((E10.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E10.Left - BackImage.Left) / 20)
                            EC10T = BackImage.Top
                            EC10L = BackImage.Left
                            MoveCardE10()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Eleventh card round: cards go to slot 11 (W11, N11, E11, S11), using the same seat
            ' rotation.
            If CTL = 10 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round eleven, dealer 0, needs IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 11: card 4 × 10 + 0 + 1 = 41 of the deal.
                                MoveCardW11()
                            Else
                                ' This is cleared before the slot 11 path is computed, so the
                                ' setup runs once per card.
                                FirstTime = ""
                                FinalWT = W11.Top
                                FinalWL = W11.Left
                                ' Example: deck Top 115 and W11.Top 435 give 320 / 20 = 16 per
                                ' step downward.
                                MoveWTIncrement = ((W11.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W11.Left - BackImage.Left) / 20)
                                WC11T = BackImage.Top
                                WC11L = BackImage.Left
                                MoveCardW11()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 11: card 42.
                                MoveCardN11()
                            Else
                                FirstTime = ""
                                FinalNT = N11.Top
                                FinalNL = N11.Left
                                ' Example: deck Top 305 and N11.Top 25 give -280 / 20 = -14 per
                                ' step upward.
                                MoveNTIncrement = ((N11.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N11.Left - BackImage.Left) / 20)
                                NC11T = BackImage.Top
                                NC11L = BackImage.Left
                                MoveCardN11()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 11: card 43.
                                MoveCardE11()
                            Else
                                FirstTime = ""
                                FinalET = E11.Top
                                FinalEL = E11.Left
                                ' Example: deck Top 135 and E11.Top 315 give 180 / 20 = 9 per step
                                ' downward.
                                MoveETIncrement = ((E11.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E11.Left - BackImage.Left) / 20)
                                EC11T = BackImage.Top
                                EC11L = BackImage.Left
                                MoveCardE11()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 11: card 44.
                                MoveCardS11()
                            Else
                                FirstTime = ""
                                FinalST = S11.Top
                                FinalEL = S11.Left
                                ' Example: deck Top 45 and S11.Top 565 give 520 / 20 = 26 per step
                                ' downward.
                                MoveSTIncrement = ((S11.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S11.Left - BackImage.Left) / 20)
                                SC11T = BackImage.Top
                                SC11L = BackImage.Left
                                MoveCardS11()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's round eleven is gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 11: card 41 of this dealer's
                                ' deal.
                                MoveCardN11()
                            Else
                                FirstTime = ""
                                FinalNT = N11.Top
                                FinalNL = N11.Left
                                ' Example: deck Top 215 and N11.Top 35 give -180 / 20 = -9 per
                                ' step upward.
                                MoveNTIncrement = ((N11.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N11.Left - BackImage.Left) / 20)
                                NC11T = BackImage.Top
                                NC11L = BackImage.Left
                                MoveCardN11()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 11: card 42.
                                MoveCardE11()
                            Else
                                FirstTime = ""
                                FinalET = E11.Top
                                FinalEL = E11.Left
                                ' Example: deck Top 165 and E11.Top 365 give 200 / 20 = 10 per
                                ' step downward.
                                MoveETIncrement = ((E11.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E11.Left - BackImage.Left) / 20)
                                EC11T = BackImage.Top
                                EC11L = BackImage.Left
                                MoveCardE11()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 11: card 43.
                                MoveCardS11()
                            Else
                                FirstTime = ""
                                FinalST = S11.Top
                                FinalEL = S11.Left
                                ' Example: deck Top 25 and S11.Top 525 give 500 / 20 = 25 per step
                                ' downward.
                                MoveSTIncrement = ((S11.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S11.Left - BackImage.Left) / 20)
                                SC11T = BackImage.Top
                                SC11L = BackImage.Left
                                MoveCardS11()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 11: card 44.
                                MoveCardW11()
                            Else
                                FirstTime = ""
                                FinalWT = W11.Top
                                FinalWL = W11.Left
                                ' Example: deck Top 345 and W11.Top 105 give -240 / 20 = -12 per
                                ' step upward.
                                MoveWTIncrement = ((W11.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W11.Left - BackImage.Left) / 20)
                                WC11T = BackImage.Top
                                WC11L = BackImage.Left
                                MoveCardW11()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's round eleven requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 11: card 41.
                                MoveCardE11()
                            Else
                                FirstTime = ""
                                FinalET = E11.Top
                                FinalEL = E11.Left
                                ' Example: deck Top 70 and E11.Top 410 give 340 / 20 = 17 per step
                                ' downward.
                                MoveETIncrement = ((E11.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E11.Left - BackImage.Left) / 20)
                                EC11T = BackImage.Top
                                EC11L = BackImage.Left
                                MoveCardE11()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 11: card 42.
                                MoveCardS11()
                            Else
                                FirstTime = ""
                                FinalST = S11.Top
                                FinalEL = S11.Left
                                ' Example: deck Top 175 and S11.Top 495 give 320 / 20 = 16 per
                                ' step downward.
                                MoveSTIncrement = ((S11.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S11.Left - BackImage.Left) / 20)
                                SC11T = BackImage.Top
                                SC11L = BackImage.Left
                                MoveCardS11()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 11: card 43.
                                MoveCardW11()
                            Else
                                FirstTime = ""
                                FinalWT = W11.Top
                                FinalWL = W11.Left
                                ' Example: deck Top 225 and W11.Top 285 give 60 / 20 = 3 per step
                                ' downward.
                                MoveWTIncrement = ((W11.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W11.Left - BackImage.Left) / 20)
                                WC11T = BackImage.Top
                                WC11L = BackImage.Left
                                MoveCardW11()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 11: card 44.
                                MoveCardN11()
                            Else
                                FirstTime = ""
                                FinalNT = N11.Top
                                FinalNL = N11.Left
                                ' Example: deck Top 295 and N11.Top 55 give -240 / 20 = -12 per
                                ' step upward.
                                MoveNTIncrement = ((N11.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N11.Left - BackImage.Left) / 20)
                                NC11T = BackImage.Top
                                NC11L = BackImage.Left
                                MoveCardN11()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's slot 11 cases run without an IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 11: card 41.
                            MoveCardS11()
                        Else
                            FirstTime = ""
                            FinalST = S11.Top
                            FinalEL = S11.Left
                            ' Example: deck Top 105 and S11.Top 545 give 440 / 20 = 22 per step
                            ' downward.
                            MoveSTIncrement = ((S11.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S11.Left - BackImage.Left) / 20)
                            SC11T = BackImage.Top
                            SC11L = BackImage.Left
                            MoveCardS11()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 11: card 42.
                            MoveCardW11()
                        Else
                            FirstTime = ""
                            FinalWT = W11.Top
                            FinalWL = W11.Left
                            ' Example: deck Top 315 and W11.Top 195 give -120 / 20 = -6 per step
                            ' upward.
                            MoveWTIncrement = ((W11.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W11.Left - BackImage.Left) / 20)
                            WC11T = BackImage.Top
                            WC11L = BackImage.Left
                            MoveCardW11()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 11: card 43.
                            MoveCardN11()
                        Else
                            FirstTime = ""
                            FinalNT = N11.Top
                            FinalNL = N11.Left
                            ' Example: deck Top 265 and N11.Top 45 give -220 / 20 = -11 per step
                            ' upward.
                            MoveNTIncrement = ((N11.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N11.Left - BackImage.Left) / 20)
                            NC11T = BackImage.Top
                            NC11L = BackImage.Left
                            MoveCardN11()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 11: card 44.
                            MoveCardE11()
                        Else
                            FirstTime = ""
                            FinalET = E11.Top
                            FinalEL = E11.Left
                            ' Example: deck Top 235 and E11.Top 335 give 100 / 20 = 5 per step
                            ' downward.
                            MoveETIncrement = ((E11.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E11.Left - BackImage.Left) / 20)
                            EC11T = BackImage.Top
                            EC11L = BackImage.Left
                            MoveCardE11()
                        End If
                        Exit Sub
                    End If
                End If
            End If
            ' Twelfth and last card round: cards go to slot 12 (W12, N12, E12, S12). CTL 11 is the
            ' highest value this method handles. Any larger CTL matches no block, and the call
            ' returns without moving a card.
            If CTL = 11 Then
                ' Dealer 0 order is west, north, east, south, and only while IY is 0.
                If DataVariables.CurrentDealer = 0 Then
                    ' Round twelve, dealer 0, continues only while IY is 0. This is the last round
                    ' in which a nonzero IY can hold back dealers 0 to 2.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' West, slot 12: card 4 × 11 + 0 + 1 = 45 of the deal, the first
                                ' card of the last round.
                                MoveCardW12()
                            Else
                                ' This is cleared before the slot 12 path is computed, so the
                                ' setup runs once per card.
                                FirstTime = ""
                                FinalWT = W12.Top
                                FinalWL = W12.Left
                                ' Example: deck Top 85 and W12.Top 465 give 380 / 20 = 19 per step
                                ' downward.
                                MoveWTIncrement = ((W12.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W12.Left - BackImage.Left) / 20)
                                ' WC12T and WC12L are the last west position pair. All twelve west
                                ' cards now have separate positions, WC1 through WC12.
                                WC12T = BackImage.Top
                                WC12L = BackImage.Left
                                MoveCardW12()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (0 + 1) mod 4 = 1 gives north, slot 12: card 46.
                                MoveCardN12()
                            Else
                                FirstTime = ""
                                FinalNT = N12.Top
                                FinalNL = N12.Left
                                ' Example: deck Top 335 and N12.Top 35 give -300 / 20 = -15 per
                                ' step upward.
                                MoveNTIncrement = ((N12.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N12.Left - BackImage.Left) / 20)
                                NC12T = BackImage.Top
                                NC12L = BackImage.Left
                                MoveCardN12()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (0 + 2) mod 4 = 2 gives east, slot 12: card 47.
                                MoveCardE12()
                            Else
                                FirstTime = ""
                                FinalET = E12.Top
                                FinalEL = E12.Left
                                ' Example: deck Top 195 and E12.Top 255 give 60 / 20 = 3 per step
                                ' downward.
                                MoveETIncrement = ((E12.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E12.Left - BackImage.Left) / 20)
                                EC12T = BackImage.Top
                                EC12L = BackImage.Left
                                MoveCardE12()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (0 + 3) mod 4 = 3 gives south, slot 12: card 48, the last card
                                ' any dealer 0 case places.
                                MoveCardS12()
                            Else
                                FirstTime = ""
                                FinalST = S12.Top
                                FinalEL = S12.Left
                                ' Example: deck Top 75 and S12.Top 555 give 480 / 20 = 24 per step
                                ' downward.
                                MoveSTIncrement = ((S12.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S12.Left - BackImage.Left) / 20)
                                SC12T = BackImage.Top
                                SC12L = BackImage.Left
                                MoveCardS12()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 1 order is north, east, south, west, and only while IY is 0.
                If DataVariables.CurrentDealer = 1 Then
                    ' Dealer 1's last round is gated on IY being 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (1 + 0) mod 4 = 1 gives north, slot 12: card 45 of this dealer's
                                ' deal.
                                MoveCardN12()
                            Else
                                FirstTime = ""
                                FinalNT = N12.Top
                                FinalNL = N12.Left
                                ' Example: deck Top 285 and N12.Top 45 give -240 / 20 = -12 per
                                ' step upward.
                                MoveNTIncrement = ((N12.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N12.Left - BackImage.Left) / 20)
                                NC12T = BackImage.Top
                                NC12L = BackImage.Left
                                MoveCardN12()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (1 + 1) mod 4 = 2 gives east, slot 12: card 46.
                                MoveCardE12()
                            Else
                                FirstTime = ""
                                FinalET = E12.Top
                                FinalEL = E12.Left
                                ' Example: deck Top 115 and E12.Top 315 give 200 / 20 = 10 per
                                ' step downward.
                                MoveETIncrement = ((E12.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E12.Left - BackImage.Left) / 20)
                                EC12T = BackImage.Top
                                EC12L = BackImage.Left
                                MoveCardE12()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (1 + 2) mod 4 = 3 gives south, slot 12: card 47.
                                MoveCardS12()
                            Else
                                FirstTime = ""
                                FinalST = S12.Top
                                FinalEL = S12.Left
                                ' Example: deck Top 135 and S12.Top 575 give 440 / 20 = 22 per
                                ' step downward.
                                MoveSTIncrement = ((S12.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S12.Left - BackImage.Left) / 20)
                                SC12T = BackImage.Top
                                SC12L = BackImage.Left
                                MoveCardS12()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (1 + 3) mod 4 = 0 gives west, slot 12: card 48, the last card
                                ' for dealer 1.
                                MoveCardW12()
                            Else
                                FirstTime = ""
                                FinalWT = W12.Top
                                FinalWL = W12.Left
                                ' Example: deck Top 365 and W12.Top 165 give -200 / 20 = -10 per
                                ' step upward.
                                MoveWTIncrement = ((W12.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W12.Left - BackImage.Left) / 20)
                                WC12T = BackImage.Top
                                WC12L = BackImage.Left
                                MoveCardW12()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 2 order is east, south, west, north, and only while IY is 0.
                If DataVariables.CurrentDealer = 2 Then
                    ' Dealer 2's last round requires IY to be 0.
                    If IY = 0 Then
                        If IX = 0 Then
                            If FirstTime = "" Then
                                ' (2 + 0) mod 4 = 2 gives east, slot 12: card 45.
                                MoveCardE12()
                            Else
                                FirstTime = ""
                                FinalET = E12.Top
                                FinalEL = E12.Left
                                ' Example: deck Top 55 and E12.Top 355 give 300 / 20 = 15 per step
                                ' downward.
                                MoveETIncrement = ((E12.Top - BackImage.Top) / 20)
                                MoveELIncrement = ((E12.Left - BackImage.Left) / 20)
                                EC12T = BackImage.Top
                                EC12L = BackImage.Left
                                MoveCardE12()
                            End If
                            Exit Sub
                        ElseIf IX = 1 Then
                            If FirstTime = "" Then
                                ' (2 + 1) mod 4 = 3 gives south, slot 12: card 46.
                                MoveCardS12()
                            Else
                                FirstTime = ""
                                FinalST = S12.Top
                                FinalEL = S12.Left
                                ' Example: deck Top 195 and S12.Top 535 give 340 / 20 = 17 per
                                ' step downward.
                                MoveSTIncrement = ((S12.Top - BackImage.Top) / 20)
                                MoveSLIncrement = ((S12.Left - BackImage.Left) / 20)
                                SC12T = BackImage.Top
                                SC12L = BackImage.Left
                                MoveCardS12()
                            End If
                            Exit Sub
                        ElseIf IX = 2 Then
                            If FirstTime = "" Then
                                ' (2 + 2) mod 4 = 0 gives west, slot 12: card 47.
                                MoveCardW12()
                            Else
                                FirstTime = ""
                                FinalWT = W12.Top
                                FinalWL = W12.Left
                                ' Example: deck Top 255 and W12.Top 235 give -20 / 20 = -1 per
                                ' step upward.
                                MoveWTIncrement = ((W12.Top - BackImage.Top) / 20)
                                MoveWLIncrement = ((W12.Left - BackImage.Left) / 20)
                                WC12T = BackImage.Top
                                WC12L = BackImage.Left
                                MoveCardW12()
                            End If
                            Exit Sub
                        ElseIf IX = 3 Then
                            If FirstTime = "" Then
                                ' (2 + 3) mod 4 = 1 gives north, slot 12: card 48, the last card
                                ' for dealer 2.
                                MoveCardN12()
                            Else
                                FirstTime = ""
                                FinalNT = N12.Top
                                FinalNL = N12.Left
                                ' Example: deck Top 325 and N12.Top 65 give -260 / 20 = -13 per
                                ' step upward.
                                MoveNTIncrement = ((N12.Top - BackImage.Top) / 20)
                                MoveNLIncrement = ((N12.Left - BackImage.Left) / 20)
                                NC12T = BackImage.Top
                                NC12L = BackImage.Left
                                MoveCardN12()
                            End If
                            Exit Sub
                        End If
                    End If
                End If
                ' Dealer 3 order is south, west, north, east.
                If DataVariables.CurrentDealer = 3 Then
                    ' Dealer 3's last round, like all its rounds, has no IY test.
                    If IX = 0 Then
                        If FirstTime = "" Then
                            ' (3 + 0) mod 4 = 3 gives south, slot 12: card 45.
                            MoveCardS12()
                        Else
                            FirstTime = ""
                            FinalST = S12.Top
                            FinalEL = S12.Left
                            ' Example: deck Top 35 and S12.Top 495 give 460 / 20 = 23 per step
                            ' downward.
                            MoveSTIncrement = ((S12.Top - BackImage.Top) / 20)
                            MoveSLIncrement = ((S12.Left - BackImage.Left) / 20)
                            SC12T = BackImage.Top
                            SC12L = BackImage.Left
                            MoveCardS12()
                        End If
                        Exit Sub
                    ElseIf IX = 1 Then
                        If FirstTime = "" Then
                            ' (3 + 1) mod 4 = 0 gives west, slot 12: card 46.
                            MoveCardW12()
                        Else
                            FirstTime = ""
                            FinalWT = W12.Top
                            FinalWL = W12.Left
                            ' Example: deck Top 305 and W12.Top 245 give -60 / 20 = -3 per step
                            ' upward.
                            MoveWTIncrement = ((W12.Top - BackImage.Top) / 20)
                            MoveWLIncrement = ((W12.Left - BackImage.Left) / 20)
                            WC12T = BackImage.Top
                            WC12L = BackImage.Left
                            MoveCardW12()
                        End If
                        Exit Sub
                    ElseIf IX = 2 Then
                        If FirstTime = "" Then
                            ' (3 + 2) mod 4 = 1 gives north, slot 12: card 47.
                            MoveCardN12()
                        Else
                            FirstTime = ""
                            FinalNT = N12.Top
                            FinalNL = N12.Left
                            ' Example: deck Top 245 and N12.Top 25 give -220 / 20 = -11 per step
                            ' upward.
                            MoveNTIncrement = ((N12.Top - BackImage.Top) / 20)
                            MoveNLIncrement = ((N12.Left - BackImage.Left) / 20)
                            NC12T = BackImage.Top
                            NC12L = BackImage.Left
                            MoveCardN12()
                        End If
                        Exit Sub
                    ElseIf IX = 3 Then
                        ' This is the last case of the method. The call ends right after this card
                        ' moves, the same as the Exit Sub in every other case.
                        If FirstTime = "" Then
                            ' (3 + 3) mod 4 = 2 gives east, slot 12: card 4 × 11 + 3 + 1 = 48, the
                            ' last card dealer 3 places. Like every move-only call, this one
                            ' leaves CTL, IX and IY unchanged.
                            MoveCardE12()
                        Else
                            FirstTime = ""
                            FinalET = E12.Top
                            FinalEL = E12.Left
                            ' Example: deck Top 165 and E12.Top 385 give 220 / 20 = 11 per step
                            ' downward.
                            MoveETIncrement = ((E12.Top - BackImage.Top) / 20)
                            MoveELIncrement = ((E12.Left - BackImage.Left) / 20)
                            EC12T = BackImage.Top
                            EC12L = BackImage.Left
                            ' This is the final setup path in the method. After it, no further
                            ' card slot exists for any CTL value, and an IX or CTL outside the
                            ' handled ranges reaches End Sub without moving anything.
                            MoveCardE12()
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
