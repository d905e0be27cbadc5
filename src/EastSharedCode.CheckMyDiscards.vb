' Decides, for one suit of East's hand, whether to set SkipSuit to "Y". It reads only shared
' DataVariables state and writes only SkipSuit. When PlayHandDirection is "U" it compares East's
' top two remaining cards in the suit with the play's top two; otherwise it compares the bottom
' two. If both pairs match and East holds exactly two cards in the suit, the flag is set at once.
' With more cards it finds the second matching card in the sorted hand and looks at the card
' stored next to it; the flag is set only when neither card is marked "P" and the gap routine
' leaves GapCount at 1. The suit's StartAt/EndAt indexes into SortedEastHandValue and
' EastHandDiscard must be current before the call, because the scans rely on them.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Partial Module EastSharedCode
	''' <summary>
	''' CheckSuit takes "S", "H", "C" or "D". Any other letter matches no branch, so the sub returns
	''' with SkipSuit empty. CheckSuit itself is never changed, even though it is passed ByRef.
	''' </summary>
	Public Sub EastCheckMyDiscards(ByRef CheckSuit As String, ByRef SkipSuit As String)
		Dim Counter As Integer
		Dim ValueToCheck As Integer
		
		' Clearing SkipSuit first matters because it is ByRef. Without it, every early Exit Sub
		' below would hand the caller whatever the variable held before, possibly a stale "Y".
		SkipSuit = "" '13Feb2010 B2G added so won't use old value
		
		If CheckSuit = "S" Then
			' With no spades there is nothing to compare, so SkipSuit stays empty.
			If DataVariables.EastTotalSpadeCount = 0 Then Exit Sub
			
			' "U" selects the branch that compares top cards. Any other direction value falls into
			' the Else branch, which compares bottom cards.
			If DataVariables.PlayHandDirection = "U" Then
				If DataVariables.EastTotalSpadeCount >= 2 Then
					' East's highest and second-highest remaining spades must both equal the
					' play's highest and second-highest. If either differs, nothing below runs and
					' SkipSuit stays empty.
					If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
						If DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
							' With exactly two spades, East holds only the two matching cards, so
							' the suit is flagged without any scan or gap check.
							If DataVariables.EastTotalSpadeCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalSpadeCount < 3 Then Exit Sub
							
							' Scans the spade range upward for the index that holds the
							' second-highest value. The first match decides the result, and every
							' path inside it ends in Exit Sub, so changing Counter below never
							' feeds back into the loop.
							For Counter = DataVariables.EastSpadeStartAt To DataVariables.EastSpadeEndAt
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondHighestRemainingSpadeValue Then
									' A card marked "P" in EastHandDiscard stops the check with
									' SkipSuit empty. The neighbouring card gets the same test.
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									
									' Steps to the next stored card in the range. For example,
									' with spades at indexes 5 to 7 and the match at 6, Counter
									' becomes 7 and that card is tested. A match at 7 gives 8,
									' which is past EastSpadeEndAt, so the sub exits with no flag.
									Counter = Counter + 1
									If Counter <= DataVariables.EastSpadeEndAt Then
										If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
										
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											' The Jokers setting picks which gap routine runs.
											' Both routines receive "E", the suit letter, the
											' matched value and the neighbour's value, and the
											' result is read from the shared GapCount afterwards.
											SharedCodewithJokers.CheckGapCountWithJokers("E", "S", DataVariables.EastSecondHighestRemainingSpadeValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "S", DataVariables.EastSecondHighestRemainingSpadeValue, ValueToCheck, DataVariables.Answer)
										End If
										
										' Only a GapCount of exactly 1 sets the flag. Any other
										' value leaves SkipSuit empty.
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
									End If
									Exit Sub
								End If
							Next Counter
						End If
					End If
				End If
			Else
				' Mirrors the "U" branch, using the lowest and second-lowest remaining values
				' instead of the highest ones.
				If DataVariables.EastTotalSpadeCount >= 2 Then
					If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
						If DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
							If DataVariables.EastTotalSpadeCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalSpadeCount < 3 Then Exit Sub
							
							' Scans from the end of the spade range back toward its start, so the
							' neighbour tested sits at the next lower index.
							For Counter = DataVariables.EastSpadeEndAt To DataVariables.EastSpadeStartAt Step -1
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondLowestRemainingSpadeValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									Counter = Counter - 1
									' OrElse keeps EastHandDiscard from being read below the
									' range. For example, with spades at 5 to 7 and the match at
									' 5, Counter becomes 4, which is below EastSpadeStartAt, so
									' the sub exits with no flag.
									If Counter < DataVariables.EastSpadeStartAt OrElse DataVariables.EastHandDiscard(Counter) = "P" Then
										Exit Sub
									Else
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "S", DataVariables.EastSecondLowestRemainingSpadeValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "S", DataVariables.EastSecondLowestRemainingSpadeValue, ValueToCheck, DataVariables.Answer)
										End If
									End If
									' Reached only from the Else path above, because the other
									' path exits first. So GapCount here always holds the value
									' just set by the gap routine.
									If DataVariables.GapCount = 1 Then
										SkipSuit = "Y"
									End If
									Exit Sub
								End If
							Next Counter
						End If
					End If
				End If
			End If
		ElseIf CheckSuit = "H" Then 
			' Hearts follow the same steps as spades, using the heart counts, the heart range and
			' "H" as the suit letter.
			If DataVariables.EastTotalHeartCount = 0 Then Exit Sub
			
			If DataVariables.PlayHandDirection = "U" Then
				If DataVariables.EastTotalHeartCount >= 2 Then
					If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
						If DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
							' Two hearts that both match the play's top two are flagged without
							' scanning.
							If DataVariables.EastTotalHeartCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalHeartCount < 3 Then Exit Sub
							
							' The neighbour tested is at the next higher index. None is tested
							' when the matched heart is the last in the range.
							For Counter = DataVariables.EastHeartStartAt To DataVariables.EastHeartEndAt
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondHighestRemainingHeartValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									Counter = Counter + 1
									If Counter <= DataVariables.EastHeartEndAt Then
										If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											' The heart's value and the neighbour's value go to
											' the gap routine, and only the GapCount it leaves
											' behind is used.
											SharedCodewithJokers.CheckGapCountWithJokers("E", "H", DataVariables.EastSecondHighestRemainingHeartValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "H", DataVariables.EastSecondHighestRemainingHeartValue, ValueToCheck, DataVariables.Answer)
										End If
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
									End If
									Exit Sub
								End If
							Next Counter
						End If
					End If
				End If
			Else
				If DataVariables.EastTotalHeartCount >= 2 Then
					If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
						If DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
							If DataVariables.EastTotalHeartCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalHeartCount < 3 Then Exit Sub
							
							' Unlike the spade version, the GapCount test and Exit Sub sit inside
							' the Else. The outcome is the same, because the other path already
							' exits.
							For Counter = DataVariables.EastHeartEndAt To DataVariables.EastHeartStartAt Step -1
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondLowestRemainingHeartValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									Counter = Counter - 1
									' A match at EastHeartStartAt leaves Counter one below the
									' range, and OrElse prevents the discard lookup at that index.
									If Counter < DataVariables.EastHeartStartAt OrElse DataVariables.EastHandDiscard(Counter) = "P" Then
										Exit Sub
									Else
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "H", DataVariables.EastSecondLowestRemainingHeartValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "H", DataVariables.EastSecondLowestRemainingHeartValue, ValueToCheck, DataVariables.Answer)
										End If
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
										Exit Sub
									End If
								End If
							Next Counter
						End If
					End If
				End If
			End If
		ElseIf CheckSuit = "C" Then 
			' Clubs repeat the spade logic with the club counts, the club range and "C".
			If DataVariables.EastTotalClubCount = 0 Then Exit Sub
			
			If DataVariables.PlayHandDirection = "U" Then
				If DataVariables.EastTotalClubCount >= 2 Then
					If DataVariables.EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
						If DataVariables.EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
							' Two clubs that both match the play's top two are flagged
							' immediately.
							If DataVariables.EastTotalClubCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalClubCount < 3 Then Exit Sub
							
							For Counter = DataVariables.EastClubStartAt To DataVariables.EastClubEndAt
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondHighestRemainingClubValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									
									Counter = Counter + 1
									' If the second-highest club is the last one in the range,
									' there is no neighbour, and the sub exits with SkipSuit
									' empty.
									If Counter <= DataVariables.EastClubEndAt Then
										If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
										
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "C", DataVariables.EastSecondHighestRemainingClubValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "C", DataVariables.EastSecondHighestRemainingClubValue, ValueToCheck, DataVariables.Answer)
										End If
										
										' GapCount of 1 between the matched club and its neighbour
										' is the only case that flags a longer club holding.
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
									End If
									Exit Sub
								End If
							Next Counter
						End If
					End If
				End If
			Else
				If DataVariables.EastTotalClubCount >= 2 Then
					If DataVariables.EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
						If DataVariables.EastSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
							If DataVariables.EastTotalClubCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalClubCount < 3 Then Exit Sub
							
							For Counter = DataVariables.EastClubEndAt To DataVariables.EastClubStartAt Step -1
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondLowestRemainingClubValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									Counter = Counter - 1
									' This has the same lower-bound guard as spades: the discard
									' flag is read only while Counter is still inside the club
									' range.
									If Counter < DataVariables.EastClubStartAt OrElse DataVariables.EastHandDiscard(Counter) = "P" Then
										Exit Sub
									Else
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "C", DataVariables.EastSecondLowestRemainingClubValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "C", DataVariables.EastSecondLowestRemainingClubValue, ValueToCheck, DataVariables.Answer)
										End If
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
										Exit Sub
									End If
								End If
							Next Counter
						End If
					End If
				End If
			End If
		ElseIf CheckSuit = "D" Then 
			' Diamonds repeat the same logic with the diamond counts, the diamond range and "D".
			' This is the last suit letter handled.
			If DataVariables.EastTotalDiamondCount = 0 Then Exit Sub
			
			If DataVariables.PlayHandDirection = "U" Then
				If DataVariables.EastTotalDiamondCount >= 2 Then
					If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
						If DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
							If DataVariables.EastTotalDiamondCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalDiamondCount < 3 Then Exit Sub
							
							For Counter = DataVariables.EastDiamondStartAt To DataVariables.EastDiamondEndAt
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondHighestRemainingDiamondValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									
									Counter = Counter + 1
									' A match at EastDiamondEndAt leaves Counter past the range,
									' so no gap check runs and the flag stays empty.
									If Counter <= DataVariables.EastDiamondEndAt Then
										If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
										
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "D", DataVariables.EastSecondHighestRemainingDiamondValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "D", DataVariables.EastSecondHighestRemainingDiamondValue, ValueToCheck, DataVariables.Answer)
										End If
										
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
									End If
									Exit Sub
								End If
							Next Counter
						End If
					End If
				End If
			Else
				If DataVariables.EastTotalDiamondCount >= 2 Then
					If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
						If DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
							If DataVariables.EastTotalDiamondCount = 2 Then
								SkipSuit = "Y"
								Exit Sub
							End If
							If DataVariables.EastTotalDiamondCount < 3 Then Exit Sub
							
							For Counter = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
								If DataVariables.SortedEastHandValue(Counter) = DataVariables.EastSecondLowestRemainingDiamondValue Then
									If DataVariables.EastHandDiscard(Counter) = "P" Then Exit Sub
									Counter = Counter - 1
									' Either a neighbour outside the range or a neighbour marked
									' "P" ends the check without setting the flag.
									If Counter < DataVariables.EastDiamondStartAt OrElse DataVariables.EastHandDiscard(Counter) = "P" Then
										Exit Sub
									Else
										ValueToCheck = DataVariables.SortedEastHandValue(Counter)
										If DataVariables.Jokers = "Y" Then
											SharedCodewithJokers.CheckGapCountWithJokers("E", "D", DataVariables.EastSecondLowestRemainingDiamondValue, ValueToCheck, DataVariables.Answer)
										Else
											SharedCode.CheckGapCount("E", "D", DataVariables.EastSecondLowestRemainingDiamondValue, ValueToCheck, DataVariables.Answer)
										End If
										' As in every branch, only an exact GapCount of 1 flags
										' the diamonds.
										If DataVariables.GapCount = 1 Then
											SkipSuit = "Y"
										End If
										Exit Sub
									End If
								End If
							Next Counter
						End If
					End If
				End If
			End If
		End If
	End Sub
End Module
