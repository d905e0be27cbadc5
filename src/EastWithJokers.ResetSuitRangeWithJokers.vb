' Recomputes, for one suit of East's hand, the highest, lowest, second-highest and second-lowest
' values among cards not marked "P" in EastHandDiscard, reading that suit's slice of
' SortedEastHandValue between its StartAt and EndAt positions. Non-trump suits are handed to
' ResetEastSuitRange once play has started. A first pass sets highest and lowest, with shortcuts
' when a value of 0 or 1 is still unplayed at the front of the slice. A second pass, reached
' through the EastSuitRangeDone label, derives the second values from those results, so the two
' passes must run in that order. Last, the trump suit's highest and lowest are copied into the
' shared trump fields, and if East holds both jokers that suit's second values are forced to 0.
Partial Module EastWithJokers

    Public Sub ResetEastSuitRangeWithJokers(ByRef Suit As String)

        'This routine finds the highest and lowest card for a given suit based on current discard values still in e hand.

        Dim SuitStartAt As Integer
        Dim DiscCnt As Integer

        ' Only the trump suit, or any suit before play starts, gets the joker-aware handling
        ' below; other calls return right after the plain routine.
        If Suit <> PlayTrumpSuit And PlayHasStarted = "Y" Then
            Call ResetEastSuitRange(Suit)
            Exit Sub
        End If

        If Suit = "S" Then
            ' A void suit leaves every stored value for the suit as it was, including any from an
            ' earlier hand or call.
            If EastTotalSpadeCount = 0 Then
                Exit Sub
            End If
            ' The scans treat the slice as ordered from strongest to weakest: highest is read
            ' forward from StartAt and lowest backward from EndAt.
            SuitStartAt = EastSpadeStartAt
            ' Only spades repair a StartAt of -1, and only when the suit has exactly one card:
            ' start and end are both set to slot 0. With more cards, the -1 start is used as is.
            If EastSpadeStartAt = -1 Then
                If EastTotalSpadeCount = 1 Then
                    EastSpadeStartAt = 0
                    EastSpadeEndAt = 0
                    SuitStartAt = 0
                End If
            End If
            ' Values 0 and 1 get special handling here. When one of them is still unplayed at the
            ' front of the slice, highest and lowest are both set to it and the general scans are
            ' skipped, so lowest then equals highest instead of the weakest card.
            If SortedEastHandValue(SuitStartAt) = 0 Then
                ' An unplayed 0 in the first slot wins outright. For example, with values 0, 4, 9
                ' and nothing played, highest and lowest both become 0.
                If EastHandDiscard(SuitStartAt) <> "P" Then
                    EastHighestRemainingSpadeValue = 0
                    EastLowestRemainingSpadeValue = 0
                    GoTo EastSuitRangeDone
                End If
                ' The first slot's 0 has been played, so the next one or two slots are checked,
                ' staying inside the slice, for another 0 or a 1.
                If SuitStartAt + 1 <= EastSpadeEndAt Then
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 0 Then
                            EastHighestRemainingSpadeValue = 0
                            EastLowestRemainingSpadeValue = 0
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    ' Worked example: slots 3..7 hold 0, 1, 4, 9, 12 and only slot 3 is "P". Slot
                    ' 4 is unplayed with value 1, so highest and lowest become 1, and the second
                    ' pass later gives second-highest 4 and second-lowest 12.
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 1 Then
                            EastHighestRemainingSpadeValue = 1
                            EastLowestRemainingSpadeValue = 1
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    ' A 1 two slots in is looked for only when the played 0 was not followed by an
                    ' unplayed 0 or 1.
                    If SuitStartAt + 2 <= EastSpadeEndAt Then
                        If EastHandDiscard(SuitStartAt + 2) <> "P" Then
                            If SortedEastHandValue(SuitStartAt + 2) = 1 Then
                                EastHighestRemainingSpadeValue = 1
                                EastLowestRemainingSpadeValue = 1
                                GoTo EastSuitRangeDone
                            End If
                        End If
                    End If
                End If
            End If
            ' A 1 in the first slot, when it is unplayed, also short-circuits. This is reached
            ' when the first value is not 0, or when no shortcut in the block above fired.
            If EastHandDiscard(SuitStartAt) <> "P" Then
                If SortedEastHandValue(SuitStartAt) = 1 Then
                    EastHighestRemainingSpadeValue = 1
                    EastLowestRemainingSpadeValue = 1
                    GoTo EastSuitRangeDone
                End If
            End If
            ' Forward scan: the first unplayed slot gives the highest. If every card is "P",
            ' highest keeps its previous value.
            DiscCnt = SuitStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastHighestRemainingSpadeValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastSpadeEndAt Then
                    Exit Do
                End If
            Loop
            ' Backward scan from EndAt: the first unplayed slot gives the lowest. For example,
            ' values 3, 5, 8, 11 with the first and last played give highest 5 and lowest 8.
            DiscCnt = EastSpadeEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastLowestRemainingSpadeValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastSpadeStartAt Then
                    Exit Do
                End If
            Loop
        ElseIf Suit = "H" Then
            If EastTotalHeartCount = 0 Then
                Exit Sub
            End If
            ' Unlike spades, hearts use StartAt as stored, with no repair for a -1 start.
            SuitStartAt = EastHeartStartAt
            ' Same 0/1 shortcuts as for spades, applied to the heart slice and heart fields.
            If SortedEastHandValue(SuitStartAt) = 0 Then
                If EastHandDiscard(SuitStartAt) <> "P" Then
                    EastHighestRemainingHeartValue = 0
                    EastLowestRemainingHeartValue = 0
                    GoTo EastSuitRangeDone
                End If
                If SuitStartAt + 1 <= EastHeartEndAt Then
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 0 Then
                            EastHighestRemainingHeartValue = 0
                            EastLowestRemainingHeartValue = 0
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 1 Then
                            EastHighestRemainingHeartValue = 1
                            EastLowestRemainingHeartValue = 1
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If SuitStartAt + 2 <= EastHeartEndAt Then
                        If EastHandDiscard(SuitStartAt + 2) <> "P" Then
                            If SortedEastHandValue(SuitStartAt + 2) = 1 Then
                                EastHighestRemainingHeartValue = 1
                                EastLowestRemainingHeartValue = 1
                                GoTo EastSuitRangeDone
                            End If
                        End If
                    End If
                End If
            End If
            If EastHandDiscard(SuitStartAt) <> "P" Then
                If SortedEastHandValue(SuitStartAt) = 1 Then
                    EastHighestRemainingHeartValue = 1
                    EastLowestRemainingHeartValue = 1
                    GoTo EastSuitRangeDone
                End If
            End If
            ' General heart scans: first unplayed from the front is highest, first unplayed from
            ' the back is lowest.
            DiscCnt = SuitStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastHighestRemainingHeartValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastHeartEndAt Then
                    Exit Do
                End If
            Loop
            DiscCnt = EastHeartEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastLowestRemainingHeartValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastHeartStartAt Then
                    Exit Do
                End If
            Loop
        ElseIf Suit = "C" Then
            If EastTotalClubCount = 0 Then
                Exit Sub
            End If
            ' Clubs follow the same steps as hearts, writing the club fields.
            SuitStartAt = EastClubStartAt
            If SortedEastHandValue(SuitStartAt) = 0 Then
                If EastHandDiscard(SuitStartAt) <> "P" Then
                    EastHighestRemainingClubValue = 0
                    EastLowestRemainingClubValue = 0
                    GoTo EastSuitRangeDone
                End If
                If SuitStartAt + 1 <= EastClubEndAt Then
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 0 Then
                            EastHighestRemainingClubValue = 0
                            EastLowestRemainingClubValue = 0
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 1 Then
                            EastHighestRemainingClubValue = 1
                            EastLowestRemainingClubValue = 1
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If SuitStartAt + 2 <= EastClubEndAt Then
                        If EastHandDiscard(SuitStartAt + 2) <> "P" Then
                            If SortedEastHandValue(SuitStartAt + 2) = 1 Then
                                EastHighestRemainingClubValue = 1
                                EastLowestRemainingClubValue = 1
                                GoTo EastSuitRangeDone
                            End If
                        End If
                    End If
                End If
            End If
            If EastHandDiscard(SuitStartAt) <> "P" Then
                If SortedEastHandValue(SuitStartAt) = 1 Then
                    EastHighestRemainingClubValue = 1
                    EastLowestRemainingClubValue = 1
                    GoTo EastSuitRangeDone
                End If
            End If
            ' If every club is played, both scans end at the slice bounds and leave the previous
            ' values in place.
            DiscCnt = SuitStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastHighestRemainingClubValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastClubEndAt Then
                    Exit Do
                End If
            Loop
            DiscCnt = EastClubEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastLowestRemainingClubValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastClubStartAt Then
                    Exit Do
                End If
            Loop
        ElseIf Suit = "D" Then
            If EastTotalDiamondCount = 0 Then
                Exit Sub
            End If
            ' Diamonds follow the same steps, writing the diamond fields.
            SuitStartAt = EastDiamondStartAt
            If SortedEastHandValue(SuitStartAt) = 0 Then
                If EastHandDiscard(SuitStartAt) <> "P" Then
                    EastHighestRemainingDiamondValue = 0
                    EastLowestRemainingDiamondValue = 0
                    GoTo EastSuitRangeDone
                End If
                If SuitStartAt + 1 <= EastDiamondEndAt Then
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 0 Then
                            EastHighestRemainingDiamondValue = 0
                            EastLowestRemainingDiamondValue = 0
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If EastHandDiscard(SuitStartAt + 1) <> "P" Then
                        If SortedEastHandValue(SuitStartAt + 1) = 1 Then
                            EastHighestRemainingDiamondValue = 1
                            EastLowestRemainingDiamondValue = 1
                            GoTo EastSuitRangeDone
                        End If
                    End If
                    If SuitStartAt + 2 <= EastDiamondEndAt Then
                        If EastHandDiscard(SuitStartAt + 2) <> "P" Then
                            If SortedEastHandValue(SuitStartAt + 2) = 1 Then
                                EastHighestRemainingDiamondValue = 1
                                EastLowestRemainingDiamondValue = 1
                                GoTo EastSuitRangeDone
                            End If
                        End If
                    End If
                End If
            End If
            If EastHandDiscard(SuitStartAt) <> "P" Then
                If SortedEastHandValue(SuitStartAt) = 1 Then
                    EastHighestRemainingDiamondValue = 1
                    EastLowestRemainingDiamondValue = 1
                    GoTo EastSuitRangeDone
                End If
            End If
            ' The forward scan stops at the first unplayed diamond and records it as the highest.
            DiscCnt = SuitStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastHighestRemainingDiamondValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastHighestRemainingDiamondValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastDiamondEndAt Then
                    Exit Do
                End If
            Loop
            ' Backward scan for the lowest unplayed diamond.
            DiscCnt = EastDiamondEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    EastLowestRemainingDiamondValue = SortedEastHandValue(DiscCnt)
                    Exit Do
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastDiamondStartAt Then
                    Exit Do
                End If
            Loop
        End If

' Every shortcut above jumps here, so the second values are always computed from whatever highest
' and lowest were just set.
EastSuitRangeDone:

        If Suit = "S" Then
            If EastTotalSpadeCount = 0 Then
                Exit Sub
            End If
            ' Second-highest is the first unplayed value, scanning forward, that differs from the
            ' highest. Duplicates equal to the highest are skipped, so a 0 shortcut yields the
            ' first unplayed non-zero value.
            DiscCnt = EastSpadeStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastHighestRemainingSpadeValue Then
                    Else
                        EastSecondHighestRemainingSpadeValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt + 1
                ' Running off the end of the slice without a different value stores -1, for
                ' example when only one distinct unplayed value remains.
                If DiscCnt > EastSpadeEndAt Then
                    EastSecondHighestRemainingSpadeValue = -1
                    Exit Do
                End If
            Loop
            ' Second-lowest mirrors this from EndAt: in the 3, 5, 8, 11 example with the ends
            ' played, lowest is 8 and second-lowest becomes 5.
            DiscCnt = EastSpadeEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastLowestRemainingSpadeValue Then
                    Else
                        EastSecondLowestRemainingSpadeValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt - 1
                ' -1 marks that no second-lowest value exists among the remaining spades.
                If DiscCnt < EastSpadeStartAt Then
                    EastSecondLowestRemainingSpadeValue = -1
                    Exit Do
                End If
            Loop
        ElseIf Suit = "H" Then
            If EastTotalHeartCount = 0 Then
                Exit Sub
            End If
            ' Heart second values use the same rule: the first unplayed value that differs from
            ' the extreme, or -1 if there is none.
            DiscCnt = EastHeartStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastHighestRemainingHeartValue Then
                    Else
                        EastSecondHighestRemainingHeartValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastHeartEndAt Then
                    EastSecondHighestRemainingHeartValue = -1
                    Exit Do
                End If
            Loop
            DiscCnt = EastHeartEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastLowestRemainingHeartValue Then
                    Else
                        EastSecondLowestRemainingHeartValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastHeartStartAt Then
                    EastSecondLowestRemainingHeartValue = -1
                    Exit Do
                End If
            Loop
        ElseIf Suit = "C" Then
            If EastTotalClubCount = 0 Then
                Exit Sub
            End If
            ' Club second values: same forward and backward searches, with -1 when nothing
            ' differs.
            DiscCnt = EastClubStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastHighestRemainingClubValue Then
                    Else
                        EastSecondHighestRemainingClubValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastClubEndAt Then
                    EastSecondHighestRemainingClubValue = -1
                    Exit Do
                End If
            Loop
            DiscCnt = EastClubEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastLowestRemainingClubValue Then
                    Else
                        EastSecondLowestRemainingClubValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastClubStartAt Then
                    EastSecondLowestRemainingClubValue = -1
                    Exit Do
                End If
            Loop
        ElseIf Suit = "D" Then
            If EastTotalDiamondCount = 0 Then
                Exit Sub
            End If
            ' Diamond second values: same searches over the diamond slice.
            DiscCnt = EastDiamondStartAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastHighestRemainingDiamondValue Then
                    Else
                        EastSecondHighestRemainingDiamondValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt + 1
                If DiscCnt > EastDiamondEndAt Then
                    EastSecondHighestRemainingDiamondValue = -1
                    Exit Do
                End If
            Loop
            DiscCnt = EastDiamondEndAt
            Do
                If EastHandDiscard(DiscCnt) <> "P" Then
                    If SortedEastHandValue(DiscCnt) = EastLowestRemainingDiamondValue Then
                    Else
                        EastSecondLowestRemainingDiamondValue = SortedEastHandValue(DiscCnt)
                        Exit Do
                    End If
                End If
                DiscCnt = DiscCnt - 1
                If DiscCnt < EastDiamondStartAt Then
                    EastSecondLowestRemainingDiamondValue = -1
                    Exit Do
                End If
            Loop
        End If

        ' And binds tighter than Or, so the test reads: trump is spades, or East's selected trump
        ' is "N" while the held selection is spades. The trump fields are refreshed from the spade
        ' values whichever Suit was passed in.
        If PlayTrumpSuit = "S" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S" Then
            EastHighestRemainingTrumpValue = EastHighestRemainingSpadeValue
            EastLowestRemainingTrumpValue = EastLowestRemainingSpadeValue
            ' With both jokers held and a real trump suit, the trump suit's second-highest and
            ' second-lowest are overwritten with 0, replacing what the second pass found.
            If EastBigJoker = "Y" And EastSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                EastSecondHighestRemainingSpadeValue = 0
                EastSecondLowestRemainingSpadeValue = 0
            End If
        Else
            ' Hearts, clubs and diamonds are tested as separate Ifs rather than ElseIf, so if more
            ' than one condition holds, the last matching suit's values are the ones left in the
            ' trump fields.
            If PlayTrumpSuit = "H" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H" Then
                EastHighestRemainingTrumpValue = EastHighestRemainingHeartValue
                EastLowestRemainingTrumpValue = EastLowestRemainingHeartValue
                If EastBigJoker = "Y" And EastSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    EastSecondHighestRemainingHeartValue = 0
                    EastSecondLowestRemainingHeartValue = 0
                End If
            End If
            ' Clubs as trump: copy the club extremes and apply the same double-joker override.
            If PlayTrumpSuit = "C" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C" Then
                EastHighestRemainingTrumpValue = EastHighestRemainingClubValue
                EastLowestRemainingTrumpValue = EastLowestRemainingClubValue
                If EastBigJoker = "Y" And EastSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    EastSecondHighestRemainingClubValue = 0
                    EastSecondLowestRemainingClubValue = 0
                End If
            End If
            ' Diamonds as trump: copy the diamond extremes and apply the same double-joker
            ' override.
            If PlayTrumpSuit = "D" Or SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D" Then
                EastHighestRemainingTrumpValue = EastHighestRemainingDiamondValue
                EastLowestRemainingTrumpValue = EastLowestRemainingDiamondValue
                If EastBigJoker = "Y" And EastSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    EastSecondHighestRemainingDiamondValue = 0
                    EastSecondLowestRemainingDiamondValue = 0
                End If
            End If
        End If

    End Sub

End Module
