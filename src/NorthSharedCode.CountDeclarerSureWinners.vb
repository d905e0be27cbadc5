' Counts the tricks North is judged sure to win, then reports whether that count exactly equals
' the cards left to play. Cnt is built first from joker credit, then from one identical block per
' suit comparing North's holding with the declarer's remaining cards, using highest values unless
' PlayHandDirection is "D", when lowest values are used. Every input is module-level state that
' must be current before the call, and results return only through the ByRef Cnt and Ans.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module NorthSharedCode
	'THIS FUNCTION DETERMINES HOW MANY WINNERS NORTH HAS THAT ARE SURE
	'(NOT GUESS) FOR SURE ONCE TRUMP IS ESTABLISHED
	Public Sub NorthCountDeclarerSureWinners(ByRef Cnt As Integer, ByRef Ans As String)
		
		Dim DeclarerTrumpCardsRemainingCount As Integer
		
		' Both outputs are reset on entry, so caller values never survive when no branch adds
		' anything.
		Ans = ""
		Cnt = 0
		' Joker credit is considered only when Jokers is "Y" and the declarer holds at least one
		' joker flag.
		If Jokers <> "Y" Then
		ElseIf DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
		Else
			If DeclarerBigJoker = "Y" Then
				If NorthBigJoker = "Y" Then
					' Assigning rather than adding is equivalent because Cnt is still 0; a
					' matching big joker gives 1, plus 1 if the trump suit is S, H, C or D.
					Cnt = 1
					If SelectedNorthTrumpSuit = "S" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "H" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "C" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "D" Then
						Cnt = Cnt + 1
					End If
				End If
			End If
			
			If DeclarerSmallJoker = "Y" Then
				If NorthSmallJoker = "Y" Then
					' Added on top of any big joker credit, so both jokers with a selected trump
					' suit give 4.
					Cnt = Cnt + 1
					If SelectedNorthTrumpSuit = "S" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "H" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "C" Then
						Cnt = Cnt + 1
					End If
					If SelectedNorthTrumpSuit = "D" Then
						Cnt = Cnt + 1
					End If
				End If
			End If
		End If
		
		'IF NORTH HAS BEEN READ OFF OF ALL SPADES THEREAFTER
		'THEN NORTH HAS NO SURE WINNERS
		If NorthTotalSpadeCount = 0 Then
		ElseIf NorthTotalSpadeCount = DeclarerRemainingSpadesCount Then 
			' Equal counts credit every North card in the suit, e.g. 3 against 3 adds 3.
			Cnt = Cnt + NorthTotalSpadeCount
		ElseIf PlayHandDirection <> "D" Then 
			' The highest card must match the declarer's; otherwise the suit adds nothing and the
			' later tests are skipped.
			If NorthHighestRemainingSpadeValue <> DeclarerHighestRemainingSpadeValue Then 
			ElseIf NorthTotalSpadeCount = DeclarerRemainingSpadesCount - 1 Then 
				' First card matching and North one card short adds 2, e.g. 4 against 5 remaining.
				Cnt = Cnt + 2
			ElseIf NorthSecondHighestRemainingSpadeValue <> DeclarerSecondHighestRemainingSpadeValue Then 
				' A differing second card leaves only the matching first card credited.
				Cnt = Cnt + 1
			ElseIf NorthTotalSpadeCount = DeclarerRemainingSpadesCount - 2 Then 
				' Both cards matching and North two short adds 3; any larger shortfall adds
				' nothing.
				Cnt = Cnt + 3
			End If
		Else
			' Same ladder, keyed on lowest and second lowest values.
			If NorthLowestRemainingSpadeValue <> DeclarerLowestRemainingSpadeValue Then 
			ElseIf NorthTotalSpadeCount = DeclarerRemainingSpadesCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondLowestRemainingSpadeValue <> DeclarerSecondLowestRemainingSpadeValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalSpadeCount = DeclarerRemainingSpadesCount - 2 Then 
				Cnt = Cnt + 3
			End If
		End If
		
		'IF NORTH HAS BEEN READ OFF OF ALL HEARTS THEREAFTER
		'THEN NORTH HAS NO SURE WINNERS
		If NorthTotalHeartCount = 0 Then
		ElseIf NorthTotalHeartCount = DeclarerRemainingHeartsCount Then 
			' Hearts, clubs and diamonds repeat the spade ladder exactly.
			Cnt = Cnt + NorthTotalHeartCount
		ElseIf PlayHandDirection <> "D" Then 
			If NorthHighestRemainingHeartValue <> DeclarerHighestRemainingHeartValue Then 
			ElseIf NorthTotalHeartCount = DeclarerRemainingHeartsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondHighestRemainingHeartValue <> DeclarerSecondHighestRemainingHeartValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalHeartCount = DeclarerRemainingHeartsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		Else
			If NorthLowestRemainingHeartValue <> DeclarerLowestRemainingHeartValue Then 
			ElseIf NorthTotalHeartCount = DeclarerRemainingHeartsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondLowestRemainingHeartValue <> DeclarerSecondLowestRemainingHeartValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalHeartCount = DeclarerRemainingHeartsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		End If
		
		'IF NORTH HAS BEEN READ OFF OF ALL CLUBS THEREAFTER
		'THEN NORTH HAS NO SURE WINNERS
		If NorthTotalClubCount = 0 Then
		ElseIf NorthTotalClubCount = DeclarerRemainingClubsCount Then 
			Cnt = Cnt + NorthTotalClubCount
		ElseIf PlayHandDirection <> "D" Then 
			If NorthHighestRemainingClubValue <> DeclarerHighestRemainingClubValue Then 
			ElseIf NorthTotalClubCount = DeclarerRemainingClubsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondHighestRemainingClubValue <> DeclarerSecondHighestRemainingClubValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalClubCount = DeclarerRemainingClubsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		Else
			If NorthLowestRemainingClubValue <> DeclarerLowestRemainingClubValue Then 
			ElseIf NorthTotalClubCount = DeclarerRemainingClubsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondLowestRemainingClubValue <> DeclarerSecondLowestRemainingClubValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalClubCount = DeclarerRemainingClubsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		End If
		
		'IF NORTH HAS BEEN READ OFF OF ALL DIAMONDS THEREAFTER
		'THEN NORTH HAS NO SURE WINNERS
		If NorthTotalDiamondCount = 0 Then
		ElseIf NorthTotalDiamondCount = DeclarerRemainingDiamondsCount Then 
			Cnt = Cnt + NorthTotalDiamondCount
		ElseIf PlayHandDirection <> "D" Then 
			If NorthHighestRemainingDiamondValue <> DeclarerHighestRemainingDiamondValue Then 
			ElseIf NorthTotalDiamondCount = DeclarerRemainingDiamondsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondHighestRemainingDiamondValue <> DeclarerSecondHighestRemainingDiamondValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalDiamondCount = DeclarerRemainingDiamondsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		Else
			If NorthLowestRemainingDiamondValue <> DeclarerLowestRemainingDiamondValue Then 
			ElseIf NorthTotalDiamondCount = DeclarerRemainingDiamondsCount - 1 Then 
				Cnt = Cnt + 2
			ElseIf NorthSecondLowestRemainingDiamondValue <> DeclarerSecondLowestRemainingDiamondValue Then 
				Cnt = Cnt + 1
			ElseIf NorthTotalDiamondCount = DeclarerRemainingDiamondsCount - 2 Then 
				Cnt = Cnt + 3
			End If
		End If
		
		' e.g. PlayRound 5 gives 7.
		DeclarerTrumpCardsRemainingCount = 12 - PlayRound
		' Only an exact match sets "Y"; a Cnt above or below leaves Ans empty.
		If Cnt = DeclarerTrumpCardsRemainingCount Then
			Ans = "Y"
		Else
			Ans = ""
		End If
		
	End Sub
End Module
