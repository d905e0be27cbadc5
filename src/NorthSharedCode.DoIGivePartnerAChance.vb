' Picks a suit for North from the shared play state in DataVariables and returns the choice
' through two ByRef strings: Suit holds a suit letter and Answer holds either "Y" or an empty
' string. The routine only reads DataVariables and assigns nothing but its two parameters, so the
' trump suit, direction flag, per-suit counts and remaining high and low values must be current
' before it is called. It runs in two stages. The first scans the side suits, comparing North's
' remaining extreme card with declarer's. The second is driven by the suits South has discarded
' and by whether East and West are both void in trumps or have discarded on them; the first rule
' that matches sets the outputs and exits.
Partial Module NorthSharedCode

    ''' <summary>
    ''' Three outcomes reach the caller. Both outputs empty means no rule fired. An empty Answer
    ''' with a suit letter comes from an equal-value test, either against declarer in the first
    ''' stage or against the second-highest or second-lowest card in play in the discard stage. "Y"
    ''' with a suit letter comes from a South discard rule that failed its equal-value test, or from
    ''' the trump-exhaustion fallback. A caller therefore has to test Suit as well as Answer to tell
    ''' the first two cases apart.
    ''' </summary>
    Sub NorthDoIGivePartnerAChance(ByRef Answer As String, ByRef Suit As String)

        ' Both parameters are ByRef, so they are cleared first. Exits that assign nothing, such as
        ' the empty-discard guard and falling off the end, then report both outputs empty instead
        ' of leaving whatever the caller passed in.
        Answer = ""
        Suit = ""

        ' The whole spade test is skipped when spades are trumps or North holds no spades, and
        ' control falls straight into the hearts block. For example, with hearts trumps and a
        ' North spade count of 3 the test runs; with a count of 0 it does not.
        If DataVariables.PlayTrumpSuit <> "S" And DataVariables.NorthTotalSpadeCount > 0 Then
            ' This singleton skip applies only when PlayTrumpSuit is "N". With a count of 1 the
            ' GoTo jumps past the spade comparisons; with 2 or more they run. In a suit contract a
            ' singleton side suit is still tested.
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.NorthTotalSpadeCount = 1 Then GoTo Hearts
            End If

            ' With direction "D" the lowest remaining values are compared. If North's lowest spade
            ' and declarer's lowest spade are both 4, Suit becomes "S" with an empty Answer and
            ' the routine ends. Otherwise control continues to the "U" check, which cannot also
            ' match because the flag holds only one value.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If

            ' With direction "U" the highest remaining values are compared instead. If the flag is
            ' neither "D" nor "U", no comparison fires and the suit is passed over.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If

' This point is reached by falling through from the spade block or by the singleton jump. Suits
' are tried in the fixed order spades, hearts, clubs, diamonds, so when several suits would match,
' the earliest one in that order wins.
Hearts:

        ' The hearts block has the same shape as the spade block. It is bypassed when hearts are
        ' trumps or North has no hearts.
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.NorthTotalHeartCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' In no-trump a singleton heart jumps to the clubs block without any comparison.
                If DataVariables.NorthTotalHeartCount = 1 Then GoTo Clubs
            End If

            ' The hearts lowest-value match for direction "D" gives Suit "H" with an empty Answer.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If

            ' The hearts highest-value match for direction "U" gives the same kind of result.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                    Answer = ""
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If

' This point is reached after hearts produced no match, or directly through the no-trump singleton
' jump.
Clubs:

        ' The clubs block is bypassed when clubs are trumps or North has no clubs.
        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.NorthTotalClubCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' In no-trump a singleton club jumps to the diamonds block.
                If DataVariables.NorthTotalClubCount = 1 Then GoTo Diamonds
            End If

            ' A clubs lowest-value match against declarer, under direction "D", returns "C" with
            ' an empty Answer.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If

            ' A clubs highest-value match against declarer, under direction "U", returns "C" with
            ' an empty Answer.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                    Answer = ""
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

' Diamonds is the last suit in the declarer-comparison scan. A non-match here falls through into
' the discard stage.
Diamonds:

        ' The diamonds block is bypassed when diamonds are trumps or North has no diamonds.
        If DataVariables.PlayTrumpSuit <> "D" And DataVariables.NorthTotalDiamondCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                ' In no-trump a singleton diamond jumps straight to the discard stage.
                If DataVariables.NorthTotalDiamondCount = 1 Then GoTo Discards
            End If

            ' A diamonds lowest-value match under direction "D" returns "D" with an empty Answer.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If

            ' A diamonds highest-value match under direction "U" returns "D" with an empty Answer.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                    Answer = ""
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

' Control arrives here only if no side suit matched declarer's extreme card. From this point the
' choice depends on South's discards and on the opponents' trump holdings, and the comparisons are
' made against values across the play instead of against declarer.
Discards:

        ' When South has recorded no discard suit at all, the routine ends with both outputs still
        ' empty. In Visual Basic a Nothing string also compares equal to "" with =, so an unset
        ' field takes this exit too.
        If DataVariables.SouthFirstCardSuitDiscard = "" And DataVariables.SouthSecondCardSuitDiscard = "" Then
            Exit Sub
        End If

            ' Only one of the four trump sections below can run, because each tests a different
            ' PlayTrumpSuit value. There is no section for "N", so in no-trump with a recorded
            ' discard the routine ends with empty outputs.
            If DataVariables.PlayTrumpSuit = "S" Then
                ' South's first discard is checked before the second. A discard suit counts only
                ' if North still holds cards in it; a heart discard with a North heart count of 0
                ' falls through to the club and diamond tests and then to the second discard.
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    ' Under "U", North's highest heart is compared with the second-highest heart
                    ' remaining in play. If both are 12, the suit is returned with an empty Answer
                    ' instead of "Y".
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' Under "D", North's lowest heart is compared with the second-lowest heart
                    ' remaining in play, and equality again gives an empty Answer.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' When neither equality holds, or the direction flag is neither "U" nor "D",
                    ' the discard suit is returned with Answer "Y".
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in clubs follows the same three-way rule: equal highest or
                ' lowest gives an empty Answer, and anything else gives "Y".
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' This is the club fallback outcome for the first discard.
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in diamonds is the last side suit checked for the first discard
                ' under spade trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' This is the diamond fallback outcome for the first discard.
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard is used only when the first discard named no suit North
                ' holds. For example, if the first discard is "H" with no North hearts and the
                ' second is "C" with 2 North clubs, clubs are evaluated here.
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' This is the heart fallback for the second discard; Suit is copied from the
                    ' second discard field.
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' A second discard in clubs is evaluated with the same highest or lowest test
                ' against the values in play.
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' A second discard in diamonds is the last discard test before the
                ' trump-exhaustion fallback.
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' This rule fires only if each of East and West is either out of spades or has
                ' discarded on spades. It then picks the first side suit North holds in the order
                ' hearts, clubs, diamonds, always with Answer "Y" and no value comparison. If
                ' North holds none of them, control falls out of the section and both outputs stay
                ' empty.
                If (DataVariables.EastOutOfSpades = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y") And
                (DataVariables.WestOutOfSpades = "Y" Or DataVariables.WestHasDiscardedOnSpades = "Y") Then
                    ' Hearts come first in the spade-trump fallback.
                    If DataVariables.NorthTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If

                    ' Clubs are taken only if North has no hearts.
                    If DataVariables.NorthTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If

                    ' Diamonds are the last choice. If this fails too, North holds only spades and
                    ' nothing is chosen.
                    If DataVariables.NorthTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' The hearts-trump section mirrors the spade-trump section, with spades, clubs and
            ' diamonds as the side suits checked against South's discards.
            If DataVariables.PlayTrumpSuit = "H" Then
                ' A first discard in spades is checked only if North still holds spades, and uses
                ' the highest or lowest test against the spade values in play.
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' A spade discard that fails both equality tests returns spades with "Y".
                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in clubs under heart trumps follows the same rule.
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in diamonds under heart trumps follows the same rule.
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in spades is reached only when the first discard named no
                ' suit North holds.
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    ' This is the spade fallback outcome for the second discard.
                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in clubs is evaluated with the same highest or lowest test.
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in diamonds is the final discard test for heart trumps.
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' This fires when both opponents are void in hearts or have discarded on hearts.
                ' Side suits are tried in the order spades, clubs, diamonds.
                If (DataVariables.EastOutOfHearts = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y") And
                    (DataVariables.WestOutOfHearts = "Y" Or DataVariables.WestHasDiscardedOnHearts = "Y") Then
                    ' Spades are preferred in the heart-trump fallback.
                    If DataVariables.NorthTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                        Exit Sub
                    End If

                    ' Clubs are taken only when North has no spades.
                    If DataVariables.NorthTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If

                    ' Diamonds come last. North holding only hearts leaves both outputs empty.
                    If DataVariables.NorthTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' The clubs-trump section checks South's discards among spades, hearts and diamonds,
            ' in that order for each discard.
            If DataVariables.PlayTrumpSuit = "C" Then
                ' A first discard in spades uses the same equal-value test and the same "Y"
                ' fallback as the other sections.
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in hearts under club trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in diamonds under club trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in spades applies only after the first discard matched no
                ' suit North holds.
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in hearts under club trumps.
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in diamonds is the last discard check before the club-trump
                ' fallback.
                If DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' This fires when both East and West are void in clubs or have discarded on clubs.
                ' The side-suit order here is hearts, spades, diamonds, which differs from the
                ' spade-trump order.
                If (DataVariables.EastOutOfClubs = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y") And
                    (DataVariables.WestOutOfClubs = "Y" Or DataVariables.WestHasDiscardedOnClubs = "Y") Then
                    ' Hearts are preferred first.
                    If DataVariables.NorthTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If

                    ' Spades are used only without hearts.
                    If DataVariables.NorthTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                        Exit Sub
                    End If

                    ' Diamonds are used only when North holds neither hearts nor spades.
                    If DataVariables.NorthTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' The diamonds-trump section checks South's discards among spades, hearts and clubs.
            If DataVariables.PlayTrumpSuit = "D" Then
                ' A first discard in spades under diamond trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in hearts under diamond trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' A first discard in clubs under diamond trumps.
                If DataVariables.SouthFirstCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in spades, considered after the first discard produced
                ' nothing.
                If DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in hearts under diamond trumps.
                If DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The second discard in clubs is the last discard check in the routine.
                If DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.SouthSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If

                    Answer = "Y"
                    Suit = DataVariables.SouthSecondCardSuitDiscard
                    Exit Sub
                End If

                ' This fires when both opponents are void in diamonds or have discarded on
                ' diamonds. The order is hearts, clubs, spades.
                If (DataVariables.EastOutOfDiamonds = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y") And
                    (DataVariables.WestOutOfDiamonds = "Y" Or DataVariables.WestHasDiscardedOnDiamonds = "Y") Then
                    ' Hearts are preferred first.
                    If DataVariables.NorthTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If

                    ' Clubs are next when North has no hearts.
                    If DataVariables.NorthTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If

                    ' Spades are the last option. If North holds only diamonds, the routine ends
                    ' with both outputs empty.
                    If DataVariables.NorthTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                        Exit Sub
                    End If
                End If
            End If

    End Sub

End Module
