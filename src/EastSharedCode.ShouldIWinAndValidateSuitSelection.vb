' Two decisions for East are read from the shared DataVariables state and reported through ByRef
' strings, using "Y" for yes and an empty string for no. EastShouldIWin compares bid levels
' against the tricks each side has already taken, and it answers "Y" as soon as one of several
' trick-count tests leaves a positive margin. ValidateSuitSelection starts from acceptance and
' withdraws it when the per-suit flags for West, North and South match a rejecting pattern. Those
' flags cover trumping, discarding, being out of the suit and playing an honor. Both routines
' depend on those flags and counters being current, and neither routine changes them.
Option Strict Off
Option Explicit On

Partial Module EastSharedCode
	
	''' <summary>
	''' Each test exits as soon as it passes, so the order of the checks decides which rule answers;
	''' if no test passes, Ans stays empty.
	''' </summary>
	Public Sub EastShouldIWin(ByRef Ans As String)
		
		' Cleared first so that falling through every test yields the empty "no" answer instead of
		' whatever value the caller passed in.
		Ans = ""
		
		Dim TemWinLevel As Integer
		Dim PossibleAddWinLevel As Integer
		
		TemWinLevel = 0
		
		PossibleAddWinLevel = 0
		
		If DataVariables.WinningBidder = "E" Or DataVariables.WinningBidder = "W" Then
			' With East-West as the winning bidder and no East-West tricks taken yet, the answer
			' is always Y.
			If DataVariables.TricksWonByEastWest = 0 Then
				Ans = "Y"
				Exit Sub
			Else
				' The target is six plus PlayBidLevel; for example, level 3 gives 9, and with 7
				' tricks taken the remaining margin is 2, so Ans becomes Y.
				TemWinLevel = 6 + DataVariables.PlayBidLevel
				PossibleAddWinLevel = TemWinLevel - DataVariables.TricksWonByEastWest
				If PossibleAddWinLevel > 0 Then
					Ans = "Y"
					Exit Sub
				Else
					' Once the target is met, the fallback is 8 minus WinningBidLevel minus
					' North-South tricks: level 3 with 4 North-South tricks gives 1 and still
					' answers Y, while 5 tricks gives 0 and leaves Ans empty.
					PossibleAddWinLevel = 8 - DataVariables.WinningBidLevel
					PossibleAddWinLevel = PossibleAddWinLevel - DataVariables.TricksWonByNorthSouth
					If PossibleAddWinLevel > 0 Then
						Ans = "Y"
						Exit Sub
					Else
						
					End If
				End If
			End If
		Else
			' A negative SouthNorthBoard contributes nothing, so the sum then starts at zero.
			If DataVariables.SouthNorthBoard >= 0 Then
				PossibleAddWinLevel = DataVariables.SouthNorthBoard
			End If
			' With PlayTrumpSuit "N" the bid level counts double; board 3 plus level 2 doubled
			' gives 7, which meets the threshold.
			If DataVariables.PlayTrumpSuit = "N" Then
				TemWinLevel = DataVariables.WinningBidLevel * 2
			Else
				TemWinLevel = DataVariables.WinningBidLevel
			End If
			PossibleAddWinLevel = PossibleAddWinLevel + TemWinLevel
			If PossibleAddWinLevel >= 7 Then
				Ans = "Y"
				Exit Sub
			End If
			' Zero East-West tricks answers Y only when SouthNorthBoard is not negative.
			If DataVariables.TricksWonByEastWest = 0 Then
				If DataVariables.SouthNorthBoard >= 0 Then
					Ans = "Y"
					Exit Sub
				End If
			End If
			' This is the same 8-minus-level margin as in the East-West branch, but here it is
			' reduced by East-West tricks instead of North-South tricks.
			PossibleAddWinLevel = 8 - DataVariables.WinningBidLevel
			PossibleAddWinLevel = PossibleAddWinLevel - DataVariables.TricksWonByEastWest
			If PossibleAddWinLevel > 0 Then
				Ans = "Y"
				Exit Sub
			End If
			Exit Sub
		End If
	End Sub
	
	''' <summary>
	''' Reply starts as "Y" and is cleared only by a rejecting rule; a Suit other than S, H, C or D
	''' passes every block and stays accepted. Within each suit block the South checks always exit,
	''' so at most one block runs.
	''' </summary>
	Private Sub ValidateSuitSelection(ByRef Suit As String, ByRef Reply As String)
		Reply = "Y"
		' No restriction applies in round 0 or when the contract has no trump suit.
		If DataVariables.PlayRound = 0 Then
			Exit Sub
		End If
		If DataVariables.PlayTrumpSuit = "N" Then
			Exit Sub
		End If
		' The empty Then branch limits this both-out-of-trump acceptance to spades here; each
		' other suit block repeats the check itself.
		If Suit <> "S" Then
		Else
			If DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y" Then
				Exit Sub
			End If
		End If
		If Suit = "S" Then
			' Spades are rejected when nobody else has yet trumped or discarded them and East
			' began with five or more.
			If DataVariables.WestHasTrumpedSpades = "" And DataVariables.WestHasDiscardedSpades = "" Then
				If DataVariables.NorthHasTrumpedSpades = "" And DataVariables.NorthHasDiscardedSpades = "" Then
					If DataVariables.SouthHasTrumpedSpades = "" And DataVariables.SouthHasDiscardedSpades = "" Then
						If DataVariables.EastOriginalSpadeCount >= 5 Then
							Reply = ""
							Exit Sub
						End If
					End If
				End If
			End If
			' North out of spades, or discarding on them, while not marked out of trump rejects.
			' With no North honor played, the South test decides. Otherwise North must be out of
			' trump for the check to continue.
			If (DataVariables.NorthOutOfSpades = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y") And DataVariables.NorthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
				
			ElseIf DataVariables.NorthPlayedHonorCardSpade = "" Then
				
			ElseIf DataVariables.NorthOutOfTrump <> "Y" Then
				Reply = ""
				Exit Sub
			End If
			' South's test ends the block in every case: an empty honor flag or South being out of
			' trump accepts, and anything else rejects.
			If (DataVariables.SouthOutOfSpades = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") And DataVariables.SouthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.SouthPlayedHonorCardSpade = "" Then
				Exit Sub
			ElseIf DataVariables.SouthOutOfTrump = "Y" Then
				Reply = "Y"
				Exit Sub
			Else
				Reply = ""
				Exit Sub
			End If
		End If
		
		' Hearts repeat the spade rules with their own flags and East's original heart count.
		If Suit = "H" Then
			If DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y" Then
				Exit Sub
			End If
			If DataVariables.WestHasTrumpedHearts = "" And DataVariables.WestHasDiscardedHearts = "" Then
				If DataVariables.NorthHasTrumpedHearts = "" And DataVariables.NorthHasDiscardedHearts = "" Then
					If DataVariables.SouthHasTrumpedHearts = "" And DataVariables.SouthHasDiscardedHearts = "" Then
						If DataVariables.EastOriginalHeartCount >= 5 Then
							Reply = ""
							Exit Sub
						End If
					End If
				End If
			End If
			If (DataVariables.NorthOutOfHearts = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y") And DataVariables.NorthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.NorthPlayedHonorCardHeart = "" Then
			ElseIf DataVariables.NorthOutOfTrump <> "Y" Then
				Reply = ""
				Exit Sub
			End If
			If (DataVariables.SouthOutOfHearts = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") And DataVariables.SouthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.SouthPlayedHonorCardHeart = "" Then
				Exit Sub
			ElseIf DataVariables.SouthOutOfTrump = "Y" Then
				Reply = "Y"
				Exit Sub
			Else
				Reply = ""
				Exit Sub
			End If
		End If
		' Clubs follow the same sequence with the club flags and East's original club count.
		If Suit = "C" Then
			If DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y" Then
				Exit Sub
			End If
			If DataVariables.WestHasTrumpedClubs = "" And DataVariables.WestHasDiscardedClubs = "" Then
				If DataVariables.NorthHasTrumpedClubs = "" And DataVariables.NorthHasDiscardedClubs = "" Then
					If DataVariables.SouthHasTrumpedClubs = "" And DataVariables.SouthHasDiscardedClubs = "" Then
						If DataVariables.EastOriginalClubCount >= 5 Then
							Reply = ""
							Exit Sub
						End If
					End If
				End If
			End If
			If (DataVariables.NorthOutOfClubs = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y") And DataVariables.NorthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.NorthPlayedHonorCardClub = "" Then
			ElseIf DataVariables.NorthOutOfTrump <> "Y" Then
				Reply = ""
				Exit Sub
			End If
			If (DataVariables.SouthOutOfClubs = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") And DataVariables.SouthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.SouthPlayedHonorCardClub = "" Then
				Exit Sub
			ElseIf DataVariables.SouthOutOfTrump = "Y" Then
				Reply = "Y"
				Exit Sub
			Else
				Reply = ""
				Exit Sub
			End If
		End If
		' Diamonds follow the same sequence; a suit letter that matches none of the four blocks
		' leaves Reply as "Y".
		If Suit = "D" Then
			If DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y" Then
				Exit Sub
			End If
			If DataVariables.WestHasTrumpedDiamonds = "" And DataVariables.WestHasDiscardedDiamonds = "" Then
				If DataVariables.NorthHasTrumpedDiamonds = "" And DataVariables.NorthHasDiscardedDiamonds = "" Then
					If DataVariables.SouthHasTrumpedDiamonds = "" And DataVariables.SouthHasDiscardedDiamonds = "" Then
						If DataVariables.EastOriginalDiamondCount >= 5 Then
							Reply = ""
							Exit Sub
						End If
					End If
				End If
			End If
			If (DataVariables.NorthOutOfDiamonds = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y") And DataVariables.NorthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.NorthPlayedHonorCardDiamond = "" Then
			ElseIf DataVariables.NorthOutOfTrump <> "Y" Then
				Reply = ""
				Exit Sub
			End If
			If (DataVariables.SouthOutOfDiamonds = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") And DataVariables.SouthOutOfTrump = "" Then
				Reply = ""
				Exit Sub
			ElseIf DataVariables.SouthPlayedHonorCardDiamond = "" Then
				Exit Sub
			ElseIf DataVariables.SouthOutOfTrump = "Y" Then
				Reply = "Y"
				Exit Sub
			Else
				Reply = ""
				Exit Sub
			End If
		End If
	End Sub

End Module
