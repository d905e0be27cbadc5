' Chooses the suit West should lead and returns it through Ans as "S", "H", "C" or "D", leaving
' Ans empty when no rule applies. WestPickALead only reads shared state in DataVariables: West's
' suit counts and high and low card values, the trump suit with "N" for none, the winning bidder,
' remaining-card counts, and "Y"-or-empty flags for who has led, discarded on, trumped or run out
' of each suit. Rules are tried in a fixed priority order, and most of them set Ans and exit at
' the first match, so moving a block changes the lead chosen. GoTo labels split the work into a
' North/South trump path, an East/West path that starts from East's discard signals, a no-trump
' pass at CheckA, and closing passes at LabelCheckBWhereNSWereSkipped and LabelCheckB.
Option Strict Off
Option Explicit On

Partial Module WestSharedCode

    ''' <summary>
    ''' Ans is passed ByRef and is the method's only output; the code reads DataVariables but never
    ''' assigns to it. Apart from the going-alone fallback for an empty hand, each rule checks that
    ''' West's count of a suit is above zero before naming it, so Ans ends either empty or as a suit
    ''' West holds.
    ''' </summary>
    Public Sub WestPickALead(ByRef Ans As String)
        ' Cleared first so that a call on which no rule matches returns an empty string, not
        ' whatever value the caller's variable held before.
        Ans = ""
        ' An East or West winning bidder skips every North/South rule below and starts at
        ' LabelSomeoneIsGoingAlone. From there it reaches CheckA, and from CheckA either the
        ' no-trump rules or LabelCheckB.
        If DataVariables.WinningBidder = "E" Or DataVariables.WinningBidder = "W" Then
            GoTo LabelSomeoneIsGoingAlone
        End If
        ' From here on the winning bidder is North or South. In no-trump the trump-based rules
        ' below have nothing to test, so control jumps to the no-trump checks at CheckA. The rules
        ' up to the jump to LabelCheckBWhereNSWereSkipped therefore run only when there is a trump
        ' suit.
        If DataVariables.PlayTrumpSuit = "N" Then GoTo CheckA

        ''Look in detail for a card to lead in the declarer's solid suit when playing in partner's trump suit
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
            ' West holds spades, the trump suit. This test passes when North is marked out of
            ' trump or when PlayRemainingTrumpCount equals West's spade count. With West holding 3
            ' spades and a remaining count of 3, it passes and a side suit is sought in heart,
            ' club, diamond order.
            If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalSpadeCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    ' Either North flag equal to "Y" selects the suit. The first side suit West
                    ' holds that passes wins, so the order of these three blocks sets the
                    ' priority.
                    If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                ' Diamonds come last here, so if North's heart and diamond flags are both set and
                ' West holds both suits, hearts wins.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
            ' Same rule with hearts as trump. Side suits are tried spades, clubs, then diamonds,
            ' so if North's spade and club flags are both set and West holds both, Ans is "S".
            If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalHeartCount Then
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
            ' Clubs as trump: side suits are tried hearts, spades, then diamonds.
            If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalClubCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
            ' Diamonds as trump: side suits are tried hearts, clubs, then spades.
            If DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalDiamondCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The four South blocks repeat the North ones with South's out-of-trump, discard and trump
        ' flags and the same side-suit orders. WinningBidder holds a single value, so only one of
        ' the two groups can apply in any call.
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
            If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalSpadeCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
            ' South with hearts as trump: the same test against South's flags, with side suits
            ' tried spades, clubs, then diamonds.
            If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalHeartCount Then
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
            If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalClubCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
            ' South with diamonds as trump: side suits are tried hearts, clubs, then spades,
            ' matching the North diamond block.
            If DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = DataVariables.WestTotalDiamondCount Then
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Side-suit rule for a North bidder. The suit must not be trump. Declarer's lead flag for
        ' it must be empty, or "Y" with declarer's discard flag for it also "Y". The suit is led
        ' when North has discarded on it or trumps are exhausted, meaning North is out of trump or
        ' PlayRemainingTrumpCount is 0.
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And _
           (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
            ' The trump-exhaustion half does not depend on the suit. Once it holds, the first suit
            ' in spade, heart, club, diamond order that West holds, that is not trump and that
            ' passes the declarer test is chosen. Example: hearts trump, North out of trump, West
            ' with 2 spades and declarer never having led spades gives "S".
            If DataVariables.NorthHasDiscardedOnSpades = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And _
           (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
            ' As in the spade block, either North's discard flag for this suit or exhausted trumps
            ' is enough.
            If DataVariables.NorthHasDiscardedOnHearts = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And _
           (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
            If DataVariables.NorthHasDiscardedOnClubs = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And _
           (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or (DataVariables.NorthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' South mirror of the four rules above, using South's discard and out-of-trump flags.
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And _
           (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerHasDiscardedOnSpades = "Y")) Then
            ' Example: spades are not trump, South is the bidder and has discarded on spades,
            ' declarer never led spades and West holds 2 spades. If no earlier rule matched, Ans
            ' becomes "S".
            If DataVariables.SouthHasDiscardedOnSpades = "Y" Or (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And _
           (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerHasDiscardedOnHearts = "Y")) Then
            If DataVariables.SouthHasDiscardedOnHearts = "Y" Or (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And _
           (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerHasDiscardedOnClubs = "Y")) Then
            If DataVariables.SouthHasDiscardedOnClubs = "Y" Or (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And _
           (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerHasDiscardedOnDiamonds = "Y")) Then
            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or (DataVariables.SouthOutOfTrump = "Y" Or DataVariables.PlayRemainingTrumpCount = 0) Then
                Ans = "D"
                Exit Sub
            End If
        End If

        ' Returns the trump suit itself when West holds it, West's out-of-trump flag is empty and
        ' West's discard flag for that suit is "Y". Each of these four blocks requires its own
        ' suit to be trump, so at most one can pass.
        If DataVariables.WestTotalSpadeCount > 0 Then
            ' Example: spades are trump, West holds 4 spades, WestOutOfTrump is empty and
            ' WestHasDiscardedOnSpades is "Y". With no earlier match, Ans is "S".
            If DataVariables.WestHasDiscardedOnSpades = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "S" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.WestHasDiscardedOnHearts = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "H" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.WestHasDiscardedOnClubs = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "C" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.WestHasDiscardedOnDiamonds = "Y" And DataVariables.WestOutOfTrump = "" And DataVariables.PlayTrumpSuit = "D" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' Looser side-suit rule with no declarer condition and no trump-exhaustion test. A
        ' non-trump suit West holds is led when the bidder has discarded on it or trumped it. It
        ' is reached only after the stricter rules above found nothing.
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            ' Either flag equal to "Y" is enough here, unlike the stricter side-suit rule above,
            ' which looks only at the discard flag.
            If DataVariables.NorthHasDiscardedOnSpades = "Y" Or DataVariables.NorthHasTrumpedSpades = "Y" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        ' Order within this group is spades, hearts, clubs, diamonds, so a North discard on two
        ' held suits picks the earlier one.
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.NorthHasDiscardedOnHearts = "Y" Or DataVariables.NorthHasTrumpedHearts = "Y" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.NorthHasDiscardedOnClubs = "Y" Or DataVariables.NorthHasTrumpedClubs = "Y" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Or DataVariables.NorthHasTrumpedDiamonds = "Y" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' South mirror of the four blocks above.
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            If DataVariables.SouthHasDiscardedOnSpades = "Y" Or DataVariables.SouthHasTrumpedSpades = "Y" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.SouthHasDiscardedOnHearts = "Y" Or DataVariables.SouthHasTrumpedHearts = "Y" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.SouthHasDiscardedOnClubs = "Y" Or DataVariables.SouthHasTrumpedClubs = "Y" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Or DataVariables.SouthHasTrumpedDiamonds = "Y" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' Two-suit hands. Each block fires only when West holds its first-named suit and is void
        ' in two others. It then leads the one remaining suit if West holds it and it is not
        ' trump. Declarer's lead flag for that suit must be empty, or "Y" with declarer's discard
        ' or trump flag for it also "Y". A hand with one suit, or with three or four, passes none
        ' of these twelve blocks.
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalClubCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And ((DataVariables.DeclarerHasDiscardedOnHearts = "Y") Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        ' West holds spades and clubs only: clubs is led, provided clubs is not trump and
        ' declarer's club flags allow it.
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And ((DataVariables.DeclarerHasDiscardedOnClubs = "Y") Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
            If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalClubCount = 0 And DataVariables.WestTotalHeartCount = 0 And _
           (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And ((DataVariables.DeclarerHasDiscardedOnDiamonds = "Y") Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' Example: West holds hearts and spades only, and hearts is trump. The spade-first block
        ' that leads hearts failed its trump test, so this block leads "S" if declarer never led
        ' spades, or led them and then discarded or trumped on them.
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalClubCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And ((DataVariables.DeclarerHasDiscardedOnSpades = "Y") Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And ((DataVariables.DeclarerHasDiscardedOnClubs = "Y") Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
            If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalClubCount = 0 And DataVariables.WestTotalSpadeCount = 0 And _
           (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And ((DataVariables.DeclarerHasDiscardedOnDiamonds = "Y") Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' West holds clubs and spades only: spades is led if it is not trump. When spades is
        ' trump, the earlier spade-first block that leads clubs has already had its chance.
        If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And ((DataVariables.DeclarerHasDiscardedOnSpades = "Y") Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalDiamondCount = 0 And _
           (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And ((DataVariables.DeclarerHasDiscardedOnHearts = "Y") Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalSpadeCount = 0 And _
           (DataVariables.DeclarerLeadDiamonds = "" Or (DataVariables.DeclarerLeadDiamonds = "Y" And ((DataVariables.DeclarerHasDiscardedOnDiamonds = "Y") Or DataVariables.DeclarerTrumpedDiamonds = "Y"))) Then
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalClubCount = 0 And _
           (DataVariables.DeclarerLeadSpades = "" Or (DataVariables.DeclarerLeadSpades = "Y" And ((DataVariables.DeclarerHasDiscardedOnSpades = "Y") Or DataVariables.DeclarerTrumpedSpades = "Y"))) Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalClubCount = 0 And _
           (DataVariables.DeclarerLeadHearts = "" Or (DataVariables.DeclarerLeadHearts = "Y" And ((DataVariables.DeclarerHasDiscardedOnHearts = "Y") Or DataVariables.DeclarerTrumpedHearts = "Y"))) Then
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalSpadeCount = 0 And _
           (DataVariables.DeclarerLeadClubs = "" Or (DataVariables.DeclarerLeadClubs = "Y" And ((DataVariables.DeclarerHasDiscardedOnClubs = "Y") Or DataVariables.DeclarerTrumpedClubs = "Y"))) Then
            If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        ' No rule for the North or South bidder matched. The remaining attempts use East's leads
        ' and declarer's suit history.
        GoTo LabelCheckBWhereNSWereSkipped
' Reached only when East or West won the bid. A hand whose cards are all in one suit leads that
' suit straight away. With all four counts zero, the first test already passes and Ans becomes
' "D".
LabelSomeoneIsGoingAlone:
        If DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalClubCount = 0 Then
            Ans = "D"
            Exit Sub
        End If
        ' Spades-only hand. The hearts-only and clubs-only tests follow, each requiring the three
        ' other counts to be zero.
        If DataVariables.WestTotalDiamondCount = 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalClubCount = 0 Then
            Ans = "S"
            Exit Sub
        End If
        If DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalDiamondCount = 0 And DataVariables.WestTotalClubCount = 0 Then
            Ans = "H"
            Exit Sub
        End If
        If DataVariables.WestTotalSpadeCount = 0 And DataVariables.WestTotalHeartCount = 0 And DataVariables.WestTotalDiamondCount = 0 Then
            Ans = "C"
            Exit Sub
        End If
        ' An empty EastFirstCardSuitDiscard goes straight to CheckA. This bypasses both of East's
        ' discard signals below.
        If DataVariables.EastFirstCardSuitDiscard = "" Then GoTo CheckA
        ' East's first discard names a suit to lead when West holds it and it is not trump. A
        ' singleton ace, meaning a count of 1 with the ace flag "Y", is not led. Instead the jump
        ' passes labels whose tests cannot match the same discard and ends at East's second
        ' discard.
        If DataVariables.EastFirstCardSuitDiscard = "S" Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.WestTotalSpadeCount = 1 And DataVariables.WestSpadesAce = "Y" Then GoTo Checka1
                ' Unlike most rules, this sets Ans without leaving the method. CheckA and
                ' LabelCheckB still run, and code there can replace this choice, so the discard
                ' suit survives only when nothing later assigns Ans.
                Ans = "S"
                GoTo CheckA
            End If
        End If
Checka1:
        ' Hearts version of the first-discard test. It is reached when the discard was not spades
        ' or when the spade lead was skipped.
        If DataVariables.EastFirstCardSuitDiscard = "H" Then
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.WestTotalHeartCount = 1 And DataVariables.WestHeartsAce = "Y" Then GoTo CheckA2
                Ans = "H"
                GoTo CheckA
            End If
        End If
CheckA2:
        If DataVariables.EastFirstCardSuitDiscard = "C" Then
            If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.WestTotalClubCount = 1 And DataVariables.WestClubsAce = "Y" Then GoTo CheckA3
                Ans = "C"
                GoTo CheckA
            End If
        End If
' Checka1 to CheckA4 are jump targets for the singleton-ace skips. When the first discard is
' unusable because West is void in it or it is trump, execution also falls through these tests,
' none of which match a different suit, to the second discard.
CheckA3:
        If DataVariables.EastFirstCardSuitDiscard = "D" Then
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.WestTotalDiamondCount = 1 And DataVariables.WestDiamondsAce = "Y" Then GoTo CheckA4
                Ans = "D"
                GoTo CheckA
            End If
        End If
CheckA4:
        ' The second discard is read only when the first gave no lead, since every first-discard
        ' lead jumps to CheckA. If the second discard is empty, Ans is still empty on arrival at
        ' CheckA.
        If DataVariables.EastSecondCardSuitDiscard = "" Then GoTo CheckA
        If DataVariables.EastSecondCardSuitDiscard = "S" Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.WestTotalSpadeCount = 1 And DataVariables.WestSpadesAce = "Y" Then GoTo CheckA5
                Ans = "S"
                GoTo CheckA
            End If
        End If
CheckA5:
        If DataVariables.EastSecondCardSuitDiscard = "H" Then
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.WestTotalHeartCount = 1 And DataVariables.WestHeartsAce = "Y" Then GoTo CheckA6
                Ans = "H"
                GoTo CheckA
            End If
        End If
CheckA6:
        If DataVariables.EastSecondCardSuitDiscard = "C" Then
            If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.WestTotalClubCount = 1 And DataVariables.WestClubsAce = "Y" Then GoTo CheckA7
                Ans = "C"
                GoTo CheckA
            End If
        End If
CheckA7:
        If DataVariables.EastSecondCardSuitDiscard = "D" Then
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                ' For diamonds, the singleton-ace jump targets CheckA, which is also where the
                ' code after it leads, so the only effect is that Ans is not set.
                If DataVariables.WestTotalDiamondCount = 1 And DataVariables.WestDiamondsAce = "Y" Then GoTo CheckA
                Ans = "D"
            Else
            End If
        Else
        End If
CheckA:
        ' Reached from a North/South bidder in no-trump or from the East/West discard path. With a
        ' trump suit, only the East/West case can be here, and LabelCheckB then applies its
        ' high-card and low-card tests.
        If DataVariables.PlayTrumpSuit <> "N" Then GoTo LabelCheckB
        ' A suit is led when West's count of it is above zero and equals its PlayRemaining count,
        ' trying spades first. Example: West holds 3 hearts, PlayRemainingHeartsCount is 3 and
        ' spades do not match, so Ans becomes "H".
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalSpadeCount = DataVariables.PlayRemainingSpadesCount Then
            Ans = "S"
            Exit Sub
        End If
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalHeartCount = DataVariables.PlayRemainingHeartsCount Then
            Ans = "H"
            Exit Sub
        End If
        If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalClubCount = DataVariables.PlayRemainingClubsCount Then
            Ans = "C"
            Exit Sub
        End If
        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalDiamondCount = DataVariables.PlayRemainingDiamondsCount Then
            Ans = "D"
            Exit Sub
        End If
        ' An East bidder skips the North/South discard tests and goes to East's lead history. A
        ' West, North or South bidder carries on.
        If DataVariables.WinningBidder = "E" Then GoTo LabelCheckBWhereNSWereSkipped
        ' A suit both North and South have discarded on is preferred over one that only the bidder
        ' has discarded on.
        If DataVariables.WestTotalSpadeCount > 0 Then
            If DataVariables.NorthHasDiscardedOnSpades = "Y" And DataVariables.SouthHasDiscardedOnSpades = "Y" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.NorthHasDiscardedOnHearts = "Y" And DataVariables.SouthHasDiscardedOnHearts = "Y" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.NorthHasDiscardedOnClubs = "Y" And DataVariables.SouthHasDiscardedOnClubs = "Y" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" And DataVariables.SouthHasDiscardedOnDiamonds = "Y" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' These eight blocks need a North or South bidder. For a West bidder they are all skipped,
        ' and the East tests below come next.
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalSpadeCount > 0 Then
            ' North's discard flag alone is enough here. This runs after the tests that need both
            ' the North and the South flags.
            If DataVariables.NorthHasDiscardedOnSpades = "Y" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.NorthHasDiscardedOnHearts = "Y" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.NorthHasDiscardedOnClubs = "Y" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "N" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.NorthHasDiscardedOnDiamonds = "Y" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' South bidder version, for no-trump hands that reached CheckA.
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalSpadeCount > 0 Then
            If DataVariables.SouthHasDiscardedOnSpades = "Y" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.SouthHasDiscardedOnHearts = "Y" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.SouthHasDiscardedOnClubs = "Y" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WinningBidder = "S" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.SouthHasDiscardedOnDiamonds = "Y" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' A suit East has neither discarded on nor been marked out of is led. West's first held
        ' suit in spade, heart, club, diamond order with both East flags empty wins.
        If DataVariables.WestTotalSpadeCount > 0 Then
            If DataVariables.EastHasDiscardedOnSpades = "" And DataVariables.EastOutOfSpades = "" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.EastHasDiscardedOnHearts = "" And DataVariables.EastOutOfHearts = "" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.EastHasDiscardedOnClubs = "" And DataVariables.EastOutOfClubs = "" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.EastHasDiscardedOnDiamonds = "" And DataVariables.EastOutOfDiamonds = "" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' Strictly longest suit: each block needs its count to be greater than all three others,
        ' so a tie for longest picks nothing here. Example: 4 spades, 4 hearts, 3 clubs and 2
        ' diamonds fails all four blocks, because neither 4 exceeds the other.
        If DataVariables.WestTotalSpadeCount > 0 Then
            If DataVariables.WestTotalSpadeCount > DataVariables.WestTotalHeartCount Then
                If DataVariables.WestTotalSpadeCount > DataVariables.WestTotalClubCount Then
                    If DataVariables.WestTotalSpadeCount > DataVariables.WestTotalDiamondCount Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Hearts must also beat spades strictly, so with 5 spades and 5 hearts neither suit is
        ' chosen.
        If DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.WestTotalHeartCount > DataVariables.WestTotalSpadeCount Then
                If DataVariables.WestTotalHeartCount > DataVariables.WestTotalClubCount Then
                    If DataVariables.WestTotalHeartCount > DataVariables.WestTotalDiamondCount Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.WestTotalClubCount > DataVariables.WestTotalHeartCount Then
                If DataVariables.WestTotalClubCount > DataVariables.WestTotalSpadeCount Then
                    If DataVariables.WestTotalClubCount > DataVariables.WestTotalDiamondCount Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.WestTotalDiamondCount > DataVariables.WestTotalHeartCount Then
                If DataVariables.WestTotalDiamondCount > DataVariables.WestTotalClubCount Then
                    If DataVariables.WestTotalDiamondCount > DataVariables.WestTotalSpadeCount Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        'Added 9/6/03
        If DataVariables.PlayHandDirection = "U" Then
            ' With PlayHandDirection "U", this picks the held suit with the largest
            ' highest-remaining value, with ties going to the earlier suit in spade, heart, club,
            ' diamond order. Each switch needs the new suit's count above zero, so a void never
            ' replaces the current choice. The block runs only if West holds spades; otherwise Ans
            ' keeps its earlier value.
            If DataVariables.WestTotalSpadeCount > 0 Then
                Ans = "S"
                ' Example with all four suits held and highest remaining values of spade 10, heart
                ' 12, club 14 and diamond 11. Spades lose to hearts, hearts lose to clubs, and
                ' clubs beat diamonds, so Ans ends as "C".
                If DataVariables.WestHighestRemainingSpadeValue >= DataVariables.WestHighestRemainingHeartValue And DataVariables.WestTotalHeartCount > 0 Then
                    Ans = "S"
                ElseIf DataVariables.WestTotalHeartCount > 0 Then
                    Ans = "H"
                End If
                ' Runs while spades still leads after the heart test. Clubs replaces spades only
                ' if clubs is held and its highest value is strictly larger.
                If Ans = "S" And DataVariables.WestHighestRemainingSpadeValue >= DataVariables.WestHighestRemainingClubValue And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "S"
                ElseIf Ans = "S" And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "C"
                End If
                ' A heart choice is compared with clubs in the same way. With no clubs, hearts
                ' stays.
                If Ans = "H" And DataVariables.WestHighestRemainingHeartValue >= DataVariables.WestHighestRemainingClubValue And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "H"
                ElseIf Ans = "H" And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "C"
                End If
                ' Spades that survived the heart and club tests meet diamonds last, and a tie
                ' keeps spades.
                If Ans = "S" And DataVariables.WestHighestRemainingSpadeValue >= DataVariables.WestHighestRemainingDiamondValue And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "S"
                ElseIf Ans = "S" And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "D"
                End If
                If Ans = "H" And DataVariables.WestHighestRemainingHeartValue >= DataVariables.WestHighestRemainingClubValue And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "H"
                ElseIf Ans = "H" And DataVariables.WestTotalClubCount > 0 Then
                    Ans = "C"
                End If
                ' A heart choice that survived the club test is compared with diamonds last.
                If Ans = "H" And DataVariables.WestHighestRemainingHeartValue >= DataVariables.WestHighestRemainingDiamondValue And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "H"
                ElseIf Ans = "H" And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "D"
                End If
                ' Clubs, whether reached from spades or from hearts, is compared with diamonds
                ' last, and a tie keeps clubs.
                If Ans = "C" And DataVariables.WestHighestRemainingClubValue >= DataVariables.WestHighestRemainingDiamondValue And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "C"
                ElseIf Ans = "C" And DataVariables.WestTotalDiamondCount > 0 Then
                    Ans = "D"
                End If
            End If
        End If
        ' End of the no-trump path. Ans is empty, the suit from East's discard signal, or a suit
        ' picked above.
        Exit Sub
LabelCheckBWhereNSWereSkipped:
        ' Reached from the North/South trump path and from an East bidder in no-trump. East's
        ' first lead is returned when it is not trump, West holds it and East has not discarded on
        ' it.
        If DataVariables.EastFirstLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.WestTotalSpadeCount > 0 Then
            ' The East discard flag must be exactly empty; any other value, not only "Y", blocks
            ' the lead.
            If DataVariables.EastHasDiscardedOnSpades = "" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.EastFirstLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.EastHasDiscardedOnHearts = "" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.EastFirstLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.EastHasDiscardedOnClubs = "" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.EastFirstLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.EastHasDiscardedOnDiamonds = "" Then
                Ans = "D"
                Exit Sub
            End If
        End If
        ' East's second lead is tried only after all four first-lead tests fail, so a usable first
        ' lead always wins.
        If DataVariables.EastSecondLead = "S" And DataVariables.PlayTrumpSuit <> "S" And DataVariables.WestTotalSpadeCount > 0 Then
            If DataVariables.EastHasDiscardedOnSpades = "" Then
                Ans = "S"
                Exit Sub
            End If
        End If
        If DataVariables.EastSecondLead = "H" And DataVariables.PlayTrumpSuit <> "H" And DataVariables.WestTotalHeartCount > 0 Then
            If DataVariables.EastHasDiscardedOnHearts = "" Then
                Ans = "H"
                Exit Sub
            End If
        End If
        If DataVariables.EastSecondLead = "C" And DataVariables.PlayTrumpSuit <> "C" And DataVariables.WestTotalClubCount > 0 Then
            If DataVariables.EastHasDiscardedOnClubs = "" Then
                Ans = "C"
                Exit Sub
            End If
        End If
        If DataVariables.EastSecondLead = "D" And DataVariables.PlayTrumpSuit <> "D" And DataVariables.WestTotalDiamondCount > 0 Then
            If DataVariables.EastHasDiscardedOnDiamonds = "" Then
                Ans = "D"
                Exit Sub
            End If
        End If

        ''Have the declarer tapped out?
        If DataVariables.DeclarerLeadSpades = "Y" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                ' Hearts is tried before clubs and diamonds, so when several untouched suits
                ' qualify, the first in that order wins.
                If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.EastHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
            ' Each alternative suit must be untouched by declarer in all three ways: not led, not
            ' trumped and not discarded on.
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.EastHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The hearts block tries spades, clubs, then diamonds. The clubs block tries spades then
        ' hearts. The diamonds block tries spades, clubs, then hearts. The spade block above tries
        ' hearts, clubs, then diamonds.
        If DataVariables.DeclarerLeadHearts = "Y" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.EastHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.EastHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadDiamonds = "" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
                If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "" Then
                        Ans = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.DeclarerLeadClubs = "Y" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.EastHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.EastHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If DataVariables.DeclarerLeadDiamonds = "Y" And DataVariables.DeclarerTrumpedDiamonds = "" And DataVariables.DeclarerHasDiscardedOnDiamonds = "" Then
            If DataVariables.DeclarerLeadSpades = "" And DataVariables.DeclarerTrumpedSpades = "" And DataVariables.DeclarerHasDiscardedOnSpades = "" Then
                If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.EastHasDiscardedOnSpades = "" Then
                        Ans = "S"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadClubs = "" And DataVariables.DeclarerTrumpedClubs = "" And DataVariables.DeclarerHasDiscardedOnClubs = "" Then
                If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.EastHasDiscardedOnClubs = "" Then
                        Ans = "C"
                        Exit Sub
                    End If
                End If
            End If
            If DataVariables.DeclarerLeadHearts = "" And DataVariables.DeclarerTrumpedHearts = "" And DataVariables.DeclarerHasDiscardedOnHearts = "" Then
                If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.EastHasDiscardedOnHearts = "" Then
                        Ans = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Last general rule: a non-trump suit West holds that was neither North's nor South's
        ' first lead, and that East has not discarded on. Suits are tried in spade, heart, club,
        ' diamond order.
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            If DataVariables.NorthFirstLead <> "S" And DataVariables.SouthFirstLead <> "S" Then
                If DataVariables.EastHasDiscardedOnSpades = "" Then
                    Ans = "S"
                    Exit Sub
                End If
            End If
        End If
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.NorthFirstLead <> "H" And DataVariables.SouthFirstLead <> "H" Then
                If DataVariables.EastHasDiscardedOnHearts = "" Then
                    Ans = "H"
                    Exit Sub
                End If
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.NorthFirstLead <> "C" And DataVariables.SouthFirstLead <> "C" Then
                If DataVariables.EastHasDiscardedOnClubs = "" Then
                    Ans = "C"
                    Exit Sub
                End If
            End If
        End If
        ' If no suit passes, control falls into LabelCheckB below, which for a North or South
        ' bidder returns with Ans empty.
        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.NorthFirstLead <> "D" And DataVariables.SouthFirstLead <> "D" Then
                If DataVariables.EastHasDiscardedOnDiamonds = "" Then
                    Ans = "D"
                    Exit Sub
                End If
            End If
        End If
' Also reached by the jump from CheckA when there is a trump suit. For a North or South bidder
' arriving by fall-through, every earlier match has already exited, so Ans is still empty when
' this returns.
LabelCheckB:
        'Look for a mandatory lead from west
        If DataVariables.WinningBidder <> "E" And DataVariables.WinningBidder <> "W" Then Exit Sub
        ' With PlayHandDirection "U", a suit is led when West's highest remaining value equals the
        ' highest remaining in play. With "D", it is led when West's lowest equals the lowest in
        ' play. Any other direction skips both tests. If none of the four suits matches, Ans keeps
        ' any suit set by East's discard signal.
        If DataVariables.WestTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            If DataVariables.PlayHandDirection = "U" Then
                ' Example: a highest remaining spade value of 13 for West and a
                ' PlayHighestRemainingSpadeValue of 13 give "S", and hearts, clubs and diamonds
                ' are not checked.
                If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                    Ans = "S"
                    Exit Sub 'Don't check lower
                End If
            End If
            ' The low-card test runs only for direction "D" and is separate from the "U" test
            ' above, so at most one of the two can apply.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                    Ans = "S" 'Don't check lower
                    Exit Sub
                End If
            End If
        End If

        ' Hearts, clubs and diamonds repeat the spade test in that order, and the first suit that
        ' matches wins.
        If DataVariables.WestTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                    Ans = "H"
                    Exit Sub 'Don't check lower
                End If
            End If
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                    Ans = "H" 'Don't check lower
                    Exit Sub
                End If
            End If
        End If
        If DataVariables.WestTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                    Ans = "C"
                    Exit Sub 'Don't check lower
                End If
            End If
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                    Ans = "C" 'Don't check lower
                    Exit Sub
                End If
            End If
        End If

        If DataVariables.WestTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                    Ans = "D"
                    Exit Sub 'Don't check lower
                End If
            End If
            ' Diamonds is the last test, so a match sets Ans and the method ends at End Sub
            ' without an Exit Sub.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                    Ans = "D" 'Don't check lower
                Else
                End If
            Else
            End If
        Else
        End If
    End Sub
End Module
