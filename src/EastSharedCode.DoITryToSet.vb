' Decides whether East should interfere with declarer's play, and in which suit, but only when the
' winning bid level is exactly one more than the tricks East-West have won. It reports through two
' ByRef strings, and it exits at the first rule that fires, so the order of the checks is also
' their priority. First it scans the non-trump suits in the order spades, hearts, clubs, diamonds.
' It looks for a suit where East's lowest (direction "D") or highest (direction "U") remaining
' card value equals declarer's, and a hit sets only Suit. Failing that, it returns Answer "Y" with
' the first suit West recorded as a discard that is not trump and that East still holds. All
' inputs are read from DataVariables, and nothing there is changed.
Option Strict Off
Option Explicit On

Partial Module EastSharedCode

    ''' <summary>
    ''' Answer comes back as "" with a suit letter for a card-value match, "Y" with a suit letter
    ''' for a discard-suit lead, or "" with "" when no rule applies.
    ''' </summary>
    Public Sub EastDoITryToSet(ByRef Answer As String, ByRef Suit As String)

        'This sub routine will determine if East should interfere with
        'the play of Declarer's hand

        Answer = ""
        ' Both outputs are cleared before any test, so every early exit leaves the caller with two
        ' empty strings rather than values from a previous call.
        Suit = ""
        ' Only an exact difference of one passes, so a bid level of 4 with 3 East-West tricks
        ' continues, while 3 tricks at level 5 (difference 2) or 4 tricks at level 4 (difference
        ' 0) exits at once.
        If DataVariables.WinningBidLevel - DataVariables.TricksWonByEastWest = 1 Then
        Else
            ' Leaving here skips both the card-value rules and the discard rules.
            Exit Sub
        End If

        ' A suit is considered only when it is not trump and East still holds cards in it;
        ' declarer's count in the suit is not tested. If PlayTrumpSuit matches none of the four
        ' letters, every suit East holds is eligible here.
        If DataVariables.PlayTrumpSuit <> "S" And DataVariables.EastTotalSpadeCount > 0 Then
            ' Direction "D" compares lowest remaining values and "U" compares highest. Any other
            ' direction value skips both comparisons in all four suits, so only the discard rules
            ' can then apply.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    ' Answer stays empty on this path, which is the only thing that tells the
                    ' caller this suit came from a card-value match and not from a partner's
                    ' discard.
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
            ' The two direction tests are independent Ifs, but only one of them can be true for a
            ' single direction value.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If

        ' Hearts are reached only if no spade match exited above, so with equal matches in several
        ' suits spades wins, then hearts, clubs and diamonds.
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.EastTotalHeartCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If

        ' Same test for clubs, with the same exit-on-first-match behaviour.
        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.EastTotalClubCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        ' Diamonds are checked last; if they do not match either, control falls through to the
        ' discard rules with both outputs still empty.
        If DataVariables.PlayTrumpSuit <> "D" And DataVariables.EastTotalDiamondCount > 0 Then
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        'Otherwise look for a discard of the partner's suit
        If DataVariables.WestFirstCardSuitDiscard = "" And DataVariables.WestSecondCardSuitDiscard = "" Then
        Else
            'If Spades is Trump
            If DataVariables.PlayTrumpSuit = "S" Then
                ' Each trump block tests only the three non-trump suits, so a discard in the trump
                ' suit is never chosen. If PlayTrumpSuit is none of S, H, C or D, no block runs
                ' and the sub ends with empty outputs.
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    ' Suit is copied from the discard variable, which the condition has already
                    ' proved equals the tested letter.
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                ' The second discard is examined only after all three first-discard tests fail.
                ' For example, with spades trump, a first discard of "S" and a second of "C" with
                ' East holding clubs, the result is "Y" and "C".
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
            'If Hearts is Trump
            If DataVariables.PlayTrumpSuit = "H" Then
                ' With hearts trump the same two-pass order applies over spades, clubs and
                ' diamonds.
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
            'If Clubs is Trump
            If DataVariables.PlayTrumpSuit = "C" Then
                ' With clubs trump the candidates are spades, hearts and diamonds.
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
            'If Diamonds is Trump
            If DataVariables.PlayTrumpSuit = "D" Then
                ' With diamonds trump the candidates are spades, hearts and clubs.
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                ' This is the last rule; if it fails, Answer and Suit stay empty from the start of
                ' the sub.
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
            End If
        End If

    End Sub

End Module
