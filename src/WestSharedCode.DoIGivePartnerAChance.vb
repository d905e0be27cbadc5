' Works out which non-trump suit West prefers and whether to lead it, reading only shared
' DataVariables fields and writing only the two ByRef outputs. It runs three stages, and each
' returns at its first match. The first stage compares West's lowest or highest remaining card
' with declarer's in spades, hearts, clubs and then diamonds. The second stage exits early when
' East has recorded no discard suit. The third stage, for a suit contract only, checks East's
' first and then second discard suit, then falls back to West's first held side suit once North
' and South are each marked out of, or having discarded on, trumps. Because every hit exits, block
' order is priority order, and in notrump the third stage has no branch.
Partial Module WestSharedCode
    ''' <summary>
    ''' The caller gets one of three results: both strings empty, Answer "" with a suit letter in
    ''' Suit, or Answer "Y" with a suit letter. Answer is only ever "" or "Y". Suit is "", S, H, C
    ''' or D, and when it is copied from an East discard field that field has already been matched
    ''' against one of those letters.
    ''' </summary>
    Public Sub WestDoIGivePartnerAChance(ByRef Answer As String, ByRef Suit As String)
        ' Both outputs are reset first because they are ByRef. Every path that exits without
        ' assigning them, including falling off the end of the sub, must hand back empty strings
        ' rather than the values the caller passed in.
        Answer = ""
        Suit = ""

        ' West's 2nd call (tricks 2-3)

        ' do I prefer spades, hearts, clubs or diamonds
        If DataVariables.PlayTrumpSuit <> "S" And DataVariables.WestTotalSpadeCount > 0 Then
            ' Stage one for spades runs only when spades are not trumps and West holds at least
            ' one spade. The notrump branch and the Else branch make the same two comparisons; the
            ' only difference is that notrump passes over a singleton.
            If DataVariables.PlayTrumpSuit = "N" Then
                ' In notrump a lone spade leaves this block without setting anything, so control
                ' moves on to hearts. In a suit contract the singleton is not excluded and still
                ' reaches the comparisons in the Else branch.
                If DataVariables.WestTotalSpadeCount = 1 Then
                    ' do nothing
                Else
                    ' Direction "D" compares the lowest remaining cards. Example: West's lowest
                    ' spade value 3 equals declarer's lowest spade value 3, so the sub returns
                    ' Answer "" with Suit "S". With 3 against 5 nothing is set, and since the
                    ' direction is not "U" the hearts block is next.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "S"
                            Exit Sub
                        End If
                    End If
                    ' Direction "U" uses the highest remaining values instead. A direction other
                    ' than "U" or "D" fires neither test, so this stage can never return for it.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "S"
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' This is the suit-contract path for spades, with the same comparisons and no
                ' singleton check. A single spade whose value equals declarer's lowest (for "D")
                ' or highest (for "U") still returns Suit "S".
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Hearts repeat the spade test using the heart fields. This block is reached only when no
        ' spade comparison matched, so a spade match always beats an equal heart match.
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' A singleton heart in notrump is skipped exactly as a singleton spade is.
                If DataVariables.WestTotalHeartCount = 1 Then
                    ' do nothing
                Else
                    ' Example for "D": West's lowest heart 2 and declarer's lowest heart 2 are
                    ' equal, so the result is Answer "" with Suit "H".
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "H"
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' The suit-contract hearts path makes the same two comparisons, singleton
                ' included.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Clubs are third in priority, so a hit here means no spade or heart comparison matched.
        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' A singleton club in notrump is skipped and control moves on to diamonds.
                If DataVariables.WestTotalClubCount = 1 Then
                    ' do nothing
                Else
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                    ' Example for "U": West's highest club 11 and declarer's highest club 13
                    ' differ, so nothing is set and the diamonds block runs next.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' The suit-contract clubs path has no singleton check.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Diamonds are the last suit in stage one. If nothing matches here, both outputs are still
        ' empty when stage two runs.
        If DataVariables.PlayTrumpSuit <> "D" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' A singleton diamond in notrump is skipped. In notrump this is the last chance
                ' for a non-empty result, because stage three has no notrump branch.
                If DataVariables.WestTotalDiamondCount = 1 Then
                    ' do nothing
                Else
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "D"
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.WestHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                            Answer = ""         ' give partner a chance
                            Suit = "D"
                            Exit Sub
                        End If
                    End If
                End If
            Else
                ' The suit-contract diamonds path makes the same lowest or highest comparison
                ' against declarer's diamond values.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "D"
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' West preferred no suit
        If DataVariables.EastFirstCardSuitDiscard = "" And DataVariables.EastSecondCardSuitDiscard = "" Then
            ' When neither East discard field holds anything, the sub returns with both outputs
            ' empty for every trump suit. The later fallbacks based on North and South therefore
            ' never run in that case, even if both are out of trumps.
            Exit Sub
        End If

        ' West prefers one suit
        If DataVariables.PlayTrumpSuit = "S" Then
            ' East's 1st discard in hearts (West, hearts)
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' Stage three with spades as trumps starts with East's first discard in hearts,
                ' where West holds hearts. Unlike stage one, West's card is compared with the
                ' second-highest or second-lowest heart still in play, not with declarer's card.
                If DataVariables.PlayHandDirection = "U" Then
                    ' Example for "U": West's highest heart 12 equals the second-highest heart
                    ' remaining, 12, so the sub returns Answer "" with Suit "H". With 10 against
                    ' 12 the "D" test cannot fire, so the result becomes Answer "Y".
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' For "D", a match means West's lowest heart equals the second-lowest heart still
                ' in play.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' Reaching this point means West holds East's first discard suit and neither
                ' comparison held, so West answers "Y" in that suit. Once this block is entered it
                ' always returns, so East's second discard is never examined.
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in clubs (West, clubs)
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' East's first discard in clubs gets the same three-way outcome as hearts. A first
                ' discard in spades, the trump suit, matches none of these three blocks, and
                ' checking moves on to the second discard.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' This "Y" for clubs is reached when West holds clubs and neither the "U" nor the
                ' "D" comparison held.
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in diamonds (West, diamonds)
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A first discard in diamonds is checked last among the first-discard blocks; only
                ' one of these three can match, since the field holds a single value.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' This is the diamond "Y" result, with Suit copied from East's first discard
                ' field, which is known here to be "D".
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in hearts (West, hearts)
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' East's second discard is examined only when the first did not match a suit West
                ' holds. Example: the first discard is "C" but West is void in clubs, and the
                ' second is "H" with West holding hearts, so this block decides.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in clubs (West, clubs)
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' A second discard in clubs follows the same rule: a match with the second-highest
                ' or second-lowest club gives an empty Answer, otherwise "Y".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in diamonds (West, diamonds)
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A second discard in diamonds is the last discard-based check when spades are
                ' trumps.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' If this block is entered it always returns, so the North and South fallback
                ' below runs only when neither discard matched a suit West holds.
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' neither North or South have spades at this point
            If (DataVariables.NorthOutOfSpades = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y") And (DataVariables.SouthOutOfSpades = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") Then

                ' West's 3rd call (tricks 2-3-4) when expensive cards are being discarded on spades
                If DataVariables.WestTotalHeartCount > 0 Then
                    ' This fallback runs when both discards missed and North and South are each
                    ' out of spades or have discarded on spades. West takes the first side suit it
                    ' holds, in the order hearts, clubs, diamonds, always with Answer "Y".
                    Answer = "Y"
                    Suit = "H"
                    Exit Sub
                End If

                ' Clubs are taken only when West has no hearts.
                If DataVariables.WestTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = "C"
                    Exit Sub
                End If

                ' If West holds no diamonds either, nothing is assigned, the later trump tests are
                ' false, and the sub ends with the empty values set at the start.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = "D"
                    Exit Sub
                End If

            End If
        End If

        ' With hearts as trumps, stage three has the same structure, but East's discards are
        ' scanned in the order spades, clubs, diamonds, the first discard before the second.
        If DataVariables.PlayTrumpSuit = "H" Then
            ' East's 1st discard in spades (West, spades)
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' Example for "U": West's highest spade 13 equals the second-highest spade
                ' remaining, 13, so the result is Answer "" with Suit "S".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' West holds spades, East discarded a spade first, and neither comparison held, so
                ' the answer is "Y" in spades.
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in clubs (West, clubs)
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' East's first discard in clubs is handled the same way: an equal second-highest
                ' or second-lowest club gives an empty Answer, otherwise "Y".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in diamonds (West, diamonds)
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A first discard in diamonds is the last first-discard check under hearts trumps.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in spades (West, spades)
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' The second discard is reached only when the first discard was hearts (trumps),
                ' empty, or a suit West has none of.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in clubs (West, clubs)
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' A second discard in clubs is checked after a second discard in spades.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in diamonds (West, diamonds)
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A second discard in diamonds, with West holding diamonds, always returns from
                ' this block.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' neither North or South have hearts at this point
            If (DataVariables.NorthOutOfHearts = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y") And (DataVariables.SouthOutOfHearts = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") Then

                ' This fallback applies with hearts trumps once North and South are each out of
                ' hearts or have discarded on hearts. West's side suits are tried in the order
                ' spades, clubs, diamonds.
                If DataVariables.WestTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = "S"
                    Exit Sub
                End If

                ' Clubs are taken only when West holds no spades.
                If DataVariables.WestTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = "C"
                    Exit Sub
                End If

                ' If West has no diamonds either, the sub ends with empty outputs.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = "D"
                    Exit Sub
                End If

            End If

        End If

        ' With clubs as trumps, East's discards are scanned in the order spades, hearts, diamonds.
        If DataVariables.PlayTrumpSuit = "C" Then
            ' East's 1st discard in spades (West, spades)
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' Example for "D": West's lowest spade 4 against the second-lowest spade
                ' remaining, 6, is not equal, and the "U" test cannot apply, so the result is
                ' Answer "Y" with Suit "S".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' This "Y" for East's first discard in spades is reached when neither comparison
                ' held.
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in hearts (West, hearts)
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' East's first discard in hearts under clubs trumps uses the heart fields.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in diamonds (West, diamonds)
            If DataVariables.EastFirstCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A first discard in diamonds is the last first-discard check under clubs trumps.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in spades (West, spades)
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' The second discard is used only if the first missed, for example a first discard
                ' in clubs, which no block here tests.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in hearts (West, hearts)
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' A second discard in hearts is checked after a second discard in spades.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in diamonds (West, diamonds)
            If DataVariables.EastSecondCardSuitDiscard = "D" And DataVariables.WestTotalDiamondCount > 0 Then
                ' A second discard in diamonds is the final discard-based check for clubs trumps.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' neither North or South have clubs at this point
            If (DataVariables.NorthOutOfClubs = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y") And (DataVariables.SouthOutOfClubs = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") Then

                ' With clubs trumps, the fallback order is hearts, then spades, then diamonds,
                ' unlike the spades-first order used when hearts are trumps.
                If DataVariables.WestTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = "H"
                    Exit Sub
                End If

                ' Spades are taken only when West has no hearts.
                If DataVariables.WestTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = "S"
                    Exit Sub
                End If

                ' With no diamonds either, nothing is set and the outputs stay empty.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    Answer = "Y"
                    Suit = "D"
                    Exit Sub
                End If

            End If

        End If

        ' With diamonds as trumps, East's discards are scanned in the order spades, hearts, clubs.
        If DataVariables.PlayTrumpSuit = "D" Then
            ' East's 1st discard in spades (West, spades)
            If DataVariables.EastFirstCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' Example for "U": West's highest spade 12 equals the second-highest spade
                ' remaining, 12, so the result is Answer "" with Suit "S".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                ' West holds the discarded spades but matched neither neighbour value, so the
                ' answer is "Y" in spades.
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in hearts (West, hearts)
            If DataVariables.EastFirstCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' East's first discard in hearts follows the same three-way outcome.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 1st discard in clubs (West, clubs)
            If DataVariables.EastFirstCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' A first discard in clubs is the last first-discard check under diamonds trumps;
                ' a discard in diamonds matches none of these.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastFirstCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastFirstCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in spades (West, spades)
            If DataVariables.EastSecondCardSuitDiscard = "S" And DataVariables.WestTotalSpadeCount > 0 Then
                ' The second-discard checks start with spades.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in hearts (West, hearts)
            If DataVariables.EastSecondCardSuitDiscard = "H" And DataVariables.WestTotalHeartCount > 0 Then
                ' A second discard in hearts is checked only after a second discard in spades did
                ' not apply.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' East's 2nd discard in clubs (West, clubs)
            If DataVariables.EastSecondCardSuitDiscard = "C" And DataVariables.WestTotalClubCount > 0 Then
                ' A second discard in clubs is the final discard-based check; this block always
                ' returns once entered.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Answer = ""         ' give partner a chance
                        Suit = DataVariables.EastSecondCardSuitDiscard
                        Exit Sub
                    End If
                End If
                Answer = "Y"
                Suit = DataVariables.EastSecondCardSuitDiscard
                Exit Sub
            End If

            ' neither North or South have diamonds at this point
            If (DataVariables.NorthOutOfDiamonds = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y") And (DataVariables.SouthOutOfDiamonds = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") Then

                ' With diamonds trumps, the fallback order is hearts, clubs, spades, and it
                ' applies only when North and South are each out of diamonds or have discarded on
                ' them.
                If DataVariables.WestTotalHeartCount > 0 Then
                    Answer = "Y"
                    Suit = "H"
                    Exit Sub
                End If

                ' Clubs are taken only when West holds no hearts.
                If DataVariables.WestTotalClubCount > 0 Then
                    Answer = "Y"
                    Suit = "C"
                    Exit Sub
                End If

                ' This is the last option: without spades, West's outputs remain the empty strings
                ' set at the start.
                If DataVariables.WestTotalSpadeCount > 0 Then
                    Answer = "Y"
                    Suit = "S"
                    Exit Sub
                End If

            End If

        End If

    End Sub

End Module
