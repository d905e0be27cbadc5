Partial Public Class frmPlayTable
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Advances the deal animation by one step for a single card. CTL picks the card slot being
	''' dealt: CTL 0 uses the controls ending in 1, and so on up to CTL 11, which uses those ending
	''' in 12. DataVariables.CurrentDealer picks the seat the round starts from, and IX picks which
	''' seat in that round gets the card. Nothing happens if CTL is outside 0 to 11, CurrentDealer
	''' is outside 0 to 3, or IX is outside 0 to 3.
	''' </summary>
	Private Sub Deal()
		' All twelve CTL blocks have the same shape; only the number on the target controls and
		' start variables changes. A change made in one block has to be made in every block, or
		' cards in that slot will move differently from the rest.
		If CTL = 0 Then
			' With dealer 0, IX 0 to 3 gives the seats in the order W, N, E, S. Each later dealer
			' value moves the start one seat along that cycle: dealer 1 starts at N, dealer 2 at
			' E, dealer 3 at S. The dealer's value is therefore the offset into the W, N, E, S
			' cycle.
			If DataVariables.CurrentDealer = 0 Then
				' For dealers 0, 1 and 2 a card only moves while IY is 0. Any other IY value
				' leaves the call with no effect.
				If IY = 0 Then
					' IX 0 is the first seat after the dealer offset, which is W for dealer 0.
					If IX = 0 Then
						' An empty FirstTime means this card's path is already set up, so only the
						' next step runs. Any non-empty value runs the one-time setup below, which
						' clears it. In Visual Basic string comparison Nothing equals "", so a
						' FirstTime that was never assigned also skips setup.
						If FirstTime = "" Then
							' On this path nothing is recomputed, so the move runs on whatever
							' FinalWT, FinalWL and the two W steps hold now, together with WC1T
							' and WC1L. If another W card was set up since this one began, the
							' shared end point and steps are that card's. In this method only the
							' slot-1 W setups assign WC1T and WC1L, so the start pair is still
							' this card's own.
							MoveCardW1()
						Else
							' FirstTime is cleared first, so later calls for this card go straight
							' to the move step and do not compute the path again. One FirstTime is
							' shared by every seat and slot, and only a non-empty value makes a
							' card compute its path. It must therefore be set non-empty again
							' before the next card starts.
							FirstTime = ""
							' The end point is read from where W1 is right now. W1 must already be
							' at its place on the table when setup runs; if it has been moved
							' elsewhere, the card is aimed at that spot instead.
							FinalWT = W1.Top
							' FinalWT, FinalWL, MoveWTIncrement and MoveWLIncrement form one set
							' for every W card in all twelve slots. Setting up any other W card
							' overwrites them, so only one W card at a time can have its own path
							' held here.
							FinalWL = W1.Left
							' The distance is split into 20 steps and rounded by CInt, which
							' rounds a half to the nearest even integer. Example: W1.Top 300 and
							' BackImage.Top 100 give 200 / 20 = 10, and 20 steps of 10 land
							' exactly on the target.
							MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
							' Example where rounding loses pixels: W1.Left 30 and BackImage.Left
							' 400 give -370 / 20 = -18.5, which CInt rounds to -18. Twenty steps
							' then cover only -360, 10 pixels short. The step size alone does not
							' fix where the card ends; FinalWT and FinalWL hold the exact end
							' point. A negative step moves the card left or up. A distance of 10
							' pixels or less rounds to 0, so the step gives no movement on that
							' axis.
							MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
							' Each path starts at the deck image, so this card's start pair is set
							' to BackImage's position, not to the seat.
							WC1T = BackImage.Top
							' Together with WC1T this fixes the start at the deck image's top-left
							' corner. Example: BackImage at Top 100, Left 400 stores WC1T 100 and
							' WC1L 400. With W1 at Top 300, Left 30, the setup above gives a step
							' of 10 down and -18 across.
							WC1L = BackImage.Left
							' MoveCardW1 is called on this same call, so setup and the first move
							' happen together.
							MoveCardW1()
						End If
					ElseIf IX = 1 Then 
						' For dealer 0 the second seat is N. N cards use their own end point and
						' step set, separate from W's, so a W path and an N path do not overwrite
						' each other.
						If FirstTime = "" Then
							' Taken when FirstTime is already empty. N1 continues from NC1T and
							' NC1L using the N end point and steps left by the most recent N
							' setup, which may have been made for a card in another slot.
							MoveCardN1()
						Else
							' Clearing FirstTime here means the next Deal call with the same CTL,
							' dealer and IX takes the MoveCardN1 branch above. None of the reads
							' that follow depend on FirstTime, so doing this first does not change
							' any value stored below.
							FirstTime = ""
							' Same setup as for W1, but aimed at N1. Example: N1.Top 20 and
							' BackImage.Top 200 give -180 / 20 = -9, so the card moves up 9 pixels
							' per step and covers exactly -180 in 20 steps.
							FinalNT = N1.Top
							' FinalNL pairs with FinalNT as the N end point. Example: N1 at Left
							' 380 with the deck at Left 400 stores 380, a target 20 pixels to the
							' left of the deck.
							FinalNL = N1.Left
							MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
							' Continuing the FinalNL example: (380 - 400) / 20 = -1, so the card
							' moves one pixel left per step and covers exactly -20 over 20 steps.
							MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
							' The start pair is read from BackImage after the steps are computed.
							' Nothing between those lines moves BackImage, so the start and the
							' steps refer to the same deck position.
							NC1T = BackImage.Top
							NC1L = BackImage.Left
							' Both branches for this seat end in MoveCardN1. Each call that gets
							' this far with this CTL, dealer and IX therefore makes exactly one
							' call to it.
							MoveCardN1()
						End If
					ElseIf IX = 2 Then 
						' The third seat for dealer 0 is E.
						If FirstTime = "" Then
							' E1 continues from EC1T and EC1L using FinalET, FinalEL and the E
							' steps as they now stand. No E value is recomputed here, so if an E
							' card in another slot was set up after this one began, its values are
							' the ones used.
							MoveCardE1()
						Else
							' If FirstTime is non-empty again while E1 is already under way, this
							' branch runs a second time and resets EC1T and EC1L to the deck. The
							' card then starts over from BackImage instead of continuing.
							FirstTime = ""
							FinalET = E1.Top
							FinalEL = E1.Left
							' Rounding example: E1.Top 700 and BackImage.Top 390 give 310 / 20 =
							' 15.5, which CInt rounds to 16 (the even neighbour). Twenty steps
							' then cover 320, 10 pixels past the distance, not short of it.
							MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
							' Left example: E1.Left 820 and BackImage.Left 400 give 420 / 20 = 21,
							' an exact split, so the card moves 21 pixels right per step and lands
							' on 820 after 20 steps.
							MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
							EC1T = BackImage.Top
							EC1L = BackImage.Left
							' The first MoveCardE1 call after setup starts from EC1T and EC1L,
							' which were set to the deck's position on the two lines above.
							MoveCardE1()
						End If
					ElseIf IX = 3 Then 
						' The fourth and last seat for dealer 0 is S, which completes one card to
						' each hand for this CTL value.
						If FirstTime = "" Then
							' S1 continues on the stored S steps and on SC1T and SC1L. No S value
							' is recomputed, so the path in use is the one from the most recent S
							' setup.
							MoveCardS1()
						Else
							FirstTime = ""
							' FinalST is taken from S1's current Top, so S1 must already be at its
							' place on the table when this setup runs, just as W1 must be for the
							' W setup.
							FinalST = S1.Top
							FinalEL = S1.Left
							' Example: S1.Top 500 and BackImage.Top 235 give 265 / 20 = 13.25,
							' which rounds to 13. Twenty steps cover 260, 5 pixels short of the
							' distance.
							MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
							' Left example: S1.Left 415 and BackImage.Left 400 give 15 / 20 =
							' 0.75, which rounds to 1. Twenty steps then cover 20 pixels, 5 past
							' the 15-pixel distance.
							MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
							SC1T = BackImage.Top
							' In this method, SC1T and SC1L are assigned only in the slot-1 S
							' setups, so setting up an S card in another slot does not change
							' them.
							SC1L = BackImage.Left
							MoveCardS1()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1 gives IX 0 to 3 as N, E, S, W. This is the dealer 0 cycle moved on by
				' one seat, so W gets the last card of the round.
				If IY = 0 Then
					' Under dealer 1, IX 0 goes to N. The seat that dealer 0 serves second is
					' served first here, and each seat keeps its own controls and values.
					If IX = 0 Then
						If FirstTime = "" Then
							' Same continuing step for N1 as under dealer 0. Only the IX value
							' that leads here differs, so a card begun under one dealer value can
							' continue under another if CurrentDealer changes between calls.
							MoveCardN1()
						Else
							FirstTime = ""
							' This N1 setup is the same as the one under dealer 0. The end point
							' depends only on N1 and BackImage, so the dealer decides when N1 is
							' reached, not where it goes.
							FinalNT = N1.Top
							FinalNL = N1.Left
							' Rounding example: N1.Top 20 and BackImage.Top 250 give -230 / 20 =
							' -11.5, which CInt rounds to -12, the even neighbour. Twenty steps
							' cover -240, 10 pixels past the distance.
							MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
							MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
							NC1T = BackImage.Top
							NC1L = BackImage.Left
							MoveCardN1()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' E1 is the second card under dealer 1, one place earlier than its IX
							' 2 position under dealer 0.
							MoveCardE1()
						Else
							FirstTime = ""
							FinalET = E1.Top
							FinalEL = E1.Left
							' Example: E1.Top 690 and BackImage.Top 250 give 440 / 20 = 22, an
							' exact split, so 20 steps of 22 reach 690.
							MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
							EC1T = BackImage.Top
							EC1L = BackImage.Left
							MoveCardE1()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' S1 is the third card under dealer 1. It continues on the S values
							' already stored, with no recomputation.
							MoveCardS1()
						Else
							FirstTime = ""
							' FinalST is read from S1.Top at setup time. A later move of S1 by
							' other code does not change the stored end point until the next S
							' setup.
							FinalST = S1.Top
							FinalEL = S1.Left
							MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
							' Example: S1.Left 455 and BackImage.Left 400 give 55 / 20 = 2.75,
							' which rounds to 3. Twenty steps cover 60, 5 pixels past the 55-pixel
							' distance.
							MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
							SC1T = BackImage.Top
							SC1L = BackImage.Left
							MoveCardS1()
						End If
					ElseIf IX = 3 Then 
						' Under dealer 1, W comes last at IX 3. Its setup is the same as the IX 0
						' case under dealer 0, so the W set of end point and steps is reused here.
						If FirstTime = "" Then
							' The W slot-1 card is dealt last in the round under dealer 1, but it
							' continues on the same WC1T and WC1L start pair as under dealer 0.
							MoveCardW1()
						Else
							FirstTime = ""
							FinalWT = W1.Top
							FinalWL = W1.Left
							MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
							' WC1T and WC1L are reset to the deck on every W1 setup, whatever the
							' dealer. Re-entering setup therefore restarts the card at BackImage.
							WC1T = BackImage.Top
							WC1L = BackImage.Left
							MoveCardW1()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2 gives IX 0 to 3 as E, S, W, N.
				If IY = 0 Then
					' Under dealer 2 the round opens at E, two seats along the W, N, E, S cycle
					' from dealer 0's start.
					If IX = 0 Then
						If FirstTime = "" Then
							' E1 continues on the stored E values. The E end point and steps are
							' the same variables as under dealers 0 and 1, so changing the dealer
							' does not give E a separate set.
							MoveCardE1()
						Else
							FirstTime = ""
							FinalET = E1.Top
							FinalEL = E1.Left
							' Example: E1.Top 400 and BackImage.Top 250 give 150 / 20 = 7.5, which
							' CInt rounds to 8, the even neighbour. Twenty steps cover 160, 10
							' pixels past.
							MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
							EC1T = BackImage.Top
							EC1L = BackImage.Left
							MoveCardE1()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' S1 is the second card under dealer 2. Only the IX that reaches it
							' differs from the dealer 0 and 1 cases.
							MoveCardS1()
						Else
							FirstTime = ""
							FinalST = S1.Top
							FinalEL = S1.Left
							' Example: S1.Top 600 and BackImage.Top 250 give 350 / 20 = 17.5,
							' which rounds to 18. Twenty steps cover 360, 10 pixels past the
							' distance.
							MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
							SC1T = BackImage.Top
							SC1L = BackImage.Left
							MoveCardS1()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' W1 is the third card under dealer 2. The branch skips setup whenever
							' FirstTime is empty, even if no W1 setup has yet run, and then moves
							' on whatever W values are stored.
							MoveCardW1()
						Else
							FirstTime = ""
							FinalWT = W1.Top
							FinalWL = W1.Left
							' Example: W1.Top 270 and BackImage.Top 250 give 20 / 20 = 1, the
							' smallest non-zero step that needs no rounding.
							MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
							WC1T = BackImage.Top
							WC1L = BackImage.Left
							MoveCardW1()
						End If
					ElseIf IX = 3 Then 
						' Under dealer 2, N comes last at IX 3.
						If FirstTime = "" Then
							' N1 closes the round under dealer 2. It continues on the N values
							' from the latest N setup.
							MoveCardN1()
						Else
							FirstTime = ""
							FinalNT = N1.Top
							FinalNL = N1.Left
							MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
							' Example: N1.Left 300 and BackImage.Left 400 give -100 / 20 = -5, so
							' the card moves 5 pixels left per step and lands exactly on 300.
							MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
							NC1T = BackImage.Top
							NC1L = BackImage.Left
							MoveCardN1()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3 gives IX 0 to 3 as S, W, N, E. These branches test IX directly with no
				' IY test, so under dealer 3 a card moves whatever the value of IY.
				If IX = 0 Then
					' No IY test encloses this check, so under dealer 3 every call with IX 0 in
					' this slot reaches it, whatever IY holds.
					If FirstTime = "" Then
						' S1 leads the round under dealer 3 and continues from SC1T and SC1L on
						' the stored S steps.
						MoveCardS1()
					Else
						FirstTime = ""
						FinalST = S1.Top
						FinalEL = S1.Left
						' Example: S1.Top 500 and BackImage.Top 250 give 250 / 20 = 12.5, which
						' CInt rounds to 12, the even neighbour. Twenty steps cover 240, 10 pixels
						' short.
						MoveSTIncrement = CInt((S1.Top - BackImage.Top) / 20)
						MoveSLIncrement = CInt((S1.Left - BackImage.Left) / 20)
						SC1T = BackImage.Top
						SC1L = BackImage.Left
						MoveCardS1()
					End If
				ElseIf IX = 1 Then 
					If FirstTime = "" Then
						' W1 is the second card under dealer 3. It continues on the shared W end
						' point and steps.
						MoveCardW1()
					Else
						FirstTime = ""
						FinalWT = W1.Top
						FinalWL = W1.Left
						' Same W1 setup as under the other dealers. BackImage is read again here,
						' so if the deck image has moved, the new path starts from its new place.
						MoveWTIncrement = CInt((W1.Top - BackImage.Top) / 20)
						MoveWLIncrement = CInt((W1.Left - BackImage.Left) / 20)
						WC1T = BackImage.Top
						WC1L = BackImage.Left
						MoveCardW1()
					End If
				ElseIf IX = 2 Then 
					If FirstTime = "" Then
						' N1 is third under dealer 3. Like every dealer 3 branch, it runs whatever
						' IY holds.
						MoveCardN1()
					Else
						FirstTime = ""
						FinalNT = N1.Top
						FinalNL = N1.Left
						MoveNTIncrement = CInt((N1.Top - BackImage.Top) / 20)
						' Example: N1.Top 240 and BackImage.Top 250 give -10 / 20 = -0.5, which
						' CInt rounds to 0. This card gets no vertical step, even though it sits
						' 10 pixels above the deck.
						MoveNLIncrement = CInt((N1.Left - BackImage.Left) / 20)
						NC1T = BackImage.Top
						NC1L = BackImage.Left
						MoveCardN1()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E1 ends the dealer 3 round and continues on the stored E values.
						MoveCardE1()
					Else
						FirstTime = ""
						FinalET = E1.Top
						FinalEL = E1.Left
						MoveETIncrement = CInt((E1.Top - BackImage.Top) / 20)
						' Example: E1.Left 850 and BackImage.Left 400 give 450 / 20 = 22.5, which
						' CInt rounds to 22, the even neighbour. Twenty steps cover 440, 10 pixels
						' short.
						MoveELIncrement = CInt((E1.Left - BackImage.Left) / 20)
						EC1T = BackImage.Top
						EC1L = BackImage.Left
						MoveCardE1()
					End If
				End If
			End If
		ElseIf CTL = 1 Then 
			' CTL 1 deals the second slot of each hand, the controls ending in 2, in the same seat
			' order per dealer as CTL 0. Start values go to the pairs ending in 2, so the
			' first-slot start pairs from CTL 0 keep their values.
			If DataVariables.CurrentDealer = 0 Then
				' For the second slot under dealers 0 to 2, as for the first, IY must be 0 or the
				' call ends without any card moving.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W2 continues from WC2T and WC2L, which only the slot-2 W setups in
							' this method assign. The end point and steps are still the shared W
							' set.
							MoveCardW2()
						Else
							FirstTime = ""
							FinalWT = W2.Top
							FinalWL = W2.Left
							' Example: W2.Top 320 and BackImage.Top 100 give 220 / 20 = 11, an
							' exact split with no rounding loss.
							MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
							' Example: W2.Left 50 and BackImage.Left 400 give -350 / 20 = -17.5,
							' which CInt rounds to -18. Twenty steps cover -360, 10 pixels past
							' the distance.
							MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
							' Each slot has its own start pair (WC1T/WC1L, WC2T/WC2L and so on),
							' while end points and steps are shared per seat. The start pair is
							' the only stored value that tells one W card's path apart from
							' another's.
							WC2T = BackImage.Top
							WC2L = BackImage.Left
							' MoveCardW2 is the slot-2 move. A slot-1 call such as MoveCardW1 is
							' never reached while CTL is 1.
							MoveCardW2()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' N2 continues from NC2T and NC2L on the shared N end point and steps.
							MoveCardN2()
						Else
							FirstTime = ""
							FinalNT = N2.Top
							FinalNL = N2.Left
							MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
							' Example: N2.Left 430 and BackImage.Left 400 give 30 / 20 = 1.5,
							' which rounds to 2. Twenty steps cover 40, 10 pixels past.
							MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
							NC2T = BackImage.Top
							NC2L = BackImage.Left
							MoveCardN2()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' E2 continues from EC2T and EC2L on the stored E values.
							MoveCardE2()
						Else
							FirstTime = ""
							FinalET = E2.Top
							FinalEL = E2.Left
							' Example: E2.Top 330 and BackImage.Top 250 give 80 / 20 = 4, an exact
							' split.
							MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
							EC2T = BackImage.Top
							EC2L = BackImage.Left
							MoveCardE2()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' S2 continues from SC2T and SC2L on the stored S steps.
							MoveCardS2()
						Else
							FirstTime = ""
							FinalST = S2.Top
							FinalEL = S2.Left
							' S2's Top is read at setup time. If S2 has not yet been placed at its
							' seat, the card is aimed at wherever S2 is.
							MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
							SC2T = BackImage.Top
							SC2L = BackImage.Left
							MoveCardS2()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1 again gives N, E, S, W, here for the second slot.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the second slot opens with N2, in the same N, E, S, W
							' order as the first slot.
							MoveCardN2()
						Else
							FirstTime = ""
							FinalNT = N2.Top
							FinalNL = N2.Left
							MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
							' Example: N2.Left 400 and BackImage.Left 400 give 0, so this card
							' moves only vertically.
							MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
							NC2T = BackImage.Top
							NC2L = BackImage.Left
							MoveCardN2()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' E2 is second under dealer 1 and continues on the stored E values.
							MoveCardE2()
						Else
							FirstTime = ""
							FinalET = E2.Top
							FinalEL = E2.Left
							' Setting up E2 overwrites the E end point and steps used by any E
							' card of another slot that has not finished.
							MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
							EC2T = BackImage.Top
							EC2L = BackImage.Left
							MoveCardE2()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' S2 is third under dealer 1. The branch does not check whether an S
							' setup ever ran before moving.
							MoveCardS2()
						Else
							FirstTime = ""
							FinalST = S2.Top
							FinalEL = S2.Left
							' Example: S2.Top 560 and BackImage.Top 250 give 310 / 20 = 15.5,
							' which CInt rounds to 16. Twenty steps cover 320, 10 pixels past.
							MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
							SC2T = BackImage.Top
							SC2L = BackImage.Left
							MoveCardS2()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' W2 comes last under dealer 1 and continues from WC2T and WC2L.
							MoveCardW2()
						Else
							FirstTime = ""
							FinalWT = W2.Top
							FinalWL = W2.Left
							MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
							' WC2T and WC2L are reset to the deck on each W2 setup, so a setup
							' that runs again mid-flight restarts W2 from BackImage.
							WC2T = BackImage.Top
							WC2L = BackImage.Left
							MoveCardW2()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2 gives E, S, W, N for the second slot.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the second slot opens with E2.
							MoveCardE2()
						Else
							FirstTime = ""
							FinalET = E2.Top
							FinalEL = E2.Left
							MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
							' Example: E2.Left 790 and BackImage.Left 400 give 390 / 20 = 19.5,
							' which CInt rounds to 20, the even neighbour. Twenty steps cover 400,
							' 10 pixels past.
							MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
							EC2T = BackImage.Top
							EC2L = BackImage.Left
							MoveCardE2()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' S2 is second under dealer 2 and continues on the stored S values.
							MoveCardS2()
						Else
							FirstTime = ""
							FinalST = S2.Top
							FinalEL = S2.Left
							MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
							SC2T = BackImage.Top
							SC2L = BackImage.Left
							MoveCardS2()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' W2 is third under dealer 2.
							MoveCardW2()
						Else
							FirstTime = ""
							FinalWT = W2.Top
							FinalWL = W2.Left
							' Example: W2.Top 130 and BackImage.Top 250 give -120 / 20 = -6, so
							' the card moves up 6 pixels per step and lands on 130.
							MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
							WC2T = BackImage.Top
							WC2L = BackImage.Left
							MoveCardW2()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' N2 closes the dealer 2 round for the second slot.
							MoveCardN2()
						Else
							FirstTime = ""
							FinalNT = N2.Top
							FinalNL = N2.Left
							MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
							MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
							NC2T = BackImage.Top
							NC2L = BackImage.Left
							MoveCardN2()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3 gives S, W, N, E for the second slot, again with no IY test.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S2 opens the round and is reached for any IY.
						MoveCardS2()
					Else
						FirstTime = ""
						FinalST = S2.Top
						FinalEL = S2.Left
						' Example: S2.Top 570 and BackImage.Top 250 give 320 / 20 = 16, an exact
						' split.
						MoveSTIncrement = CInt((S2.Top - BackImage.Top) / 20)
						MoveSLIncrement = CInt((S2.Left - BackImage.Left) / 20)
						SC2T = BackImage.Top
						SC2L = BackImage.Left
						MoveCardS2()
					End If
				ElseIf IX = 1 Then 
					If FirstTime = "" Then
						' W2 is second under dealer 3.
						MoveCardW2()
					Else
						FirstTime = ""
						FinalWT = W2.Top
						FinalWL = W2.Left
						MoveWTIncrement = CInt((W2.Top - BackImage.Top) / 20)
						MoveWLIncrement = CInt((W2.Left - BackImage.Left) / 20)
						WC2T = BackImage.Top
						WC2L = BackImage.Left
						MoveCardW2()
					End If
				ElseIf IX = 2 Then 
					If FirstTime = "" Then
						MoveCardN2()
					Else
						FirstTime = ""
						FinalNT = N2.Top
						FinalNL = N2.Left
						' Example: N2.Top 30 and BackImage.Top 250 give -220 / 20 = -11, exact, so
						' 20 steps reach 30.
						MoveNTIncrement = CInt((N2.Top - BackImage.Top) / 20)
						MoveNLIncrement = CInt((N2.Left - BackImage.Left) / 20)
						NC2T = BackImage.Top
						NC2L = BackImage.Left
						MoveCardN2()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E2 ends the dealer 3 round for the second slot.
						MoveCardE2()
					Else
						FirstTime = ""
						FinalET = E2.Top
						FinalEL = E2.Left
						MoveETIncrement = CInt((E2.Top - BackImage.Top) / 20)
						MoveELIncrement = CInt((E2.Left - BackImage.Left) / 20)
						EC2T = BackImage.Top
						EC2L = BackImage.Left
						MoveCardE2()
					End If
				End If
			End If
		ElseIf CTL = 2 Then 
			' CTL 2 deals the third slot, the controls ending in 3. Seat order per dealer is the
			' same as in the earlier blocks.
			If DataVariables.CurrentDealer = 0 Then
				' For the third slot under dealer 0, IY 0 is again required before any seat is
				' chosen.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W3 continues from WC3T and WC3L on the shared W end point and steps.
							MoveCardW3()
						Else
							FirstTime = ""
							FinalWT = W3.Top
							FinalWL = W3.Left
							' Example: W3.Top 310 and BackImage.Top 250 give 60 / 20 = 3, an exact
							' split.
							MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
							WC3T = BackImage.Top
							WC3L = BackImage.Left
							MoveCardW3()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' N3 continues from NC3T and NC3L on the stored N values.
							MoveCardN3()
						Else
							FirstTime = ""
							FinalNT = N3.Top
							FinalNL = N3.Left
							' Example: N3.Top 60 and BackImage.Top 250 give -190 / 20 = -9.5,
							' which CInt rounds to -10 (the even neighbour). Twenty steps cover
							' -200, 10 pixels past the distance.
							MoveNTIncrement = CInt((N3.Top - BackImage.Top) / 20)
							' Example: N3.Left 390 and BackImage.Left 400 give -10 / 20 = -0.5,
							' which rounds to 0. No horizontal step, though the target is 10
							' pixels left.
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
							' Example: E3.Top 255 and BackImage.Top 250 give 5 / 20 = 0.25, which
							' rounds to 0. This E3 card gets no vertical step.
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
							' Example: S3.Top 590 and BackImage.Top 250 give 340 / 20 = 17, exact.
							MoveSTIncrement = CInt((S3.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S3.Left - BackImage.Left) / 20)
							SC3T = BackImage.Top
							SC3L = BackImage.Left
							MoveCardS3()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, third slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the third slot opens with N3.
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
							' E3 is second under dealer 1 and continues on the stored E values.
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
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' S3 is third under dealer 1.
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
							' W3 is last under dealer 1. Reaching this branch with FirstTime
							' non-empty restarts W3 at the deck.
							MoveCardW3()
						Else
							FirstTime = ""
							FinalWT = W3.Top
							FinalWL = W3.Left
							MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
							WC3T = BackImage.Top
							WC3L = BackImage.Left
							MoveCardW3()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, third slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the third slot opens with E3.
							MoveCardE3()
						Else
							FirstTime = ""
							FinalET = E3.Top
							FinalEL = E3.Left
							MoveETIncrement = CInt((E3.Top - BackImage.Top) / 20)
							' Example: E3.Left 770 and BackImage.Left 400 give 370 / 20 = 18.5,
							' which CInt rounds to 18. Twenty steps cover 360, 10 pixels short.
							MoveELIncrement = CInt((E3.Left - BackImage.Left) / 20)
							EC3T = BackImage.Top
							EC3L = BackImage.Left
							MoveCardE3()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' S3 is second under dealer 2.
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
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' W3 is third under dealer 2.
							MoveCardW3()
						Else
							FirstTime = ""
							FinalWT = W3.Top
							FinalWL = W3.Left
							MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
							WC3T = BackImage.Top
							WC3L = BackImage.Left
							MoveCardW3()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' N3 closes the dealer 2 round for the third slot.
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, third slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S3 opens the round and is reached whatever IY holds.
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
						' W3 is second under dealer 3.
						MoveCardW3()
					Else
						FirstTime = ""
						FinalWT = W3.Top
						FinalWL = W3.Left
						MoveWTIncrement = CInt((W3.Top - BackImage.Top) / 20)
						MoveWLIncrement = CInt((W3.Left - BackImage.Left) / 20)
						WC3T = BackImage.Top
						WC3L = BackImage.Left
						MoveCardW3()
					End If
				ElseIf IX = 2 Then 
					If FirstTime = "" Then
						' N3 is third under dealer 3.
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
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E3 ends the dealer 3 round for the third slot.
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
				End If
			End If
		ElseIf CTL = 3 Then 
			' CTL 3 deals the fourth slot, the controls ending in 4.
			If DataVariables.CurrentDealer = 0 Then
				' For the fourth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W4 continues from WC4T and WC4L on the shared W values.
							MoveCardW4()
						Else
							FirstTime = ""
							FinalWT = W4.Top
							FinalWL = W4.Left
							MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
							' Example: W4.Left 25 and BackImage.Left 425 give -400 / 20 = -20, so
							' 20 steps reach the left edge target exactly.
							MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
							WC4T = BackImage.Top
							WC4L = BackImage.Left
							MoveCardW4()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' N4 continues from NC4T and NC4L.
							MoveCardN4()
						Else
							FirstTime = ""
							FinalNT = N4.Top
							FinalNL = N4.Left
							MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
							' Example: N4.Left 445 and BackImage.Left 400 give 45 / 20 = 2.25,
							' which rounds to 2. Twenty steps cover 40, 5 pixels short.
							MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
							NC4T = BackImage.Top
							NC4L = BackImage.Left
							MoveCardN4()
						End If
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							' E4 continues from EC4T and EC4L.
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
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' S4 continues from SC4T and SC4L.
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, fourth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the fourth slot opens with N4.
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
							MoveSTIncrement = CInt((S4.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S4.Left - BackImage.Left) / 20)
							SC4T = BackImage.Top
							SC4L = BackImage.Left
							MoveCardS4()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' W4 is last under dealer 1.
							MoveCardW4()
						Else
							FirstTime = ""
							FinalWT = W4.Top
							FinalWL = W4.Left
							MoveWTIncrement = CInt((W4.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W4.Left - BackImage.Left) / 20)
							WC4T = BackImage.Top
							WC4L = BackImage.Left
							MoveCardW4()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, fourth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the fourth slot opens with E4.
							MoveCardE4()
						Else
							FirstTime = ""
							FinalET = E4.Top
							FinalEL = E4.Left
							' Example: E4.Top 250 and BackImage.Top 250 give 0, so this card moves
							' only sideways.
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
							MoveCardN4()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, fourth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S4 opens the round for any IY.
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
						' W4 is second under dealer 3.
						MoveCardW4()
					Else
						FirstTime = ""
						FinalWT = W4.Top
						FinalWL = W4.Left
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
						MoveNTIncrement = CInt((N4.Top - BackImage.Top) / 20)
						MoveNLIncrement = CInt((N4.Left - BackImage.Left) / 20)
						NC4T = BackImage.Top
						NC4L = BackImage.Left
						MoveCardN4()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E4 ends the dealer 3 round for the fourth slot.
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
				End If
			End If
		ElseIf CTL = 4 Then 
			' CTL 4 deals the fifth slot, the controls ending in 5.
			If DataVariables.CurrentDealer = 0 Then
				' For the fifth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W5 continues from WC5T and WC5L on the shared W values.
							MoveCardW5()
						Else
							FirstTime = ""
							FinalWT = W5.Top
							FinalWL = W5.Left
							MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
							' Example: W5.Left 10 and BackImage.Left 400 give -390 / 20 = -19.5,
							' which CInt rounds to -20. Twenty steps cover -400, 10 pixels past.
							MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
							WC5T = BackImage.Top
							WC5L = BackImage.Left
							MoveCardW5()
						End If
					ElseIf IX = 1 Then 
						If FirstTime = "" Then
							' N5 continues from NC5T and NC5L.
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
					ElseIf IX = 2 Then 
						If FirstTime = "" Then
							MoveCardE5()
						Else
							FirstTime = ""
							FinalET = E5.Top
							FinalEL = E5.Left
							' Example: E5.Top 395 and BackImage.Top 390 give 5 / 20 = 0.25, which
							' rounds to 0. This card then gets no vertical step at all, and only
							' FinalET records the 5-pixel offset.
							MoveETIncrement = CInt((E5.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E5.Left - BackImage.Left) / 20)
							EC5T = BackImage.Top
							EC5L = BackImage.Left
							MoveCardE5()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' S5 continues from SC5T and SC5L.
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, fifth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the fifth slot opens with N5.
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
							MoveSTIncrement = CInt((S5.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S5.Left - BackImage.Left) / 20)
							SC5T = BackImage.Top
							SC5L = BackImage.Left
							MoveCardS5()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							' W5 is last under dealer 1.
							MoveCardW5()
						Else
							FirstTime = ""
							FinalWT = W5.Top
							FinalWL = W5.Left
							MoveWTIncrement = CInt((W5.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W5.Left - BackImage.Left) / 20)
							WC5T = BackImage.Top
							WC5L = BackImage.Left
							MoveCardW5()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, fifth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the fifth slot opens with E5.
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
							' N5 closes the dealer 2 round for the fifth slot.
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, fifth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S5 opens the round for any IY.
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
						MoveCardN5()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E5 ends the dealer 3 round for the fifth slot.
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
				End If
			End If
		ElseIf CTL = 5 Then 
			' CTL 5 deals the sixth slot, the controls ending in 6.
			If DataVariables.CurrentDealer = 0 Then
				' For the sixth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W6 continues from WC6T and WC6L.
							MoveCardW6()
						Else
							FirstTime = ""
							FinalWT = W6.Top
							FinalWL = W6.Left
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
							' Example: N6.Left 410 and BackImage.Left 400 give 10 / 20 = 0.5,
							' which CInt rounds to 0 (even). A 10-pixel offset is the largest that
							' still produces a zero step; 11 pixels gives 0.55 and a step of 1.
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
							' Example: E6.Top 370 and BackImage.Top 250 give 120 / 20 = 6, exact.
							MoveETIncrement = CInt((E6.Top - BackImage.Top) / 20)
							MoveELIncrement = CInt((E6.Left - BackImage.Left) / 20)
							EC6T = BackImage.Top
							EC6L = BackImage.Left
							MoveCardE6()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, sixth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the sixth slot opens with N6.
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
							MoveWLIncrement = CInt((W6.Left - BackImage.Left) / 20)
							WC6T = BackImage.Top
							WC6L = BackImage.Left
							MoveCardW6()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, sixth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the sixth slot opens with E6.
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
							MoveCardN6()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, sixth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S6 opens the round for any IY.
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
						MoveCardN6()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E6 ends the dealer 3 round for the sixth slot.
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
				End If
			End If
		ElseIf CTL = 6 Then 
			' CTL 6 deals the seventh slot, the controls ending in 7.
			If DataVariables.CurrentDealer = 0 Then
				' For the seventh slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W7 continues from WC7T and WC7L.
							MoveCardW7()
						Else
							FirstTime = ""
							FinalWT = W7.Top
							FinalWL = W7.Left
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
							MoveCardE7()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
							MoveCardS7()
						Else
							FirstTime = ""
							FinalST = S7.Top
							FinalEL = S7.Left
							' Example: S7.Top 575 and BackImage.Top 250 give 325 / 20 = 16.25,
							' which rounds to 16. Twenty steps cover 320, 5 pixels short.
							MoveSTIncrement = CInt((S7.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S7.Left - BackImage.Left) / 20)
							SC7T = BackImage.Top
							SC7L = BackImage.Left
							MoveCardS7()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, seventh slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the seventh slot opens with N7.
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
							MoveWTIncrement = CInt((W7.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W7.Left - BackImage.Left) / 20)
							WC7T = BackImage.Top
							WC7L = BackImage.Left
							MoveCardW7()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, seventh slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the seventh slot opens with E7.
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
							MoveCardN7()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, seventh slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S7 opens the round for any IY.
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
						MoveCardE7()
					End If
				End If
			End If
		ElseIf CTL = 7 Then 
			' CTL 7 deals the eighth slot, the controls ending in 8.
			If DataVariables.CurrentDealer = 0 Then
				' For the eighth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W8 continues from WC8T and WC8L.
							MoveCardW8()
						Else
							FirstTime = ""
							FinalWT = W8.Top
							FinalWL = W8.Left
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
							MoveCardE8()
						End If
					ElseIf IX = 3 Then 
						If FirstTime = "" Then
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
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, eighth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the eighth slot opens with N8.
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
							MoveCardW8()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, eighth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the eighth slot opens with E8.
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
							MoveCardN8()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, eighth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S8 opens the round for any IY.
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
						MoveCardE8()
					End If
				End If
			End If
		ElseIf CTL = 8 Then 
			' CTL 8 deals the ninth slot, the controls ending in 9.
			If DataVariables.CurrentDealer = 0 Then
				' For the ninth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W9 continues from WC9T and WC9L.
							MoveCardW9()
						Else
							FirstTime = ""
							FinalWT = W9.Top
							FinalWL = W9.Left
							MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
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
							MoveSTIncrement = CInt((S9.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S9.Left - BackImage.Left) / 20)
							SC9T = BackImage.Top
							SC9L = BackImage.Left
							MoveCardS9()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, ninth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the ninth slot opens with N9.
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
							MoveWTIncrement = CInt((W9.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W9.Left - BackImage.Left) / 20)
							WC9T = BackImage.Top
							WC9L = BackImage.Left
							MoveCardW9()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, ninth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the ninth slot opens with E9.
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
							MoveCardN9()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, ninth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S9 opens the round for any IY.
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
						MoveCardE9()
					End If
				End If
			End If
		ElseIf CTL = 9 Then 
			' CTL 9 deals the tenth slot, the controls ending in 10. Here the slot number has two
			' digits, so the names are W10, WC10T and so on, not W1 with a trailing 0.
			If DataVariables.CurrentDealer = 0 Then
				' For the tenth slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W10 continues from WC10T and WC10L, the two-digit start pair for
							' this slot.
							MoveCardW10()
						Else
							FirstTime = ""
							FinalWT = W10.Top
							FinalWL = W10.Left
							MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
							' Example: W10.Left 20 and BackImage.Left 400 give -380 / 20 = -19,
							' exact, so 20 steps reach 20.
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
							MoveSTIncrement = CInt((S10.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S10.Left - BackImage.Left) / 20)
							SC10T = BackImage.Top
							SC10L = BackImage.Left
							MoveCardS10()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, tenth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the tenth slot opens with N10.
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
							MoveWTIncrement = CInt((W10.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W10.Left - BackImage.Left) / 20)
							WC10T = BackImage.Top
							WC10L = BackImage.Left
							MoveCardW10()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, tenth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the tenth slot opens with E10.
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
							MoveCardN10()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, tenth slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S10 opens the round for any IY.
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
						MoveCardE10()
					End If
				End If
			End If
		ElseIf CTL = 10 Then 
			' CTL 10 deals the eleventh slot, the controls ending in 11.
			If DataVariables.CurrentDealer = 0 Then
				' For the eleventh slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W11 continues from WC11T and WC11L.
							MoveCardW11()
						Else
							FirstTime = ""
							FinalWT = W11.Top
							FinalWL = W11.Left
							MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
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
							MoveSTIncrement = CInt((S11.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S11.Left - BackImage.Left) / 20)
							SC11T = BackImage.Top
							SC11L = BackImage.Left
							MoveCardS11()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, eleventh slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the eleventh slot opens with N11.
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
							MoveWTIncrement = CInt((W11.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W11.Left - BackImage.Left) / 20)
							WC11T = BackImage.Top
							WC11L = BackImage.Left
							MoveCardW11()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, eleventh slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the eleventh slot opens with E11.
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
							MoveCardN11()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, eleventh slot: S, W, N, E, run for any IY.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S11 opens the round for any IY.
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
						MoveCardE11()
					End If
				End If
			End If
		ElseIf CTL = 11 Then 
			' CTL 11 deals the twelfth slot, the controls ending in 12, and is the highest value
			' handled. A CTL of 12 or more, or a negative CTL, matches no block and the call does
			' nothing.
			If DataVariables.CurrentDealer = 0 Then
				' For the twelfth and last slot under dealer 0, IY must be 0.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' W12 continues from WC12T and WC12L.
							MoveCardW12()
						Else
							FirstTime = ""
							FinalWT = W12.Top
							FinalWL = W12.Left
							' Example: W12.Top 350 and BackImage.Top 250 give 100 / 20 = 5, exact.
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
							MoveSTIncrement = CInt((S12.Top - BackImage.Top) / 20)
							MoveSLIncrement = CInt((S12.Left - BackImage.Left) / 20)
							SC12T = BackImage.Top
							SC12L = BackImage.Left
							MoveCardS12()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 1 Then 
				' Dealer 1, twelfth slot: N, E, S, W.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 1 the twelfth slot opens with N12.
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
							MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
							MoveWLIncrement = CInt((W12.Left - BackImage.Left) / 20)
							WC12T = BackImage.Top
							WC12L = BackImage.Left
							MoveCardW12()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 2 Then 
				' Dealer 2, twelfth slot: E, S, W, N.
				If IY = 0 Then
					If IX = 0 Then
						If FirstTime = "" Then
							' Under dealer 2 the twelfth slot opens with E12.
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
							MoveCardN12()
						End If
					End If
				End If
			ElseIf DataVariables.CurrentDealer = 3 Then 
				' Dealer 3, twelfth slot: S, W, N, E, run for any IY, like every other dealer 3
				' block.
				If IX = 0 Then
					If FirstTime = "" Then
						' Under dealer 3, S12 opens the round for any IY.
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
						MoveWTIncrement = CInt((W12.Top - BackImage.Top) / 20)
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
						MoveNTIncrement = CInt((N12.Top - BackImage.Top) / 20)
						MoveNLIncrement = CInt((N12.Left - BackImage.Left) / 20)
						NC12T = BackImage.Top
						NC12L = BackImage.Left
						MoveCardN12()
					End If
				ElseIf IX = 3 Then 
					If FirstTime = "" Then
						' E12 is the last card in the last slot under dealer 3. After this branch
						' no CTL block remains, so the next call must carry a CTL from 0 to 11 for
						' any card to move.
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
				End If
			End If
		End If
	End Sub
End Class
