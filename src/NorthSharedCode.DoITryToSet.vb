' Picks a suit for North from the shared DataVariables state and returns it through two ByRef
' strings, but only when WinningBidLevel minus TricksWonByNorthSouth is exactly one. The routine
' works in two phases in a fixed order. First it scans North's non-trump suits for one where
' North's lowest or highest remaining card value equals declarer's, with PlayHandDirection
' choosing lowest or highest. If North still holds trumps, it then scans South's recorded discard
' suits. The first match ends the call, so suit order and phase order settle ties, and both
' outputs stay empty when nothing matches.
Partial Module NorthSharedCode


#Region "North's Private (Shared) Subroutines for Bidding"

    ''' <summary>
    ''' An empty Suit means no choice was made. Suit set with Answer "" comes from the matching-card
    ''' phase, and Suit set with Answer "Y" comes from the South-discard phase. Callers must read
    ''' both values, because Suit alone does not say which test fired.
    ''' </summary>
    Public Sub NorthDoITryToSet(ByRef Answer As String, ByRef Suit As String)

        ' Both outputs are cleared first, so every early Exit Sub, including the gate below,
        ' returns empty strings rather than the caller's input.
        Answer = ""
        Suit = ""

        ' For example, a WinningBidLevel of 4 with 3 tricks won gives 1 and proceeds. A level of 4
        ' with 2 tricks gives 2 and returns empty, as does any zero or negative difference.
        Select Case DataVariables.WinningBidLevel - DataVariables.TricksWonByNorthSouth
            ' The empty Case 1 branch does nothing, so control leaves the Select and continues to
            ' the suit checks.
            Case 1
            Case Else
                Exit Sub
        End Select

        ' Phase one tries spades, hearts, clubs, then diamonds, skipping the trump suit and any
        ' suit North is void in. The first suit that matches wins even if a later suit would also
        ' match.
        If DataVariables.PlayTrumpSuit <> "S" And DataVariables.NorthTotalSpadeCount > 0 Then
            ' Direction "D" compares lowest remaining values and "U" compares highest; any other
            ' direction fails every phase-one test. For example, North's lowest spade value 2
            ' equal to declarer's lowest spade value 2 under "D" returns Suit "S".
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    ' Answer stays empty on this path, which is how the caller tells a phase-one
                    ' choice from a discard-based one.
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If

        ' Hearts get the same test as spades and are reached only when spades did not match.
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.NorthTotalHeartCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If

        ' Clubs are reached only when neither spades nor hearts matched.
        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.NorthTotalClubCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        ' Diamonds are the last suit tried in phase one.
        If DataVariables.PlayTrumpSuit <> "D" And DataVariables.NorthTotalDiamondCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        ' With neither discard slot recorded for South, phase two has nothing to test, so both
        ' outputs end empty.
        If DataVariables.SouthFirstCardSuitDiscard = "" And DataVariables.SouthSecondCardSuitDiscard = "" Then
            Exit Sub
        End If

        ' Only the branch whose suit equals PlayTrumpSuit runs, and only if North still holds
        ' cards in that suit. Any other PlayTrumpSuit value, or a void in trumps, ends the call
        ' with nothing chosen.
        If DataVariables.PlayTrumpSuit = "S" Then
            If DataVariables.NorthTotalSpadeCount > 0 Then
                ' The first discard slot is checked across all three non-trump suits before the
                ' second slot, giving it priority. A discard suit is chosen only if North still
                ' holds a card in it. For example, with spades as trumps, a first discard of "C"
                ' and North holding 2 clubs returns Answer "Y" and Suit "C".
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                ' The second slot is reached only when the first produced no match, for example
                ' because it is empty, names the trump suit, or names a suit North is void in.
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
        End If

        ' This mirrors the spades-trump case, with spades, clubs and diamonds as the candidate
        ' discard suits.
        If DataVariables.PlayTrumpSuit = "H" Then
            If DataVariables.NorthTotalHeartCount > 0 Then
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
        End If

        ' Here the candidate discards are spades, hearts and diamonds, again checking the first
        ' slot before the second.
        If DataVariables.PlayTrumpSuit = "C" Then
            If DataVariables.NorthTotalClubCount > 0 Then
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
        End If

        ' This is the last case; if nothing in it matches, the routine ends with both outputs
        ' still empty.
        If DataVariables.PlayTrumpSuit = "D" Then
            If DataVariables.NorthTotalDiamondCount > 0 Then
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
        End If

    End Sub

#End Region


End Module
