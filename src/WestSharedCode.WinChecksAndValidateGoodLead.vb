' Decides, for the West seat, whether to keep winning tricks, whether to step aside for a partner,
' whether the remaining tricks look secure, and whether a suit is a sound lead, all by reading
' shared module-level game state. Each routine first clears its ByRef answer to an empty string
' and sets it to "Y" at the first rule that fires, using early Exit Sub and chains of labelled
' GoTo tests that step through spades, hearts, clubs and diamonds in that order. WestShouldIWin is
' the only routine here that changes state outside its answer: it sets SelectedWestBid and shows
' it on the form. ValidateGoodLead checks which players could trump the suit before handing the
' remaining cases to ValidateSuitSelection.
Option Strict Off
Option Explicit On

Partial Module WestSharedCode
	
	''' <summary>
	''' Returns "Y" in Ans when West should try to win the trick. The checks run in order, and the
	''' first one that decides ends the routine, so earlier checks take priority over later ones.
	''' </summary>
	Public Sub WestShouldIWin(ByRef Ans As String)
		Dim TotalValue As Integer
		Dim n As Integer
		
		Ans = ""
		
		' Under tournament rules, if West has not bid, holds at least one joker and there is no
		' winning bid yet, West bids 4 at once and shows it in SBC. The value is written before
		' Exit Sub, so nothing later can override it.
		If SelectedWestBid = 0 And WestHandJokerCount >= 1 And PlayTournamentRules = "Y" Then
			If WinningBidLevel = 0 Then
				Ans = "Y"
				SelectedWestBid = 4
				frmA.SBC.Text = SelectedWestBid
				Exit Sub
			End If
		End If
		
		' From tournament round 3 on, when East-West trail, dealer 1 has not bid and
		' TotalEvaluateCnt is under 20, Ans stays empty even if later rules would have said "Y".
		If PlayTournamentRules = "Y" And TournamentRound >= 3 And EastWestTournamentScore < NorthSouthTournamentScore Then
			If CurrentDealer = 1 And SelectedWestBid = 0 Then
				If TotalEvaluateCnt < 20 Then
					Ans = ""
					Exit Sub
				End If
			End If
		End If
		
		TotalValue = 0
		n = 0
		' When East or West holds the winning bid, the code jumps to the bidder-side tests.
		' Otherwise it judges North-South's contract from here.
		If WinningBidder = "E" Or WinningBidder = "W" Then
			GoTo WestHasBid
		End If
		
		' South and North board is not yet established so counting on SouthNorthBoard
		If SouthNorthBoard >= 0 Then
			n = SouthNorthBoard
		End If
		
		' When PlayTrumpSuit is "N", the bid level counts double. For example, a board of 3 with
		' level 2 gives 3 + 4 = 7, which reaches the limit of 7 and returns "Y". A negative
		' SouthNorthBoard counts as 0.
		If PlayTrumpSuit = "N" Then
			TotalValue = WinningBidLevel * 2
		Else
			TotalValue = WinningBidLevel
		End If
		
		n = n + TotalValue
		If n >= 7 Then
			Ans = "Y"
			Exit Sub
		End If
		
		' East-West has not won any tricks
		If TricksWonByEastWest = 0 Then
			If SouthNorthBoard >= 0 Then
				Ans = "Y"
				Exit Sub
			End If
		End If
		' The count is 8 minus the winning bid level minus the tricks East-West have won. With
		' level 4 and 3 tricks, 8 - 4 - 3 = 1 > 0 gives "Y". With 4 tricks the result is 0, and
		' Ans stays empty.
		n = 8 - WinningBidLevel
		n = n - TricksWonByEastWest
		If n > 0 Then
			Ans = "Y"
			Exit Sub
		Else
			Exit Sub
		End If
		
' Reached only when East or West is the winning bidder. East-West with no tricks yet always keep
' winning.
WestHasBid: 
		If TricksWonByEastWest = 0 Then
			Ans = "Y"
			Exit Sub
		End If
		
		' Decide if East-West has won their bid yet
		TotalValue = 6 + PlayBidLevel
		n = TotalValue - TricksWonByEastWest
		If n > 0 Then
			Ans = "Y"
			Exit Sub
		End If
		
		' Once the target is met, West keeps winning only while 8 - WinningBidLevel -
		' TricksWonByNorthSouth is positive.
		n = 8 - WinningBidLevel
		n = n - TricksWonByNorthSouth
		If n > 0 Then
			Ans = "Y"
			Exit Sub
		Else
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Returns "Y" only when North and South have both discarded on the suit that was led. The
	''' routine stops after the led suit's block, and a lead other than S, H, C or D leaves Ans
	''' empty.
	''' </summary>
	Public Sub WestCheckIfIShoudGetOutOfTheWay(ByRef Ans As String)
		Dim i As Integer
		
		Ans = ""
		' Decide if I should keep winning tricks or get out of the way
		' has spades been lead
		If LeadCardSuitPlayed <> "S" Then
			GoTo TestHearts
		End If
		
		' Does Spades need to be trumped
		If NorthHasDiscardedOnSpades <> "Y" Or SouthHasDiscardedOnSpades <> "Y" Then
			Exit Sub
		End If
		
		' Do I have all the spades
		i = PlayRemainingSpadesCount - WestTotalSpadeCount
		If i >= WestTotalSpadeCount Then
			Ans = "Y"
			Exit Sub
		End If
		Exit Sub
		
TestHearts: 
		' has hearts been lead
		If LeadCardSuitPlayed <> "H" Then
			GoTo TestClubs
		End If
		
		' Does Hearts need to be trumped
		If NorthHasDiscardedOnHearts <> "Y" Or SouthHasDiscardedOnHearts <> "Y" Then
			Exit Sub
		End If
		
		' Do I have all the hearts
		i = PlayRemainingHeartsCount - WestTotalHeartCount
		If i >= WestTotalHeartCount Then
			Ans = "Y"
			Exit Sub
		End If
		Exit Sub
		
TestClubs: 
		' has clubs been lead
		If LeadCardSuitPlayed <> "C" Then
			GoTo TestDiamonds
		End If
		
		' Does Clubs need to be trumped
		If NorthHasDiscardedOnClubs <> "Y" Or SouthHasDiscardedOnClubs <> "Y" Then
			Exit Sub
		End If
		
		' Do I have all the clubs
		i = PlayRemainingClubsCount - WestTotalClubCount
		If i >= WestTotalClubCount Then
			Ans = "Y"
			Exit Sub
		End If
		Exit Sub
		
TestDiamonds: 
		' has diamonds been lead
		If LeadCardSuitPlayed <> "D" Then
			' The last suit falls through to the exit label when its count test fails, rather than
			' calling Exit Sub.
			GoTo GetOutOfTheWayExit
		End If
		
		' Does Diamonds need to be trumped
		If NorthHasDiscardedOnDiamonds <> "Y" Or SouthHasDiscardedOnDiamonds <> "Y" Then
			Exit Sub
		End If
		
		' Do I have all the diamonds
		i = PlayRemainingDiamondsCount - WestTotalDiamondCount
		If i >= WestTotalDiamondCount Then
			Ans = "Y"
			Exit Sub
		End If
		
GetOutOfTheWayExit: 
		' If lead suit is none of the above then I keep winning
	End Sub
	
	''' <summary>
	''' Returns "Y" when East's card looks like it will win the trick, when the lead-suit test gives
	''' way to the estimate below and that count of West's sure winners covers the tricks left, or
	''' when East did not win the hand and the estimate alone covers them. An empty result can mean
	''' "no" or "not decided".
	''' </summary>
	Public Sub WestCountRemainingWinners(ByRef Ans As String)
		Dim Result As Integer
		Dim TrumpWins As Integer
		
		Dim SpadeWins As Integer
		
		Dim TotalWestWins As Integer
		
		Ans = ""
		
		' Hand not won by East
		TrumpWins = 0
		' When the hand was not won by East, the lead-suit tests are skipped and only the count
		' estimate is made.
		If WinningHand <> "E" Then
			GoTo GuessWinsExit
		End If
		
		' Still playing
		If PlayLead = "N" Then
			Exit Sub
		End If
		
		' East played Trump. Let North-South decide if they want to trump back
		If EastPlayedTrump = "Y" Then
			Exit Sub
		End If
		
		' East lead spades
		If LeadCardSuitPlayed = "S" Then
			' With direction "U", East's card must be higher than every spade still out to give
			' "Y". A tie or a lower card leaves Ans empty.
			If PlayHandDirection = "U" Then
				If EastCardValuePlayed <= PlayHighestRemainingSpadeValue Then
					Exit Sub
				Else
					Ans = "Y"
					Exit Sub
				End If
			Else
				' Playing DOWN
				' If there is only one card left could be the 1 of trump
				If EastCardValuePlayed > 1 Then
					If PlayHighestRemainingSpadeValue < 2 Then
						GoTo GuessWinsExit
					End If
				End If
				If EastCardValuePlayed <= PlayHighestRemainingSpadeValue Then
					Ans = "Y"
					Exit Sub
				Else
					GoTo GuessWinsExit
				End If
			End If
		End If
		
		
		' East lead hearts
		If LeadCardSuitPlayed = "H" Then
			If PlayHandDirection = "U" Then
				If EastCardValuePlayed <= PlayHighestRemainingHeartValue Then
					Exit Sub
				Else
					Ans = "Y"
					Exit Sub
				End If
			Else
				' Playing DOWN
				' If there is only one card left could be the 1 of trump
				If EastCardValuePlayed > 1 Then
					If PlayHighestRemainingHeartValue < 2 Then
						GoTo GuessWinsExit
					End If
				End If
				If EastCardValuePlayed <= PlayHighestRemainingHeartValue Then
					Ans = "Y"
					Exit Sub
				Else
					GoTo GuessWinsExit
				End If
			End If
		End If
		
		
		' East lead clubs
		If LeadCardSuitPlayed = "C" Then
			If PlayHandDirection = "U" Then
				If EastCardValuePlayed <= PlayHighestRemainingClubValue Then
					Exit Sub
				Else
					Ans = "Y"
					Exit Sub
				End If
			Else
				' Playing DOWN
				' If there is only one card left could be the 1 of trump
				If EastCardValuePlayed > 1 Then
					If PlayHighestRemainingClubValue < 2 Then
						GoTo GuessWinsExit
					End If
				End If
				If EastCardValuePlayed <= PlayHighestRemainingClubValue Then
					Ans = "Y"
					Exit Sub
				Else
					GoTo GuessWinsExit
				End If
			End If
		End If
		
		' East lead diamonds
		If LeadCardSuitPlayed = "D" Then
			If PlayHandDirection = "U" Then
				If EastCardValuePlayed <= PlayHighestRemainingDiamondValue Then
					Exit Sub
				Else
					Ans = "Y"
					Exit Sub
				End If
			Else
				' Playing DOWN
				' If there is only one card left could be the 1 of trump
				If EastCardValuePlayed > 1 Then
					If PlayHighestRemainingDiamondValue < 2 Then
						GoTo GuessWinsExit
					End If
				End If
				If EastCardValuePlayed <= PlayHighestRemainingDiamondValue Then
					Ans = "Y"
					Exit Sub
				Else
					GoTo GuessWinsExit
				End If
			End If
		End If
' Estimates sure winners suit by suit. The trump suit sets TrumpWins to West's whole holding in
' it. SpadeWins is declared without an initial value, so it starts at 0, and the later suits add
' to it.
GuessWinsExit: 
		
		' Not sure what to do next so let check what can be won
		' Check Spades
		If WestTotalSpadeCount = 0 Or PlayTrumpSuit = "S" Then
			If PlayTrumpSuit = "S" Then
				TrumpWins = WestTotalSpadeCount
			End If
		Else
			' West holds every remaining card of the suit, so all of them count as winners.
			If PlayRemainingSpadesCount = WestTotalSpadeCount Then
				SpadeWins = PlayRemainingSpadesCount
			Else
				' This Then branch is empty, so the down direction falls through to the
				' lowest-card tests after End If. The up branch always leaves through a GoTo
				' before reaching them.
				If PlayHandDirection <> "U" Then
				Else
					' Playing UP
					If PlayHighestRemainingSpadeValue <> WestHighestRemainingSpadeValue Then
						GoTo TestHearts
					End If
					' With one outside card left and West holding the highest card, all of West's
					' cards count. With two outside cards left, West must also hold the
					' second-highest card. Any other case adds nothing.
					If PlayRemainingSpadesCount - 1 = WestTotalSpadeCount Then
						SpadeWins = WestTotalSpadeCount
						GoTo TestHearts
					End If
					If PlaySecondHighestRemainingSpadeValue <> WestSecondHighestRemainingSpadeValue Then
						GoTo TestHearts
					End If
					If PlayRemainingSpadesCount - 2 = WestTotalSpadeCount Then
						SpadeWins = WestTotalSpadeCount
						GoTo TestHearts
					End If
					GoTo TestHearts
				End If
				If PlayLowestRemainingSpadeValue <> WestLowestRemainingSpadeValue Then
					GoTo TestHearts
				End If
				' This is the mirror of the up test for the down direction, using the lowest and
				' second-lowest values. For example, 5 remaining with West holding 4 and the
				' lowest card gives 4 winners.
				If PlayRemainingSpadesCount - 1 = WestTotalSpadeCount Then
					SpadeWins = WestTotalSpadeCount
				Else
					If PlaySecondLowestRemainingSpadeValue <> WestSecondLowestRemainingSpadeValue Then
						GoTo TestHearts
					End If
					If PlayRemainingSpadesCount - 2 = WestTotalSpadeCount Then
						SpadeWins = WestTotalSpadeCount
					End If
				End If
			End If
		End If
		
TestHearts: 
		' Check Hearts
		If WestTotalHeartCount = 0 Or PlayTrumpSuit = "H" Then
			If PlayTrumpSuit = "H" Then
				TrumpWins = WestTotalHeartCount
			End If
		Else
			If PlayRemainingHeartsCount = WestTotalHeartCount Then
				SpadeWins = SpadeWins + PlayRemainingHeartsCount
			Else
				If PlayHandDirection <> "U" Then
				Else
					' Playing UP
					If PlayHighestRemainingHeartValue <> WestHighestRemainingHeartValue Then
						GoTo TestClubs
					End If
					If PlayRemainingHeartsCount - 1 = WestTotalHeartCount Then
						SpadeWins = SpadeWins + WestTotalHeartCount
						GoTo TestClubs
					End If
					If PlaySecondHighestRemainingHeartValue <> WestSecondHighestRemainingHeartValue Then
						GoTo TestClubs
					End If
					If PlayRemainingHeartsCount - 2 = WestTotalHeartCount Then
						SpadeWins = SpadeWins + WestTotalHeartCount
						GoTo TestClubs
					End If
					GoTo TestClubs
				End If
				If PlayLowestRemainingHeartValue <> WestLowestRemainingHeartValue Then
					GoTo TestClubs
				End If
				If PlayRemainingHeartsCount - 1 = WestTotalHeartCount Then
					SpadeWins = SpadeWins + WestTotalHeartCount
				Else
					If PlaySecondLowestRemainingHeartValue <> WestSecondLowestRemainingHeartValue Then
						GoTo TestClubs
					End If
					If PlayRemainingHeartsCount - 2 = WestTotalHeartCount Then
						SpadeWins = SpadeWins + WestTotalHeartCount
					End If
				End If
			End If
		End If
		
TestClubs: 
		' Check Clubs
		If WestTotalClubCount = 0 Or PlayTrumpSuit = "C" Then
			If PlayTrumpSuit = "C" Then
				TrumpWins = WestTotalClubCount
			End If
		Else
			If PlayRemainingClubsCount = WestTotalClubCount Then
				SpadeWins = SpadeWins + PlayRemainingClubsCount
			Else
				If PlayHandDirection <> "U" Then
				Else
					' Playing UP
					If PlayHighestRemainingClubValue <> WestHighestRemainingClubValue Then
						GoTo TestDiamonds
					End If
					If PlayRemainingClubsCount - 1 = WestTotalClubCount Then
						SpadeWins = SpadeWins + WestTotalClubCount
						GoTo TestDiamonds
					End If
					If PlaySecondHighestRemainingClubValue <> WestSecondHighestRemainingClubValue Then
						GoTo TestDiamonds
					End If
					If PlayRemainingClubsCount - 2 = WestTotalClubCount Then
						SpadeWins = SpadeWins + WestTotalClubCount
						GoTo TestDiamonds
					End If
					GoTo TestDiamonds
				End If
				If PlayLowestRemainingClubValue <> WestLowestRemainingClubValue Then
					GoTo TestDiamonds
				End If
				If PlayRemainingClubsCount - 1 = WestTotalClubCount Then
					SpadeWins = SpadeWins + WestTotalClubCount
				Else
					If PlaySecondLowestRemainingClubValue <> WestSecondLowestRemainingClubValue Then
						GoTo TestDiamonds
					End If
					If PlayRemainingClubsCount - 2 = WestTotalClubCount Then
						SpadeWins = SpadeWins + WestTotalClubCount
					End If
				End If
			End If
		End If
		
TestDiamonds: 
		' Check Diamonds
		If WestTotalDiamondCount = 0 Or PlayTrumpSuit = "D" Then
			If PlayTrumpSuit = "D" Then
				TrumpWins = WestTotalDiamondCount
			End If
		Else
			If PlayRemainingDiamondsCount = WestTotalDiamondCount Then
				SpadeWins = SpadeWins + PlayRemainingDiamondsCount
			Else
				If PlayHandDirection <> "U" Then
				Else
					' Playing UP
					If PlayHighestRemainingDiamondValue <> WestHighestRemainingDiamondValue Then
						GoTo GuessWinsExit2
					End If
					If PlayRemainingDiamondsCount - 1 = WestTotalDiamondCount Then
						SpadeWins = SpadeWins + WestTotalDiamondCount
						GoTo GuessWinsExit2
					End If
					If PlaySecondHighestRemainingDiamondValue <> WestSecondHighestRemainingDiamondValue Then
						GoTo GuessWinsExit2
					End If
					If PlayRemainingDiamondsCount - 2 = WestTotalDiamondCount Then
						SpadeWins = SpadeWins + WestTotalDiamondCount
						GoTo GuessWinsExit2
					End If
					GoTo GuessWinsExit2
				End If
				If PlayLowestRemainingDiamondValue <> WestLowestRemainingDiamondValue Then
					GoTo GuessWinsExit2
				End If
				If PlayRemainingDiamondsCount - 1 = WestTotalDiamondCount Then
					SpadeWins = SpadeWins + WestTotalDiamondCount
				Else
					If PlaySecondLowestRemainingDiamondValue <> WestSecondLowestRemainingDiamondValue Then
						GoTo GuessWinsExit2
					End If
					If PlayRemainingDiamondsCount - 2 = WestTotalDiamondCount Then
						SpadeWins = SpadeWins + WestTotalDiamondCount
					End If
				End If
			End If
		End If
		
GuessWinsExit2: 
		
		' The threshold is 11 - PlayRound. For example, at PlayRound 8 the threshold is 3, so 2
		' sure non-trump winners plus 1 trump winner give "Y".
		Result = SpadeWins + TrumpWins
		TotalWestWins = 12 - PlayRound
		TotalWestWins = TotalWestWins - 1
		If Result >= TotalWestWins Then
			Result = 0
			TotalWestWins = 0
			SpadeWins = 0
			TrumpWins = 0
			Ans = "Y"
		End If
		Result = 0
		TotalWestWins = 0
		SpadeWins = 0
		TrumpWins = 0
		
		
	End Sub
	
	''' <summary>
	''' Sets Reply to "Y" when Suit looks worth leading. For spades, a remaining count of exactly 12
	''' is accepted at once. For every suit, an empty Reply is returned at once if North or South is
	''' known to be void in it or to have trumped it while not being marked as out of trumps.
	''' </summary>
	Private Sub ValidateGoodLead(ByRef Suit As String, ByRef Reply As String)
		
		Reply = ""
		
		If Suit <> "S" Then
			GoTo TestHearts
		End If
		If PlayRemainingSpadesCount = 12 Then
			Reply = "Y"
			Exit Sub
		End If
		
		If (NorthOutOfSpades = "Y" Or NorthHasTrumpedSpades = "Y") And NorthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (SouthOutOfSpades = "Y" Or SouthHasTrumpedSpades = "Y") And SouthOutOfTrump = "" Then
			Exit Sub
		End If
		
		' The North and South checks run before this one, so either of them being able to trump
		' rejects the lead even when East could trump as well. East being able to trump gives "Y".
		If (EastOutOfSpades = "Y" Or EastHasTrumpedSpades = "Y") And EastOutOfTrump = "" Then
			Reply = "Y"
			Exit Sub
		End If
		
		' Reply is cleared again, and the final verdict comes from ValidateSuitSelection for this
		' suit.
		Reply = ""
		ValidateSuitSelection("S", Reply)
		Exit Sub
		
TestHearts: 
		' The hearts, clubs and diamonds blocks repeat the North, South and East tests, but
		' without the count-of-12 shortcut that spades has.
		If Suit <> "H" Then
			GoTo TestClubs
		End If
		
		If (NorthOutOfHearts = "Y" Or NorthHasTrumpedHearts = "Y") And NorthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (SouthOutOfHearts = "Y" Or SouthHasTrumpedHearts = "Y") And SouthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (EastOutOfHearts = "Y" Or EastHasTrumpedHearts = "Y") And EastOutOfTrump = "" Then
			Reply = "Y"
			Exit Sub
		End If
		
		Reply = ""
		ValidateSuitSelection("H", Reply)
		Exit Sub
		
TestClubs: 
		If Suit <> "C" Then
			GoTo TestDiamonds
		End If
		
		If (NorthOutOfClubs = "Y" Or NorthHasTrumpedClubs = "Y") And NorthOutOfTrump = "" Then
			Exit Sub
		End If
		
		
		If (SouthOutOfClubs = "Y" Or SouthHasTrumpedClubs = "Y") And SouthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (EastOutOfClubs = "Y" Or EastHasTrumpedClubs = "Y") And EastOutOfTrump = "" Then
			Reply = "Y"
			Exit Sub
		End If
		
		Reply = ""
		ValidateSuitSelection("C", Reply)
		Exit Sub
		
TestDiamonds: 
		' Any Suit value other than S, H, C or D returns with Reply empty.
		If Suit <> "D" Then
			Exit Sub
		End If
		
		If (NorthOutOfDiamonds = "Y" Or NorthHasTrumpedDiamonds = "Y") And NorthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (SouthOutOfDiamonds = "Y" Or SouthHasTrumpedDiamonds = "Y") And SouthOutOfTrump = "" Then
			Exit Sub
		End If
		
		If (EastOutOfDiamonds = "Y" Or EastHasTrumpedDiamonds = "Y") And EastOutOfTrump = "" Then
			Reply = "Y"
			Exit Sub
		End If
		
		Reply = ""
		ValidateSuitSelection("D", Reply)
		
	End Sub
End Module
