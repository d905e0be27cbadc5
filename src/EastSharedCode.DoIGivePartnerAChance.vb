' Picks a suit for the East hand and sets a "Y" or empty flag, reading only shared DataVariables
' values and returning both results through its two ByRef arguments. Control runs in two stages.
' First, East's non-trump suits are scanned in spade, heart, club, diamond order, and East's
' lowest or highest remaining card in each is compared with the declarer's, depending on
' PlayHandDirection; the first equal pair returns that suit with an empty Answer. If nothing
' matches and West has a recorded first or second discard suit, a block chosen by the trump suit
' checks those discard suits, then falls back to any non-trump suit East holds once North and
' South are both flagged out of trumps or discarding on them. The routine declares no state of its
' own, so every count, card value and flag it reads must already be current when it is called.
Partial Module EastSharedCode

    ''' <summary>
    ''' On return, Suit is "" or one of "S", "H", "C", "D", and Answer is "" or "Y". Both empty
    ''' means no suit was chosen. A suit with an empty Answer comes from an equal-value match.
    ''' Answer "Y" comes from a West discard suit whose values did not match, or from the trump
    ''' fallback. Callers therefore have to test Suit as well as Answer, because an empty Answer
    ''' alone does not mean nothing was found.
    ''' </summary>
    Public Sub EastDoIGivePartnerAChance(ByRef Answer As String, ByRef Suit As String)

        ''if you are the east hand and you have no lines of discard, then give the
        ''the declarer someway to make easy discards

        Answer = ""
        ' Both outputs are cleared before any test can exit, so values the caller passed in never
        ' leak through; when no rule below fires, the routine simply ends with both still empty.
        Suit = ""

        ' The spade block is skipped entirely when spades are the trump suit or East holds no
        ' spades, so the first stage never returns the trump suit or a suit East cannot play.
        If DataVariables.PlayTrumpSuit <> "S" And DataVariables.EastTotalSpadeCount > 0 Then
            ' The singleton skip below applies only when PlayTrumpSuit is "N"; with a suit as
            ' trumps, a single card in a side suit still goes through the value comparisons.
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.EastTotalSpadeCount = 1 Then
                    ' For example, with trumps "N" and EastTotalSpadeCount equal to 1, control
                    ' jumps straight to the heart test, even if East's spade values equal the
                    ' declarer's.
                    GoTo Heartline
                End If
            End If
            ' Direction "D" compares lowest remaining values and "U" compares highest.
            ' PlayHandDirection holds a single value, so at most one of the two tests can fire,
            ' and any other value fires neither and lets the suit fall through.
            If DataVariables.PlayHandDirection = "D" Then
                ' Example: if East's lowest remaining spade value and the declarer's lowest
                ' remaining spade value are both 4, spades are chosen here and no later suit is
                ' looked at.
                If DataVariables.EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    ' Answer stays empty on purpose: a chosen suit with an empty Answer is how
                    ' this first stage's result differs from the "Y" results of the West-discard
                    ' stage.
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
            ' The "U" test is reached only when the "D" test did not exit. Because the direction
            ' cannot be both, this is in effect an either-or on PlayHandDirection.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                    Answer = ""
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
' The label is reached either by falling out of the spade block or through the singleton jump, and
' both paths give the same result: spades are simply not chosen.
Heartline:

        ' The heart block repeats the spade pattern: skipped when hearts are trumps or East has
        ' none, with singletons passed over only under trumps "N".
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.EastTotalHeartCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.EastTotalHeartCount = 1 Then
                    GoTo Clubline
                End If
            End If
            ' Hearts are compared with the declarer's hearts in the same way, so a heart match is
            ' possible only after spades failed to match or were skipped.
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
' The clubs test comes third in order, so when both spades and clubs would match, spades win.
Clubline:

        ' The club block is skipped when clubs are trumps or East holds no clubs.
        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.EastTotalClubCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.EastTotalClubCount = 1 Then
                    GoTo Diamondline
                End If
            End If
            ' Example: direction "D", East's lowest club value 6 and the declarer's lowest club
            ' value 6 give Suit "C" with an empty Answer.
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
' The diamond test is last in the first stage; a match here means no earlier non-trump suit
' matched.
Diamondline:

        ' When diamonds are trumps or East has none, this block is skipped and control goes
        ' straight to the West-discard stage.
        If DataVariables.PlayTrumpSuit <> "D" And DataVariables.EastTotalDiamondCount > 0 Then
            If DataVariables.PlayTrumpSuit = "N" Then
                If DataVariables.EastTotalDiamondCount = 1 Then
                    ' Jumping to Endline has the same effect as falling out of the diamond block;
                    ' the only point is to skip a singleton diamond under trumps "N".
                    GoTo Endline
                End If
            End If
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
' The second stage is reached only when no suit matched above, so Answer and Suit are still both
' empty here.
Endline:

        ' The empty Then branch means that when West has neither a first nor a second discard suit
        ' recorded, the routine ends with both outputs empty. One non-empty discard suit is enough
        ' to enter the Else branch.
        If DataVariables.WestFirstCardSuitDiscard = "" And DataVariables.WestSecondCardSuitDiscard = "" Then
        Else
            ' Exactly one of the four trump blocks can run, because PlayTrumpSuit holds one value.
            ' Trumps "N" has no block here, so under "N" this stage never sets anything, even when
            ' West has discarded.
            If DataVariables.PlayTrumpSuit = "S" Then
                ' West's first discard suit is tested against each non-trump suit in turn, and
                ' only when East holds that suit. A first discard equal to the trump suit matches
                ' none of these tests and falls through to the second-discard tests.
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    ' Here East's card is compared with PlaySecondHighestRemainingHeartValue
                    ' instead of the declarer's value; equality returns the suit with an empty
                    ' Answer, just like a first-stage match.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    ' Under "D", the lowest card is compared with
                    ' PlaySecondLowestRemainingHeartValue. Example: East lowest 3 and second
                    ' lowest 3 give hearts with Answer empty.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    ' The suit West discarded is returned with "Y" whenever neither comparison
                    ' held, including when PlayHandDirection is neither "U" nor "D". Example: "D",
                    ' East lowest 3, second lowest 5 gives Answer "Y", Suit "H".
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                ' Each first-discard test exits on a match, so at most one suit from the first
                ' discard is ever returned, and the club test matters only when the first discard
                ' is "C".
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                ' The diamond test on the first discard is the last chance for the first discard;
                ' if East lacks the discarded suit, control moves on to the second discard.
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If

                ' Second-discard tests run only after every first-discard test failed, so the
                ' first discard takes priority. Example: first discard "C" with East holding no
                ' clubs, and second discard "H" with East holding hearts, gives hearts.
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                ' The second-discard club test uses the same rules as the first-discard one:
                ' compare with the second-ranked remaining value, returning an empty Answer when
                ' they are equal and "Y" otherwise.
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                ' This is the last test tied to a West discard suit under spade trumps; after it,
                ' only the trump-exhaustion fallback can still pick a suit.
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If

                ' North counts as done with trumps when either its out-of-spades flag or its
                ' discarded-on-spades flag is exactly "Y", and South likewise; both must count.
                ' Any other flag value, including "", counts as not done.
                If (DataVariables.NorthOutOfSpades = "Y" Or DataVariables.NorthHasDiscardedOnSpades = "Y") And (DataVariables.SouthOutOfSpades = "Y" Or DataVariables.SouthHasDiscardedOnSpades = "Y") Then

                    ' The fallback takes the first non-trump suit East holds, in heart, club,
                    ' diamond order, and sets "Y" without comparing any card values. If East holds
                    ' only spades, nothing is set.
                    If DataVariables.EastTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If

            End If

            ' The heart-trump block mirrors the spade one, with spades taking hearts' place among
            ' the side suits. A West discard of "H" therefore matches none of its tests.
            If DataVariables.PlayTrumpSuit = "H" Then
                ' The first discard is tested against spades, clubs and diamonds in that order,
                ' and each test still requires East to hold the suit.
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    ' As in the spade-trump block, a discard suit East holds becomes the answer
                    ' with "Y" unless East's edge card equals the second-ranked remaining card for
                    ' the current direction.
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If

                ' Second-discard tests under heart trumps are reached only when the first discard
                ' matched none of the three side-suit tests or East lacks that suit.
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If

                ' This fallback needs both North and South flagged out of hearts or discarding on
                ' hearts. It then prefers spades, then clubs, then diamonds, using only East's
                ' counts.
                If (DataVariables.NorthOutOfHearts = "Y" Or DataVariables.NorthHasDiscardedOnHearts = "Y") And (DataVariables.SouthOutOfHearts = "Y" Or DataVariables.SouthHasDiscardedOnHearts = "Y") Then

                    If DataVariables.EastTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If

            End If

            ' The club-trump block checks side suits in spade, heart, diamond order for each West
            ' discard, with the same equal-value and "Y" outcomes.
            If DataVariables.PlayTrumpSuit = "C" Then
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                ' The heart test on the first discard under club trumps comes after the spade
                ' test, so a first discard of "H" is checked only when it is not "S".
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second-discard tests under club trumps follow the same spade, heart, diamond
                ' order and apply only after every first-discard test failed.
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If

                ' The club fallback's order is heart, spade, diamond, which differs from the
                ' side-suit order used for the discard tests above it.
                If (DataVariables.NorthOutOfClubs = "Y" Or DataVariables.NorthHasDiscardedOnClubs = "Y") And (DataVariables.SouthOutOfClubs = "Y" Or DataVariables.SouthHasDiscardedOnClubs = "Y") Then

                    If DataVariables.EastTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalDiamondCount > 0 Then
                        Answer = "Y"
                        Suit = "D"
                        Exit Sub
                    End If
                End If

            End If

            ' The diamond-trump block checks side suits in spade, heart, club order for each West
            ' discard, and a discard of "D" matches none of them.
            If DataVariables.PlayTrumpSuit = "D" Then
                If DataVariables.WestFirstCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestFirstCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestFirstCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestFirstCardSuitDiscard
                    Exit Sub
                End If

                ' The second-discard checks under diamond trumps are the last suit-specific rules
                ' before the trump-exhaustion fallback.
                If DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If
                If DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                            Answer = ""
                            Suit = DataVariables.WestSecondCardSuitDiscard
                            Exit Sub
                        End If
                    End If
                    Answer = "Y"
                    Suit = DataVariables.WestSecondCardSuitDiscard
                    Exit Sub
                End If

                ' Both North and South must be flagged out of diamonds or discarding on diamonds;
                ' the fallback then prefers hearts, then clubs, then spades.
                If (DataVariables.NorthOutOfDiamonds = "Y" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y") And (DataVariables.SouthOutOfDiamonds = "Y" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") Then

                    If DataVariables.EastTotalHeartCount > 0 Then
                        Answer = "Y"
                        Suit = "H"
                        Exit Sub
                    End If
                    If DataVariables.EastTotalClubCount > 0 Then
                        Answer = "Y"
                        Suit = "C"
                        Exit Sub
                    End If
                    ' Spades are the last option. No exit is needed because execution reaches the
                    ' end of the routine, and if East holds no spades either, both outputs stay
                    ' empty.
                    If DataVariables.EastTotalSpadeCount > 0 Then
                        Answer = "Y"
                        Suit = "S"
                    Else
                    End If
                Else
                End If
            Else
            End If


        End If

    End Sub

End Module
