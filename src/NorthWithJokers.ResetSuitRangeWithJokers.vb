' Recomputes, for one suit of North's hand, the highest, lowest, second-highest and second-lowest
' values among the cards not marked played, giving special handling to values 0 and 1 at the head
' of the suit's range. It then copies the trump suit's highest and lowest values into the trump
' fields. All state lives in shared DataVariables fields: the sorted value array, a parallel
' discard array where "P" marks a played card, and per-suit StartAt/EndAt indices and total
' counts. The first Select Case sets the highest and lowest values and then reaches the label
' GetSecondHighestSoOn. A second Select Case compares against those results to find the second
' values, so the first pass must finish before the second starts. Once play has started, a suit
' other than the trump suit is handed to ResetNorthSuitRange instead.
Partial Module NorthWithJokers
    ''' <summary>
    ''' Each suit's range is read strongest first. Scanning up from StartAt yields the "highest" and
    ''' scanning down from EndAt yields the "lowest", so a smaller stored value counts as a higher
    ''' card. Suit should be "S", "H", "C" or "D". Any other letter that gets past the first test
    ''' sets no suit values and runs only the trump-copy block at the end. Suit is passed ByRef but
    ''' is never reassigned here.
    ''' </summary>
    Sub ResetNorthSuitRangeWithJokers(ByRef Suit As String)

        ' Ct is the index cursor shared by every scan. It is set from a StartAt or EndAt index
        ' before each scan, so no scan depends on where an earlier one stopped.
        Dim Ct As Integer

        'REMOVE ALL CARDS FROM RANGE THAT HAVE BEEN PLAYED
        '==================================================

        ' SEE FUNCTION CREATENORTHSUITRANGEWITHJOKERS FOR WHEN CONDITIONS BELOW ARE UNDEFINED

        If Suit <> DataVariables.PlayTrumpSuit And DataVariables.PlayHasStarted = "Y" Then
            ' Once play has started, only the trump suit is handled here. Any other suit goes to
            ' ResetNorthSuitRange, and the routine returns without touching the second values or
            ' the trump fields below.
            ResetNorthSuitRange(Suit)
            Exit Sub
        End If

        ' Pass one sets the highest and lowest remaining values for the chosen suit. A suit whose
        ' total count is zero ends the call at once, so neither its fields nor the trump fields
        ' change.
        Select Case Suit

            Case Is = "S"
                If DataVariables.NorthTotalSpadeCount = 0 Then Exit Sub
                ' Ct begins at the strongest slot of the spade range within the sorted hand
                ' arrays.
                Ct = DataVariables.NorthSpadeStartAt
                ' A StartAt of -1 ends the call with nothing changed, before any array is indexed.
                If Ct = -1 Then Exit Sub
                'check if a joker
                If DataVariables.SortedNorthHandValue(Ct) = 0 Then
                    ' An unplayed 0 at the head is the top card. Both highest and lowest become 0,
                    ' and the jump skips the downward scan, so lowest is not searched. Example:
                    ' head values 0,1,4,8 with none played give highest 0 and lowest 0.
                    If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                        DataVariables.NorthHighestRemainingSpadeValue = 0
                        DataVariables.NorthLowestRemainingSpadeValue = 0
                        GoTo GetSecondHighestSoOn
                    End If
                    ' The head 0 has been played, so up to two following slots are checked. An
                    ' unplayed 0 at Ct+1 gives 0; otherwise an unplayed 1 at Ct+1 or Ct+2 gives 1.
                    ' Each bound test keeps the index inside the spade range. Example: values
                    ' 0,0,1 with both zeros played give 1 from the Ct+2 test.
                    If Ct + 1 <= DataVariables.NorthSpadeEndAt Then
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 0 Then
                                DataVariables.NorthHighestRemainingSpadeValue = 0
                                DataVariables.NorthLowestRemainingSpadeValue = 0
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 1 Then
                                DataVariables.NorthHighestRemainingSpadeValue = 1
                                DataVariables.NorthLowestRemainingSpadeValue = 1
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If Ct + 2 <= DataVariables.NorthSpadeEndAt Then
                            If DataVariables.NorthHandDiscard(Ct + 2) <> "P" Then
                                If DataVariables.SortedNorthHandValue(Ct + 2) = 1 Then
                                    DataVariables.NorthHighestRemainingSpadeValue = 1
                                    DataVariables.NorthLowestRemainingSpadeValue = 1
                                    GoTo GetSecondHighestSoOn
                                End If
                            End If
                        End If
                    End If
                End If

                'this is reached only if spades has no jokers
                'if no joker find the first non played card and obtain its value
                If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                    ' An unplayed 1 at the head is taken as both highest and lowest, with the same
                    ' shortcut past the scans as the joker tests. If the head 0 was played and no
                    ' 0 or 1 was found above, this test fails because the head is still the played
                    ' card.
                    If DataVariables.SortedNorthHandValue(Ct) = 1 Then
                        DataVariables.NorthHighestRemainingSpadeValue = 1
                        DataVariables.NorthLowestRemainingSpadeValue = 1
                        GoTo GetSecondHighestSoOn
                    End If
                End If
                ' Forward scan: the first unplayed card from StartAt upward supplies the highest.
                ' If every card is played, the loop stops past EndAt and the highest keeps
                ' whatever value it held before this call. Example: values 2,5,9 with 2 played
                ' give highest 5.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthHighestRemainingSpadeValue = DataVariables.SortedNorthHandValue(Ct)
                        Exit Do
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthSpadeEndAt Then
                        Exit Do
                    End If
                Loop
                'now find lowest
                Ct = DataVariables.NorthSpadeEndAt
                ' Backward scan from EndAt: the first unplayed card supplies the lowest, and both
                ' exits jump to pass two. Example: values 2,5,9 with 2 played give lowest 9. If
                ' all are played, the lowest is left as it was.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthLowestRemainingSpadeValue = DataVariables.SortedNorthHandValue(Ct)
                        GoTo GetSecondHighestSoOn
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthSpadeStartAt Then
                        GoTo GetSecondHighestSoOn
                    End If
                Loop
            Case Is = "H"
                ' Hearts repeat the spade steps on the heart range and heart fields. There is no
                ' -1 start test here, so a nonzero heart count is relied on to mean
                ' NorthHeartStartAt is a valid index.
                If DataVariables.NorthTotalHeartCount = 0 Then Exit Sub
                Ct = DataVariables.NorthHeartStartAt
                'check if a joker
                If DataVariables.SortedNorthHandValue(Ct) = 0 Then
                    ' An unplayed 0 at the heart head sets both values to 0 and skips the lowest
                    ' scan. A played head falls through to the Ct+1 and Ct+2 checks for an
                    ' unplayed 0 or 1.
                    If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                        DataVariables.NorthHighestRemainingHeartValue = 0
                        DataVariables.NorthLowestRemainingHeartValue = 0
                        GoTo GetSecondHighestSoOn
                    End If
                    If Ct + 1 <= DataVariables.NorthHeartEndAt Then
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 0 Then
                                DataVariables.NorthHighestRemainingHeartValue = 0
                                DataVariables.NorthLowestRemainingHeartValue = 0
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 1 Then
                                DataVariables.NorthHighestRemainingHeartValue = 1
                                DataVariables.NorthLowestRemainingHeartValue = 1
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If Ct + 2 <= DataVariables.NorthHeartEndAt Then
                            If DataVariables.NorthHandDiscard(Ct + 2) <> "P" Then
                                If DataVariables.SortedNorthHandValue(Ct + 2) = 1 Then
                                    DataVariables.NorthHighestRemainingHeartValue = 1
                                    DataVariables.NorthLowestRemainingHeartValue = 1
                                    GoTo GetSecondHighestSoOn
                                End If
                            End If
                        End If
                    End If
                End If

                'if no joker find the first non played card and obtain its value
                If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                    If DataVariables.SortedNorthHandValue(Ct) = 1 Then
                        DataVariables.NorthHighestRemainingHeartValue = 1
                        DataVariables.NorthLowestRemainingHeartValue = 1
                        GoTo GetSecondHighestSoOn
                    End If
                End If
                ' The heart highest is the first unplayed card scanning up, and the heart lowest
                ' is the first unplayed card scanning down. Either value is left unchanged if its
                ' scan finds nothing.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthHighestRemainingHeartValue = DataVariables.SortedNorthHandValue(Ct)
                        Exit Do
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthHeartEndAt Then
                        Exit Do
                    End If
                Loop
                'now find lowest
                Ct = DataVariables.NorthHeartEndAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthLowestRemainingHeartValue = DataVariables.SortedNorthHandValue(Ct)
                        GoTo GetSecondHighestSoOn
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthHeartStartAt Then
                        GoTo GetSecondHighestSoOn
                    End If
                Loop
            Case Is = "C"
                ' Clubs follow the same order of checks on the club range. A zero club count exits
                ' before NorthClubStartAt is used as an index.
                If DataVariables.NorthTotalClubCount = 0 Then Exit Sub
                Ct = DataVariables.NorthClubStartAt
                'check if a joker
                If DataVariables.SortedNorthHandValue(Ct) = 0 Then
                    ' The joker shortcut works as for spades: an unplayed 0 or 1 found at the
                    ' head, Ct+1 or Ct+2 sets both club values and skips the scans.
                    If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                        DataVariables.NorthHighestRemainingClubValue = 0
                        DataVariables.NorthLowestRemainingClubValue = 0
                        GoTo GetSecondHighestSoOn
                    End If
                    If Ct + 1 <= DataVariables.NorthClubEndAt Then
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 0 Then
                                DataVariables.NorthHighestRemainingClubValue = 0
                                DataVariables.NorthLowestRemainingClubValue = 0
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 1 Then
                                DataVariables.NorthHighestRemainingClubValue = 1
                                DataVariables.NorthLowestRemainingClubValue = 1
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If Ct + 2 <= DataVariables.NorthClubEndAt Then
                            If DataVariables.NorthHandDiscard(Ct + 2) <> "P" Then
                                If DataVariables.SortedNorthHandValue(Ct + 2) = 1 Then
                                    DataVariables.NorthHighestRemainingClubValue = 1
                                    DataVariables.NorthLowestRemainingClubValue = 1
                                    GoTo GetSecondHighestSoOn
                                End If
                            End If
                        End If
                    End If
                End If

                'if no joker find the first non played card and obtain its value
                If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                    If DataVariables.SortedNorthHandValue(Ct) = 1 Then
                        DataVariables.NorthHighestRemainingClubValue = 1
                        DataVariables.NorthLowestRemainingClubValue = 1
                        GoTo GetSecondHighestSoOn
                    End If
                End If
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthHighestRemainingClubValue = DataVariables.SortedNorthHandValue(Ct)
                        Exit Do
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthClubEndAt Then
                        Exit Do
                    End If
                Loop
                'now find lowest
                Ct = DataVariables.NorthClubEndAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthLowestRemainingClubValue = DataVariables.SortedNorthHandValue(Ct)
                        GoTo GetSecondHighestSoOn
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthClubStartAt Then
                        GoTo GetSecondHighestSoOn
                    End If
                Loop
            Case Is = "D"
                ' Diamonds follow the same order of checks on the diamond range. A zero diamond
                ' count exits before any indexing.
                If DataVariables.NorthTotalDiamondCount = 0 Then Exit Sub
                Ct = DataVariables.NorthDiamondStartAt
                'check if a joker
                If DataVariables.SortedNorthHandValue(Ct) = 0 Then
                    If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                        DataVariables.NorthHighestRemainingDiamondValue = 0
                        DataVariables.NorthLowestRemainingDiamondValue = 0
                        GoTo GetSecondHighestSoOn
                    End If
                    If Ct + 1 <= DataVariables.NorthDiamondEndAt Then
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 0 Then
                                DataVariables.NorthHighestRemainingDiamondValue = 0
                                DataVariables.NorthLowestRemainingDiamondValue = 0
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If DataVariables.NorthHandDiscard(Ct + 1) <> "P" Then
                            If DataVariables.SortedNorthHandValue(Ct + 1) = 1 Then
                                DataVariables.NorthHighestRemainingDiamondValue = 1
                                DataVariables.NorthLowestRemainingDiamondValue = 1
                                GoTo GetSecondHighestSoOn
                            End If
                        End If
                        If Ct + 2 <= DataVariables.NorthDiamondEndAt Then
                            If DataVariables.NorthHandDiscard(Ct + 2) <> "P" Then
                                If DataVariables.SortedNorthHandValue(Ct + 2) = 1 Then
                                    DataVariables.NorthHighestRemainingDiamondValue = 1
                                    DataVariables.NorthLowestRemainingDiamondValue = 1
                                    GoTo GetSecondHighestSoOn
                                End If
                            End If
                        End If
                    End If
                End If

                'if no joker find the first non played card and obtain its value
                If DataVariables.NorthHandDiscard(Ct) <> "P" Then
                    If DataVariables.SortedNorthHandValue(Ct) = 1 Then
                        DataVariables.NorthHighestRemainingDiamondValue = 1
                        DataVariables.NorthLowestRemainingDiamondValue = 1
                        GoTo GetSecondHighestSoOn
                    End If
                End If
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthHighestRemainingDiamondValue = DataVariables.SortedNorthHandValue(Ct)
                        Exit Do
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthDiamondEndAt Then
                        Exit Do
                    End If
                Loop
                'now find lowest
                Ct = DataVariables.NorthDiamondEndAt
                ' This diamond lowest scan leaves with Exit Do rather than the jump. Falling out
                ' of the Select Case reaches the label just the same, so pass two still runs.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        DataVariables.NorthLowestRemainingDiamondValue = DataVariables.SortedNorthHandValue(Ct)
                        Exit Do
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthDiamondStartAt Then
                        Exit Do
                    End If
                Loop
        End Select
' Pass two takes the second values to be the first unplayed cards whose value differs from the
' highest (scanning up) or from the lowest (scanning down). Comparison is by value, so every card
' equal to the extreme is skipped, not just one. A result of -1 means no such card exists.
' Example: with a single unplayed 5, highest and lowest are 5 and both second values become -1.
GetSecondHighestSoOn:

        Select Case Suit
            Case Is = "S"
                ' The count check repeats here because this Select Case is also reached by jumps.
                ' With a zero count the call ends before indexing the range.
                If DataVariables.NorthTotalSpadeCount = 0 Then Exit Sub
                Ct = DataVariables.NorthSpadeStartAt
                ' Example: unplayed values 0,1,4,8 with highest 0 give second highest 1, the first
                ' unplayed value that is not 0.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthHighestRemainingSpadeValue Then
                        Else
                            DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthSpadeEndAt Then
                        ' -1 is written only when the scan runs past EndAt. Otherwise the field
                        ' holds the value found.
                        DataVariables.NorthSecondHighestRemainingSpadeValue = -1
                        Exit Do
                    End If
                Loop

                'next find second lowest
                Ct = DataVariables.NorthSpadeEndAt
                ' When the joker shortcut set the lowest to 0, this scan takes the weakest
                ' unplayed non-zero value. For 0,1,4,8 that gives second lowest 8, above the
                ' lowest in slot order.
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthLowestRemainingSpadeValue Then
                        Else
                            DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthSpadeStartAt Then
                        ' -1 is written only when the scan runs below StartAt without finding an
                        ' unplayed value different from the lowest.
                        DataVariables.NorthSecondLowestRemainingSpadeValue = -1
                        Exit Do
                    End If
                Loop

            Case Is = "H"
                ' Hearts repeat the spade second-value scans against the heart highest and lowest.
                ' A -1 on either side marks that no different unplayed value exists.
                If DataVariables.NorthTotalHeartCount = 0 Then Exit Sub
                Ct = DataVariables.NorthHeartStartAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthHighestRemainingHeartValue Then
                        Else
                            DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthHeartEndAt Then
                        DataVariables.NorthSecondHighestRemainingHeartValue = -1
                        Exit Do
                    End If
                Loop

                'next find second lowest
                Ct = DataVariables.NorthHeartEndAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthLowestRemainingHeartValue Then
                        Else
                            DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthHeartStartAt Then
                        DataVariables.NorthSecondLowestRemainingHeartValue = -1
                        Exit Do
                    End If
                Loop
            Case Is = "C"
                ' Clubs repeat the same pair of scans on the club range, writing -1 when a scan
                ' runs off its end.
                If DataVariables.NorthTotalClubCount = 0 Then Exit Sub
                Ct = DataVariables.NorthClubStartAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthHighestRemainingClubValue Then
                        Else
                            DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthClubEndAt Then
                        DataVariables.NorthSecondHighestRemainingClubValue = -1
                        Exit Do
                    End If
                Loop

                'next find second lowest
                Ct = DataVariables.NorthClubEndAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthLowestRemainingClubValue Then
                        Else
                            DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthClubStartAt Then
                        DataVariables.NorthSecondLowestRemainingClubValue = -1
                        Exit Do
                    End If
                Loop
            Case Is = "D"
                ' Diamonds repeat the same pair of scans on the diamond range, writing -1 when a
                ' scan runs off its end.
                If DataVariables.NorthTotalDiamondCount = 0 Then Exit Sub
                Ct = DataVariables.NorthDiamondStartAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthHighestRemainingDiamondValue Then
                        Else
                            DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct += 1
                    If Ct > DataVariables.NorthDiamondEndAt Then
                        DataVariables.NorthSecondHighestRemainingDiamondValue = -1
                        Exit Do
                    End If
                Loop

                'next find second lowest
                Ct = DataVariables.NorthDiamondEndAt
                Do
                    If DataVariables.NorthHandDiscard(Ct) = "P" Then
                    Else
                        If DataVariables.SortedNorthHandValue(Ct) = DataVariables.NorthLowestRemainingDiamondValue Then
                        Else
                            DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.SortedNorthHandValue(Ct)
                            Exit Do
                        End If
                    End If
                    Ct -= 1
                    If Ct < DataVariables.NorthDiamondStartAt Then
                        DataVariables.NorthSecondLowestRemainingDiamondValue = -1
                        Exit Do
                    End If
                Loop
        End Select

        'SET PLAY TRUMP VALUES
        '------------------------
        If DataVariables.PlayTrumpSuit = "S" Or (DataVariables.SelectedNorthTrumpSuit = "N" _
        And DataVariables.HoldSelectedNorthTrumpSuit = "S") Then
            ' The trump suit is PlayTrumpSuit, or, when SelectedNorthTrumpSuit is "N", the held
            ' selection. The spade values copied here are the stored fields, which may come from
            ' an earlier call if this call processed a different Suit before play started.
            DataVariables.NorthHighestRemainingTrumpValue = DataVariables.NorthHighestRemainingSpadeValue
            DataVariables.NorthLowestRemainingTrumpValue = DataVariables.NorthLowestRemainingSpadeValue
            ' When North holds both jokers and the play trump is a real suit rather than "N", both
            ' second values of the trump suit are forced to 0. This overrides whatever pass two
            ' produced, including -1.
            If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" And DataVariables.PlayTrumpSuit <> "N" Then
                DataVariables.NorthSecondHighestRemainingSpadeValue = 0
                DataVariables.NorthSecondLowestRemainingSpadeValue = 0
            End If
        Else
            ' The heart, club and diamond tests are separate Ifs rather than a chain. If more than
            ' one matches, for example PlayTrumpSuit "H" with a held selection of "C" under "N",
            ' the later suit's values are the ones the trump fields keep.
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" _
            And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
                DataVariables.NorthHighestRemainingTrumpValue = DataVariables.NorthHighestRemainingHeartValue
                DataVariables.NorthLowestRemainingTrumpValue = DataVariables.NorthLowestRemainingHeartValue
                ' Holding both jokers under a suit trump sets the heart second values to 0, the
                ' same override as for spades.
                If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" And DataVariables.PlayTrumpSuit <> "N" Then
                    DataVariables.NorthSecondHighestRemainingHeartValue = 0
                    DataVariables.NorthSecondLowestRemainingHeartValue = 0
                End If
            End If

            ' Copies the club highest and lowest into the trump fields when clubs is the play
            ' trump or the held selection under "N".
            If DataVariables.PlayTrumpSuit = "C" Or (DataVariables.SelectedNorthTrumpSuit = "N" _
            And DataVariables.HoldSelectedNorthTrumpSuit = "C") Then
                DataVariables.NorthHighestRemainingTrumpValue = DataVariables.NorthHighestRemainingClubValue
                DataVariables.NorthLowestRemainingTrumpValue = DataVariables.NorthLowestRemainingClubValue
                ' Holding both jokers under a suit trump sets the club second values to 0.
                If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" And DataVariables.PlayTrumpSuit <> "N" Then
                    DataVariables.NorthSecondHighestRemainingClubValue = 0
                    DataVariables.NorthSecondLowestRemainingClubValue = 0
                End If
            End If

            ' Copies the diamond highest and lowest into the trump fields when diamonds is the
            ' play trump or the held selection under "N". As the last test, it wins if an earlier
            ' suit also matched.
            If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" _
            And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
                DataVariables.NorthHighestRemainingTrumpValue = DataVariables.NorthHighestRemainingDiamondValue
                DataVariables.NorthLowestRemainingTrumpValue = DataVariables.NorthLowestRemainingDiamondValue
                ' Holding both jokers under a suit trump sets the diamond second values to 0,
                ' overriding the pass-two results.
                If DataVariables.NorthBigJoker = "Y" And DataVariables.NorthSmallJoker = "Y" And DataVariables.PlayTrumpSuit <> "N" Then
                    DataVariables.NorthSecondHighestRemainingDiamondValue = 0
                    DataVariables.NorthSecondLowestRemainingDiamondValue = 0
                End If
            End If
        End If
    End Sub
End Module
