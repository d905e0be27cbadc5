' Recomputes West's highest, lowest, second-highest and second-lowest remaining values in one suit
' with joker handling, and plays a chosen spade from West's hand. Both routines read shared
' sorted-hand arrays in which each suit occupies the slots from its StartAt to its EndAt index,
' "P" in WestHandDiscard marks a played slot, and value 0 is a joker whose
' SortedWestHandJokerValue of 1 or 2 tells big from small. Playing a spade marks its slot, records
' and shows the card, and lowers the counts. It then calls the spade range reset so the bounds
' leave that card out, and only then records results. The reset ends by copying the trump suit's
' highest and lowest into the trump fields.
Partial Module WestWithJokers
    ''' <summary>
    ''' Fills the Highest, Lowest, SecondHighest and SecondLowest Remaining fields for the suit
    ''' letter given (S, H, C or D), then refreshes the trump fields. Highest comes from the first
    ''' unplayed slot of the suit range and lowest from the last, apart from the joker shortcuts. A
    ''' Suit outside those four letters changes no suit field and only runs the trump update.
    ''' </summary>
    Public Sub ResetWestSuitRangeWithJokers(ByRef Suit As String)
        Dim Index As Integer
        ' Once play has started, only the trump suit goes through the joker-aware scan. Any other
        ' suit is handed to the plain ResetWestSuitRange and the routine returns, so the trump
        ' update at the end is skipped too.
        If Suit <> PlayTrumpSuit And PlayHasStarted = "Y" Then
            Call ResetWestSuitRange(Suit)
            Exit Sub
        End If
        If Suit = "S" Then
            ' An empty suit leaves all its fields unchanged and returns before the trump update.
            If WestTotalSpadeCount = 0 Then Exit Sub
            Index = WestSpadeStartAt
            ' A 0 in the first slot is a joker. An unplayed joker in the first or second slot sets
            ' both highest and lowest to 0. Failing that, an unplayed 1 in the second or third
            ' slot sets both to 1. Each shortcut jumps straight to the second-best pass, so the
            ' lowest scan below does not run.
            If SortedWestHandValue(Index) = 0 Then
                If WestHandDiscard(Index) <> "P" Then
                    WestHighestRemainingSpadeValue = 0
                    WestLowestRemainingSpadeValue = 0
                    GoTo FindSecondBestSpade
                End If
                ' These bounds checks keep Index + 1 and Index + 2 inside this suit's range. A
                ' suit with only one or two slots therefore falls through to the general scan
                ' rather than reading a neighbouring suit's slot.
                If Index + 1 > WestSpadeEndAt Then GoTo PlayerHasNoZeroValueALLJokers
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 0 Then
                        WestHighestRemainingSpadeValue = 0
                        WestLowestRemainingSpadeValue = 0
                        GoTo FindSecondBestSpade
                    End If
                End If
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 1 Then
                        WestHighestRemainingSpadeValue = 1
                        WestLowestRemainingSpadeValue = 1
                        GoTo FindSecondBestSpade
                    End If
                End If
                ' This covers a played joker in the first slot with a second slot that is neither
                ' an unplayed joker nor an unplayed 1. An unplayed 1 in the third slot then sets
                ' both bounds to 1.
                If Index + 2 > WestSpadeEndAt Then GoTo PlayerHasNoZeroValueALLJokers
                If WestHandDiscard(Index + 2) <> "P" Then
                    If SortedWestHandValue(Index + 2) = 1 Then
                        WestHighestRemainingSpadeValue = 1
                        WestLowestRemainingSpadeValue = 1
                        GoTo FindSecondBestSpade
                    End If
                End If
            End If
' Index is still at the suit's first slot here, so this also catches a suit whose first slot holds
' an unplayed 1 with no joker in front.
PlayerHasNoZeroValueALLJokers:
            If WestHandDiscard(Index) <> "P" Then
                If SortedWestHandValue(Index) = 1 Then
                    WestHighestRemainingSpadeValue = 1
                    WestLowestRemainingSpadeValue = 1
                    GoTo FindSecondBestSpade
                End If
            End If
'****************************************************************
            ' Find Highest Spade
            Do Until WestHandDiscard(Index) <> "P"
                Index += 1
                If Index > WestSpadeEndAt Then GoTo WestDidNotFoundHighestSpade
            Loop
            ' If every slot is played, the jump past this line leaves the previous highest value
            ' in place.
            WestHighestRemainingSpadeValue = SortedWestHandValue(Index)
WestDidNotFoundHighestSpade:
'****************************************************************
            ' Find Lowest Spade
            Index = WestSpadeEndAt
            ' Walks back from the suit's last slot to the last unplayed one. If none is unplayed,
            ' lowest keeps its previous value and control goes to the second-best pass.
            Do Until WestHandDiscard(Index) <> "P"
                Index -= 1
                If Index < WestSpadeStartAt Then GoTo FindSecondBestSpade
            Loop
            WestLowestRemainingSpadeValue = SortedWestHandValue(Index)
        ElseIf Suit = "H" Then
            ' Hearts, clubs and diamonds repeat the spade steps on their own ranges, counts and
            ' fields.
            If WestTotalHeartCount = 0 Then Exit Sub
            Index = WestHeartStartAt
            If SortedWestHandValue(Index) = 0 Then
                If WestHandDiscard(Index) <> "P" Then
                    WestHighestRemainingHeartValue = 0
                    WestLowestRemainingHeartValue = 0
                    GoTo FindSecondBestHeart
                End If
                If Index + 1 > WestHeartEndAt Then GoTo PlayerHasNoZeroValueALLJokerHeart
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 0 Then
                        WestHighestRemainingHeartValue = 0
                        WestLowestRemainingHeartValue = 0
                        GoTo FindSecondBestHeart
                    End If
                End If
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 1 Then
                        WestHighestRemainingHeartValue = 1
                        WestLowestRemainingHeartValue = 1
                        GoTo FindSecondBestHeart
                    End If
                End If
                If Index + 2 > WestHeartEndAt Then GoTo PlayerHasNoZeroValueALLJokerHeart
                If WestHandDiscard(Index + 2) <> "P" Then
                    If SortedWestHandValue(Index + 2) = 1 Then
                        WestHighestRemainingHeartValue = 1
                        WestLowestRemainingHeartValue = 1
                        GoTo FindSecondBestHeart
                    End If
                End If
            End If
PlayerHasNoZeroValueALLJokerHeart:
            If WestHandDiscard(Index) <> "P" Then
                If SortedWestHandValue(Index) = 1 Then
                    WestHighestRemainingHeartValue = 1
                    WestLowestRemainingHeartValue = 1
                    GoTo FindSecondBestHeart
                End If
            End If
'****************************************************************
            ' Find Highest Heart
            Do Until WestHandDiscard(Index) <> "P"
                Index += 1
                If Index > WestHeartEndAt Then GoTo WestDidNotFoundHighestHeart
            Loop
            WestHighestRemainingHeartValue = SortedWestHandValue(Index)
WestDidNotFoundHighestHeart:
'****************************************************************
            ' Find Lowest Heart
            Index = WestHeartEndAt
            Do Until WestHandDiscard(Index) <> "P"
                Index -= 1
                If Index < WestHeartStartAt Then GoTo FindSecondBestHeart
            Loop
            WestLowestRemainingHeartValue = SortedWestHandValue(Index)
        ElseIf Suit = "C" Then
            If WestTotalClubCount = 0 Then Exit Sub
            Index = WestClubStartAt
            If SortedWestHandValue(Index) = 0 Then
                If WestHandDiscard(Index) <> "P" Then
                    WestHighestRemainingClubValue = 0
                    WestLowestRemainingClubValue = 0
                    GoTo FindSecondBestClub
                End If
                If Index + 1 > WestClubEndAt Then GoTo PlayerHasNoZeroValueALLJokerClub
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 0 Then
                        WestHighestRemainingClubValue = 0
                        WestLowestRemainingClubValue = 0
                        GoTo FindSecondBestClub
                    End If
                End If
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 1 Then
                        WestHighestRemainingClubValue = 1
                        WestLowestRemainingClubValue = 1
                        GoTo FindSecondBestClub
                    End If
                End If
                If Index + 2 > WestClubEndAt Then GoTo PlayerHasNoZeroValueALLJokerClub
                If WestHandDiscard(Index + 2) <> "P" Then
                    If SortedWestHandValue(Index + 2) = 1 Then
                        WestHighestRemainingClubValue = 1
                        WestLowestRemainingClubValue = 1
                        GoTo FindSecondBestClub
                    End If
                End If
            End If
PlayerHasNoZeroValueALLJokerClub:
            If WestHandDiscard(Index) <> "P" Then
                If SortedWestHandValue(Index) = 1 Then
                    WestHighestRemainingClubValue = 1
                    WestLowestRemainingClubValue = 1
                    GoTo FindSecondBestClub
                End If
            End If
'****************************************************************
            ' Find Highest Club
            Do Until WestHandDiscard(Index) <> "P"
                Index += 1
                If Index > WestClubEndAt Then GoTo WestDidNotFoundHighestClub
            Loop
            WestHighestRemainingClubValue = SortedWestHandValue(Index)
WestDidNotFoundHighestClub:
'****************************************************************
            ' Find Lowest Club
            Index = WestClubEndAt
            Do Until WestHandDiscard(Index) <> "P"
                Index -= 1
                If Index < WestClubStartAt Then GoTo FindSecondBestClub
            Loop
            WestLowestRemainingClubValue = SortedWestHandValue(Index)
        ElseIf Suit = "D" Then
            If WestTotalDiamondCount = 0 Then Exit Sub
            Index = WestDiamondStartAt
            If SortedWestHandValue(Index) = 0 Then
                If WestHandDiscard(Index) <> "P" Then
                    WestHighestRemainingDiamondValue = 0
                    WestLowestRemainingDiamondValue = 0
                    GoTo FindSecondBestDiamond
                End If
                If Index + 1 > WestDiamondEndAt Then GoTo PlayerHasNoZeroValueALLJokerDiamond
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 0 Then
                        WestHighestRemainingDiamondValue = 0
                        WestLowestRemainingDiamondValue = 0
                        GoTo FindSecondBestDiamond
                    End If
                End If
                If WestHandDiscard(Index + 1) <> "P" Then
                    If SortedWestHandValue(Index + 1) = 1 Then
                        WestHighestRemainingDiamondValue = 1
                        WestLowestRemainingDiamondValue = 1
                        GoTo FindSecondBestDiamond
                    End If
                End If
                If Index + 2 > WestDiamondEndAt Then GoTo PlayerHasNoZeroValueALLJokerDiamond
                If WestHandDiscard(Index + 2) <> "P" Then
                    If SortedWestHandValue(Index + 2) = 1 Then
                        WestHighestRemainingDiamondValue = 1
                        WestLowestRemainingDiamondValue = 1
                        GoTo FindSecondBestDiamond
                    End If
                End If
            End If
PlayerHasNoZeroValueALLJokerDiamond:
            If WestHandDiscard(Index) <> "P" Then
                If SortedWestHandValue(Index) = 1 Then
                    WestHighestRemainingDiamondValue = 1
                    WestLowestRemainingDiamondValue = 1
                    GoTo FindSecondBestDiamond
                End If
            End If
'****************************************************************
            ' Find Highest Diamond
            Do Until WestHandDiscard(Index) <> "P"
                Index += 1
                If Index > WestDiamondEndAt Then GoTo WestDidNotFoundHighestDiamond
            Loop
            WestHighestRemainingDiamondValue = SortedWestHandValue(Index)
WestDidNotFoundHighestDiamond:
'****************************************************************
            ' Find Lowest Diamond
            Index = WestDiamondEndAt
            Do Until WestHandDiscard(Index) <> "P"
                Index -= 1
                If Index < WestDiamondStartAt Then GoTo FindSecondBestDiamond
            Loop
            WestLowestRemainingDiamondValue = SortedWestHandValue(Index)
        End If
'****************************************************************
FindSecondBestSpade:
        ' The second-best blocks are chained by labels, so control falls through each one and only
        ' the block matching Suit runs. Second highest is the first unplayed slot whose value
        ' differs from the highest, and -1 means there is none. Example: spade values 0 (played),
        ' 0, 3, 5 give highest = lowest = 0 from the shortcut, second highest 3 (first slot
        ' played, second equals highest) and second lowest 5.
        If Suit = "S" Then
            If WestTotalSpadeCount = 0 Then Exit Sub
            Index = WestSpadeStartAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherSpadeHighestValue
                If SortedWestHandValue(Index) = WestHighestRemainingSpadeValue Then GoTo AnotherSpadeHighestValue
                WestSecondHighestRemainingSpadeValue = SortedWestHandValue(Index)
                Exit Do
AnotherSpadeHighestValue:
                Index += 1
                If Index > WestSpadeEndAt Then
                    WestSecondHighestRemainingSpadeValue = -1
                    Exit Do
                End If
            Loop
            ' Second lowest mirrors this from the suit's last slot, skipping played slots and
            ' those equal to the lowest, with -1 when none is left. The jump to the hearts label
            ' passes through the later blocks, because their letters do not match.
            Index = WestSpadeEndAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherSpadeLowestValue
                If SortedWestHandValue(Index) = WestLowestRemainingSpadeValue Then GoTo AnotherSpadeLowestValue
                WestSecondLowestRemainingSpadeValue = SortedWestHandValue(Index)
                GoTo FindSecondBestHeart
AnotherSpadeLowestValue:
                Index -= 1
                If Index < WestSpadeStartAt Then
                    WestSecondLowestRemainingSpadeValue = -1
                    GoTo FindSecondBestHeart
                End If
            Loop
        End If
'****************************************************************
FindSecondBestHeart:
        ' The heart, club and diamond blocks follow the spade pattern. The diamond block leaves
        ' its loops with Exit Do because the trump update comes straight after it.
        If Suit = "H" Then
            If WestTotalHeartCount = 0 Then Exit Sub
            Index = WestHeartStartAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherHeartHighestValue
                If SortedWestHandValue(Index) = WestHighestRemainingHeartValue Then GoTo AnotherHeartHighestValue
                WestSecondHighestRemainingHeartValue = SortedWestHandValue(Index)
                Exit Do
AnotherHeartHighestValue:
                Index += 1
                If Index > WestHeartEndAt Then
                    WestSecondHighestRemainingHeartValue = -1
                    Exit Do
                End If
            Loop
            Index = WestHeartEndAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherHeartLowestValue
                If SortedWestHandValue(Index) = WestLowestRemainingHeartValue Then GoTo AnotherHeartLowestValue
                WestSecondLowestRemainingHeartValue = SortedWestHandValue(Index)
                GoTo FindSecondBestClub
AnotherHeartLowestValue:
                Index -= 1
                If Index < WestHeartStartAt Then
                    WestSecondLowestRemainingHeartValue = -1
                    GoTo FindSecondBestClub
                End If
            Loop
        End If
'****************************************************************
FindSecondBestClub:
        If Suit = "C" Then
            If WestTotalClubCount = 0 Then Exit Sub
            Index = WestClubStartAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherClubHighestValue
                If SortedWestHandValue(Index) = WestHighestRemainingClubValue Then GoTo AnotherClubHighestValue
                WestSecondHighestRemainingClubValue = SortedWestHandValue(Index)
                Exit Do
AnotherClubHighestValue:
                Index += 1
                If Index > WestClubEndAt Then
                    WestSecondHighestRemainingClubValue = -1
                    Exit Do
                End If
            Loop
            Index = WestClubEndAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherClubLowestValue
                If SortedWestHandValue(Index) = WestLowestRemainingClubValue Then GoTo AnotherClubLowestValue
                WestSecondLowestRemainingClubValue = SortedWestHandValue(Index)
                GoTo FindSecondBestDiamond
AnotherClubLowestValue:
                Index -= 1
                If Index < WestClubStartAt Then
                    WestSecondLowestRemainingClubValue = -1
                    GoTo FindSecondBestDiamond
                End If
            Loop
        End If
'****************************************************************
FindSecondBestDiamond:
        If Suit = "D" Then
            If WestTotalDiamondCount = 0 Then Exit Sub
            Index = WestDiamondStartAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherDiamondHighestValue
                If SortedWestHandValue(Index) = WestHighestRemainingDiamondValue Then GoTo AnotherDiamondHighestValue
                WestSecondHighestRemainingDiamondValue = SortedWestHandValue(Index)
                Exit Do
AnotherDiamondHighestValue:
                Index += 1
                If Index > WestDiamondEndAt Then
                    WestSecondHighestRemainingDiamondValue = -1
                    Exit Do
                End If
            Loop
            Index = WestDiamondEndAt
            Do
                If WestHandDiscard(Index) = "P" Then GoTo AnotherDiamondLowestValue
                If SortedWestHandValue(Index) = WestLowestRemainingDiamondValue Then GoTo AnotherDiamondLowestValue
                WestSecondLowestRemainingDiamondValue = SortedWestHandValue(Index)
                Exit Do
AnotherDiamondLowestValue:
                Index -= 1
                If Index < WestDiamondStartAt Then
                    WestSecondLowestRemainingDiamondValue = -1
                    Exit Do
                End If
            Loop
        End If
UpdateWestTrumpHighestLowestValuesWithJokers:
        ' VB gives And precedence over Or, so each test reads: this suit is the play trump, or
        ' West's selected trump is N and the held selection is this suit. The trump fields copy
        ' that suit's stored highest and lowest, which may come from an earlier call when Suit
        ' named a different suit.
        If PlayTrumpSuit = "S" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "S" Then
            WestHighestRemainingTrumpValue = WestHighestRemainingSpadeValue
            WestLowestRemainingTrumpValue = WestLowestRemainingSpadeValue
            ' When West holds both jokers and a real trump suit is in play, the suit's second
            ' highest and second lowest are forced to 0. This overwrites whatever the second-best
            ' pass found.
            If WestBigJoker = "Y" And WestSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                WestSecondHighestRemainingSpadeValue = 0
                WestSecondLowestRemainingSpadeValue = 0
            End If
        Else
            ' These three tests are separate Ifs, not ElseIf. If more than one of them holds, the
            ' later suit's values overwrite the earlier ones in the trump fields.
            If PlayTrumpSuit = "H" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H" Then
                WestHighestRemainingTrumpValue = WestHighestRemainingHeartValue
                WestLowestRemainingTrumpValue = WestLowestRemainingHeartValue
                If WestBigJoker = "Y" And WestSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    WestSecondHighestRemainingHeartValue = 0
                    WestSecondLowestRemainingHeartValue = 0
                End If
            End If
            If PlayTrumpSuit = "C" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C" Then
                WestHighestRemainingTrumpValue = WestHighestRemainingClubValue
                WestLowestRemainingTrumpValue = WestLowestRemainingClubValue
                If WestBigJoker = "Y" And WestSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    WestSecondHighestRemainingClubValue = 0
                    WestSecondLowestRemainingClubValue = 0
                End If
            End If
            If PlayTrumpSuit = "D" Or SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D" Then
                WestHighestRemainingTrumpValue = WestHighestRemainingDiamondValue
                WestLowestRemainingTrumpValue = WestLowestRemainingDiamondValue
                If WestBigJoker = "Y" And WestSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    WestSecondHighestRemainingDiamondValue = 0
                    WestSecondLowestRemainingDiamondValue = 0
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Plays the first unplayed spade slot whose value equals CardValue, where 0 asks for a joker.
    ''' Found is cleared on entry and set to "Y" only when a card is actually played. Every no-match
    ''' path leaves with Exit Sub, so Found stays empty and neither the reset nor the results call
    ''' runs.
    ''' </summary>
    Public Sub WestPlayThisSpadeWithJokers(ByRef CardValue As Integer, ByRef Found As String)
        Dim Index As Integer
        Found = ""
        Index = WestSpadeStartAt
        Do
            If WestHandDiscard(Index) = "P" Then
                GoTo SkipPlayerAlreadyPlayedThisWithJokers
            End If
            ' Played slots and slots holding another value go to the shared step at the bottom.
            ' That step advances Index and returns once the spade range is passed.
            If SortedWestHandValue(Index) <> CardValue Then
                GoTo SkipPlayerDidNotHaveThisWithJokers
            End If
            If SortedWestHandValue(Index) = CardValue Then
                ' For CardValue 0, the joker value of the first unplayed zero slot decides what is
                ' played. A joker value of 1 marks the big joker as played by West and clears
                ' West's hold on it.
                If CardValue = 0 Then
                    If WestHandDiscard(Index) <> "P" Then
                        If SortedWestHandJokerValue(Index) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo UpdateHandDiscardAndCount
                        End If
                    Else
                        Index += 1
                    End If
                End If
            End If
            ' A joker value of 2 plays the small joker the same way. A zero slot with any other
            ' joker value returns without playing anything.
            If CardValue = 0 Then
                If WestHandDiscard(Index) <> "P" Then
                    If SortedWestHandJokerValue(Index) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo UpdateHandDiscardAndCount
                    Else
                        Exit Sub
                    End If
                End If
            End If
            If WestHandDiscard(Index) = "P" Then Exit Sub
UpdateHandDiscardAndCount:
            ' The slot must be marked played before the reset at the end, because that reset skips
            ' slots marked P when it recomputes the spade bounds.
            WestHandDiscard(Index) = "P"
            ' The played suit and value are kept in these fields so the results call after the
            ' loop can use them once the loop has been left.
            WestCardSuitPlayed = SortedWestHandSuit(Index)
            WestCardValuePlayed = SortedWestHandValue(Index)
            Call RecordPlayedCardWithJokers("W", SortedWestHandSuit(Index), SortedWestHandValue(Index))
            frmJ.WestCard.Image = SortedWestHand(Index)
            ' Both the suit count and the play-time remaining spade count drop by one for the card
            ' played.
            WestTotalSpadeCount -= 1
            PlayWestRemainingSpadesCount -= 1
            Found = "Y"
            GoTo FoundThisSpadeWithJokers
SkipPlayerAlreadyPlayedThisWithJokers:
SkipPlayerDidNotHaveThisWithJokers:
            Index += 1
            If Index > WestSpadeEndAt Then
                Exit Sub
            End If
        Loop
FoundThisSpadeWithJokers:
        ' Spade bounds are refreshed before results are recorded, so the results call sees bounds
        ' that already exclude the card just played.
        Call ResetWestSuitRangeWithJokers("S")
        Call RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
End Module
