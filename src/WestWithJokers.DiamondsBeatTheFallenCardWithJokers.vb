' Chooses and plays West's diamond for the current trick when the jokers are in use, trying to
' beat DataVariables.WinningCardValue where it can. All state is shared through DataVariables: the
' sorted West hand arrays, indexed from WestDiamondStartAt to WestDiamondEndAt; the per-slot
' discard marks, where "P" means played; the joker and ace flags; and the trick's winning value.
' Control moves by GoTo labels, in this order: joker and ace openings when diamonds are trump, a
' scan that records the first and last beating slots, a set of rules that picks among those
' candidates, and a shared play block at UseWestDiamond. Each card played by this Sub is marked,
' recorded, shown on the form and counted, then reaches WestDiamondPlayed, where the diamond range
' is reset and the result recorded. The paths that hand off to
' WestDiamondPlayHighestExcludingJokers return without those two calls.
Partial Module WestWithJokers
    Public Sub WestDiamondsBeatTheFallenCardWithJokers()
        Dim WestCardPlayed As Integer
        ' Holds a slot index even though it is declared as String; Visual Basic converts the
        ' Integer index when it is assigned.
        Dim WestDiamondMaxCard As String
        ' LastMatch is the most recent slot in the scan that can beat the winning card, and
        ' LastMatchValue is its value. FindMatchValue is the value of the first such slot and
        ' stays 0 until a match or the ace opening sets it.
        Dim WestDiamondLastMatch, WestDiamondLastMatchValue, WestDiamondFindMatchValue As Integer
        Dim WestDiamondCardNumber As Integer
        ' -1 means no beating slot has been found yet. It is set once, by the first match or by a
        ' joker or ace opening, and later matches never move it.
        Dim WestDiamondFindMatch As Integer = -1
        ' Switches the final top-down loop from its first pass, which skips cards above the
        ' winning value, to a later pass that takes any unplayed diamond.
        Dim WestDiamondMissedCardFound As String = ""
        ' Set to "Y" only by the joker and ace openings, together with WestDiamondMaxCard.
        Dim WestDiamondGoDown As String = ""
        WestDiamondLastMatch = -1
        ' When the direction is "U", nothing in this branch runs and control drops to the Do loop
        ' after End If, which does not look for a beating card.
        If DataVariables.PlayHandDirection = "U" Then ' dummy should use West's card 
        Else
            ' With another suit as trump and the trick already trumped, the beating scan is
            ' skipped. Control goes to the fallen-card label while FindMatch is still -1, so the
            ' choice goes to WestDiamondPlayHighestExcludingJokers and the Sub returns.
            If Not DataVariables.PlayTrumpSuit = "D" AndAlso DataVariables.WasTrumped = "Y" Then GoTo StartTheWestDiamondsFallenCardPlay
            ' Scanning starts at the lowest of West's diamond slots; WestDiamondStartAt and
            ' WestDiamondEndAt bound the slots the scans below walk through.
            WestDiamondCardNumber = DataVariables.WestDiamondStartAt
            If DataVariables.PlayTrumpSuit = "D" Then
                ' With diamonds trump and the big joker held, the first diamond slot becomes the
                ' candidate without any value test. Because FindMatch is set here, a later match
                ' in the scan can only change LastMatch.
                If DataVariables.WestBigJoker = "Y" Then
                    WestDiamondGoDown = "Y"
                    WestDiamondMaxCard = WestDiamondCardNumber
                    WestDiamondFindMatch = WestDiamondCardNumber
                    ' If the next slot holds value 1 and is unplayed, it replaces the first slot
                    ' as the candidate, and the scan resumes after it.
                    If WestDiamondCardNumber+1 <= DataVariables.WestDiamondEndAt AndAlso DataVariables.SortedWestHandValue(WestDiamondCardNumber+1) = 1 And Not DataVariables.WestHandDiscard(WestDiamondCardNumber+1) = "P" Then
                        WestDiamondMaxCard = WestDiamondCardNumber+1
                        WestDiamondFindMatch = WestDiamondCardNumber+1
                        WestDiamondCardNumber += 1
                    End If
                    ' NextWestDiamondsCase advances one slot before testing, so the candidate slot
                    ' itself is not tested again.
                    GoTo NextWestDiamondsCase
                ElseIf DataVariables.WestSmallJoker = "Y" Then
                    ' A first slot that is already marked played is stepped over once before the
                    ' candidate is chosen.
                    If DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then WestDiamondCardNumber += 1
                    WestDiamondGoDown = "Y"
                    WestDiamondMaxCard = WestDiamondCardNumber
                    WestDiamondFindMatch = WestDiamondCardNumber
                    If WestDiamondCardNumber+1 <= DataVariables.WestDiamondEndAt AndAlso DataVariables.SortedWestHandValue(WestDiamondCardNumber+1) = 1 And Not DataVariables.WestHandDiscard(WestDiamondCardNumber+1) = "P" Then
                        WestDiamondMaxCard = WestDiamondCardNumber+1
                        WestDiamondFindMatch = WestDiamondCardNumber+1
                        WestDiamondCardNumber += 1
                    End If
                    GoTo NextWestDiamondsCase
                End If
            End If
            If DataVariables.PlayTrumpSuit = "D" Then
                ' This ace opening is reached only when neither joker is held. A winning value of
                ' 0 sends play to the fallen-card label instead.
                If DataVariables.WestDiamondsAce = "Y" Then
                    If Not DataVariables.WinningCardValue = 0 Then
                        ' Up to two leading value-0 slots are stepped past, each only when the
                        ' following slot is unplayed. If a step would pass WestDiamondEndAt, the
                        ' normal scan starts from the current slot instead.
                        If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 And Not DataVariables.WestHandDiscard(WestDiamondCardNumber+1) = "P" Then
                            If WestDiamondCardNumber+1 > DataVariables.WestDiamondEndAt Then GoTo TestWestDiamondsCardValues
                            WestDiamondCardNumber += 1
                        End If
                        If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 And Not DataVariables.WestHandDiscard(WestDiamondCardNumber+1) = "P" Then
                            If WestDiamondCardNumber+1 > DataVariables.WestDiamondEndAt Then GoTo TestWestDiamondsCardValues
                            WestDiamondCardNumber += 1
                        End If
                        WestDiamondGoDown = "Y"
                        WestDiamondMaxCard = WestDiamondCardNumber
                        WestDiamondFindMatch = WestDiamondCardNumber
                        ' FindMatchValue is forced to 1 whatever the slot's real value. The
                        ' lower-match rule after FoundWestHighMatchDiamond then treats this slot
                        ' as a playable first match if a higher match is found later.
                        WestDiamondFindMatchValue = 1
                        GoTo NextWestDiamondsCase
                    Else
                        GoTo StartTheWestDiamondsFallenCardPlay
                    End If
                End If
            End If
            TestWestDiamondsCardValues:
            ' Played slots are skipped. A slot beats the winning card when its value is higher and
            ' the winning value is non-zero, or when its value is 0 or 1 and the winning value is
            ' above 1.
            If DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                GoTo NextWestDiamondsCase
            ElseIf (DataVariables.SortedWestHandValue(WestDiamondCardNumber) > DataVariables.WinningCardValue And DataVariables.WinningCardValue <> 0) Or (DataVariables.SortedWestHandValue(WestDiamondCardNumber) < 2 And DataVariables.WinningCardValue > 1) Then
                ' Only the first beating slot is kept in FindMatch, while LastMatch follows every
                ' beating slot.
                If WestDiamondFindMatch = -1 Then 
                    WestDiamondFindMatch = WestDiamondCardNumber
                    WestDiamondFindMatchValue = DataVariables.SortedWestHandValue(WestDiamondCardNumber)
                End If
                WestDiamondLastMatch = WestDiamondCardNumber
                WestDiamondLastMatchValue = DataVariables.SortedWestHandValue(WestDiamondCardNumber)
                ' A strictly higher value against a winning value above 1 ends the scan at once. A
                ' value-0 or value-1 match, or any match when the winning value is 1, lets the
                ' scan continue looking for more.
                If WestDiamondLastMatchValue > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then GoTo FoundWestHighMatchDiamond
                End IF
                GoTo NextWestDiamondsCase ' try to find a higher card
            ElseIf DataVariables.SortedWestHandValue(WestDiamondCardNumber) > DataVariables.WinningCardValue And DataVariables.WinningCardValue <> 0 Then
                If WestDiamondLastMatch <= WestDiamondFindMatch Then
                    WestDiamondCardNumber = WestDiamondFindMatch
                Else
                    WestDiamondCardNumber = WestDiamondLastMatch
                End If
            Else
                GoTo NextWestDiamondsCase
            End IF

            ' Shared play block: every candidate chosen after the scan arrives here with
            ' WestDiamondCardNumber set to its slot.
            UseWestDiamond:
            ' A value-0 slot may hold a joker. Joker value 1 clears West's big-joker holding and
            ' marks the big joker played, 2 does the same for the small joker, and any other joker
            ' value leaves the flags alone.
            If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                    If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                    ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                    Else
                    End IF
                End If
            End if
            ' Marking the slot "P" removes it from the later scans here, which all skip "P" slots.
            DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P"
            ' The suit and value are saved in DataVariables because RecordWestResultsWithJokers
            ' reads them at the end, after the range reset.
            DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(WestDiamondCardNumber)
            DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(WestDiamondCardNumber)
            WestCardPlayed = (DataVariables.SortedWestHandValue(WestDiamondCardNumber))
            RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(WestDiamondCardNumber), DataVariables.SortedWestHandValue(WestDiamondCardNumber)) ' this will record card in all players hand
            DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(WestDiamondCardNumber)
            ' Both diamond counters drop by one for each card played from this block.
            DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount - 1
            DataVariables.PlayWestRemainingDiamondsCount = DataVariables.PlayWestRemainingDiamondsCount - 1
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
            Else ' don t update trump counts
            End if
            GoTo WestDiamondPlayed
            ' Loop step of the scan: it advances one slot and tests again while still within
            ' WestDiamondEndAt. Once past the end, it falls into FoundWestHighMatchDiamond with
            ' whatever matches were recorded.
            NextWestDiamondsCase:
            WestDiamondCardNumber += 1
            IF DataVariables.WestDiamondEndAt >= WestDiamondCardNumber Then GoTo TestWestDiamondsCardValues
            FoundWestHighMatchDiamond:
                ' at this point we found the highest card but we have a match then try the other match first (the lowest).
                ' with the qqj, after playing the q, play the j as the higher card after the q and play the q again.
                ' Play the q if the j is played here, then play the q again and play the j again.
            If WestDiamondLastMatch = -1 AndAlso Not WestDiamondFindMatch = -1 Then
                WestDiamondCardNumber = WestDiamondFindMatch
                GoTo UseWestDiamond 
            End IF
            ' With PlayLead "N", the last beating slot is played straight away, ahead of the
            ' lower-match rule.
            If Not WestDiamondLastMatch = -1 And DataVariables.PlayLead = "N" Then
                WestDiamondCardNumber = WestDiamondLastMatch ' dummy is void
                GoTo UseWestDiamond 
            End IF
            ' Lower-match rule: when the first match has a smaller non-zero value than the last,
            ' the first is played. Example: winning value 5 with values 1 then 6 gives FindMatch
            ' value 1 and LastMatch value 6, so the value-1 slot is played. A first match of value
            ' 0 is excluded.
            If WestDiamondFindMatch <= WestDiamondLastMatch And WestDiamondFindMatchValue < WestDiamondLastMatchValue And Not (WestDiamondFindMatchValue= -1 Or WestDiamondFindMatchValue=0 )Then
            ' this should play the Jack first then the Q
                WestDiamondCardNumber = WestDiamondFindMatch
                ' The joker flags are set before the jump. UseWestDiamond finds the slot still
                ' unplayed and sets the same flags again, so the outcome is unchanged.
                If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                    If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                        If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo UseWestDiamond
                        ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo UseWestDiamond
                        End If
                    End If
                End if
                GoTo UseWestDiamond
            End If
            If WestDiamondFindMatch > -1 Then
                ' A value-0 first match is played only when the winning value is exactly 1.
                If DataVariables.SortedWestHandValue(WestDiamondFindMatch) = 0 And DataVariables.WinningCardValue = 1 Then
                    WestDiamondCardNumber = WestDiamondFindMatch
                    If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                        If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                            If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.WestPlayedBigJoker = "Y"
                                DataVariables.WestBigJoker = ""
                                GoTo UseWestDiamond
                            ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.WestPlayedSmallJoker = "Y"
                                DataVariables.WestSmallJoker = ""
                                GoTo UseWestDiamond
                            End If
                        End If
                    End if
                    GoTo UseWestDiamond
                End IF
            End If
            ' Otherwise the last beating slot is played. Example: winning value 5 with unplayed
            ' values 0, 3 and 7 in slots 10 to 12 gives FindMatch 10 (value 0) and LastMatch 12
            ' (value 7), and the scan stops at 7. The lower-match rule rejects value 0 and the
            ' value-0 rule needs a winning value of 1, so slot 12, value 7, is played.
            If WestDiamondLastMatch >= 0 Then
                ' play a diamond card only when we have a match if The Ace wasn't played. otherwise; the Ace was played. play card X
                WestDiamondCardNumber = WestDiamondLastMatch ' dummy going down or void then top down, card x active and looking to gain declarer control.
                If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                    If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                        If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo UseWestDiamond
                        ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo UseWestDiamond
                        End If
                    End If
                End if
                GoTo UseWestDiamond
            End If
            If WestDiamondFindMatch >= 0 Then
                WestDiamondCardNumber = WestDiamondFindMatch
                If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                    If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                        If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.WestPlayedBigJoker = "Y"
                            DataVariables.WestBigJoker = ""
                            GoTo UseWestDiamond
                        ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.WestPlayedSmallJoker = "Y"
                            DataVariables.WestSmallJoker = ""
                            GoTo UseWestDiamond
                        End If
                    End If
                End if
                GoTo UseWestDiamond
            End If
            If WestDiamondGoDown = "Y" Then
                WestDiamondCardNumber = WestDiamondMaxCard
                If DataVariables.WestHandDiscard(WestDiamondCardNumber) = 0 Then
                    If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.WestPlayedBigJoker = "Y"
                        DataVariables.WestBigJoker = ""
                        GoTo UseWestDiamond
                    End If
                End If
                If DataVariables.WestHandDiscard(WestDiamondCardNumber) = 0 Then
                    If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.WestPlayedSmallJoker = "Y"
                        DataVariables.WestSmallJoker = ""
                        GoTo UseWestDiamond
                    End If
                End If
                GoTo UseWestDiamond
            End If
            ' at this point all dummy/declarer low diamond cards are played, start from the bottom again.
            StartTheWestDiamondsFallenCardPlay:

            ' With no winning candidate, the lowest diamond for direction "D" is played, keeping
            ' the ace and the jokers for last.
            If WestDiamondFindMatch = -1 Then
                WestDiamondPlayHighestExcludingJokers()
                Exit Sub
            End If
            WestDiamondCardNumber = DataVariables.WestDiamondEndAt
            Do
                If DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                Else
                    ' The diamonds have been played from the top down, 
                    ' so now play card X as the top card, given they are not in a higher straight.
                    ' If the lead was from the previous trick then play a small diamond because the lead was from an inferior sequence.
                    ' If the lead was from the high end then play the high card because the lead was from a superier sequence.
                    If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                        If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                            If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.WestPlayedBigJoker = "Y"
                                DataVariables.WestBigJoker = ""
                            ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.WestPlayedSmallJoker = "Y"
                                DataVariables.WestSmallJoker = ""
                            End If
                        End If
                    End if

                    DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P"
                    DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(WestDiamondCardNumber)
                    DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(WestDiamondCardNumber)
                    WestCardPlayed = (DataVariables.SortedWestHandValue(WestDiamondCardNumber))
                    RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(WestDiamondCardNumber), DataVariables.SortedWestHandValue(WestDiamondCardNumber)) ' this will record card in all players hand
                    DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(WestDiamondCardNumber)
                    DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount - 1
                    DataVariables.PlayWestRemainingDiamondsCount = DataVariables.PlayWestRemainingDiamondsCount - 1
                    If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
                    Else ' don t update trump counts
                    End if
                    GoTo WestDiamondPlayed
                End If
                WestDiamondCardNumber -= 1
                If WestDiamondCardNumber < DataVariables.WestDiamondStartAt Then Exit Sub
            Loop
        End If
        ' play the highest diamond that does not beat the winning card, otherwise any diamond
        Do
            ' Each pass walks from WestDiamondEndAt down to WestDiamondStartAt and plays the first
            ' unplayed slot it accepts.
            WestDiamondCardNumber = DataVariables.WestDiamondEndAt
            Do
                If DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                Else
                    ' On the first pass, a slot whose value is above the winning value is passed
                    ' over. Example: winning value 6 with unplayed values 9 then 5 from the top
                    ' plays the 5. With 9 then 8, the first pass skips both and the second pass
                    ' plays the 9.
                    If WestDiamondMissedCardFound = "Y" Then
                    ElseIf DataVariables.SortedWestHandValue(WestDiamondCardNumber) > DataVariables.WinningCardValue Then
                        GoTo SkipTheHigherWestDiamond
                    End If
                    ' The joker flags are updated exactly as in UseWestDiamond before the slot is
                    ' marked played.
                    If DataVariables.SortedWestHandValue(WestDiamondCardNumber) = 0 Then  ' Use Ace first
                        If Not DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P" Then
                            If DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=1 Then 
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.WestPlayedBigJoker = "Y"
                                DataVariables.WestBigJoker = ""
                            ElseIf DataVariables.SortedWestHandJokerValue(WestDiamondCardNumber)=2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.WestPlayedSmallJoker = "Y"
                                DataVariables.WestSmallJoker = ""
                            End If
                        End If
                    End if
                    DataVariables.WestHandDiscard(WestDiamondCardNumber) = "P"
                    DataVariables.WestCardSuitPlayed = DataVariables.SortedWestHandSuit(WestDiamondCardNumber)
                    DataVariables.WestCardValuePlayed = DataVariables.SortedWestHandValue(WestDiamondCardNumber)
                    WestCardPlayed = (DataVariables.SortedWestHandValue(WestDiamondCardNumber))
                    RecordPlayedCardWithJokers("W", DataVariables.SortedWestHandSuit(WestDiamondCardNumber), DataVariables.SortedWestHandValue(WestDiamondCardNumber)) ' this will record card in all players hand
                    DataVariables.frmJ.WestCard.Image = DataVariables.SortedWestHand(WestDiamondCardNumber)
                    DataVariables.WestTotalDiamondCount = DataVariables.WestTotalDiamondCount - 1
                    DataVariables.PlayWestRemainingDiamondsCount = DataVariables.PlayWestRemainingDiamondsCount - 1
                    If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.HoldSelectedWestTrumpSuit = "H") Then
                    Else ' don t update trump counts
                    End if
                    GoTo WestDiamondPlayed
                End If
                SkipTheHigherWestDiamond:
                WestDiamondLastMatch = WestDiamondCardNumber
                WestDiamondCardNumber -= 1
            Loop While WestDiamondCardNumber >= DataVariables.WestDiamondStartAt
            ' Reached only after a whole pass plays nothing. The outer Do has no exit condition,
            ' so it ends only through the GoTo to WestDiamondPlayed.
            WestDiamondMissedCardFound = "Y"
        Loop
        ' Each card chosen by this Sub's own play blocks ends here. ResetWestSuitRangeWithJokers
        ' runs for diamonds after the slot is marked "P", then RecordWestResultsWithJokers
        ' receives the suit and value saved when the card was played.
        WestDiamondPlayed:
        ResetWestSuitRangeWithJokers("D")
        RecordWestResultsWithJokers(DataVariables.WestCardSuitPlayed, DataVariables.WestCardValuePlayed)
    End Sub
End Module
