' Picks and plays a diamond from West's sorted hand, usually the second unplayed card found when
' scanning from the end of the diamond range back toward its start. Jokers (value 0) set the big
' or small joker flags according to their joker value. The chosen card is marked "P", recorded,
' shown on the form, and taken off both diamond counts. Every path finishes by resetting West's
' diamond range and recording the played suit and value.
Option Strict Off
Option Explicit On

Partial Module WestWithJokers
	
	Public Sub WestDiamondPlaySecondLowestWithJokers()
		
		Dim I, ItemNumber, LimitItem As Integer
		
		ItemNumber = 0
		
		' With "F", ItemNumber starts at 1 so no card is skipped. The flag is cleared so this
		' applies to one call only.
		If DataVariables.PlayFirstOrSecond = "F" Then
			ItemNumber = 1
			DataVariables.PlayFirstOrSecond = ""
		End If
		
		LimitItem = DataVariables.WestDiamondEndAt
		
	CheckCard: 
		' Cards already marked "P" are passed over without changing ItemNumber.
		If DataVariables.WestHandDiscard(LimitItem) = "P" Then
		Else
			' A lone diamond that is a joker is played at once, without the skip logic below.
			If DataVariables.WestTotalDiamondCount = 1 Then
				If DataVariables.SortedWestHandValue(LimitItem) = 0 Then
					If DataVariables.WestHandDiscard(LimitItem) = "P" Then
					Else
						If DataVariables.SortedWestHandJokerValue(LimitItem) = 1 Then
							DataVariables.BigJokerPlayed = "Y"
							DataVariables.WestPlayedBigJoker = "Y"
							DataVariables.WestBigJoker = ""
							GoTo Cont
						ElseIf DataVariables.SortedWestHandJokerValue(LimitItem) = 2 Then 
							DataVariables.SmallJokerPlayed = "Y"
							DataVariables.WestPlayedSmallJoker = "Y"
							DataVariables.WestSmallJoker = ""
							GoTo Cont
						End If
					End If
				End If
			ElseIf DataVariables.WestTotalDiamondCount = 1 Then 
			ElseIf (DataVariables.SortedWestHandValue(DataVariables.WestDiamondStartAt) = 1 And DataVariables.WestHandDiscard(DataVariables.WestDiamondStartAt) <> "P") Then 
			ElseIf ItemNumber = 0 Then 
				' The first unplayed card is skipped so the next one is played. For example, with
				' a range of 5 to 8 and card 8 unplayed, card 8 is skipped and card 7 is checked
				' next.
				ItemNumber = ItemNumber + 1
				GoTo NextCard
			End If
			
			If DataVariables.SortedWestHandValue(LimitItem) = 0 Then
				If DataVariables.WestHandDiscard(LimitItem) = "P" Then
				Else
					If DataVariables.SortedWestHandJokerValue(LimitItem) = 1 Then
						DataVariables.BigJokerPlayed = "Y"
						DataVariables.WestPlayedBigJoker = "Y"
						DataVariables.WestBigJoker = ""
						GoTo Cont
					ElseIf DataVariables.SortedWestHandJokerValue(LimitItem) = 2 Then 
						DataVariables.SmallJokerPlayed = "Y"
						DataVariables.WestPlayedSmallJoker = "Y"
						DataVariables.WestSmallJoker = ""
					End If
				End If
			End If
			
			' When ItemNumber is 1 and West holds more than two diamonds, a value-1 card is passed
			' over.
			If ItemNumber = 1 And DataVariables.SortedWestHandValue(LimitItem) = 1 And DataVariables.WestTotalDiamondCount > 2 Then GoTo NextCard
		Cont: 
			DataVariables.WestHandDiscard(LimitItem) = "P"
			DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(LimitItem)
			DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(LimitItem)
			I = DataVariables.SortedWestHandValue(LimitItem)
			
			SharedCodewithJokers.RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(LimitItem), DataVariables.SortedWestHandValue(LimitItem))
			
			DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(LimitItem)
			DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount - 1
			DataVariables.PlayWestRemainingDiamondsCount = DataVariables.PlayWestRemainingDiamondsCount - 1
			If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "D") Then
			End If
			
			GoTo FinishUp
		End If
	NextCard: 
		LimitItem = LimitItem - 1
		' If the scan passes the start of the range, no card is played, and the suit and value
		' recorded below are whatever they held before.
		If LimitItem >= DataVariables.WestDiamondStartAt Then GoTo CheckCard
		
	FinishUp: 
		
		ResetWestSuitRangeWithJokers("D")
		RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)
		
	End Sub
	
End Module
