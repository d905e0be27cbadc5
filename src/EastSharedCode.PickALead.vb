' Picks the suit East should lead and hands it back through Ans as "S", "H", "C" or "D", or as an
' empty string when no rule applies. Every input is a shared DataVariables field: East's per-suit
' counts and card values, the trump suit ("N" for none), the winning bidder, and flags for who
' led, discarded on or trumped each suit. The rules form an ordered cascade in which most matches
' set Ans and exit at once, so an earlier rule beats a later one. The labels NoTrumpLeads,
' PartnerLeads and DeclarerSideLeads split the cascade into stages, reached by GoTo or
' fall-through depending on the bidder and whether a trump suit exists. Nothing here writes those
' fields, so the caller must bring them up to date before each call.
Partial Module EastSharedCode

    ''' <summary>
    ''' Ans is the only output. It is cleared first because most exits leave without assigning it,
    ''' and a few later stages keep a suit an earlier stage wrote instead of resetting it.
    ''' </summary>
    Public Sub EastPickALead(ByRef Ans As String)

        Ans = ""

        ' This is the defenders' branch, taken for any bidder other than "E" or "W"; the rules
        ' inside test for "N" or "S" as declarer. With a trump suit, the rules run and then jump
        ' to PartnerLeads. With PlayTrumpSuit = "N", the block is skipped and control falls past
        ' the outer End If into NoTrumpLeads.
        If DataVariables.WinningBidder <> "E" And DataVariables.WinningBidder <> "W" Then

            ' Only trump contracts run the declarer-shortage rules. A no-trump contract reaches
            ' NoTrumpLeads with Ans still empty.
            If DataVariables.PlayTrumpSuit <> "N" Then
                ' Case: North declares, spades are trump and East holds spades. If North is out of
                ' trump, or East's spade count equals PlayRemainingTrumpCount, East leads a side
                ' suit North has discarded on or trumped. Example: 2 trumps remain, East has 2
                ' spades and 3 hearts, and North has trumped hearts, so Ans = "H".
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
                    ' If neither condition holds, no side suit is tried. The three blocks that
                    ' follow each need a different trump suit, so control moves on to the South
                    ' and side-suit rules.
                    If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalSpadeCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            ' Both the discard flag and the trump flag count as evidence here, and
                            ' either one is enough.
                            If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        ' Clubs are tried only after hearts failed, either because East has none
                        ' or because North showed nothing in hearts.
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        ' Diamonds are the last side suit tried for a spade contract. When none
                        ' matches, the rule ends without setting Ans.
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The same rule with hearts as trump. Side suits are tried in the order spades,
                ' clubs, diamonds.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
                    ' The equality ties East's heart count to the remaining trump count, so it
                    ' only makes sense because hearts are trump in this block.
                    If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalHeartCount Then
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Clubs as trump. Side suits are tried in the order hearts, spades, diamonds.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
                    If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalClubCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Diamonds as trump. Side suits are tried in the order hearts, clubs, spades.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
                    If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalDiamondCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' The four blocks from here repeat the North rules with South as declarer. They
                ' read South's out-of-trump, discard and trump flags, and use the same side-suit
                ' order for each trump suit.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
                    If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalSpadeCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' South declaring in hearts. Side suits are tried in the order spades, clubs,
                ' diamonds, as in the North version.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
                    If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalHeartCount Then
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' South declaring in clubs. Side suits are tried in the order hearts, spades,
                ' diamonds.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
                    If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalClubCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalDiamondCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                                Ans = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' South declaring in diamonds. Side suits are tried in the order hearts, clubs,
                ' spades.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
                    If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.EastTotalDiamondCount Then
                        If DataVariables.EastTotalHeartCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                                Ans = "H"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalClubCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                                Ans = "C"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.EastTotalSpadeCount > 0 Then
                            If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                                Ans = "S"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                ' Case: North declares and East holds spades that are not trump. The suit
                ' qualifies when DeclarerLeadSpades is empty, or when it is "Y" and
                ' DeclarerHasDiscardedOnSpades is also "Y". It is then led if North has discarded
                ' on spades, North is out of trump, or PlayRemainingTrumpCount is 0.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
                    ' A zero trump count is enough on its own. Example: every trump has been
                    ' counted out, so with qualifying spades East leads a spade even if North has
                    ' shown nothing there.
                    If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts version of the same test. Spades are checked first, so when both suits
                ' qualify the spade lead wins.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
                    If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                ' Clubs version. It can only fire when the spade and heart checks above did not
                ' match.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
                    If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                ' Diamonds version, the last of the North set.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
                    If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' South-declarer copies of the four checks above. They use South's discard and
                ' out-of-trump flags but the same declarer-lead flags as the North versions.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' South declaring, hearts, with the same qualifying rule on DeclarerLeadHearts.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                ' South declaring, clubs.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                ' South declaring, diamonds, the last of the declarer-lead checks.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0 Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Trump leads: these four checks fire only for the trump suit itself. Each needs
                ' West to have discarded on that suit while WestOutOfTrump is still empty, and
                ' East to hold some. They come before the looser declarer fallbacks below, so they
                ' take priority over them.
                If DataVariables.EastTotalSpadeCount > 0 Then
                    If DataVariables.WestHasDiscardedOnSpades = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "S" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts as trump, with the same West conditions.
                If DataVariables.EastTotalHeartCount > 0 Then
                    If DataVariables.WestHasDiscardedOnHearts = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "H" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.EastTotalClubCount > 0 Then
                    If DataVariables.WestHasDiscardedOnClubs = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "C" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.EastTotalDiamondCount > 0 Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "D" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Looser fallback for North: any non-trump suit East holds where North has
                ' discarded or trumped. The declarer-lead and trump-count conditions of the
                ' earlier North checks do not apply here.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts fallback for North. The suit order stays spades, hearts, clubs, diamonds
                ' throughout.
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WinningBidder = "N" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' South counterpart of the fallback, in the same suit order.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts fallback for South.
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WinningBidder = "S" And DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Two-suit hands: each of the twelve checks from here needs two named suit counts
                ' to be zero, so East holds at most the other two suits. It then leads one of
                ' those two if East has it, it is not trump, and declarer has not led it, or led
                ' it and then discarded on or trumped it. Example: East holds 3 spades and 2
                ' hearts, clubs are trump and DeclarerLeadHearts is empty, so Ans = "H".
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.EastTotalClubCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                ' Spade-club hand leading clubs. The reverse spade lead for this pair is tried
                ' later, at the club-spade check.
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                ' Spade-diamond hand leading diamonds. The spade lead for this pair comes later,
                ' in the diamond-spade check.
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.EastTotalClubCount = 0 And DataVariables.EastTotalHeartCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Same spade-heart hand as the first check, this time leading spades. It can only
                ' fire when the heart lead was refused, for example because hearts are trump or
                ' East has no hearts.
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.EastTotalClubCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Heart-club hand leading clubs. The club-heart check further down leads hearts
                ' for the same pair.
                If DataVariables.EastTotalHeartCount > 0 And DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                ' Heart-diamond hand leading diamonds. Its reverse is the diamond-heart check.
                If DataVariables.EastTotalHeartCount > 0 And DataVariables.EastTotalClubCount = 0 And DataVariables.EastTotalSpadeCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Club-spade hand leading spades.
                If DataVariables.EastTotalClubCount > 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.EastTotalClubCount > 0 And DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalDiamondCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                ' Club-diamond hand leading diamonds.
                If DataVariables.EastTotalClubCount > 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalSpadeCount = 0 And (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And (DataVariables.DeclarerHasDiscardedOnDiamonds = "Y" Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
                    If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
                ' Diamond-spade hand leading spades.
                If DataVariables.EastTotalDiamondCount > 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalClubCount = 0 And (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And (DataVariables.DeclarerHasDiscardedOnSpades = "Y" Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
                    If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                ' Diamond-heart hand leading hearts.
                If DataVariables.EastTotalDiamondCount > 0 And DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalClubCount = 0 And (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And (DataVariables.DeclarerHasDiscardedOnHearts = "Y" Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
                    If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                ' Diamond-club hand leading clubs, the last two-suit check.
                If DataVariables.EastTotalDiamondCount > 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalSpadeCount = 0 And (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And (DataVariables.DeclarerHasDiscardedOnClubs = "Y" Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
                    If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If

                ' No defender rule for a trump contract matched, and Ans is still empty. Control
                ' continues with West's earlier leads and declarer's lead pattern.
                GoTo PartnerLeads
            End If

        Else

            ' Declaring side (bidder "E" or "W"): a one-suited East hand leads that suit, trump or
            ' not. If all four counts are zero, this first test matches and Ans becomes "D".
            If DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalClubCount = 0 Then
                Ans = "D"
                Exit Sub
            ElseIf DataVariables.EastTotalDiamondCount = 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalClubCount = 0 Then
                ' Spades-only hand. It is reached only when East holds at least one card outside
                ' spades, diamonds, hearts and clubs... in effect, when the diamond test above
                ' failed.
                Ans = "S"
                Exit Sub
            ElseIf DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalDiamondCount = 0 And DataVariables.EastTotalClubCount = 0 Then
                Ans = "H"
                Exit Sub
            ElseIf DataVariables.EastTotalSpadeCount = 0 And DataVariables.EastTotalHeartCount = 0 And DataVariables.EastTotalDiamondCount = 0 Then
                Ans = "C"
                Exit Sub
            ElseIf (DataVariables.WestFirstCardSuitDiscard = "") Then
            Else
                ' West's first discard suit is followed when East holds it and it is not trump,
                ' except when East's only card in it is the ace. A match sets Ans and jumps to
                ' NoTrumpLeads, skipping the second-discard check. When WestFirstCardSuitDiscard
                ' is empty, none of this runs.
                If (DataVariables.WestFirstCardSuitDiscard = "S") Then
                    If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        ' A singleton ace sets nothing here, so the code moves on to West's second
                        ' discard.
                        If DataVariables.EastTotalSpadeCount = 1 And DataVariables.EastSpadesAce = "Y" Then
                        Else
                            Ans = "S"
                            GoTo NoTrumpLeads
                        End If
                    End If
                ElseIf (DataVariables.WestFirstCardSuitDiscard = "H") Then
                    ' Hearts discarded first. The singleton-ace exception uses EastHeartsAce.
                    If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.EastTotalHeartCount = 1 And DataVariables.EastHeartsAce = "Y" Then
                        Else
                            Ans = "H"
                            GoTo NoTrumpLeads
                        End If
                    End If
                ElseIf (DataVariables.WestFirstCardSuitDiscard = "C") Then
                    If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.EastTotalClubCount = 1 And DataVariables.EastClubsAce = "Y" Then
                        Else
                            Ans = "C"
                            GoTo NoTrumpLeads
                        End If
                    End If
                ElseIf (DataVariables.WestFirstCardSuitDiscard = "D") Then
                    If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        If DataVariables.EastTotalDiamondCount = 1 And DataVariables.EastDiamondsAce = "Y" Then
                        Else
                            Ans = "D"
                            GoTo NoTrumpLeads
                        End If
                    End If
                End If

                ' West's second discard uses the same test but only sets Ans; there is no jump.
                ' Control falls through to NoTrumpLeads, where a later rule may replace it, and in
                ' a trump contract DeclarerSideLeads may replace it as well. If nothing replaces
                ' it, this suit is the result.
                If (DataVariables.WestSecondCardSuitDiscard = "") Then
                ElseIf (DataVariables.WestSecondCardSuitDiscard = "S") Then
                    If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        If DataVariables.EastTotalSpadeCount = 1 And DataVariables.EastSpadesAce = "Y" Then
                        Else
                            Ans = "S"
                        End If
                    End If
                ElseIf (DataVariables.WestSecondCardSuitDiscard = "H") Then
                    ' Hearts as second discard. A singleton heart ace leaves Ans as it was.
                    If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.EastTotalHeartCount = 1 And DataVariables.EastHeartsAce = "Y" Then
                        Else
                            Ans = "H"
                        End If
                    End If
                ElseIf (DataVariables.WestSecondCardSuitDiscard = "C") Then
                    If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.EastTotalClubCount = 1 And DataVariables.EastClubsAce = "Y" Then
                        Else
                            Ans = "C"
                        End If
                    End If
                ElseIf (DataVariables.WestSecondCardSuitDiscard = "D") Then
                    If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        If DataVariables.EastTotalDiamondCount = 1 And DataVariables.EastDiamondsAce = "Y" Then
                        Else
                            Ans = "D"
                        End If
                    End If
                End If
            End If

        End If

' Reached by fall-through from both branches above, or by GoTo after a first-discard match. Trump
' contracts leave at once for DeclarerSideLeads, so the rest up to PartnerLeads handles only
' PlayTrumpSuit = "N".
NoTrumpLeads:
        If DataVariables.PlayTrumpSuit <> "N" Then
            GoTo DeclarerSideLeads
        End If

        ' No trump: lead a suit where East's count equals the PlayRemaining count for that suit,
        ' checking spades, hearts, clubs, diamonds in turn. Example: 3 clubs remain and East holds
        ' all 3, so Ans = "C" unless spades or hearts matched first. The > 0 test stops an empty
        ' suit with a zero remaining count from matching.
        If DataVariables.EastTotalSpadeCount > 0 And DataVariables.EastTotalSpadeCount = DataVariables.PlayRemainingSpadesCount Then
            Ans = "S"
            Exit Sub
        ElseIf DataVariables.EastTotalHeartCount > 0 And DataVariables.EastTotalHeartCount = DataVariables.PlayRemainingHeartsCount Then
            Ans = "H"
            Exit Sub
        ElseIf DataVariables.EastTotalClubCount > 0 And DataVariables.EastTotalClubCount = DataVariables.PlayRemainingClubsCount Then
            Ans = "C"
            Exit Sub
        ElseIf DataVariables.EastTotalDiamondCount > 0 And DataVariables.EastTotalDiamondCount = DataVariables.PlayRemainingDiamondsCount Then
            Ans = "D"
            Exit Sub
        End If

        ' Bidder "W" skips the block below and falls past its End If into PartnerLeads and then
        ' DeclarerSideLeads. Every other bidder, "E" included, runs the block and exits at its end
        ' without reaching those stages.
        If DataVariables.WinningBidder = "W" Then

        Else
            'might need to limit this now . . . but i think the ramifications are minimal
            If DataVariables.EastTotalSpadeCount > 0 Then
                ' A suit that both North and South have discarded on is taken first, whichever of
                ' them is declarer.
                If DataVariables.NorthHasDiscardedOnSpades = "Y" And DataVariables.SouthHasDiscardedOnSpades = "Y" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
            ' Hearts with both North and South discarded. Spades, if they qualified, already won.
            If DataVariables.EastTotalHeartCount > 0 Then
                If DataVariables.NorthHasDiscardedOnHearts = "Y" And DataVariables.SouthHasDiscardedOnHearts = "Y" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.EastTotalClubCount > 0 Then
                If DataVariables.NorthHasDiscardedOnClubs = "Y" And DataVariables.SouthHasDiscardedOnClubs = "Y" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.EastTotalDiamondCount > 0 Then
                If DataVariables.NorthHasDiscardedOnDiamonds = "Y" And DataVariables.SouthHasDiscardedOnDiamonds = "Y" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
            ' Next comes a suit only the declarer has discarded on, with North's checks before
            ' South's. The WinningBidder test keeps each set to its own declarer.
            If DataVariables.WinningBidder = "N" And DataVariables.EastTotalSpadeCount > 0 Then
                If DataVariables.NorthHasDiscardedOnSpades = "Y" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "N" And DataVariables.EastTotalHeartCount > 0 Then
                If DataVariables.NorthHasDiscardedOnHearts = "Y" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "N" And DataVariables.EastTotalClubCount > 0 Then
                If DataVariables.NorthHasDiscardedOnClubs = "Y" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "N" And DataVariables.EastTotalDiamondCount > 0 Then
                If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
            ' South-declarer discards, in the same suit order as North's.
            If DataVariables.WinningBidder = "S" And DataVariables.EastTotalSpadeCount > 0 Then
                If DataVariables.SouthHasDiscardedOnSpades = "Y" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "S" And DataVariables.EastTotalHeartCount > 0 Then
                If DataVariables.SouthHasDiscardedOnHearts = "Y" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "S" And DataVariables.EastTotalClubCount > 0 Then
                If DataVariables.SouthHasDiscardedOnClubs = "Y" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.WinningBidder = "S" And DataVariables.EastTotalDiamondCount > 0 Then
                If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
            ' Next comes a suit West has neither discarded on nor shown out of, judged by both
            ' flags being empty.
            If DataVariables.EastTotalSpadeCount > 0 Then
                If DataVariables.WestHasDiscardedOnSpades = "" And DataVariables.WestOutOfSpades = "" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.EastTotalHeartCount > 0 Then
                If DataVariables.WestHasDiscardedOnHearts = "" And DataVariables.WestOutOfHearts = "" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.EastTotalClubCount > 0 Then
                If DataVariables.WestHasDiscardedOnClubs = "" And DataVariables.WestOutOfClubs = "" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
            ' Diamonds is the last suit West has not shown trouble in. If nothing fires, the
            ' choice falls to length.
            If DataVariables.EastTotalDiamondCount > 0 Then
                If DataVariables.WestHasDiscardedOnDiamonds = "" And DataVariables.WestOutOfDiamonds = "" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
            ' Longest suit, strictly, with ties falling through. Example: 4 spades, 4 hearts, 3
            ' clubs and 2 diamonds give no strict winner, so none of the four checks fires. A
            ' 5-4-2-2 hand gives spades.
            If DataVariables.EastTotalSpadeCount > 0 Then
                If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalHeartCount Then
                    If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalClubCount Then
                        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalDiamondCount Then
                            Ans = "S"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Hearts win only if strictly longer than each of the other three suits.
            If DataVariables.EastTotalHeartCount > 0 Then
                If DataVariables.EastTotalHeartCount > DataVariables.EastTotalSpadeCount Then
                    If DataVariables.EastTotalHeartCount > DataVariables.EastTotalClubCount Then
                        If DataVariables.EastTotalHeartCount > DataVariables.EastTotalDiamondCount Then
                            Ans = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If DataVariables.EastTotalClubCount > 0 Then
                If DataVariables.EastTotalClubCount > DataVariables.EastTotalHeartCount Then
                    If DataVariables.EastTotalClubCount > DataVariables.EastTotalSpadeCount Then
                        If DataVariables.EastTotalClubCount > DataVariables.EastTotalDiamondCount Then
                            Ans = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Diamonds strictly longest is the last length test. A tie at the top leaves Ans as
            ' before.
            If DataVariables.EastTotalDiamondCount > 0 Then
                If DataVariables.EastTotalDiamondCount > DataVariables.EastTotalHeartCount Then
                    If DataVariables.EastTotalDiamondCount > DataVariables.EastTotalClubCount Then
                        If DataVariables.EastTotalDiamondCount > DataVariables.EastTotalSpadeCount Then
                            Ans = "D"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Last resort, only when PlayHandDirection is "U" and East holds spades. It starts
            ' from spades and switches to a held suit whose highest remaining value is higher,
            ' comparing in fixed pairs. Otherwise Ans keeps whatever an earlier stage set, which
            ' may be empty.
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastTotalSpadeCount > 0 Then
                    Ans = "S"
                    ' Hearts take over only if East holds hearts and their top value is strictly
                    ' higher. A tie keeps spades because of the >= test.
                    If DataVariables.EastHighestRemainingSpadeValue >= DataVariables.EastHighestRemainingHeartValue And DataVariables.EastTotalHeartCount > 0 Then
                        Ans = "S"
                    ElseIf DataVariables.EastTotalHeartCount > 0 Then
                        Ans = "H"
                    End If

                    ' Example: top values are spades 10, hearts 12, clubs 8 and diamonds 14, all
                    ' held. Spades lose to hearts, hearts beat clubs, then hearts lose to
                    ' diamonds, so Ans = "D".
                    If Ans = "S" And DataVariables.EastHighestRemainingSpadeValue >= DataVariables.EastHighestRemainingClubValue And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "S"
                    ElseIf Ans = "S" And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "C"
                    End If

                    ' Each comparison runs only for the current candidate, so a suit that has
                    ' already been replaced is not compared again.
                    If Ans = "H" And DataVariables.EastHighestRemainingHeartValue >= DataVariables.EastHighestRemainingClubValue And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "H"
                    ElseIf Ans = "H" And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "C"
                    End If

                    ' Diamonds are compared against spades only if spades survived the heart and
                    ' club steps.
                    If Ans = "S" And DataVariables.EastHighestRemainingSpadeValue >= DataVariables.EastHighestRemainingDiamondValue And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "S"
                    ElseIf Ans = "S" And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "D"
                    End If

                    If Ans = "H" And DataVariables.EastHighestRemainingHeartValue >= DataVariables.EastHighestRemainingClubValue And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "H"
                    ElseIf Ans = "H" And DataVariables.EastTotalClubCount > 0 Then
                        Ans = "C"
                    End If

                    ' Hearts against diamonds. A heart candidate that loses here becomes "D".
                    If Ans = "H" And DataVariables.EastHighestRemainingHeartValue >= DataVariables.EastHighestRemainingDiamondValue And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "H"
                    ElseIf Ans = "H" And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "D"
                    End If

                    ' A club candidate is compared only with diamonds. It reaches this point only
                    ' by having beaten spades or hearts above.
                    If Ans = "C" And DataVariables.EastHighestRemainingClubValue >= DataVariables.EastHighestRemainingDiamondValue And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "C"
                    ElseIf Ans = "C" And DataVariables.EastTotalDiamondCount > 0 Then
                        Ans = "D"
                    End If
                End If
            End If
            ' Ends the no-trump path for every bidder except "W", so PartnerLeads and
            ' DeclarerSideLeads never run for those bidders.
            Exit Sub

        End If

' Reached from the defenders' trump branch by GoTo, and from the no-trump path when WinningBidder
' is "W". The first preference is a non-trump suit West led first, then one West led second,
' provided East holds it and West has not discarded on it.
PartnerLeads:
        If DataVariables.WestFirstLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.EastTotalSpadeCount > 0 Then
            If DataVariables.WestHasDiscardedOnSpades = "" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        ' Hearts as West's first lead, with the same three conditions.
        If DataVariables.WestFirstLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.EastTotalHeartCount > 0 Then
            If DataVariables.WestHasDiscardedOnHearts = "" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestFirstLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.EastTotalClubCount > 0 Then
            If DataVariables.WestHasDiscardedOnClubs = "" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestFirstLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.EastTotalDiamondCount > 0 Then
            If DataVariables.WestHasDiscardedOnDiamonds = "" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' West's second lead is tried only after every first-lead check has failed.
        If DataVariables.WestSecondLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.EastTotalSpadeCount > 0 Then
            If DataVariables.WestHasDiscardedOnSpades = "" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestSecondLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.EastTotalHeartCount > 0 Then
            If DataVariables.WestHasDiscardedOnHearts = "" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestSecondLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.EastTotalClubCount > 0 Then
            If DataVariables.WestHasDiscardedOnClubs = "" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestSecondLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.EastTotalDiamondCount > 0 Then
            If DataVariables.WestHasDiscardedOnDiamonds = "" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' Declarer has led spades and shown no trump or discard on them. East then prefers a
        ' non-trump suit that declarer has not led, trumped or discarded on and West has not
        ' discarded on, trying hearts, clubs and diamonds in turn.
        If DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.WestHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.WestHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The same rule when declarer has led hearts cleanly. The untouched suits are tried in the
        ' order spades, clubs, diamonds.
        If DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.WestHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.WestHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.WestHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The same rule when declarer has led clubs cleanly. Only spades and hearts are checked as
        ' the untouched suit; diamonds are not tried in this block.
        If DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.WestHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.WestHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The same rule when declarer has led diamonds cleanly. The untouched suits are tried in
        ' the order spades, clubs, hearts.
        If DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.WestHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.WestHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.WestHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Next comes a non-trump suit East holds that neither North nor South led first, provided
        ' West has not discarded on it. Example: North first led hearts, South first led clubs and
        ' East holds spades, so Ans = "S" if WestHasDiscardedOnSpades is empty.
        If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            If DataVariables.NorthFirstLead <> "S" And DataVariables.SouthFirstLead <> "S" Then
                If DataVariables.WestHasDiscardedOnSpades = "" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts with the same test. Spades were tried first.
        If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.NorthFirstLead <> "H" And DataVariables.SouthFirstLead <> "H" Then
                If DataVariables.WestHasDiscardedOnHearts = "" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
        End If
        If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.NorthFirstLead <> "C" And DataVariables.SouthFirstLead <> "C" Then
                If DataVariables.WestHasDiscardedOnClubs = "" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
        End If
        ' If nothing matches, control falls through into DeclarerSideLeads with Ans unchanged. On
        ' the defenders' trump path that means it is still empty.
        If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.NorthFirstLead <> "D" And DataVariables.SouthFirstLead <> "D" Then
                If DataVariables.WestHasDiscardedOnDiamonds = "" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
        End If

' Entered by fall-through from PartnerLeads, or by GoTo from NoTrumpLeads in a trump contract.
' Defenders leave here with Ans unchanged, so the rules below serve only bidders "E" and "W".
DeclarerSideLeads:
        If DataVariables.WinningBidder <> "E" And DataVariables.WinningBidder <> "W" Then
            Exit Sub
        End If

        ' For each non-trump suit East holds: with PlayHandDirection "U", lead it if East's
        ' highest remaining value equals the highest remaining in play; with "D", lead it if
        ' East's lowest equals the lowest in play. Example: direction is "U" and East's top spade
        ' value 14 equals PlayHighestRemainingSpadeValue 14, so Ans = "S".
        If DataVariables.EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
            ' The "D" test compares low ends instead. Any direction other than "U" or "D" matches
            ' nothing in this stage.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts are tried with the same two tests, after spades.
        If DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
        End If
        If DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
        End If
        ' Diamonds are the last suit tried in this stage.
        If DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                    Ans = "D"
                    Exit Sub
                Else
                End If
            Else
            End If
        Else

        End If
        ' With no match, Ans keeps any suit set by the West-discard checks or stays empty, so
        ' callers can receive "".
        Exit Sub

    End Sub

End Module
