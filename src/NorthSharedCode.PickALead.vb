' Chooses the suit North leads next and writes it into the ByRef Ans as "S", "H", "C" or "D", or
' leaves it empty when no rule applies. Every input comes from shared DataVariables state: the
' winning bidder, the trump suit, North's count per suit, the highest and lowest remaining values,
' and "Y"/empty flags recording who has led, discarded on or trumped each suit. The caller
' therefore has to bring that state up to date before calling. Control runs through ordered rule
' groups: a defending branch for an East or West bidder in a trump contract, an Else branch for a
' North or South bidder, a block for trump value "N", a block shared by "N" and East/West
' contracts, and a closing North/South block. The first rule whose test passes returns at once, so
' the order of the blocks sets the priority between rules and between suits.
Partial Module NorthSharedCode

    ''' <summary>
    ''' Ans is the only output: after the call it holds one suit letter, "S", "H", "C" or "D", or an
    ''' empty string meaning none of the rules matched.
    ''' </summary>
    Public Sub NorthPickALead(ByRef Ans As String)

        ' Cleared first so a value passed in by the caller can never come back out. Later tests
        ' such as Ans = "" and Ans = "S" also depend on this reset to start from a known state.
        Ans = ""

        ' Entered whenever the bidder is neither "N" nor "S". That includes "E", "W" and any other
        ' value, even an empty one, so the Else branch runs only for a North or South bidder. Most
        ' rules inside test for "E" or "W" explicitly, so with another bidder value only the
        ' South-discard and two-suited-hand rules can fire.
        If DataVariables.WinningBidder <> "N" And DataVariables.WinningBidder <> "S" Then

            ' The defending section applies only when a trump suit is set. With "N" all of it is
            ' skipped, Ans stays empty, and control falls through to the "N" block after this If.
            If DataVariables.PlayTrumpSuit <> "N" Then

                ' First rule family, repeated for each trump suit and for each of East and West.
                ' North holds trumps, and North leads a side suit in which the bidder has
                ' discarded or trumped. In this first case East bid, spades are trump and North
                ' has at least one spade.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
                    ' Passes when East is flagged out of trump, or when the trumps still in play
                    ' equal North's own trump count. For example, PlayRemainingTrumpCount 2 with
                    ' NorthTotalSpadeCount 2 passes (2 = 2). A count of 3 against 2 fails, and the
                    ' side-suit tests below are never reached.
                    If DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalSpadeCount Then
                        ' Side suits are tried in the fixed order hearts, clubs, diamonds. Each
                        ' one needs a North card in that suit.
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            ' A "Y" in either East flag for the suit is enough. The first suit
                            ' that matches returns, so hearts win over clubs when both qualify.
                            If DataVariables.EastHasDiscardedOnHearts = "Y" Or DataVariables.EastHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        ' Reached only when the heart test did not return, because North holds no
                        ' hearts or East has no discard or ruff recorded in them.
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.EastHasDiscardedOnClubs = "Y" Or DataVariables.EastHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        ' Last side suit for spades as trump. If it also fails, Ans stays empty
                        ' and control moves to the hearts-trump variant, whose trump test cannot
                        ' pass while spades are trump.
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.EastHasDiscardedOnDiamonds = "Y" Or DataVariables.EastHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Same rule with hearts as trump: North needs a heart, and the side suits are
                ' tried as spades, clubs, diamonds.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
                    ' The same generic PlayRemainingTrumpCount as in the spades variant is
                    ' compared, here with North's heart count because hearts are trump.
                    If DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalHeartCount Then
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            ' A spade void shown by East, through a discard or a ruff, takes
                            ' priority over clubs and diamonds here.
                            If DataVariables.EastHasDiscardedOnSpades = "Y" Or DataVariables.EastHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.EastHasDiscardedOnClubs = "Y" Or DataVariables.EastHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.EastHasDiscardedOnDiamonds = "Y" Or DataVariables.EastHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Clubs as trump. Side suits are tried as hearts, spades, diamonds, so a hand that
                ' qualifies in both hearts and spades leads hearts.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
                    If DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalClubCount Then
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            If DataVariables.EastHasDiscardedOnHearts = "Y" Or DataVariables.EastHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            If DataVariables.EastHasDiscardedOnSpades = "Y" Or DataVariables.EastHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.EastHasDiscardedOnDiamonds = "Y" Or DataVariables.EastHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Diamonds as trump. Side suits are tried as hearts, clubs, spades, which is a
                ' different order from the clubs case.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
                    If DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalDiamondCount Then
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            If DataVariables.EastHasDiscardedOnHearts = "Y" Or DataVariables.EastHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.EastHasDiscardedOnClubs = "Y" Or DataVariables.EastHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            If DataVariables.EastHasDiscardedOnSpades = "Y" Or DataVariables.EastHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                    End If
                End If

                ' West-bidder copies of the four trump-suit rules follow. They match the East
                ' versions except that the out-of-trump, discard and ruff flags are read for West.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
                    ' WestOutOfTrump takes the place of EastOutOfTrump. The remaining-trump
                    ' equality is the same test as for East.
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalSpadeCount Then
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            ' As in the East version, either a discard or a ruff by West in hearts
                            ' qualifies the heart lead.
                            If DataVariables.WestHasDiscardedOnHearts = "Y" Or DataVariables.WestHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.WestHasDiscardedOnClubs = "Y" Or DataVariables.WestHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.WestHasDiscardedOnDiamonds = "Y" Or DataVariables.WestHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Hearts trump with West as bidder; side suits are tried as spades, clubs,
                ' diamonds.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalHeartCount Then
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            If DataVariables.WestHasDiscardedOnSpades = "Y" Or DataVariables.WestHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.WestHasDiscardedOnClubs = "Y" Or DataVariables.WestHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.WestHasDiscardedOnDiamonds = "Y" Or DataVariables.WestHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Clubs trump with West as bidder; side suits are tried as hearts, spades,
                ' diamonds.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalClubCount Then
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            If DataVariables.WestHasDiscardedOnHearts = "Y" Or DataVariables.WestHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            If DataVariables.WestHasDiscardedOnSpades = "Y" Or DataVariables.WestHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalDiamondCount > 0 Then
                            If DataVariables.WestHasDiscardedOnDiamonds = "Y" Or DataVariables.WestHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Diamonds trump with West as bidder; side suits are tried as hearts, clubs,
                ' spades. If all fail, the non-trump rules below are tried next.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.NorthTotalDiamondCount Then
                        If DataVariables.NorthTotalHeartCount > 0 Then
                            If DataVariables.WestHasDiscardedOnHearts = "Y" Or DataVariables.WestHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalClubCount > 0 Then
                            If DataVariables.WestHasDiscardedOnClubs = "Y" Or DataVariables.WestHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Return
                            End If
                        End If
                        If DataVariables.NorthTotalSpadeCount > 0 Then
                            If DataVariables.WestHasDiscardedOnSpades = "Y" Or DataVariables.WestHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Second family: a non-trump suit with East as bidder. The outer test passes when
                ' declarer has never led spades, or has led them and discarded on them. If
                ' declarer led spades without discarding on them, the block is skipped.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
                    ' Any one of three conditions sends the spade lead: East has discarded on
                    ' spades, East is out of trump, or no trumps remain. Once
                    ' PlayRemainingTrumpCount reaches 0, the first suit passing the outer test in
                    ' spade, heart, club, diamond order is led, whatever East's flags in it.
                    If DataVariables.EastHasDiscardedOnSpades = "Y" Or (DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Same test for hearts. It is reached only when the spade rule did not return, so
                ' spades keep priority when both suits qualify.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
                    ' The out-of-trump and zero-trump alternatives are identical in all four
                    ' suits' inner tests, so when either holds, the outer test alone decides the
                    ' suit.
                    If DataVariables.EastHasDiscardedOnHearts = "Y" Or (DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Same test for clubs, gated on declarer's club lead and discard flags.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
                    If DataVariables.EastHasDiscardedOnClubs = "Y" Or (DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' Same test for diamonds; last of the East versions.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "Y" Or (DataVariables.EastOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' West-bidder versions of the same four non-trump rules follow, reading
                ' WestHasDiscardedOn and WestOutOfTrump in place of the East flags.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
                    If DataVariables.WestHasDiscardedOnSpades = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "S"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
                    ' West's heart discard, West being out of trump, or no trumps remaining sends
                    ' the heart lead, when the outer declarer test allows it.
                    If DataVariables.WestHasDiscardedOnHearts = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "H"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
                    If DataVariables.WestHasDiscardedOnClubs = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "C"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "Y" Or (DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Third family, with no bidder test, so it also runs for a bidder value other than
                ' "E" or "W". North leads the trump suit itself when South has a "Y" discard flag
                ' on that suit, SouthOutOfTrump is still empty, and declarer has not led it.
                If DataVariables.NorthTotalSpadeCount > 0 Then
                    ' All four conditions must hold. For example, trump "S",
                    ' SouthHasDiscardedOnSpades "Y", SouthOutOfTrump "" and DeclarerLeadSpades ""
                    ' returns "S".
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" And DataVariables.SouthOutOfTrump = "" And DataVariables.PlayTrumpSuit = "S" And DataVariables.DeclarerLeadSpades = "" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Same trump lead when hearts are trump. At most one of these four blocks can
                ' match, since each requires a different PlayTrumpSuit.
                If DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" And DataVariables.SouthOutOfTrump = "" And DataVariables.PlayTrumpSuit = "H" And DataVariables.DeclarerLeadHearts = "" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Clubs-trump version of the same South-flag test.
                If DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" And DataVariables.SouthOutOfTrump = "" And DataVariables.PlayTrumpSuit = "C" And DataVariables.DeclarerLeadClubs = "" Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' Diamonds-trump version of the same South-flag test.
                If DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" And DataVariables.SouthOutOfTrump = "" And DataVariables.PlayTrumpSuit = "D" And DataVariables.DeclarerLeadDiamonds = "" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Fourth family: lead a non-trump suit that East has discarded or trumped on,
                ' provided declarer has never led it. Unlike the second family, a declarer lead
                ' followed by a discard no longer qualifies, and the out-of-trump alternative is
                ' absent.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And DataVariables.DeclarerLeadSpades = "" Then
                    ' Either East flag being "Y" is enough. The suits are tried spades, hearts,
                    ' clubs, diamonds.
                    If DataVariables.EastHasDiscardedOnSpades = "Y" Or DataVariables.EastHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Hearts version of the East rule, reached only if spades did not return.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And DataVariables.DeclarerLeadHearts = "" Then
                    If DataVariables.EastHasDiscardedOnHearts = "Y" Or DataVariables.EastHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Clubs version of the East rule.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And DataVariables.DeclarerLeadClubs = "" Then
                    If DataVariables.EastHasDiscardedOnClubs = "Y" Or DataVariables.EastHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' Diamonds version, the last East rule of this family.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And DataVariables.DeclarerLeadDiamonds = "" Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "Y" Or DataVariables.EastHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' West version for spades, requiring that declarer has not led spades.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" _
                And DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerLeadSpades = "" Then
                    If DataVariables.WestHasDiscardedOnSpades = "Y" Or DataVariables.WestHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' The West heart block tests only the bidder, North's holding and the trump suit
                ' before the West flags, so a West discard or ruff in hearts is enough.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.WestHasDiscardedOnHearts = "Y" Or DataVariables.WestHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Clubs version for West, with the same conditions as the heart block.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.WestHasDiscardedOnClubs = "Y" Or DataVariables.WestHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' Diamonds version for West; last of this family.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "Y" Or DataVariables.WestHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Fifth family, twelve blocks covering every ordered pair of suits. When North
                ' holds only two suits, it leads the second-named one, provided that suit is not
                ' trump and declarer has not led it, or has led it and then discarded or trumped
                ' in it. Here North has spades with no clubs or diamonds, so hearts are tried.
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalClubCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    ' Example: spades trump, North with 3 spades, 2 hearts and nothing else. Ans
                    ' becomes "H" if declarer's heart flags allow. With hearts as trump this test
                    ' fails, and the reversed pair further down (hearts held, leading spades)
                    ' returns "S" instead.
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' North holds spades and clubs only; the club lead is gated on declarer's club
                ' flags.
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' North holds spades and diamonds only; the diamond lead is gated on declarer's
                ' diamond flags.
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalClubCount = 0 And DataVariables.NorthTotalHeartCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Hearts held with no clubs or diamonds: leads spades. This covers the reversed
                ' spade-heart pair.
                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalClubCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Hearts and clubs only: leads clubs.
                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Return
                    End If
                End If

                ' Hearts and diamonds only: leads diamonds.
                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalClubCount = 0 And DataVariables.NorthTotalSpadeCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Clubs and spades only: leads spades.
                If DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Clubs and hearts only: leads hearts.
                If DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Clubs and diamonds only: leads diamonds.
                If DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalSpadeCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Diamonds and spades only: leads spades.
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalClubCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Return
                    End If
                End If

                ' Diamonds and hearts only: leads hearts.
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalClubCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Return
                    End If
                End If

                ' Diamonds and clubs only: leads clubs. If none of these fire, Ans stays empty.
                ' Because the bidder is not North or South, control skips the "N" block and the
                ' closing block, and reaches the shared block after them.
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalSpadeCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Return
                    End If
                End If

            End If

        Else

            ' North or South won the bid. If North holds cards in only one suit, that suit is led
            ' outright. Each test checks three suits for zero, so with all four counts at zero the
            ' first test already matches and "D" is returned.
            If DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Ans = "D"
                Return
            End If

            ' Only spades left in North's hand.
            If DataVariables.NorthTotalDiamondCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Ans = "S"
                Return
            End If

            ' Only hearts left.
            If DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalDiamondCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Ans = "H"
                Return
            End If

            ' Only clubs left.
            If DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalDiamondCount = 0 Then
                Ans = "C"
                Return
            End If

            ' Otherwise North looks at the suit of South's first discard. It leads that suit when
            ' North holds it and it is not trump. Ans set here does not end the call: the later
            ' blocks still run, and any of them that assigns replaces it.
            Select Case DataVariables.SouthFirstCardSuitDiscard

                ' No first discard recorded: nothing is chosen here, and the second-discard check
                ' below is skipped as well.
                Case ""

                Case "S"

                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        ' The empty Then part excludes a holding of exactly one spade that is the
                        ' ace. Count 1 with NorthSpadesAce "Y" leaves Ans empty, while count 2
                        ' with the ace still leads spades.
                        If DataVariables.NorthTotalSpadeCount = 1 And DataVariables.NorthSpadesAce = "Y" Then

                        Else
                            Ans = "S"
                            ' Exit Select leaves only the Select; control continues to the
                            ' second-discard test, which then sees Ans non-empty and does nothing.
                            Exit Select
                        End If
                    End If

                Case "H"

                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        ' Same singleton-ace exclusion for hearts.
                        If DataVariables.NorthTotalHeartCount = 1 And DataVariables.NorthHeartsAce = "Y" Then

                        Else
                            Ans = "H"
                            Exit Select
                        End If
                    End If

                Case "C"

                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        ' Same singleton-ace exclusion for clubs.
                        If DataVariables.NorthTotalClubCount = 1 And DataVariables.NorthClubsAce = "Y" Then

                        Else
                            Ans = "C"
                            Exit Select
                        End If
                    End If

                Case "D"

                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        ' Same singleton-ace exclusion for diamonds.
                        If DataVariables.NorthTotalDiamondCount = 1 And DataVariables.NorthDiamondsAce = "Y" Then

                        Else
                            Ans = "D"
                            Exit Select
                        End If
                    End If

            End Select

            ' South's second discard is consulted only when a first discard exists and produced no
            ' lead. For example, the first discard was the trump suit, a suit North lacks, or
            ' North's singleton ace.
            If DataVariables.SouthFirstCardSuitDiscard <> "" And Ans = "" Then

                ' Applies the same per-suit rules as the first discard, including the trump and
                ' singleton-ace exclusions, to the suit of South's second discard.
                Select Case DataVariables.SouthSecondCardSuitDiscard

                    Case ""

                    Case "S"

                        If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                            If DataVariables.NorthTotalSpadeCount = 1 And DataVariables.NorthSpadesAce = "Y" Then

                            Else
                                Ans = "S"
                                Exit Select
                            End If
                        End If

                    Case "H"

                        If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                            If DataVariables.NorthTotalHeartCount = 1 And DataVariables.NorthHeartsAce = "Y" Then

                            Else
                                Ans = "H"
                                Exit Select
                            End If
                        End If

                    Case "C"

                        If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                            If DataVariables.NorthTotalClubCount = 1 And DataVariables.NorthClubsAce = "Y" Then

                            Else
                                Ans = "C"
                                Exit Select
                            End If
                        End If

                    Case "D"

                        If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                            If DataVariables.NorthTotalDiamondCount = 1 And DataVariables.NorthDiamondsAce = "Y" Then

                            Else
                                Ans = "D"
                                Exit Select
                            End If
                        End If

                End Select

            End If

        End If

        ' The trump value "N" applies to every bidder here. For a North or South bidder this block
        ' can replace an Ans picked from South's discards. First, North leads a suit in which it
        ' holds every card still in play, testing spades, hearts, clubs, diamonds.
        If DataVariables.PlayTrumpSuit = "N" Then

            ' Example: NorthTotalSpadeCount 3 with PlayRemainingSpadesCount 3 gives "S", while 3
            ' against 5 does not. The > 0 test stops a suit that is gone from every hand (0 = 0)
            ' from being chosen.
            If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.NorthTotalSpadeCount = DataVariables.PlayRemainingSpadesCount Then
                Ans = "S"
                Return
            End If

            ' Same all-remaining-cards test for hearts.
            If DataVariables.NorthTotalHeartCount > 0 And DataVariables.NorthTotalHeartCount = DataVariables.PlayRemainingHeartsCount Then
                Ans = "H"
                Return
            End If

            If DataVariables.NorthTotalClubCount > 0 And DataVariables.NorthTotalClubCount = DataVariables.PlayRemainingClubsCount Then
                Ans = "C"
                Return
            End If

            If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.NorthTotalDiamondCount = DataVariables.PlayRemainingDiamondsCount Then
                Ans = "D"
                Return
            End If

            ' Runs for every bidder except "S", including "N". It always ends in the Return below,
            ' so in this contract the shared block after this If is reached only when South won
            ' the bid.
            If DataVariables.WinningBidder <> "S" Then

                If DataVariables.NorthTotalSpadeCount > 0 Then
                    ' Both East and West have discarded on spades.
                    If DataVariables.EastHasDiscardedOnSpades = "Y" And DataVariables.WestHasDiscardedOnSpades = "Y" Then
                        Ans = "S"
                        Return
                    End If
                End If

                If DataVariables.NorthTotalHeartCount > 0 Then
                    ' Hearts on which East and West have both discarded; the suit order continues
                    ' as clubs, then diamonds.
                    If DataVariables.EastHasDiscardedOnHearts = "Y" And DataVariables.WestHasDiscardedOnHearts = "Y" Then
                        Ans = "H"
                        Return
                    End If
                End If

                If DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.EastHasDiscardedOnClubs = "Y" And DataVariables.WestHasDiscardedOnClubs = "Y" Then
                        Ans = "C"
                        Return
                    End If
                End If

                If DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "Y" And DataVariables.WestHasDiscardedOnDiamonds = "Y" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Next, a suit only the bidder has discarded on: East's flags when East won,
                ' West's when West won. Neither group fires for a North bidder.
                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalSpadeCount > 0 Then
                    ' EastHasDiscardedOnSpades alone is enough here. West's flags are not
                    ' consulted for an East bidder.
                    If DataVariables.EastHasDiscardedOnSpades = "Y" Then
                        Ans = "S"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.EastHasDiscardedOnHearts = "Y" Then
                        Ans = "H"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.EastHasDiscardedOnClubs = "Y" Then
                        Ans = "C"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "E" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "Y" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' West-bidder versions of the same single-opponent discard test.
                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.WestHasDiscardedOnSpades = "Y" Then
                        Ans = "S"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.WestHasDiscardedOnHearts = "Y" Then
                        Ans = "H"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.WestHasDiscardedOnClubs = "Y" Then
                        Ans = "C"
                        Return
                    End If
                End If

                If DataVariables.WinningBidder = "W" And DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "Y" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Then the first suit, in spade, heart, club, diamond order, in which South has
                ' neither a discard flag nor an out-of-suit flag.
                If DataVariables.NorthTotalSpadeCount > 0 Then
                    ' Both South flags must be empty. A "Y" in either one moves the test on to
                    ' hearts.
                    If DataVariables.SouthHasDiscardedOnSpades = "" And DataVariables.SouthOutOfSpades = "" Then
                        Ans = "S"
                        Return
                    End If
                End If
                If DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnHearts = "" And DataVariables.SouthOutOfHearts = "" Then
                        Ans = "H"
                        Return
                    End If
                End If
                If DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnClubs = "" And DataVariables.SouthOutOfClubs = "" Then
                        Ans = "C"
                        Return
                    End If
                End If
                If DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "" And DataVariables.SouthOutOfDiamonds = "" Then
                        Ans = "D"
                        Return
                    End If
                End If

                ' Then North's strictly longest suit. A tie for longest fails every test. With 4
                ' spades, 4 hearts, 3 clubs and 2 diamonds, spades fail against hearts, hearts
                ' fail against spades, and clubs and diamonds are shorter, so control moves on.
                If DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalHeartCount Then
                        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalClubCount Then
                            If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalDiamondCount Then
                                Ans = "S"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Hearts must beat every other suit strictly, including spades, so an equal spade
                ' count stops it.
                If DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalSpadeCount Then
                        If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalClubCount Then
                            If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalDiamondCount Then
                                Ans = "H"
                                Return
                            End If
                        End If
                    End If
                End If

                If DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.NorthTotalClubCount > DataVariables.NorthTotalHeartCount Then
                        If DataVariables.NorthTotalClubCount > DataVariables.NorthTotalSpadeCount Then
                            If DataVariables.NorthTotalClubCount > DataVariables.NorthTotalDiamondCount Then
                                Ans = "C"
                                Return
                            End If
                        End If
                    End If
                End If

                If DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.NorthTotalDiamondCount > DataVariables.NorthTotalHeartCount Then
                        If DataVariables.NorthTotalDiamondCount > DataVariables.NorthTotalClubCount Then
                            If DataVariables.NorthTotalDiamondCount > DataVariables.NorthTotalSpadeCount Then
                                Ans = "D"
                                Return
                            End If
                        End If
                    End If
                End If

                ' Last choice, only when PlayHandDirection is "U" and North holds a spade. Ans
                ' starts at spades and moves to a suit whose highest remaining North value is
                ' greater, checking at each step that North holds that suit.
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthTotalSpadeCount > 0 Then
                        Ans = "S"
                        ' Example: top values spade 10, heart 12, club 8, diamond 14. Spades give
                        ' way to hearts (10 < 12), the club steps fail (12 is not below 8), and
                        ' hearts give way to diamonds (12 < 14). Ans ends as "D".
                        If DataVariables.NorthHighestRemainingSpadeValue < DataVariables.NorthHighestRemainingHeartValue _
                        And DataVariables.NorthTotalHeartCount > 0 Then
                            Ans = "H"
                        End If
                        ' Tried only while Ans is still "S", so spades move to clubs only when
                        ' hearts did not already win.
                        If Ans = "S" _
                        And DataVariables.NorthHighestRemainingSpadeValue < DataVariables.NorthHighestRemainingClubValue _
                        And DataVariables.NorthTotalClubCount > 0 Then
                            Ans = "C"
                        End If
                        ' Moves hearts to clubs when North's top club is higher than its top
                        ' heart.
                        If Ans = "H" _
                        And DataVariables.NorthHighestRemainingHeartValue < DataVariables.NorthHighestRemainingClubValue _
                        And DataVariables.NorthTotalClubCount > 0 Then
                            Ans = "C"
                        End If
                        ' Tried only while Ans is still "S", after the club step; a spade that
                        ' lost to clubs has already moved on.
                        If Ans = "S" _
                        And DataVariables.NorthHighestRemainingSpadeValue < DataVariables.NorthHighestRemainingDiamondValue _
                        And DataVariables.NorthTotalDiamondCount > 0 Then
                            Ans = "D"
                        End If
                        ' Repeats the heart-versus-club comparison; at this point Ans can only
                        ' still be "H" if that comparison already failed above.
                        If Ans = "H" _
                        And DataVariables.NorthHighestRemainingHeartValue < DataVariables.NorthHighestRemainingClubValue _
                        And DataVariables.NorthTotalClubCount > 0 Then
                            Ans = "C"
                        End If
                        ' Moves hearts to diamonds when North's top diamond is higher.
                        If Ans = "H" _
                        And DataVariables.NorthHighestRemainingHeartValue < DataVariables.NorthHighestRemainingDiamondValue _
                        And DataVariables.NorthTotalDiamondCount > 0 Then
                            Ans = "D"
                        End If
                        ' Final step from clubs to diamonds. Once Ans is "D", nothing moves it
                        ' further.
                        If Ans = "C" _
                        And DataVariables.NorthHighestRemainingClubValue < DataVariables.NorthHighestRemainingDiamondValue _
                        And DataVariables.NorthTotalDiamondCount > 0 Then
                            Ans = "D"
                        End If
                    End If

                End If

                ' Ends every call that reached this point, returning whatever the steps above
                ' left. For a North bidder that can still be the value from South's discards. It
                ' is empty when the direction is not "U" or North holds no spade.
                Return

            End If

        End If

        ' Shared block for the trump value "N" and for contracts won by any bidder other than
        ' North or South. Given the Return above, the "N" case arrives here only with South as
        ' bidder, and the other case only from the defending branch.
        If DataVariables.PlayTrumpSuit = "N" Or (DataVariables.WinningBidder <> "N" And DataVariables.WinningBidder <> "S") Then

            ' Return to the suit of South's first lead when it is not trump, North holds it, and
            ' South has no discard recorded in it.
            If DataVariables.SouthFirstLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                ' An empty discard flag is the only sign read here that South may still hold the
                ' suit.
                If DataVariables.SouthHasDiscardedOnSpades = "" Then
                    Ans = "S"
                    Return
                End If
            End If

            If DataVariables.SouthFirstLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.NorthTotalHeartCount > 0 Then
                If DataVariables.SouthHasDiscardedOnHearts = "" Then
                    Ans = "H"
                    Return
                End If
            End If

            ' Clubs version of the first-lead return.
            If DataVariables.SouthFirstLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.NorthTotalClubCount > 0 Then
                If DataVariables.SouthHasDiscardedOnClubs = "" Then
                    Ans = "C"
                    Return
                End If
            End If

            If DataVariables.SouthFirstLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                    Ans = "D"
                    Return
                End If
            End If

            ' South's second lead is tried only after all four first-lead tests failed, so the
            ' first lead keeps priority.
            If DataVariables.SouthSecondLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.NorthTotalSpadeCount > 0 Then
                If DataVariables.SouthHasDiscardedOnSpades = "" Then
                    Ans = "S"
                    Return
                End If
            End If

            If DataVariables.SouthSecondLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.NorthTotalHeartCount > 0 Then
                If DataVariables.SouthHasDiscardedOnHearts = "" Then
                    Ans = "H"
                    Return
                End If
            End If

            If DataVariables.SouthSecondLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.NorthTotalClubCount > 0 Then
                If DataVariables.SouthHasDiscardedOnClubs = "" Then
                    Ans = "C"
                    Return
                End If
            End If

            If DataVariables.SouthSecondLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.NorthTotalDiamondCount > 0 Then
                If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                    Ans = "D"
                    Return
                End If
            End If

            ' Declarer has led spades and has neither trumped nor discarded in them. North
            ' switches to a suit declarer has not led, trumped or discarded in, trying hearts,
            ' clubs, diamonds.
            If DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                ' All three declarer flags for hearts must be empty. Then North needs a heart,
                ' hearts must not be trump, and South must have no heart discard.
                If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.SouthHasDiscardedOnHearts = "" Then
                            Ans = "H"
                            Return
                        End If
                    End If
                End If
                ' Clubs are the next candidate if the heart switch did not return.
                If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.SouthHasDiscardedOnClubs = "" Then
                            Ans = "C"
                            Return
                        End If
                    End If
                End If
                ' Diamonds are the last candidate after a spade lead by declarer.
                If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                            Ans = "D"
                            Return
                        End If
                    End If
                End If
            End If

            ' Same switch after a heart lead by declarer, trying spades, clubs, diamonds.
            If DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        If DataVariables.SouthHasDiscardedOnSpades = "" Then
                            Ans = "S"
                            Return
                        End If
                    End If
                End If
                If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.SouthHasDiscardedOnClubs = "" Then
                            Ans = "C"
                            Return
                        End If
                    End If
                End If
                If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                            Ans = "D"
                            Return
                        End If
                    End If
                End If
            End If

            ' After a club lead by declarer, only spades and hearts are tried as switches.
            If DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        If DataVariables.SouthHasDiscardedOnSpades = "" Then
                            Ans = "S"
                            Return
                        End If
                    End If
                End If
                If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.SouthHasDiscardedOnHearts = "" Then
                            Ans = "H"
                            Return
                        End If
                    End If
                End If
            End If

            ' After a diamond lead by declarer, the switches are tried as spades, clubs, hearts.
            If DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        If DataVariables.SouthHasDiscardedOnSpades = "" Then
                            Ans = "S"
                            Return
                        End If
                    End If
                End If
                If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.SouthHasDiscardedOnClubs = "" Then
                            Ans = "C"
                            Return
                        End If
                    End If
                End If
                If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.SouthHasDiscardedOnHearts = "" Then
                            Ans = "H"
                            Return
                        End If
                    End If
                End If
            End If

            ' Declarer led diamonds and both the trumped and discarded diamond flags are
            ' non-empty. North then leads diamonds itself, under the usual holding, trump and
            ' South-discard tests.
            If DataVariables.DeclarerLeadDiamonds = "Y" _
            And (DataVariables.DeclarerTrumpedDiamonds <> "" And DataVariables.DeclarerHasDiscardedOnDiamonds <> "") Then
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    ' An empty South diamond discard flag is required, as in the other rules of
                    ' this block.
                    If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Return
                    End If
                End If
            End If

            ' Last general rule of the shared block: a suit that neither East nor West led first,
            ' tested spades, hearts, clubs, diamonds. If all four fail, Ans stays empty, and the
            ' closing block runs only for a North or South bidder.
            If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                ' Both first-lead values must differ from "S"; if either opponent's first lead was
                ' spades, the suit is passed over.
                If DataVariables.EastFirstLead <> "S" And DataVariables.WestFirstLead <> "S" Then
                    If DataVariables.SouthHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Return
                    End If
                End If
            End If

            If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                ' Same test for hearts, reached only if spades did not return.
                If DataVariables.EastFirstLead <> "H" And DataVariables.WestFirstLead <> "H" Then
                    If DataVariables.SouthHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Return
                    End If
                End If
            End If

            If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.EastFirstLead <> "C" And DataVariables.WestFirstLead <> "C" Then
                    If DataVariables.SouthHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Return
                    End If
                End If
            End If

            If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.EastFirstLead <> "D" And DataVariables.WestFirstLead <> "D" Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Return
                    End If
                End If
            End If

        End If

        ' Runs for a North or South bidder in a trump contract, and for South with trump value "N"
        ' after the shared block found nothing. North leads a non-trump suit in which its own card
        ' is the highest remaining when direction is "U", or the lowest remaining when it is "D".
        If DataVariables.WinningBidder = "N" Or DataVariables.WinningBidder = "S" Then

            If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.PlayHandDirection = "U" Then
                    ' Example: NorthHighestRemainingSpadeValue 13 equal to
                    ' PlayHighestRemainingSpadeValue 13 leads spades, while 12 against 13 does
                    ' not. A direction other than "U" or "D" matches neither test.
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        Ans = "S"
                        Return
                    End If
                End If
                ' For "D" the comparison uses the lowest remaining values instead of the highest.
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        Ans = "S"
                        Return
                    End If
                End If
            End If

            ' Hearts, then clubs, then diamonds follow the same pattern; the first match returns.
            If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.PlayHandDirection = "U" Then
                    ' Equality with the highest heart still in play means no remaining heart is
                    ' above North's.
                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        Ans = "H"
                        Return
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        Ans = "H"
                        Return
                    End If
                End If
            End If

            If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                ' Same highest-value test for clubs under "U".
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        Ans = "C"
                        Return
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        Ans = "C"
                        Return
                    End If
                End If
            End If

            ' Final rule. If it fails, the Sub ends with Ans unchanged, which can be a
            ' South-discard choice from the Else branch or empty.
            If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue _
                    Then
                        Ans = "D"
                        Return
                    End If
                End If
                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue _
                    Then
                        Ans = "D"
                        Return
                    End If
                End If
            End If

        End If


    End Sub

End Module
