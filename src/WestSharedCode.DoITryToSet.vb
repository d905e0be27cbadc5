' Chooses a suit for West using shared DataVariables values and reports it through the two ByRef
' arguments of WestDoITryToSet. It acts only when the winning bid level exceeds the tricks won by
' East-West by exactly one. A first pass looks for a non-trump suit where West's lowest or highest
' remaining card value equals declarer's, depending on PlayHandDirection, and returns that suit
' with Answer left empty. A second pass, reached only if the first finds nothing, returns a
' non-trump suit named in one of East's two discard fields that West still holds, with Answer set
' to "Y". The routine only reads shared state, so its result reflects the counts and
' remaining-card values as they stand when it is called.
Partial Module WestSharedCode

    ''' <summary>
    ''' Both outputs are cleared on entry, so every exit leaves them empty unless a branch sets
    ''' them. Callers can tell the outcomes apart: Suit set with Answer empty means a value match,
    ''' Answer "Y" means a discard match, and both empty means no choice was made.
    ''' </summary>
    Public Sub WestDoITryToSet(ByRef Answer As String, ByRef Suit As String)
        Answer = ""
        Suit = ""
        ' Only a difference of exactly 1 continues. With WinningBidLevel 4 and TricksWonByEastWest
        ' 3 the case matches; 3 and 3 (difference 0) or 4 and 2 (difference 2) exit with both
        ' outputs empty.
        Select Case DataVariables.WinningBidLevel - DataVariables.TricksWonByEastWest
            Case 1
            Case Else
                Exit Sub
        End Select
        ' Not applies to the comparison before And, so this block runs only when spades are not
        ' the trump suit and West holds at least one spade. Suits are tried in the order spades,
        ' hearts, clubs, diamonds, and the first match ends the routine.
        If Not DataVariables.PlayTrumpSuit = "S" And DataVariables.WestTotalSpadeCount > 0 Then
            ' With direction "D" the lowest remaining values are compared, with "U" the highest;
            ' any other direction value skips every check in this first pass.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    ' Answer stays empty even though a suit is chosen, which is what separates
                    ' this pass's result from the discard pass below.
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Same test as the spade block, applied to hearts; reached only when spades gave no match.
        If Not DataVariables.PlayTrumpSuit = "H" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If
        ' Same test for clubs, reached only when neither spades nor hearts matched.
        If Not DataVariables.PlayTrumpSuit = "C" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If
        ' Diamonds are the last suit of the first pass; if they fail too, the discard fields
        ' decide.
        If Not DataVariables.PlayTrumpSuit = "D" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        ' With neither discard field set, nothing in the second pass could match, so the routine
        ' leaves with both outputs empty.
        If DataVariables.EastFirstCardSuitDiscard = "" And DataVariables.EastSecondCardSuitDiscard = "" Then
            Exit Sub
        End If
        ' Each trump block tests the first discard against the three non-trump suits before the
        ' second discard, so a usable first discard wins. A discard equal to the trump suit, or in
        ' a suit West no longer holds, is ignored. Example: trumps "S", first discard "H" with no
        ' West hearts, second discard "C" with two West clubs gives Answer "Y" and Suit "C".
        If DataVariables.PlayTrumpSuit = "S" Then
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                ' Suit is copied from the discard field, which at this point equals the letter
                ' just tested.
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            ' The second discard is consulted only after every first-discard test in this block
            ' has failed.
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
        End If
        ' Hearts as trump: spades take the place hearts held in the spade-trump block, with the
        ' same first-then-second order.
        If DataVariables.PlayTrumpSuit = "H" Then
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
        End If
        ' Clubs as trump: the non-trump suits are checked as hearts, spades, diamonds for each
        ' discard.
        If DataVariables.PlayTrumpSuit = "C" Then
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
        End If
        ' Diamonds as trump is the last block; if PlayTrumpSuit is none of the four letters, no
        ' block runs and both outputs stay empty.
        If DataVariables.PlayTrumpSuit = "D" Then
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If
        End If
    End Sub

End Module
