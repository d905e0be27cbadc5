Partial Module SharedCode

	'--------------------------------------------------------------------------
	Public Sub DetermineWhoIsWinnningTheHand()

		' THIS INITIALIZES ALL OF THE DEAL DISCARDS, WHO WAS TRUMPED, AND WHO WON THE HAND
		' AND THEN RECORDS THE DISCARDS, TRUMPS AND WINNERS OF THE CURRENT TRICK.

		Dim VLeadCardSuitPLayedValue As String = ""
		' The benchmark starts at -1. With direction D, any real card value beats it. With any
		' other direction, no card beats it until a lead card is captured below.
		Dim VLeadCardSuitPLayedCardValue As Integer = -1


		' Only the per-trick outputs are reset here. The running flags keep whatever earlier calls
		' left in them, and so does PlayTrumpAcePlayedThisRound. These include the HasDiscarded,
		' OutOfTrump and FirstThrowaway fields and DeclarerLeadOtherThanTrump. The caller must
		' clear them when a new trick or deal needs a clean start.
		WinningHand = ""
		WasTrumped = ""

		SouthCardIsADiscard = ""
		SouthDiscardSuit = ""
		EastCardIsADiscard = ""
		EastDiscardSuit = ""
		NorthCardIsADiscard = ""
		NorthDiscardSuit = ""
		WestCardIsADiscard = ""
		WestDiscardSuit = ""
		WinningTrumpBy = ""
		' TrumpCardValue is only reset in this routine; nothing below assigns it.
		TrumpCardValue = -1
		WinningCardValue = -1


		'*******************************************************************************
		'BLOCK A
		'DETERMINE WHO IS WINNING THE HAND (BASED ON LAST PLAY ASSUMING LEADER UNTIL
		'SOMEONE PLAYS ANOTHER CARD IN THE SAME SUIT WITH A HIGHER CARD VALUE
		'*******************************************************************************


		'*********************************************
		'IF TRUMP WAS PLAYED AND SOUTH PLAYED THE TRUMP ACE THEN SOUTH IS THE WINNING HAND
		If SouthCardSuitPlayed = PlayTrumpSuit Then
			' Value 1 is the ace, and a trump ace beats every other card. The lead logic below
			' rewrites WinningHand, so this seat is applied again as the winner after all four
			' seats are compared.
			If SouthCardValuePlayed = 1 Then
				WinningHand = "S"
				WinningTrumpBy = "S"
				SouthPlayedTrump = "Y"
				WasTrumped = "Y"
				' Once PlayTrumpAcePlayedThisRound is set, the later trump comparisons for every
				' seat are skipped and the final override hands the trick to this seat.
				PlayTrumpAcePlayedThisRound = "S"
				LastTrumpWinnerWas = "S"
			End If
		End If

		'*********************************************
		'IF TRUMP WAS PLAYED AND WEST PLAYED THE TRUMP ACE THEN WEST IS THE WINNING HAND
		If WestCardSuitPlayed = PlayTrumpSuit Then
			' Same trump ace check as for South. Seats are checked S, W, N, E, and only one trump
			' ace exists, so at most one of these blocks fires.
			If WestCardValuePlayed = 1 Then
				WinningHand = "W"
				WinningTrumpBy = "W"
				WasTrumped = "Y"
				WestPlayedTrump = "Y"
				PlayTrumpAcePlayedThisRound = "W"
				LastTrumpWinnerWas = "W"
			End If
		End If

		'*********************************************
		'IF TRUMP WAS PLAYED AND NORTH PLAYED THE TRUMP ACE THEN NORTH IS THE WINNING HAND
		If NorthCardSuitPlayed = PlayTrumpSuit Then
			If NorthCardValuePlayed = 1 Then
				WinningHand = "N"
				WinningTrumpBy = "N"
				WasTrumped = "Y"
				NorthPlayedTrump = "Y"
				PlayTrumpAcePlayedThisRound = "N"
				LastTrumpWinnerWas = "N"
			End If
		End If

		'*********************************************
		'IF TRUMP WAS PLAYED AND EAST PLAYED THE TRUMP ACE THEN EAST IS THE WINNING HAND
		If EastCardSuitPlayed = PlayTrumpSuit Then
			If EastCardValuePlayed = 1 Then
				WinningHand = "E"
				WinningTrumpBy = "E"
				WasTrumped = "Y"
				EastPlayedTrump = "Y"
				PlayTrumpAcePlayedThisRound = "E"
				LastTrumpWinnerWas = "E"
			End If
		End If


		'********************************************
		' THIS FINDS THE PLAY LEADER.
		'IF JOKERS ARE PLAYED AND A JOKER (OR NOTHING) WAS LED THEN THE NEXT PLAYER WHO DID NOT
		'PLAY A JOKER SETS THE LEAD SUIT AND IS WINNING THE HAND.
		'OTHERWISE THE PLAY LEADER IS WINNING THE HAND.
		If Jokers = "Y" And
		Not (PlayTrumpSuit = "N" And LeadCardSuitPlayed <> "A" And LeadCardSuitPlayed <> "B" And (PlayTrumpSuit = "N" And LeadCardSuitPlayed <> "")) And
		(PlayLead = "N" Or PlayLead = "E" Or PlayLead = "S" Or PlayLead = "W") And
		(LeadCardSuitPlayed = "A" Or LeadCardSuitPlayed = "B" Or LeadCardSuitPlayed = "") Then

			'IF NORTH LED A JOKER THEN EAST SETS THE LEAD SUIT UNLESS EAST ALSO PLAYED A JOKER, THEN SOUTH
			If PlayLead = "N" Then
				' The Not(...) part of the condition above can never be false while the last part
				' holds (lead suit A, B or empty). In effect this branch runs whenever jokers are
				' on, the leader is a real seat, and the lead card is a joker or missing. Play
				' passes N to E to S to W, so the next seat sets the lead. Only the next two seats
				' are looked at: if the first played a joker, the second seat's card becomes the
				' lead even if that is also a joker.
				If LeadCardSuitPlayed = "A" Or LeadCardSuitPlayed = "B" Or LeadCardSuitPlayed = "" Then
					If EastCardSuitPlayed <> "A" And EastCardSuitPlayed <> "B" Then
						' LeadCardSuitPlayed is overwritten here. Every later check in this call
						' then treats this card's suit as the lead: discards, following suit,
						' lead-suit aces and declarer tracking.
						VLeadCardSuitPLayedCardValue = EastCardValuePlayed
						VLeadCardSuitPLayedValue = EastCardSuitPlayed
						LeadCardValuePlayed = EastCardValuePlayed
						LeadCardSuitPlayed = EastCardSuitPlayed
						WinningHand = "E"
					Else
						VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
						VLeadCardSuitPLayedValue = SouthCardSuitPlayed
						LeadCardValuePlayed = SouthCardValuePlayed
						LeadCardSuitPlayed = SouthCardSuitPlayed
						WinningHand = "S"
					End If
				End If
			End If

			'--------------
			'IF EAST LED A JOKER THEN SOUTH SETS THE LEAD SUIT UNLESS SOUTH ALSO PLAYED A JOKER, THEN WEST
			If PlayLead = "E" Then
				If LeadCardSuitPlayed = "A" Or LeadCardSuitPlayed = "B" Or LeadCardSuitPlayed = "" Then
					If SouthCardSuitPlayed <> "A" And SouthCardSuitPlayed <> "B" Then
						VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
						VLeadCardSuitPLayedValue = SouthCardSuitPlayed
						LeadCardValuePlayed = SouthCardValuePlayed
						LeadCardSuitPlayed = SouthCardSuitPlayed
						WinningHand = "S"
					Else
						VLeadCardSuitPLayedCardValue = WestCardValuePlayed
						VLeadCardSuitPLayedValue = WestCardSuitPlayed
						LeadCardValuePlayed = WestCardValuePlayed
						LeadCardSuitPlayed = WestCardSuitPlayed
						WinningHand = "W"
					End If
				End If
			End If

			'--------------
			'IF SOUTH LED A JOKER THEN WEST SETS THE LEAD SUIT UNLESS WEST ALSO PLAYED A JOKER, THEN NORTH
			If PlayLead = "S" Then
				If LeadCardSuitPlayed = "A" Or LeadCardSuitPlayed = "B" Or LeadCardSuitPlayed = "" Then
					If WestCardSuitPlayed <> "A" And WestCardSuitPlayed <> "B" Then
						VLeadCardSuitPLayedCardValue = WestCardValuePlayed
						VLeadCardSuitPLayedValue = WestCardSuitPlayed
						LeadCardValuePlayed = WestCardValuePlayed
						LeadCardSuitPlayed = WestCardSuitPlayed
						WinningHand = "W"
					Else
						VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
						VLeadCardSuitPLayedValue = NorthCardSuitPlayed
						LeadCardValuePlayed = NorthCardValuePlayed
						LeadCardSuitPlayed = NorthCardSuitPlayed
						WinningHand = "N"
					End If
				End If
			End If

			'--------------
			'IF WEST LED A JOKER THEN NORTH SETS THE LEAD SUIT UNLESS NORTH ALSO PLAYED A JOKER, THEN EAST
			If PlayLead = "W" Then
				If LeadCardSuitPlayed = "A" Or LeadCardSuitPlayed = "B" Or LeadCardSuitPlayed = "" Then
					If NorthCardSuitPlayed <> "A" And NorthCardSuitPlayed <> "B" Then
						VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
						VLeadCardSuitPLayedValue = NorthCardSuitPlayed
						LeadCardValuePlayed = NorthCardValuePlayed
						LeadCardSuitPlayed = NorthCardSuitPlayed
						WinningHand = "N"
					Else
						VLeadCardSuitPLayedCardValue = EastCardValuePlayed
						VLeadCardSuitPLayedValue = EastCardSuitPlayed
						LeadCardValuePlayed = EastCardValuePlayed
						LeadCardSuitPlayed = EastCardSuitPlayed
						WinningHand = "E"
					End If
				End If
			End If

		Else

			'****************************************************
			'IF THE PLAY LEADER DID NOT LEAD A JOKER (WHEN JOKERS ARE PLAYED) THEN
			'CAPTURE THE PLAY LEAD'S CARD AS THE HIGHEST VALUE CARD

			'SOUTH
			If PlayLead = "S" Then
				' A joker is never captured as the benchmark. The value stays at -1 and
				' WinningHand stays empty.
				If Jokers = "Y" And (SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B") Then
				Else
					' The leader's card becomes the starting benchmark. Later seats replace it
					' only by following suit with a better value, or by trumping.
					VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
					VLeadCardSuitPLayedValue = SouthCardSuitPlayed
					WinningHand = "S"

					'IF SOUTH IS THE DECLARER AND LED A SUIT OTHER THAN TRUMP FOR THE FIRST TIME
					'THEN SAVE THE ROUND IT HAPPENED IN.
					If WinningBidder = "S" And
					VLeadCardSuitPLayedValue <> PlayTrumpSuit And
					DeclarerLeadOtherThanTrump = "" Then
						' DeclarerLeadOtherThanTrump is not cleared here, so only the round of the
						' declarer's first non-trump lead is kept. In a no-trump game
						' PlayTrumpSuit is "N", which never equals a suit letter, so the
						' declarer's first lead of any suit counts.
						DeclarerLeadOtherThanTrump = "Y"
						DeclarerLeadOtherThanTrumpThisRound = PlayRound
					End If

				End If
			End If


			'WEST
			If PlayLead = "W" Then
				If Jokers = "Y" And (WestCardSuitPlayed = "A" Or WestCardSuitPlayed = "B") Then
				Else
					VLeadCardSuitPLayedCardValue = WestCardValuePlayed
					VLeadCardSuitPLayedValue = WestCardSuitPlayed
					WinningHand = "W"

					'IF WEST IS THE DECLARER AND LED A SUIT OTHER THAN TRUMP FOR THE FIRST TIME
					'THEN SAVE THE ROUND IT HAPPENED IN.
					If WinningBidder = "W" And
					VLeadCardSuitPLayedValue <> PlayTrumpSuit And
					DeclarerLeadOtherThanTrump = "" Then
						DeclarerLeadOtherThanTrump = "Y"
						DeclarerLeadOtherThanTrumpThisRound = PlayRound
					End If
				End If
			End If

			'NORTH
			If PlayLead = "N" Then
				If Jokers = "Y" And (NorthCardSuitPlayed = "A" Or NorthCardSuitPlayed = "B") Then
				Else
					VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
					VLeadCardSuitPLayedValue = NorthCardSuitPlayed
					WinningHand = "N"

					'IF NORTH IS THE DECLARER AND LED A SUIT OTHER THAN TRUMP FOR THE FIRST TIME
					'THEN SAVE THE ROUND IT HAPPENED IN.
					If WinningBidder = "N" And
					VLeadCardSuitPLayedValue <> PlayTrumpSuit And
					DeclarerLeadOtherThanTrump = "" Then
						DeclarerLeadOtherThanTrump = "Y"
						DeclarerLeadOtherThanTrumpThisRound = PlayRound
					End If
				End If
			End If

			'EAST
			If PlayLead = "E" Then
				If Jokers = "Y" And (EastCardSuitPlayed = "A" Or EastCardSuitPlayed = "B") Then
				Else
					VLeadCardSuitPLayedCardValue = EastCardValuePlayed
					VLeadCardSuitPLayedValue = EastCardSuitPlayed
					WinningHand = "E"

					'IF EAST IS THE DECLARER AND LED A SUIT OTHER THAN TRUMP FOR THE FIRST TIME
					'THEN SAVE THE ROUND IT HAPPENED IN.
					If WinningBidder = "E" And
					VLeadCardSuitPLayedValue <> PlayTrumpSuit And
					DeclarerLeadOtherThanTrump = "" Then
						DeclarerLeadOtherThanTrump = "Y"
						DeclarerLeadOtherThanTrumpThisRound = PlayRound
					End If

				End If
			Else
				'LEAVE ALL DATA IN THE RECORDING SUMMARY AS IS
			End If

		End If
		'------------------


		If SouthCardSuitPlayed = "" Then
			'SOUTH HAS NOT PLAYED
			'LEAVE ALL DATA IN THE RECORDING SUMMARY AS IS

		Else 'DETERMINE IF SOUTH DISCARDED OR DIDN'T DISCARD ON THIS PLAY ROUND AND RECORD IT

			'SOUTH
			'SET THE CARD AS A DISCARD IF THEY ARE NOT THE PLAY LEADER AND NOT PLAYING
			'A TRUMP SUIT CARD
			'IF SOUTH DISCARDED ON A TRICK THEN SET THE SUIT DISCARDED AS
			'THE PREVIOUS LEAD SUIT SO CAN IDENTIFY WHETHER OR NOT THAT SUIT MUST BE LED FIRST
			If (LeadCardSuitPlayed = PlayTrumpSuit) And
			(PlayLead <> "S") And
			Not SouthCardSuitPlayed = PlayTrumpSuit Then
				' A non-trump card on a trump lead shows South holds no trump. The out-of-trump
				' flag is set and nothing in this routine clears it.
				SouthOutOfTrump = "Y"
				SouthHasDiscardedOnTrump = "Y"
				SouthCardIsADiscard = "Y"
				SouthDiscardSuit = SouthCardSuitPlayed

				' The declarer's throwaways go into shared fields as well as the seat's own. The
				' Last values are overwritten on every discard; the First values are written only
				' while still empty.
				If WinningBidder = "S" Then
					DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
					DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
						DeclarerFirstThrowawayValue = SouthCardValuePlayed
					End If
				End If

				SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
				SouthLastRoundThrowawayValue = SouthCardValuePlayed
				If SouthFirstThrowawaySuit = "" Then
					SouthFirstThrowawaySuit = SouthCardSuitPlayed
					SouthFirstThrowawayValue = SouthCardValuePlayed
				End If


				' Here "S" is spades, not the South seat. HasDiscardedOn<suit> is keyed by the
				' suit that was led; HasDiscarded<suit> is keyed by the suit thrown. For example,
				' if hearts are led and South throws a club, HasDiscardedOnHearts and
				' HasDiscardedClubs are set.
				If LeadCardSuitPlayed = "S" Then
					SouthHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					SouthHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					SouthHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					SouthHasDiscardedOnDiamonds = "Y"
				End If
				If SouthDiscardSuit = "S" Then
					SouthHasDiscardedSpades = "Y"
				End If
				If SouthDiscardSuit = "H" Then
					SouthHasDiscardedHearts = "Y"
				End If
				If SouthDiscardSuit = "C" Then
					SouthHasDiscardedClubs = "Y"
				End If
				If SouthDiscardSuit = "D" Then
					SouthHasDiscardedDiamonds = "Y"
				End If

			ElseIf Not LeadCardSuitPlayed = PlayTrumpSuit And
			Not PlayLead = "S" And
			Not SouthCardSuitPlayed = PlayTrumpSuit And
			Not SouthCardSuitPlayed = LeadCardSuitPlayed Then
				' A side suit was led and South neither followed nor trumped. This is a plain
				' discard and never changes who is winning.
				SouthCardIsADiscard = "Y"
				SouthDiscardSuit = SouthCardSuitPlayed

				If WinningBidder = "S" Then
					DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
					DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
						DeclarerFirstThrowawayValue = SouthCardValuePlayed
					End If
				End If

				SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
				SouthLastRoundThrowawayValue = SouthCardValuePlayed
				If SouthFirstThrowawaySuit = "" Then
					SouthFirstThrowawaySuit = SouthCardSuitPlayed
					SouthFirstThrowawayValue = SouthCardValuePlayed
				End If

				If LeadCardSuitPlayed = "S" Then
					SouthHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					SouthHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					SouthHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					SouthHasDiscardedOnDiamonds = "Y"
				End If
				If SouthDiscardSuit = "S" Then
					SouthHasDiscardedSpades = "Y"
				End If
				If SouthDiscardSuit = "H" Then
					SouthHasDiscardedHearts = "Y"
				End If
				If SouthDiscardSuit = "C" Then
					SouthHasDiscardedClubs = "Y"
				End If
				If SouthDiscardSuit = "D" Then
					SouthHasDiscardedDiamonds = "Y"
				End If

			ElseIf WasTrumped = "Y" And
			Not SouthCardSuitPlayed = PlayTrumpSuit Then
				' Given the two branches above, this body can run only for the leader whose own
				' card is not the lead suit. That happens when a joker lead let the next seat set
				' the suit.
				If Not SouthCardSuitPlayed = LeadCardSuitPlayed Then

					SouthCardIsADiscard = "Y"
					SouthDiscardSuit = SouthCardSuitPlayed

					If WinningBidder = "S" Then
						DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
						DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
						If DeclarerFirstThrowawaySuit = "" Then
							DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
							DeclarerFirstThrowawayValue = SouthCardValuePlayed
						End If
					End If

					SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
					SouthLastRoundThrowawayValue = SouthCardValuePlayed
					If SouthFirstThrowawaySuit = "" Then
						SouthFirstThrowawaySuit = SouthCardSuitPlayed
						SouthFirstThrowawayValue = SouthCardValuePlayed
					End If

					If LeadCardSuitPlayed = "S" Then
						SouthHasDiscardedOnSpades = "Y"
					End If
					If LeadCardSuitPlayed = "H" Then
						SouthHasDiscardedOnHearts = "Y"
					End If
					If LeadCardSuitPlayed = "C" Then
						SouthHasDiscardedOnClubs = "Y"
					End If
					If LeadCardSuitPlayed = "D" Then
						SouthHasDiscardedOnDiamonds = "Y"
					End If
					If SouthDiscardSuit = "S" Then
						SouthHasDiscardedSpades = "Y"
					End If
					If SouthDiscardSuit = "H" Then
						SouthHasDiscardedHearts = "Y"
					End If
					If SouthDiscardSuit = "C" Then
						SouthHasDiscardedClubs = "Y"
					End If
					If SouthDiscardSuit = "D" Then
						SouthHasDiscardedDiamonds = "Y"
					End If

				End If 'if south did not play the side suit

			ElseIf SouthCardSuitPlayed = PlayTrumpSuit Then
				' South is compared first, so no other seat's trump has been seen yet in this
				' call. Only a trump ace found at the start can already be holding the trick.
				SouthPlayedTrump = "Y"

				'**********************************************
				'IF A TRUMP ACE WAS ALREADY PLAYED THIS ROUND THEN THERE IS NOTHING MORE TO CHECK
				If Not PlayTrumpAcePlayedThisRound = "" Then
					'TRUMP ACE ALREADY PLAYED

				'IF TRUMP WAS LED AND SOMEONE IS ALREADY WINNING THE HAND THEN
				'COMPARE THE CARD VALUES INSTEAD OF TAKING THE HAND WITH THE TRUMP
				ElseIf Not WinningHand = "" And LeadCardSuitPlayed = PlayTrumpSuit Then
					' Trump was led and someone already holds the trick. This is following suit in
					' trump, so values are compared as for any lead suit. Because And binds
					' tighter than Or, the joker test on the condition's first line is grouped as
					' written.
					If (Jokers = "Y" Or PlayTrumpSuit = "N") And
					SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B" Then
						'A JOKER WAS PLAYED - NOTHING TO COMPARE

					ElseIf PlayHandDirection = "D" Then
						' Direction D: higher wins and the ace (1) outranks all, 0 never wins, and
						' nothing beats an ace already held. Example: with benchmark 9, a 12 or a
						' 1 wins but a 7 does not; with benchmark 1, nothing wins.
						If Not SouthCardValuePlayed = 0 _
						And (SouthCardValuePlayed > VLeadCardSuitPLayedCardValue _
						Or SouthCardValuePlayed = 1) _
						And Not VLeadCardSuitPLayedCardValue = 1 Then
							WinningHand = "S"
							VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
						End If
					Else
						' Any direction other than D: lower wins and 0 never wins. Example: with
						' benchmark 9, a 4 wins but a 10 does not; a 1 beats every other value.
						If SouthCardValuePlayed < VLeadCardSuitPLayedCardValue _
						And Not SouthCardValuePlayed = 0 Then
							WinningHand = "S"
							VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
						End If
					End If

				Else
					' South trumped a side suit (or trump was led with no holder yet). South takes
					' the trick, and its trump value becomes the benchmark for later seats.
					WasTrumped = "Y"
					WinningHand = "S"
					LastTrumpWinnerWas = "S"
					VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
				End If
				'**********************************************

				'IF SOUTH CARD SUIT PLAYED IS A JOKER THEN THERE IS NOTHING TO COMPARE
			ElseIf (Jokers = "Y" Or PlayTrumpSuit = "N") And
			SouthCardSuitPlayed = "A" Or SouthCardSuitPlayed = "B" Then

				'IF SOUTH DID NOT FOLLOW THE LEAD SUIT THEN THERE IS NOTHING TO COMPARE
			ElseIf Not SouthCardSuitPlayed = LeadCardSuitPlayed Then

				'-----------------------------

			ElseIf PlayHandDirection = "D" Then 'PLAY HAND DIRECTION IS DOWN
				' Same direction D rule as above: higher wins, the ace ranks top, 0 never wins.
				If Not SouthCardValuePlayed = 0 _
				And (SouthCardValuePlayed > VLeadCardSuitPLayedCardValue _
				Or SouthCardValuePlayed = 1) _
				And Not VLeadCardSuitPLayedCardValue = 1 Then
					WinningHand = "S"
					VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
				End If
			Else
				' Same lower-wins rule as above, with 0 excluded.
				If SouthCardValuePlayed < VLeadCardSuitPLayedCardValue _
				And Not SouthCardValuePlayed = 0 Then
					WinningHand = "S"
					VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
				End If
			End If
		End If

		'-------------------------
		'------------------------

		If WestCardSuitPlayed = "" Then
			'LEAVE ALL DATA IN THE RECORDING SUMMARY AS IS

		Else 'DETERMINE IF WEST DISCARDED OR DIDN'T DISCARD ON THIS PLAY ROUND AND RECORD IT

			'WEST
			'SET THE CARD AS A DISCARD IF THEY ARE NOT THE PLAY LEADER AND NOT PLAYING
			'A TRUMP SUIT CARD
			'IF WEST DISCARDED ON A TRICK THEN SET THE SUIT DISCARDED AS
			'THE PREVIOUS LEAD SUIT SO CAN IDENTIFY WHETHER OR NOT THAT SUIT MUST BE LED FIRST
			If (LeadCardSuitPlayed = PlayTrumpSuit) And
			(PlayLead <> "W") And
			Not WestCardSuitPlayed = PlayTrumpSuit Then
				' Same discard recording as for South. Here WestDiscardSuit is set further down,
				' just before the suit flags that read it.
				WestHasDiscardedOnTrump = "Y"
				WestOutOfTrump = "Y"
				WestCardIsADiscard = "Y"

				If WinningBidder = "W" Then
					DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
					DeclarerLastRoundThrowawayValue = WestCardValuePlayed
					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = WestCardSuitPlayed
						DeclarerFirstThrowawayValue = WestCardValuePlayed
					End If
				End If

				WestLastRoundThrowawaySuit = WestCardSuitPlayed
				WestLastRoundThrowawayValue = WestCardValuePlayed
				If WestFirstThrowawaySuit = "" Then
					WestFirstThrowawaySuit = WestCardSuitPlayed
					WestFirstThrowawayValue = WestCardValuePlayed
				End If

				WestDiscardSuit = WestCardSuitPlayed
				If LeadCardSuitPlayed = "S" Then
					WestHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					WestHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					WestHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					WestHasDiscardedOnDiamonds = "Y"
				End If
				If WestDiscardSuit = "S" Then
					WestHasDiscardedSpades = "Y"
				End If
				If WestDiscardSuit = "H" Then
					WestHasDiscardedHearts = "Y"
				End If
				If WestDiscardSuit = "C" Then
					WestHasDiscardedClubs = "Y"
				End If
				If WestDiscardSuit = "D" Then
					WestHasDiscardedDiamonds = "Y"
				End If

			ElseIf Not LeadCardSuitPlayed = PlayTrumpSuit And
			Not PlayLead = "W" And
			Not WestCardSuitPlayed = PlayTrumpSuit And
			Not WestCardSuitPlayed = LeadCardSuitPlayed Then
				' Plain side-suit discard by West; this never changes who is winning.
				WestCardIsADiscard = "Y"
				If WinningBidder = "W" Then
					DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
					DeclarerLastRoundThrowawayValue = WestCardValuePlayed
					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = WestCardSuitPlayed
						DeclarerFirstThrowawayValue = WestCardValuePlayed
					End If
				End If

				WestLastRoundThrowawaySuit = WestCardSuitPlayed
				WestLastRoundThrowawayValue = WestCardValuePlayed
				If WestFirstThrowawaySuit = "" Then
					WestFirstThrowawaySuit = WestCardSuitPlayed
					WestFirstThrowawayValue = WestCardValuePlayed
				End If

				WestDiscardSuit = WestCardSuitPlayed
				If LeadCardSuitPlayed = "S" Then
					WestHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					WestHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					WestHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					WestHasDiscardedOnDiamonds = "Y"
				End If
				If WestDiscardSuit = "S" Then
					WestHasDiscardedSpades = "Y"
				End If
				If WestDiscardSuit = "H" Then
					WestHasDiscardedHearts = "Y"
				End If
				If WestDiscardSuit = "C" Then
					WestHasDiscardedClubs = "Y"
				End If
				If WestDiscardSuit = "D" Then
					WestHasDiscardedDiamonds = "Y"
				End If

			ElseIf WestCardSuitPlayed = PlayTrumpSuit Then
				' West, North and East are checked after South. Unlike South, their trumps are not
				' compared by value.
				WestPlayedTrump = "Y"

				'**********************************************
				'IF A TRUMP ACE WAS ALREADY PLAYED THIS ROUND THEN THERE IS NOTHING MORE TO CHECK
				If Not PlayTrumpAcePlayedThisRound = "" Then
					'TRUMP ACE ALREADY PLAYED
				Else
					' WasTrumped is set on any trump from this seat, including when trump was led
					' and the seat only followed suit.
					WasTrumped = "Y"
					'IF WEST PLAYED THE HIGHEST TRUMP SO FAR THEN WEST IS WINNING THE HAND
					If LastHighestTrumpCardValuePlayed = WestCardValuePlayed Then
						' A trump takes the trick only if it equals
						' LastHighestTrumpCardValuePlayed. That value is not set in this routine,
						' so it must already hold the highest trump of this trick before the call.
						WinningHand = "W"
						VLeadCardSuitPLayedCardValue = WestCardValuePlayed
						LastTrumpWinnerWas = "W"
					End If

				End If

			ElseIf WasTrumped = "Y" Then
				' After the trump branch above, this test always holds. By the same reasoning as
				' for South, the body runs only for the leader whose card is not the lead suit.
				If Not WestCardSuitPlayed = PlayTrumpSuit Then
					If Not WestCardSuitPlayed = LeadCardSuitPlayed Then
						WestCardIsADiscard = "Y"
						WestDiscardSuit = WestCardSuitPlayed

						If WinningBidder = "W" Then
							DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
							DeclarerLastRoundThrowawayValue = WestCardValuePlayed

							If DeclarerFirstThrowawaySuit = "" Then
								DeclarerFirstThrowawaySuit = WestCardSuitPlayed
								DeclarerFirstThrowawayValue = WestCardValuePlayed
							End If
						End If

						WestLastRoundThrowawaySuit = WestCardSuitPlayed
						WestLastRoundThrowawayValue = WestCardValuePlayed
						If WestFirstThrowawaySuit = "" Then
							WestFirstThrowawaySuit = WestCardSuitPlayed
							WestFirstThrowawayValue = WestCardValuePlayed
						End If

						If LeadCardSuitPlayed = "S" Then
							WestHasDiscardedOnSpades = "Y"
						End If
						If LeadCardSuitPlayed = "H" Then
							WestHasDiscardedOnHearts = "Y"
						End If
						If LeadCardSuitPlayed = "C" Then
							WestHasDiscardedOnClubs = "Y"
						End If
						If LeadCardSuitPlayed = "D" Then
							WestHasDiscardedOnDiamonds = "Y"
						End If
						If WestDiscardSuit = "S" Then
							WestHasDiscardedSpades = "Y"
						End If
						If WestDiscardSuit = "H" Then
							WestHasDiscardedHearts = "Y"
						End If
						If WestDiscardSuit = "C" Then
							WestHasDiscardedClubs = "Y"
						End If
						If WestDiscardSuit = "D" Then
							WestHasDiscardedDiamonds = "Y"
						End If

					End If 'if not west led the side suit
				End If 'if west did not play trump

				'--------------
			ElseIf PlayTrumpSuit = "N" And Jokers = "Y" And
			(WestCardSuitPlayed = "A" Or WestCardSuitPlayed = "B") Then
				'A JOKER WAS PLAYED - NOTHING TO COMPARE

				'--------------
			ElseIf Not WestCardSuitPlayed = LeadCardSuitPlayed Then
				'WEST DID NOT FOLLOW SUIT - NOTHING TO COMPARE

				'--------------
			ElseIf PlayHandDirection = "D" Then
				' Direction D: higher wins and the ace ranks top. Example: with benchmark 9, a 12
				' wins; with benchmark 1, nothing does.
				If (WestCardValuePlayed > VLeadCardSuitPLayedCardValue _
				Or WestCardValuePlayed = 1) _
				And Not VLeadCardSuitPLayedCardValue = 1 Then
					WinningHand = "W"
					VLeadCardSuitPLayedCardValue = WestCardValuePlayed
				End If

			Else

				' Lower wins and 0 never wins. Example: with benchmark 9, a 4 wins.
				If WestCardValuePlayed < VLeadCardSuitPLayedCardValue _
				And Not WestCardValuePlayed = 0 Then
					WinningHand = "W"
					VLeadCardSuitPLayedCardValue = WestCardValuePlayed
				End If
			End If
		End If


		If NorthCardSuitPlayed = "" Then
			'LEAVE ALL DATA IN THE RECORDING SUMMARY AS IS

		Else 'DETERMINE IF NORTH DISCARDED OR DIDN'T DISCARD ON THIS PLAY ROUND AND RECORD IT

			'NORTH
			'SET THE CARD AS A DISCARD IF THEY ARE NOT THE PLAY LEADER AND NOT PLAYING
			'A TRUMP SUIT CARD
			'IF NORTH DISCARDED ON A TRICK THEN SET THE SUIT DISCARDED AS
			'THE PREVIOUS LEAD SUIT SO CAN IDENTIFY WHETHER OR NOT THAT SUIT MUST BE LED FIRST
			If (LeadCardSuitPlayed = PlayTrumpSuit) And
			(PlayLead <> "N") And
			Not NorthCardSuitPlayed = PlayTrumpSuit Then
				' Same out-of-trump and discard recording as for South.
				NorthHasDiscardedOnTrump = "Y"
				NorthOutOfTrump = "Y"
				NorthCardIsADiscard = "Y"
				NorthDiscardSuit = NorthCardSuitPlayed
				'FOR DECLARER, RECORD THE SUIT AND VALUE THROWN AWAY (DISCARDED) ON THIS PLAY
				If WinningBidder = "N" Then
					DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
					DeclarerLastRoundThrowawayValue = NorthCardValuePlayed

					'IF THIS IS THE FIRST TIME DECLARER IS DISCARDING
					'THEN STORE IT AS THE FIRST DISCARD
					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
						DeclarerFirstThrowawayValue = NorthCardValuePlayed
					End If
				End If

				NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
				NorthLastRoundThrowawayValue = NorthCardValuePlayed
				If NorthFirstThrowawaySuit = "" Then
					NorthFirstThrowawaySuit = NorthCardSuitPlayed
					NorthFirstThrowawayValue = NorthCardValuePlayed
				End If
				If LeadCardSuitPlayed = "S" Then
					NorthHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					NorthHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					NorthHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					NorthHasDiscardedOnDiamonds = "Y"
				End If
				If NorthDiscardSuit = "S" Then
					NorthHasDiscardedSpades = "Y"
				End If
				If NorthDiscardSuit = "H" Then
					NorthHasDiscardedHearts = "Y"
				End If
				If NorthDiscardSuit = "C" Then
					NorthHasDiscardedClubs = "Y"
				End If
				If NorthDiscardSuit = "D" Then
					NorthHasDiscardedDiamonds = "Y"
				End If

			ElseIf Not LeadCardSuitPlayed = PlayTrumpSuit And
			Not PlayLead = "N" And
			Not NorthCardSuitPlayed = PlayTrumpSuit And
			Not NorthCardSuitPlayed = LeadCardSuitPlayed Then
				' Plain side-suit discard by North; this never changes who is winning.
				NorthCardIsADiscard = "Y"
				NorthDiscardSuit = NorthCardSuitPlayed

				If WinningBidder = "N" Then
					DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
					DeclarerLastRoundThrowawayValue = NorthCardValuePlayed

					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
						DeclarerFirstThrowawayValue = NorthCardValuePlayed
					End If


				End If

				NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
				NorthLastRoundThrowawayValue = NorthCardValuePlayed
				If NorthFirstThrowawaySuit = "" Then
					NorthFirstThrowawaySuit = NorthCardSuitPlayed
					NorthFirstThrowawayValue = NorthCardValuePlayed
				End If
				If LeadCardSuitPlayed = "S" Then
					NorthHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					NorthHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					NorthHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					NorthHasDiscardedOnDiamonds = "Y"
				End If
				If NorthDiscardSuit = "S" Then
					NorthHasDiscardedSpades = "Y"
				End If
				If NorthDiscardSuit = "H" Then
					NorthHasDiscardedHearts = "Y"
				End If
				If NorthDiscardSuit = "C" Then
					NorthHasDiscardedClubs = "Y"
				End If
				If NorthDiscardSuit = "D" Then
					NorthHasDiscardedDiamonds = "Y"
				End If

			ElseIf NorthCardSuitPlayed = PlayTrumpSuit Then
				NorthPlayedTrump = "Y"

				'**********************************************
				'IF A TRUMP ACE WAS ALREADY PLAYED THIS ROUND THEN THERE IS NOTHING MORE TO CHECK
				If Not PlayTrumpAcePlayedThisRound = "" Then
					'TRUMP ACE ALREADY PLAYED
				Else
					WasTrumped = "Y"
					' Same rule as for West: only the trump equal to
					' LastHighestTrumpCardValuePlayed takes the trick.
					If LastHighestTrumpCardValuePlayed = NorthCardValuePlayed Then
						WinningHand = "N"
						VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
						LastTrumpWinnerWas = "N"
					End If

				End If

				'IF NORTH PLAYED A CARD IN A DIFFERENT SUIT THAN THE LEAD SUIT
				'AFTER A PREVIOUS PLAYER TRUMPED THEN RECORD IT AS A DISCARD
			ElseIf WasTrumped = "Y" Then
				' Always true after the trump branch above; the body runs only for the leader
				' whose card is not the lead suit.
				If Not NorthCardSuitPlayed = PlayTrumpSuit Then
					If Not NorthCardSuitPlayed = LeadCardSuitPlayed Then
						NorthCardIsADiscard = "Y"
						NorthDiscardSuit = NorthCardSuitPlayed

						If WinningBidder = "N" Then
							DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
							DeclarerLastRoundThrowawayValue = NorthCardValuePlayed

							If DeclarerFirstThrowawaySuit = "" Then
								DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
								DeclarerFirstThrowawayValue = NorthCardValuePlayed
							End If
						End If

						NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
						NorthLastRoundThrowawayValue = NorthCardValuePlayed
						If NorthFirstThrowawaySuit = "" Then
							NorthFirstThrowawaySuit = NorthCardSuitPlayed
							NorthFirstThrowawayValue = NorthCardValuePlayed
						End If
						If LeadCardSuitPlayed = "S" Then
							NorthHasDiscardedOnSpades = "Y"
						End If
						If LeadCardSuitPlayed = "H" Then
							NorthHasDiscardedOnHearts = "Y"
						End If
						If LeadCardSuitPlayed = "C" Then
							NorthHasDiscardedOnClubs = "Y"
						End If
						If LeadCardSuitPlayed = "D" Then
							NorthHasDiscardedOnDiamonds = "Y"
						End If
						If NorthDiscardSuit = "S" Then
							NorthHasDiscardedSpades = "Y"
						End If
						If NorthDiscardSuit = "H" Then
							NorthHasDiscardedHearts = "Y"
						End If
						If NorthDiscardSuit = "C" Then
							NorthHasDiscardedClubs = "Y"
						End If
						If NorthDiscardSuit = "D" Then
							NorthHasDiscardedDiamonds = "Y"
						End If

					End If 'if not north led the side suit
				End If 'if north did not play trump

				'--------------

			ElseIf PlayTrumpSuit = "N" And Jokers = "Y" And
			(NorthCardSuitPlayed = "A" Or NorthCardSuitPlayed = "B") Then
				'A JOKER WAS PLAYED - NOTHING TO COMPARE

				'--------------

			ElseIf Not NorthCardSuitPlayed = LeadCardSuitPlayed Then
				'NORTH DID NOT FOLLOW SUIT - NOTHING TO COMPARE

				'--------------

			ElseIf PlayHandDirection = "D" Then
				' Direction D: higher wins, and nothing beats an ace already held.
				If (NorthCardValuePlayed > VLeadCardSuitPLayedCardValue _
				Or NorthCardValuePlayed = 1) _
				And Not VLeadCardSuitPLayedCardValue = 1 Then
					WinningHand = "N"
					VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
				End If
			Else

				' Lower wins and 0 never wins.
				If NorthCardValuePlayed < VLeadCardSuitPLayedCardValue _
				And Not NorthCardValuePlayed = 0 Then
					WinningHand = "N"
					VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
				End If
			End If
		End If



		If EastCardSuitPlayed = "" Then
			'LEAVE ALL DATA IN THE RECORDING SUMMARY AS IS

		Else 'DETERMINE IF EAST DISCARDED OR DIDN'T DISCARD ON THIS PLAY ROUND AND RECORD IT

			'EAST
			'SET THE CARD AS A DISCARD IF THEY ARE NOT THE PLAY LEADER AND NOT PLAYING
			'A TRUMP SUIT CARD
			'IF EAST DISCARDED ON A TRICK THEN SET THE SUIT DISCARDED AS
			'THE PREVIOUS LEAD SUIT SO CAN IDENTIFY WHETHER OR NOT THAT SUIT MUST BE LED FIRST
			If (LeadCardSuitPlayed = PlayTrumpSuit) And
			(PlayLead <> "E") And
			Not EastCardSuitPlayed = PlayTrumpSuit Then
				' Same out-of-trump and discard recording as for South.
				EastHasDiscardedOnTrump = "Y"
				EastOutOfTrump = "Y"
				EastCardIsADiscard = "Y"
				EastDiscardSuit = EastCardSuitPlayed

				'FOR DECLARER, RECORD THE SUIT AND VALUE THROWN AWAY (DISCARDED) ON THIS PLAY
				If WinningBidder = "E" Then
					DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
					DeclarerLastRoundThrowawayValue = EastCardValuePlayed

					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = EastCardSuitPlayed
						DeclarerFirstThrowawayValue = EastCardValuePlayed
					End If
				End If

				EastLastRoundThrowawaySuit = EastCardSuitPlayed
				EastLastRoundThrowawayValue = EastCardValuePlayed
				If EastFirstThrowawaySuit = "" Then
					EastFirstThrowawaySuit = EastCardSuitPlayed
					EastFirstThrowawayValue = EastCardValuePlayed
				End If

				If LeadCardSuitPlayed = "S" Then
					EastHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					EastHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					EastHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					EastHasDiscardedOnDiamonds = "Y"
				End If
				If EastDiscardSuit = "S" Then
					EastHasDiscardedSpades = "Y"
				End If
				If EastDiscardSuit = "H" Then
					EastHasDiscardedHearts = "Y"
				End If
				If EastDiscardSuit = "C" Then
					EastHasDiscardedClubs = "Y"
				End If
				If EastDiscardSuit = "D" Then
					EastHasDiscardedDiamonds = "Y"
				End If

			ElseIf Not LeadCardSuitPlayed = PlayTrumpSuit And
			Not PlayLead = "E" And
			Not EastCardSuitPlayed = PlayTrumpSuit And
			Not EastCardSuitPlayed = LeadCardSuitPlayed Then
				' Plain side-suit discard by East; this never changes who is winning.
				EastCardIsADiscard = "Y"
				EastDiscardSuit = EastCardSuitPlayed

				If WinningBidder = "E" Then
					DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
					DeclarerLastRoundThrowawayValue = EastCardValuePlayed

					If DeclarerFirstThrowawaySuit = "" Then
						DeclarerFirstThrowawaySuit = EastCardSuitPlayed
						DeclarerFirstThrowawayValue = EastCardValuePlayed
					End If
				End If

				EastLastRoundThrowawaySuit = EastCardSuitPlayed
				EastLastRoundThrowawayValue = EastCardValuePlayed
				If EastFirstThrowawaySuit = "" Then
					EastFirstThrowawaySuit = EastCardSuitPlayed
					EastFirstThrowawayValue = EastCardValuePlayed
				End If

				If LeadCardSuitPlayed = "S" Then
					EastHasDiscardedOnSpades = "Y"
				End If
				If LeadCardSuitPlayed = "H" Then
					EastHasDiscardedOnHearts = "Y"
				End If
				If LeadCardSuitPlayed = "C" Then
					EastHasDiscardedOnClubs = "Y"
				End If
				If LeadCardSuitPlayed = "D" Then
					EastHasDiscardedOnDiamonds = "Y"
				End If
				If EastDiscardSuit = "S" Then
					EastHasDiscardedSpades = "Y"
				End If
				If EastDiscardSuit = "H" Then
					EastHasDiscardedHearts = "Y"
				End If
				If EastDiscardSuit = "C" Then
					EastHasDiscardedClubs = "Y"
				End If
				If EastDiscardSuit = "D" Then
					EastHasDiscardedDiamonds = "Y"
				End If

			ElseIf EastCardSuitPlayed = PlayTrumpSuit Then
				EastPlayedTrump = "Y"

				'**********************************************
				'IF A TRUMP ACE WAS ALREADY PLAYED THIS ROUND THEN THERE IS NOTHING MORE TO CHECK
				If Not PlayTrumpAcePlayedThisRound = "" Then
					'TRUMP ACE ALREADY PLAYED
				Else
					WasTrumped = "Y"
					' Same rule as for West: only the trump equal to
					' LastHighestTrumpCardValuePlayed takes the trick.
					If LastHighestTrumpCardValuePlayed = EastCardValuePlayed Then
						WinningHand = "E"
						VLeadCardSuitPLayedCardValue = EastCardValuePlayed
						LastTrumpWinnerWas = "E"
					Else
					End If

				End If


				'IF EAST PLAYED A CARD IN A DIFFERENT SUIT THAN THE LEAD SUIT
				'AFTER A PREVIOUS PLAYER TRUMPED THEN RECORD IT AS A DISCARD
			ElseIf WasTrumped = "Y" Then
				' Always true after the trump branch above; the body runs only for the leader
				' whose card is not the lead suit.
				If Not EastCardSuitPlayed = PlayTrumpSuit Then
					If Not EastCardSuitPlayed = LeadCardSuitPlayed Then
						EastCardIsADiscard = "Y"
						EastDiscardSuit = EastCardSuitPlayed

						If WinningBidder = "E" Then
							DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
							DeclarerLastRoundThrowawayValue = EastCardValuePlayed

							If DeclarerFirstThrowawaySuit = "" Then
								DeclarerFirstThrowawaySuit = EastCardSuitPlayed
								DeclarerFirstThrowawayValue = EastCardValuePlayed
							End If
						End If

						EastLastRoundThrowawaySuit = EastCardSuitPlayed
						EastLastRoundThrowawayValue = EastCardValuePlayed
						If EastFirstThrowawaySuit = "" Then
							EastFirstThrowawaySuit = EastCardSuitPlayed
							EastFirstThrowawayValue = EastCardValuePlayed
						End If

						If LeadCardSuitPlayed = "S" Then
							EastHasDiscardedOnSpades = "Y"
						End If
						If LeadCardSuitPlayed = "H" Then
							EastHasDiscardedOnHearts = "Y"
						End If
						If LeadCardSuitPlayed = "C" Then
							EastHasDiscardedOnClubs = "Y"
						End If
						If LeadCardSuitPlayed = "D" Then
							EastHasDiscardedOnDiamonds = "Y"
						End If
						If EastDiscardSuit = "S" Then
							EastHasDiscardedSpades = "Y"
						End If
						If EastDiscardSuit = "H" Then
							EastHasDiscardedHearts = "Y"
						End If
						If EastDiscardSuit = "C" Then
							EastHasDiscardedClubs = "Y"
						End If
						If EastDiscardSuit = "D" Then
							EastHasDiscardedDiamonds = "Y"
						End If

					End If 'if not east led the side suit
				End If 'if east did not play trump

				'--------------

			ElseIf PlayTrumpSuit = "N" And Jokers = "Y" And
			(EastCardSuitPlayed = "A" Or EastCardSuitPlayed = "B") Then
				'A JOKER WAS PLAYED - NOTHING TO COMPARE

				'--------------
			ElseIf Not EastCardSuitPlayed = LeadCardSuitPlayed Then
				'EAST DID NOT FOLLOW SUIT - NOTHING TO COMPARE
				'--------------
			ElseIf PlayHandDirection = "D" Then
				' Direction D: higher wins, and nothing beats an ace already held.
				If (EastCardValuePlayed > VLeadCardSuitPLayedCardValue _
				Or EastCardValuePlayed = 1) _
				And Not VLeadCardSuitPLayedCardValue = 1 Then
					WinningHand = "E"
					VLeadCardSuitPLayedCardValue = EastCardValuePlayed
				End If
			Else

				' Lower wins and 0 never wins.
				If EastCardValuePlayed < VLeadCardSuitPLayedCardValue _
				And Not EastCardValuePlayed = 0 Then
					WinningHand = "E"
					VLeadCardSuitPLayedCardValue = EastCardValuePlayed
				End If
			End If

		End If

		' WinningCardValue takes the running benchmark before the ace overrides below. It stays -1
		' if no card was ever captured.
		WinningCardValue = VLeadCardSuitPLayedCardValue

		'IF A TRUMP ACE WAS PLAYED THIS ROUND THEN ITS PLAYER WINS THE HAND
		If PlayTrumpAcePlayedThisRound = "S" Then
			' This reapplies the trump ace seat found at the start, replacing any WinningHand set
			' by the lead or comparison steps. The winning value is forced to 1.
			WinningHand = "S"
			WinningTrumpBy = "S"
			WasTrumped = "Y"
			WinningCardValue = 1
			LastTrumpWinnerWas = "S"

		ElseIf PlayTrumpAcePlayedThisRound = "W" Then
			WinningHand = "W"
			WinningTrumpBy = "W"
			WasTrumped = "Y"
			WinningCardValue = 1
			LastTrumpWinnerWas = "W"

		ElseIf PlayTrumpAcePlayedThisRound = "N" Then
			WinningHand = "N"
			WinningTrumpBy = "N"
			WasTrumped = "Y"
			WinningCardValue = 1
			LastTrumpWinnerWas = "N"

		ElseIf PlayTrumpAcePlayedThisRound = "E" Then
			WinningHand = "E"
			WinningTrumpBy = "E"
			WasTrumped = "Y"
			WinningCardValue = 1
			LastTrumpWinnerWas = "E"


		ElseIf Not WasTrumped = "Y" Then

			'IF THE HAND WAS NOT TRUMPED THEN AN ACE PLAYED IN THE LEAD SUIT WINS THE HAND

			If EastCardSuitPlayed = LeadCardSuitPlayed And
			EastCardValuePlayed = 1 Then
				' With no trumping, an ace of the lead suit wins in either direction. Only one
				' such ace exists, so the check order E, N, W, S does not change the result.
				WinningHand = "E"
				VLeadCardSuitPLayedCardValue = EastCardValuePlayed
				WinningCardValue = 1

			ElseIf NorthCardSuitPlayed = LeadCardSuitPlayed And
			NorthCardValuePlayed = 1 Then
				WinningHand = "N"
				VLeadCardSuitPLayedCardValue = NorthCardValuePlayed
				WinningCardValue = 1

			ElseIf WestCardSuitPlayed = LeadCardSuitPlayed And
			WestCardValuePlayed = 1 Then
				WinningHand = "W"
				VLeadCardSuitPLayedCardValue = WestCardValuePlayed
				WinningCardValue = 1

			ElseIf SouthCardSuitPlayed = LeadCardSuitPlayed And
			SouthCardValuePlayed = 1 Then
				WinningHand = "S"
				VLeadCardSuitPLayedCardValue = SouthCardValuePlayed
				WinningCardValue = 1

			End If

		End If

		'TRACK WHETHER THE DECLARER FOLLOWED SUIT ON A SIDE SUIT LEAD BY ANOTHER PLAYER
		'AND WHETHER THE CARD IT PLAYED WAS A WINNER
		If PlayTrumpSuit <> "N" Then
			' Declarer tracking runs only in a trump game, when the declarer did not lead and a
			' side suit was led. A winner here means value 5 or lower with direction U, or 11 or
			' higher or the ace with direction D. Example: with U, a 3 counts and a 6 does not;
			' with D, a 12 or a 1 counts. Any other direction value records only the follow flag.
			' Unlike the checks for the other seats further down, this does not depend on who won
			' the trick.
			If WinningBidder = "S" And
			Not PlayLead = "S" And
			Not PlayTrumpSuit = LeadCardSuitPlayed Then

				If SouthCardSuitPlayed = LeadCardSuitPlayed Then
					If LeadCardSuitPlayed = "S" Then
						DeclarerHasFollowedSuitOnSpades = "Y"
						If PlayHandDirection = "U" Then
							If SouthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If SouthCardValuePlayed >= 11 Or
							SouthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "H" Then
						DeclarerHasFollowedSuitOnHearts = "Y"
						If PlayHandDirection = "U" Then
							If SouthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If SouthCardValuePlayed >= 11 Or
							SouthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "C" Then
						DeclarerHasFollowedSuitOnClubs = "Y"
						If PlayHandDirection = "U" Then
							If SouthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If SouthCardValuePlayed >= 11 Or
							SouthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "D" Then
						DeclarerHasFollowedSuitOnDiamonds = "Y"
						If PlayHandDirection = "U" Then
							If SouthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If SouthCardValuePlayed >= 11 Or
							SouthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
					End If
				End If
			End If
		End If 'not an trump play round

		If PlayTrumpSuit <> "N" Then
			' Same declarer tracking as for South, for West as declarer.
			If WinningBidder = "W" And
			Not PlayLead = "W" And
			Not PlayTrumpSuit = LeadCardSuitPlayed Then

				If WestCardSuitPlayed = LeadCardSuitPlayed Then
					If LeadCardSuitPlayed = "S" Then
						DeclarerHasFollowedSuitOnSpades = "Y"
						If PlayHandDirection = "U" Then
							If WestCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If WestCardValuePlayed >= 11 Or
							WestCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "H" Then
						DeclarerHasFollowedSuitOnHearts = "Y"
						If PlayHandDirection = "U" Then
							If WestCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If WestCardValuePlayed >= 11 Or
							WestCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "C" Then
						DeclarerHasFollowedSuitOnClubs = "Y"
						If PlayHandDirection = "U" Then
							If WestCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If WestCardValuePlayed >= 11 Or
							WestCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "D" Then
						DeclarerHasFollowedSuitOnDiamonds = "Y"
						If PlayHandDirection = "U" Then
							If WestCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If WestCardValuePlayed >= 11 Or
							WestCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
					End If
				End If
			End If
		End If 'not an trump play round

		If PlayTrumpSuit <> "N" Then
			' Same declarer tracking as for South, for North as declarer.
			If WinningBidder = "N" And
			Not PlayLead = "N" And
			Not PlayTrumpSuit = LeadCardSuitPlayed Then

				If NorthCardSuitPlayed = LeadCardSuitPlayed Then
					If LeadCardSuitPlayed = "S" Then
						DeclarerHasFollowedSuitOnSpades = "Y"
						If PlayHandDirection = "U" Then
							If NorthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If NorthCardValuePlayed >= 11 Or
							NorthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "H" Then
						DeclarerHasFollowedSuitOnHearts = "Y"
						If PlayHandDirection = "U" Then
							If NorthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If NorthCardValuePlayed >= 11 Or
							NorthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "C" Then
						DeclarerHasFollowedSuitOnClubs = "Y"
						If PlayHandDirection = "U" Then
							If NorthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If NorthCardValuePlayed >= 11 Or
							NorthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "D" Then
						DeclarerHasFollowedSuitOnDiamonds = "Y"
						If PlayHandDirection = "U" Then
							If NorthCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If NorthCardValuePlayed >= 11 Or
							NorthCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
					End If
				End If
			End If
		End If 'not an trump play round

		If PlayTrumpSuit <> "N" Then
			' Same declarer tracking as for South, for East as declarer.
			If WinningBidder = "E" And
			Not PlayLead = "E" And
			Not PlayTrumpSuit = LeadCardSuitPlayed Then

				If EastCardSuitPlayed = LeadCardSuitPlayed Then
					If LeadCardSuitPlayed = "S" Then
						DeclarerHasFollowedSuitOnSpades = "Y"
						If PlayHandDirection = "U" Then
							If EastCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If EastCardValuePlayed >= 11 Or
							EastCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnSpades = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "H" Then
						DeclarerHasFollowedSuitOnHearts = "Y"
						If PlayHandDirection = "U" Then
							If EastCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If EastCardValuePlayed >= 11 Or
							EastCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnHearts = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "C" Then
						DeclarerHasFollowedSuitOnClubs = "Y"
						If PlayHandDirection = "U" Then
							If EastCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If EastCardValuePlayed >= 11 Or
							EastCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnClubs = "Y"
							End If
						End If
					End If
					If LeadCardSuitPlayed = "D" Then
						DeclarerHasFollowedSuitOnDiamonds = "Y"
						If PlayHandDirection = "U" Then
							If EastCardValuePlayed <= 5 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
						If PlayHandDirection = "D" Then
							If EastCardValuePlayed >= 11 Or
							EastCardValuePlayed = 1 Then
								DeclarerDiscardedAWinnerOnDiamonds = "Y"
							End If
						End If
					End If
				End If
			End If
		End If 'not an trump play round
		'-------------------------------------------

		'FOR EACH PLAYER WHO IS NOT THE DECLARER AND FOLLOWED A SIDE SUIT LEAD WITHOUT WINNING
		'THE HAND, RECORD WHETHER THE CARD PLAYED WAS A WINNER AND WHETHER IT WAS THE BOSS WINNER.
		If Not WinningBidder = "S" And
		Not PlayTrumpSuit = LeadCardSuitPlayed Then

			' This runs in both trump and no-trump games. It is not limited to followers, so the
			' leader's own card counts when it matches the lead suit. The winner thresholds match
			' the declarer checks above, but a flag is set only when this seat is not holding the
			' trick.
			If SouthCardSuitPlayed = LeadCardSuitPlayed Then
				If LeadCardSuitPlayed = "S" And
				Not WinningHand = "S" Then
					If PlayHandDirection = "U" Then
						If SouthCardValuePlayed <= 5 Then
							'IF THE CARD VALUE PLAYED IS THE BOSS WINNER
							'THEN SET THE BOSS WINNER FLAG FOR REPORTING.
							If SouthCardValuePlayed = LastBossWinnerInSpades Then
								' The boss flag also needs the value to equal
								' LastBossWinnerIn<suit>. That value is not set in this routine,
								' so it must already hold the current top card of the suit.
								SouthDiscardedBossWinnerSpades = "Y"
							End If
							SouthDiscardedAWinnerOnSpades = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If SouthCardValuePlayed >= 11 Or
						SouthCardValuePlayed = 1 Then
							If SouthCardValuePlayed = LastBossWinnerInSpades Then
								SouthDiscardedBossWinnerSpades = "Y"
							End If
							SouthDiscardedAWinnerOnSpades = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "H" And
				Not WinningHand = "S" Then
					If PlayHandDirection = "U" Then
						If SouthCardValuePlayed <= 5 Then
							If SouthCardValuePlayed = LastBossWinnerInHearts Then
								SouthDiscardedBossWinnerHearts = "Y"
							End If
							SouthDiscardedAWinnerOnHearts = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If SouthCardValuePlayed >= 11 Or
						SouthCardValuePlayed = 1 Then
							If SouthCardValuePlayed = LastBossWinnerInHearts Then
								SouthDiscardedBossWinnerHearts = "Y"
							End If
							SouthDiscardedAWinnerOnHearts = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "C" And
				Not WinningHand = "S" Then
					If PlayHandDirection = "U" Then
						If SouthCardValuePlayed <= 5 Then
							If SouthCardValuePlayed = LastBossWinnerInClubs Then
								SouthDiscardedBossWinnerClubs = "Y"
							End If
							SouthDiscardedAWinnerOnClubs = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If SouthCardValuePlayed >= 11 Or
						SouthCardValuePlayed = 1 Then
							If SouthCardValuePlayed = LastBossWinnerInClubs Then
								SouthDiscardedBossWinnerClubs = "Y"
							End If
							SouthDiscardedAWinnerOnClubs = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "D" And
				Not WinningHand = "S" Then
					If PlayHandDirection = "U" Then
						If SouthCardValuePlayed <= 5 Then
							If SouthCardValuePlayed = LastBossWinnerInDiamonds Then
								SouthDiscardedBossWinnerDiamonds = "Y"
							End If
							SouthDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If SouthCardValuePlayed >= 11 Or
						SouthCardValuePlayed = 1 Then
							If SouthCardValuePlayed = LastBossWinnerInDiamonds Then
								SouthDiscardedBossWinnerDiamonds = "Y"
							End If
							SouthDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
				End If
			End If
		End If

		If Not WinningBidder = "N" And
		Not PlayTrumpSuit = LeadCardSuitPlayed Then

			' Same rules as for South, for North when North is not the declarer.
			If NorthCardSuitPlayed = LeadCardSuitPlayed Then
				If LeadCardSuitPlayed = "S" And
				Not WinningHand = "N" Then
					If PlayHandDirection = "U" Then
						If NorthCardValuePlayed <= 5 Then
							If NorthCardValuePlayed = LastBossWinnerInSpades Then
								NorthDiscardedBossWinnerSpades = "Y"
							End If
							NorthDiscardedAWinnerOnSpades = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If NorthCardValuePlayed >= 11 Or
						NorthCardValuePlayed = 1 Then
							If NorthCardValuePlayed = LastBossWinnerInSpades Then
								NorthDiscardedBossWinnerSpades = "Y"
							End If

							NorthDiscardedAWinnerOnSpades = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "H" And
				Not WinningHand = "N" Then
					If PlayHandDirection = "U" Then
						If NorthCardValuePlayed <= 5 Then
							If NorthCardValuePlayed = LastBossWinnerInHearts Then
								NorthDiscardedBossWinnerHearts = "Y"
							End If

							NorthDiscardedAWinnerOnHearts = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If NorthCardValuePlayed >= 11 Or
						NorthCardValuePlayed = 1 Then
							If NorthCardValuePlayed = LastBossWinnerInHearts Then
								NorthDiscardedBossWinnerHearts = "Y"
							End If
							NorthDiscardedAWinnerOnHearts = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "C" And
				Not WinningHand = "N" Then
					If PlayHandDirection = "U" Then
						If NorthCardValuePlayed <= 5 Then
							If NorthCardValuePlayed = LastBossWinnerInClubs Then
								NorthDiscardedBossWinnerClubs = "Y"
							End If
							NorthDiscardedAWinnerOnClubs = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If NorthCardValuePlayed >= 11 Or
						NorthCardValuePlayed = 1 Then
							If NorthCardValuePlayed = LastBossWinnerInClubs Then
								NorthDiscardedBossWinnerClubs = "Y"
							End If
							NorthDiscardedAWinnerOnClubs = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "D" And
				Not WinningHand = "N" Then
					If PlayHandDirection = "U" Then
						If NorthCardValuePlayed <= 5 Then
							If NorthCardValuePlayed = LastBossWinnerInDiamonds Then
								NorthDiscardedBossWinnerDiamonds = "Y"
							End If
							NorthDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If NorthCardValuePlayed >= 11 Or
						NorthCardValuePlayed = 1 Then
							If NorthCardValuePlayed = LastBossWinnerInDiamonds Then
								NorthDiscardedBossWinnerDiamonds = "Y"
							End If
							NorthDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
				End If
			End If
		End If

		If Not WinningBidder = "W" And
		Not PlayTrumpSuit = LeadCardSuitPlayed Then

			' Same rules as for South, for West when West is not the declarer.
			If WestCardSuitPlayed = LeadCardSuitPlayed Then
				If LeadCardSuitPlayed = "S" And
				Not WinningHand = "W" Then
					If PlayHandDirection = "U" Then
						If WestCardValuePlayed <= 5 Then
							If WestCardValuePlayed = LastBossWinnerInSpades Then
								WestDiscardedBossWinnerSpades = "Y"
							End If
							WestDiscardedAWinnerOnSpades = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If WestCardValuePlayed >= 11 Or
						WestCardValuePlayed = 1 Then
							If WestCardValuePlayed = LastBossWinnerInSpades Then
								WestDiscardedBossWinnerSpades = "Y"
							End If
							WestDiscardedAWinnerOnSpades = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "H" And
				Not WinningHand = "W" Then
					If PlayHandDirection = "U" Then
						If WestCardValuePlayed <= 5 Then
							If WestCardValuePlayed = LastBossWinnerInHearts Then
								WestDiscardedBossWinnerHearts = "Y"
							End If
							WestDiscardedAWinnerOnHearts = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If WestCardValuePlayed >= 11 Or
						WestCardValuePlayed = 1 Then
							If WestCardValuePlayed = LastBossWinnerInHearts Then
								WestDiscardedBossWinnerHearts = "Y"
							End If
							WestDiscardedAWinnerOnHearts = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "C" And
				Not WinningHand = "W" Then
					If PlayHandDirection = "U" Then
						If WestCardValuePlayed <= 5 Then
							If WestCardValuePlayed = LastBossWinnerInClubs Then
								WestDiscardedBossWinnerClubs = "Y"
							End If
							WestDiscardedAWinnerOnClubs = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If WestCardValuePlayed >= 11 Or
						WestCardValuePlayed = 1 Then
							If WestCardValuePlayed = LastBossWinnerInClubs Then
								WestDiscardedBossWinnerClubs = "Y"
							End If
							WestDiscardedAWinnerOnClubs = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "D" And
				Not WinningHand = "W" Then
					If PlayHandDirection = "U" Then
						If WestCardValuePlayed <= 5 Then
							If WestCardValuePlayed = LastBossWinnerInDiamonds Then
								WestDiscardedBossWinnerDiamonds = "Y"
							End If
							WestDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If WestCardValuePlayed >= 11 Or
						WestCardValuePlayed = 1 Then
							If WestCardValuePlayed = LastBossWinnerInDiamonds Then
								WestDiscardedBossWinnerDiamonds = "Y"
							End If
							WestDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
				End If
			End If
		End If

		If Not WinningBidder = "E" And
		Not PlayTrumpSuit = LeadCardSuitPlayed Then

			' Same rules as for South, for East when East is not the declarer.
			If EastCardSuitPlayed = LeadCardSuitPlayed Then
				If LeadCardSuitPlayed = "S" And
				Not WinningHand = "E" Then
					If PlayHandDirection = "U" Then
						If EastCardValuePlayed <= 5 Then
							If EastCardValuePlayed = LastBossWinnerInSpades Then
								EastDiscardedBossWinnerSpades = "Y"
							End If
							EastDiscardedAWinnerOnSpades = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If EastCardValuePlayed >= 11 Or
						EastCardValuePlayed = 1 Then
							If EastCardValuePlayed = LastBossWinnerInSpades Then
								EastDiscardedBossWinnerSpades = "Y"
							End If
							EastDiscardedAWinnerOnSpades = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "H" And
				Not WinningHand = "E" Then
					If PlayHandDirection = "U" Then
						If EastCardValuePlayed <= 5 Then
							If EastCardValuePlayed = LastBossWinnerInHearts Then
								EastDiscardedBossWinnerHearts = "Y"
							End If

							EastDiscardedAWinnerOnHearts = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If EastCardValuePlayed >= 11 Or
						EastCardValuePlayed = 1 Then
							If EastCardValuePlayed = LastBossWinnerInHearts Then
								EastDiscardedBossWinnerHearts = "Y"
							End If
							EastDiscardedAWinnerOnHearts = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "C" And
				Not WinningHand = "E" Then
					If PlayHandDirection = "U" Then
						If EastCardValuePlayed <= 5 Then
							If EastCardValuePlayed = LastBossWinnerInClubs Then
								EastDiscardedBossWinnerClubs = "Y"
							End If
							EastDiscardedAWinnerOnClubs = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If EastCardValuePlayed >= 11 Or
						EastCardValuePlayed = 1 Then
							If EastCardValuePlayed = LastBossWinnerInClubs Then
								EastDiscardedBossWinnerClubs = "Y"
							End If
							EastDiscardedAWinnerOnClubs = "Y"
						End If
					End If
				End If
				If LeadCardSuitPlayed = "D" And
				Not WinningHand = "E" Then
					If PlayHandDirection = "U" Then
						If EastCardValuePlayed <= 5 Then
							If EastCardValuePlayed = LastBossWinnerInDiamonds Then
								EastDiscardedBossWinnerDiamonds = "Y"
							End If
							EastDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
					If PlayHandDirection = "D" Then
						If EastCardValuePlayed >= 11 Or
						EastCardValuePlayed = 1 Then
							If EastCardValuePlayed = LastBossWinnerInDiamonds Then
								EastDiscardedBossWinnerDiamonds = "Y"
							End If
							EastDiscardedAWinnerOnDiamonds = "Y"
						End If
					End If
				End If
			End If
		End If

	End Sub 'Public Sub DetermineWhoIsWinnningTheHand()

End Module
