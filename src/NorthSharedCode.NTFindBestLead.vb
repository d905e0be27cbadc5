' Picks the suit North leads and hands it back in Suit as S, H, C or D, as a lowercase form of one
' of those, or as an empty string when no rule applies. It reads shared game state only: suit
' counts, top and bottom remaining values for North and for the hand, the trump suit, the bidder
' and the play direction. Rules run in a fixed order, and the first match sets Suit and exits:
' whole-holding tests, a cash-out test using NorthCountMyWinners, per-suit flags, then one
' If/ElseIf chain split by trump length, voids and direction. CheckGapCount results arrive through
' the shared GapCount, which is read right after each call.
Partial Module NorthSharedCode

    ''' <summary>
    ''' Suit is cleared on entry, so every path that exits without a matching rule leaves it empty,
    ''' and callers must handle that. Lowercase letters are separate results. They come from the
    ''' trump-length tests, the trump-suit shortcuts and the fallbacks after CheckGapCount, so
    ''' callers should not fold case. Apart from what NorthCountMyWinners and CheckGapCount change,
    ''' the routine writes only its own locals and Suit.
    ''' </summary>
    Public Sub NorthNTFindBestLead(ByRef Suit As String)

        Dim LowLoopCounter As Integer

        ' The Ace, King, Queen and Jack locals are keyed by suit, not by card. The flag code below
        ' pairs Ace with spades, King with hearts, Queen with clubs and Jack with diamonds, and
        ' every later branch relies on that pairing. Each CardValue variable holds either a
        ' GapCount result for its suit or the placeholder 99.
        Dim AceCardValue As Integer
        ' Each VoidCount string is a flag, not a count. It is "Y" when North holds the suit and
        ' its outermost remaining card equals the hand's outermost card in that suit; otherwise it
        ' is empty. The outermost card is the highest unless the direction is "D", in which case
        ' it is the lowest.
        Dim AceVoidCount As String
        ' Each DoubletonFlag is "Y" when North holds at least two cards of the suit and one of two
        ' things is true: its two outermost cards match the hand's two outermost, or its outermost
        ' card matches the hand's second one. Otherwise it is empty. Because the count tests come
        ' first, a void suit never gets either flag.
        Dim AceDoubletonFlag As String

        Dim KingCardValue As Integer
        Dim KingVoidCount As String
        Dim KingDoubletonFlag As String

        Dim QueenCardValue As Integer
        Dim QueenVoidCount As String
        Dim QueenDoubletonFlag As String

        Dim JackCardValue As Integer
        Dim JackVoidCount As String
        Dim JackDoubletonFlag As String

        ' PairFlag ends up as the number of suits North still holds. It is declared String but is
        ' used with numeric + and > through late conversion. The initial 0 becomes "0", each
        ' increment adds 1 numerically, and the test below compares the result as a number, so
        ' four held suits give 4.
        Dim PairFlag As String = 0

        ' Resetting Suit and all eight flags makes the empty string the "not set" state. Early
        ' Exit Sub paths therefore return an empty Suit, and later tests such as QueenVoidCount =
        ' "" rely on unset flags being exactly empty.
        Suit = ""
        AceVoidCount = ""
        KingVoidCount = ""
        QueenVoidCount = ""
        JackVoidCount = ""
        AceDoubletonFlag = ""
        KingDoubletonFlag = ""
        QueenDoubletonFlag = ""
        JackDoubletonFlag = ""

        ' With PlayRound at 0, no lead is chosen and the caller gets an empty Suit.
        If PlayRound = 0 Then
            Exit Sub
        End If


        ' Whole-holding rule for the trump suit: if North has trumps and its trump count equals
        ' the reference remaining count for that suit, that suit is led at once. The reference is
        ' the declarer's remaining count when North won the bid, and the hand-wide Play count
        ' otherwise. HoldSelectedNorthTrumpSuit holds one letter, so at most one of the four tests
        ' can pass.
        If WinningBidder = "N" Then
            If (NorthTotalSpadeCount > 0) And (HoldSelectedNorthTrumpSuit = "S") Then
                ' Example: spades are trump, North holds 3 spades and DeclarerRemainingSpadesCount
                ' is also 3, so Suit is "S" and the routine ends. If that count were 4, this test
                ' would fail, and the heart, club and diamond tests would fail on the trump
                ' letter.
                If NorthTotalSpadeCount = DeclarerRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            ' Only reached when spades were not trump or the spade counts differed, and it passes
            ' only if hearts are the trump letter.
            If (NorthTotalHeartCount > 0) And (HoldSelectedNorthTrumpSuit = "H") Then
                If NorthTotalHeartCount = DeclarerRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            ' Clubs as trump, with the same comparison against the declarer's remaining club
            ' count.
            If (NorthTotalClubCount > 0) And (HoldSelectedNorthTrumpSuit = "C") Then
                If NorthTotalClubCount = DeclarerRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            ' Diamonds as trump. If none of these four match, the routine continues to the suit
            ' count.
            If (NorthTotalDiamondCount > 0) And (HoldSelectedNorthTrumpSuit = "D") Then
                If NorthTotalDiamondCount = DeclarerRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        Else
            ' The same test when another seat won the bid, measured against the hand-wide
            ' PlayRemaining counts instead of the declarer's.
            If (NorthTotalSpadeCount > 0) And (HoldSelectedNorthTrumpSuit = "S") Then
                If NorthTotalSpadeCount = PlayRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If (NorthTotalHeartCount > 0) And (HoldSelectedNorthTrumpSuit = "H") Then
                If NorthTotalHeartCount = PlayRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            ' Clubs as trump on the non-bidder side; the extra parentheses around the count do not
            ' change the comparison.
            If (NorthTotalClubCount > 0) And (HoldSelectedNorthTrumpSuit = "C") Then
                If (NorthTotalClubCount) = PlayRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            ' Diamonds as trump on the non-bidder side. If nothing matched, control drops to the
            ' suit count.
            If (NorthTotalDiamondCount > 0) And (HoldSelectedNorthTrumpSuit = "D") Then
                If NorthTotalDiamondCount = PlayRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        ' Counts the held suits. The first test assigns 1 instead of adding, which gives the same
        ' result because PairFlag starts at 0.
        If NorthTotalSpadeCount > 0 Then
            PairFlag = 1
        End If

        If NorthTotalHeartCount > 0 Then
            PairFlag = PairFlag + 1
        End If

        If NorthTotalClubCount > 0 Then
            PairFlag = PairFlag + 1
        End If

        If NorthTotalDiamondCount > 0 Then
            PairFlag = PairFlag + 1
        End If

        ' With all four suits held, the routine stops here with Suit empty unless the trump rule
        ' above already chose. Everything below may therefore assume at least one void. In
        ' particular, the closing Else branch, which needs spades, hearts and clubs, always has
        ' diamonds void.
        If PairFlag > 3 Then
            Exit Sub
        End If

        ' The tricks the contract needs are six plus the bid level, so level 3 gives 9.
        Dim WinningBidTricks As Integer
        WinningBidTricks = 6 + WinningBidLevel
        Dim SpreadTricks As Integer
        ' Tricks still missing: with 9 needed and TricksWonByNorthSouth at 5, SpreadTricks is 4.
        ' Once enough tricks are in, it reaches zero or below, and the winners test that follows
        ' then passes for any winner count of zero or more.
        SpreadTricks = WinningBidTricks - TricksWonByNorthSouth

        Dim MyWinners As Integer

        ' MyWinners is set by the call and compared with the tricks still needed.
        NorthCountMyWinners(MyWinners, OnlySuit, "F")

        ' Cash-out rule: when the winner count set by the call covers the tricks still missing (4
        ' winners against 4 missing passes), North leads a suit in which it holds the hand's
        ' outermost card. "U" compares highest values and "D" lowest; any other PlayHandDirection
        ' skips both. When no suit qualifies, control falls through to the flag step.
        If MyWinners >= SpreadTricks Then
            If (PlayHandDirection) = "U" Then
                ' The trump suit is offered first, so it wins when several suits qualify. The four
                ' unguarded tests after it then take the first qualifying suit in spade, heart,
                ' club, diamond order. A trump suit that failed here fails again there, since the
                ' comparison is the same.
                If (NorthTotalSpadeCount > 0) And (HoldSelectedNorthTrumpSuit = "S") Then
                    ' Example: North's highest remaining spade value is 12 and
                    ' PlayHighestRemainingSpadeValue is 12, so spades are led. With 11 against 12,
                    ' the test moves on to hearts.
                    If (NorthHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue) Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts as trump, tested only when the trump letter is "H"; the letter check
                ' makes at most one of these four trump tests relevant.
                If (NorthTotalHeartCount > 0) And (HoldSelectedNorthTrumpSuit = "H") Then
                    If (NorthHighestRemainingHeartValue = PlayHighestRemainingHeartValue) Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If (NorthTotalClubCount > 0) And (HoldSelectedNorthTrumpSuit = "C") Then
                    If (NorthHighestRemainingClubValue = PlayHighestRemainingClubValue) Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If (NorthTotalDiamondCount > 0) And (HoldSelectedNorthTrumpSuit = "D") Then
                    If (NorthHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue) Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

                ' Second pass over every suit regardless of trump, in fixed S, H, C, D order. The
                ' first suit in which North holds the top remaining card is led.
                If NorthTotalSpadeCount > 0 Then
                    If (NorthHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue) Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

                ' Hearts in the unguarded pass. Reached only if spades were void or North's top
                ' spade was not the hand's top spade.
                If NorthTotalHeartCount > 0 Then
                    If (NorthHighestRemainingHeartValue = PlayHighestRemainingHeartValue) Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If

                If NorthTotalClubCount > 0 Then
                    If (NorthHighestRemainingClubValue = PlayHighestRemainingClubValue) Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If

                If NorthTotalDiamondCount > 0 Then
                    If (NorthHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue) Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' Low-side mirror for direction "D": a suit qualifies when North's lowest remaining
            ' card equals the hand's lowest in that suit, again trump first and then S, H, C, D.
            If PlayHandDirection = "D" Then

                If (NorthTotalSpadeCount > 0) And (HoldSelectedNorthTrumpSuit = "S") Then
                    If (NorthLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue) Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                ' Hearts as trump on the low side; skipped unless the trump letter is "H" and
                ' North holds hearts.
                If (NorthTotalHeartCount > 0) And (HoldSelectedNorthTrumpSuit = "H") Then
                    If (NorthLowestRemainingHeartValue = PlayLowestRemainingHeartValue) Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If (NorthTotalClubCount > 0) And (HoldSelectedNorthTrumpSuit = "C") Then
                    If (NorthLowestRemainingClubValue = PlayLowestRemainingClubValue) Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If (NorthTotalDiamondCount > 0) And (HoldSelectedNorthTrumpSuit = "D") Then
                    If (NorthLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue) Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

                ' Unguarded low-side pass. A void suit is skipped by its count test before the
                ' value comparison.
                If NorthTotalSpadeCount > 0 Then
                    If (NorthLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue) Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

                ' Hearts in the low-side pass, tried only after spades failed.
                If NorthTotalHeartCount > 0 Then
                    If (NorthLowestRemainingHeartValue = PlayLowestRemainingHeartValue) Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If

                If NorthTotalClubCount > 0 Then
                    If (NorthLowestRemainingClubValue = PlayLowestRemainingClubValue) Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If

                If NorthTotalDiamondCount > 0 Then
                    If (NorthLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue) Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Flag step: sets the Void and Doubleton flags for all four suits from direction-dependent
        ' values, before any rule that reads them. Unlike the cash-out rule, which needs exactly
        ' "U", any direction other than "D" uses highest and second-highest values here. The flags
        ' are written only in this step, so later branches see one consistent snapshot.
        If PlayHandDirection <> "D" Then
            ' Worked case: North has 3 spades with highest 12 and second 10; the hand's highest is
            ' 12 and second 11. The first test sets AceVoidCount, but 10 differs from 11, so
            ' AceDoubletonFlag stays empty. Had North's highest been 11, matching the hand's
            ' second, the Else path would set AceDoubletonFlag alone.
            If (NorthTotalSpadeCount > 0) And (NorthHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue) Then
                AceVoidCount = "Y"
                If (NorthTotalSpadeCount > 1) And (NorthSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue) Then
                    AceDoubletonFlag = "Y"
                End If
            Else
                ' Also reached when North has no spades. The count test then fails too, which
                ' keeps a void suit unflagged.
                If (NorthTotalSpadeCount > 1) And (NorthHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue) Then
                    AceDoubletonFlag = "Y"
                End If
            End If

            ' Hearts go into the King flags under the same rules as spades.
            If (NorthTotalHeartCount > 0) And (NorthHighestRemainingHeartValue = PlayHighestRemainingHeartValue) Then
                KingVoidCount = "Y"
                If (NorthTotalHeartCount > 1) And (NorthSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue) Then
                    KingDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalHeartCount > 1) And (NorthHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue) Then
                    KingDoubletonFlag = "Y"
                End If
            End If

            ' Clubs go into the Queen flags.
            If (NorthTotalClubCount > 0) And (NorthHighestRemainingClubValue = PlayHighestRemainingClubValue) Then
                QueenVoidCount = "Y"
                If (NorthTotalClubCount > 1) And (NorthSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue) Then
                    QueenDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalClubCount > 1) And (NorthHighestRemainingClubValue = PlaySecondHighestRemainingClubValue) Then
                    QueenDoubletonFlag = "Y"
                End If
            End If

            ' Diamonds go into the Jack flags. After this block, the high-side flags are final.
            If (NorthTotalDiamondCount > 0) And (NorthHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue) Then
                JackVoidCount = "Y"
                If (NorthTotalDiamondCount > 1) And (NorthSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue) Then
                    JackDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalDiamondCount > 1) And (NorthHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue) Then
                    JackDoubletonFlag = "Y"
                End If
            End If

        Else
            ' Low-side flags for direction "D". VoidCount now means North's lowest card is the
            ' hand's lowest. DoubletonFlag means North's two lowest match the hand's two lowest,
            ' or North's lowest matches the hand's second-lowest.
            If (NorthTotalSpadeCount > 0) And (NorthLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue) Then
                AceVoidCount = "Y"
                If (NorthTotalSpadeCount > 1) And (NorthSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue) Then
                    AceDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalSpadeCount > 1) And (NorthLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue) Then
                    AceDoubletonFlag = "Y"
                End If
            End If

            ' Hearts on the low side, into the King flags.
            If (NorthTotalHeartCount > 0) And (NorthLowestRemainingHeartValue = PlayLowestRemainingHeartValue) Then
                KingVoidCount = "Y"
                If (NorthTotalHeartCount > 1) And (NorthSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue) Then
                    KingDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalHeartCount > 1) And (NorthLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue) Then
                    KingDoubletonFlag = "Y"
                End If
            End If

            ' Clubs on the low side, into the Queen flags.
            If (NorthTotalClubCount > 0) And (NorthLowestRemainingClubValue = PlayLowestRemainingClubValue) Then
                QueenVoidCount = "Y"
                If (NorthTotalClubCount > 1) And (NorthSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue) Then
                    QueenDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalClubCount > 1) And (NorthLowestRemainingClubValue = PlaySecondLowestRemainingClubValue) Then
                    QueenDoubletonFlag = "Y"
                End If
            End If

            ' Diamonds on the low side. After this block, every flag is final for the rest of the
            ' routine.
            If (NorthTotalDiamondCount > 0) And (NorthLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue) Then
                JackVoidCount = "Y"
                If (NorthTotalDiamondCount > 1) And (NorthSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue) Then
                    JackDoubletonFlag = "Y"
                End If
            Else
                If (NorthTotalDiamondCount > 1) And (NorthLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue) Then
                    JackDoubletonFlag = "Y"
                End If
            End If
        End If

        ' Whole-holding rule for every suit: the first suit in S, H, C, D order where North's
        ' count equals the reference remaining count is led. The reference is chosen by bidder, as
        ' in the trump-only test above. Because this runs after the cash-out rule, a suit with a
        ' matching outermost card wins first. The flags just computed are not read here.
        If WinningBidder = "N" Then
            ' Example: North bid, holds no spades and 2 hearts, and DeclarerRemainingHeartsCount
            ' is 2. Spades fail the count test, hearts match, and Suit is "H".
            If (NorthTotalSpadeCount > 0) And (NorthTotalSpadeCount = DeclarerRemainingSpadesCount) Then
                Suit = "S"
                Exit Sub
            End If

            ' Hearts are compared with the declarer's remaining heart count. The leading count
            ' test keeps a void suit from matching a remaining count of 0.
            If (NorthTotalHeartCount > 0) And (NorthTotalHeartCount = DeclarerRemainingHeartsCount) Then
                Suit = "H"
                Exit Sub
            End If

            If (NorthTotalClubCount > 0) And (NorthTotalClubCount = DeclarerRemainingClubsCount) Then
                Suit = "C"
                Exit Sub
            End If

            ' Diamonds, the last suit tried on the bidder side.
            If (NorthTotalDiamondCount > 0) And (NorthTotalDiamondCount = DeclarerRemainingDiamondsCount) Then
                Suit = "D"
                Exit Sub
            End If

        Else
            ' Non-bidder version, using the hand-wide PlayRemaining counts.
            If (NorthTotalSpadeCount > 0) And (NorthTotalSpadeCount = PlayRemainingSpadesCount) Then
                Suit = "S"
                Exit Sub
            End If

            If (NorthTotalHeartCount > 0) And (NorthTotalHeartCount = PlayRemainingHeartsCount) Then
                Suit = "H"
                Exit Sub
            End If

            ' Clubs against the hand-wide remaining club count; a void suit is again excluded by
            ' the first test.
            If (NorthTotalClubCount > 0) And (NorthTotalClubCount = PlayRemainingClubsCount) Then
                Suit = "C"
                Exit Sub
            End If

            ' Diamonds, last on the non-bidder side. Failing all four passes control to the branch
            ' chain.
            If (NorthTotalDiamondCount > 0) And (NorthTotalDiamondCount = PlayRemainingDiamondsCount) Then
                Suit = "D"
                Exit Sub
            End If
        End If

        ' From here, one If/ElseIf chain runs exactly one branch and nothing follows it, so
        ' finishing any branch ends the routine. The first four branches handle a trump suit in
        ' which North holds three or more cards, and they always set Suit. Later branches
        ' therefore see at most two cards in the trump suit, which is why several of them test for
        ' a trump count of two or more.
        If (HoldSelectedNorthTrumpSuit = "S") And (NorthTotalSpadeCount > 2) Then
            If WinningBidder = "N" Then
                ' Lowercase result when North's lowest trump equals the reference lowest (the
                ' declarer's if North bid). Example: North bid and holds 4 spades with lowest 3,
                ' and DeclarerLowestRemainingSpadeValue is 3, giving "s". With a declarer lowest
                ' of 2, Suit ends as "S".
                If NorthLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            End If

            ' Complement of the test above, comparing with the hand-wide lowest spade. Only one of
            ' the two applies on any call.
            If WinningBidder <> "N" Then
                If NorthLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            End If
            ' Uppercase fallback. No Exit Sub is needed because the chain ends right after this
            ' branch.
            Suit = "S"

        ElseIf (HoldSelectedNorthTrumpSuit = "H") And (NorthTotalHeartCount > 2) Then
            ' Hearts trump with three or more hearts: "h" when the lowest hearts match, otherwise
            ' "H".
            If WinningBidder = "N" Then
                If NorthLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                    Suit = "h"
                    Exit Sub
                End If
            End If

            If WinningBidder <> "N" Then
                If NorthLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    Suit = "h"
                    Exit Sub
                End If
            End If
            Suit = "H"

        ElseIf (HoldSelectedNorthTrumpSuit = "C") And (NorthTotalClubCount > 2) Then
            ' Clubs trump with the same pattern, giving "c" or "C".
            If WinningBidder = "N" Then
                If NorthLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                    Suit = "c"
                    Exit Sub
                End If
            End If

            If WinningBidder <> "N" Then
                ' Non-bidder club check against the hand-wide lowest club; the extra parentheses
                ' do not change the comparison.
                If (NorthLowestRemainingClubValue = PlayLowestRemainingClubValue) Then
                    Suit = "c"
                    Exit Sub
                End If
            End If
            Suit = "C"

        ElseIf (HoldSelectedNorthTrumpSuit = "D") And (NorthTotalDiamondCount > 2) Then
            ' Diamonds trump with the same pattern, giving "d" or "D".
            If WinningBidder = "N" Then
                If (NorthLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue) Then
                    Suit = "d"
                    Exit Sub
                End If
            End If

            ' Non-bidder diamond check. If it fails, the branch ends with "D".
            If WinningBidder <> "N" Then
                If (NorthLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue) Then
                    Suit = "d"
                    Exit Sub
                End If
            End If
            Suit = "D"

        ElseIf NorthTotalSpadeCount = 0 Then

            ' Spade-void branch. With hearts held, it splits by direction, and both halves end in
            ' Exit Sub, so the code after them runs only when hearts are void as well.
            If NorthTotalHeartCount <> 0 Then
                ' High-side rules (direction not "D"), built on highest values. Where
                ' CheckGapCount decides, GapCount = 1 favours the tested suit here, while the "D"
                ' copies below favour it on GapCount > 1.
                If PlayHandDirection <> "D" Then
                    ' Clubs held: first the two-suit case with diamonds void, then three-suit
                    ' rules for hearts, clubs and diamonds.
                    If NorthTotalClubCount <> 0 Then
                        ' Hearts and clubs only. Tests go from strongest to weakest: both suits
                        ' fully flagged; one suit fully flagged with the other top-flagged; then
                        ' one top-flagged suit against a second-flagged one, where CheckGapCount
                        ' on the second-flagged suit decides. No match leaves Suit empty at the
                        ' Exit Sub that closes this case.
                        If NorthTotalDiamondCount = 0 Then

                            If KingVoidCount = "Y" Then
                                If KingDoubletonFlag = "Y" Then
                                    If QueenVoidCount = "Y" Then
                                        If QueenDoubletonFlag = "Y" Then
                                            ' Longer suit wins, hearts on a tie: 4 hearts and 4
                                            ' clubs give "H", and 3 hearts with 5 clubs give "C".
                                            If NorthTotalHeartCount >= NorthTotalClubCount Then
                                                Suit = "H" : Exit Sub
                                            Else
                                                Suit = "C" : Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Hearts fully flagged and clubs top-flagged. Since the block above
                            ' failed, clubs lack their second flag here, and hearts are led. The
                            ' next block is the club-first counterpart.
                            If KingVoidCount = "Y" Then
                                If KingDoubletonFlag = "Y" Then
                                    ' In a single-line If, the colon-joined Exit Sub belongs to
                                    ' the Then part, so it runs only when the condition holds.
                                    If QueenVoidCount = "Y" Then Suit = "H" : Exit Sub
                                End If
                            End If

                            ' Clubs fully flagged and hearts top-flagged without their second
                            ' flag: clubs are led.
                            If QueenVoidCount = "Y" Then
                                If QueenDoubletonFlag = "Y" Then
                                    If KingVoidCount = "Y" Then Suit = "C" : Exit Sub
                                End If
                            End If

                            ' Hearts top-flagged and clubs second-flagged only. CheckGapCount gets
                            ' North's two highest clubs, and GapCount is read right after the
                            ' call. GapCount 1 leads clubs. Otherwise the next test always holds,
                            ' because the guard already required more than one club, so Suit
                            ' becomes "h".
                            If (KingVoidCount = "Y") And (NorthTotalHeartCount > 1) Then
                                If QueenVoidCount = "" Then
                                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                        ' Answer is passed through to CheckGapCount; this routine
                                        ' never reads it.
                                        Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                                        If GapCount = 1 Then Suit = "C" : Exit Sub
                                        If NorthTotalClubCount >= 2 Then Suit = "h" : Exit Sub
                                    End If
                                End If
                            End If

                            ' Mirror case with clubs top-flagged and hearts second-flagged:
                            ' GapCount 1 on the two highest hearts leads hearts, otherwise the
                            ' result is uppercase "C".
                            If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                                If KingVoidCount = "" Then
                                    If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "C" : Exit Sub
                                    End If
                                End If
                            End If

                            ' Single heart, top-flagged: both outcomes set "C", so the gap check
                            ' here does not change Suit.
                            If (KingVoidCount = "Y") And (NorthTotalHeartCount = 1) Then
                                If QueenVoidCount = "" Then
                                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                        Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                                        If GapCount = 1 Then Suit = "C" : Exit Sub
                                        If NorthTotalClubCount >= 2 Then Suit = "C" : Exit Sub
                                    End If
                                End If
                            End If

                            ' Single club, top-flagged: GapCount 1 leads hearts, otherwise "h".
                            If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                                If KingVoidCount = "" Then
                                    If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                    End If
                                End If
                            End If
                            ' Closes the hearts-and-clubs case even when no test matched, leaving
                            ' Suit empty.
                            Exit Sub
                        End If

                        ' Hearts, clubs and diamonds held. Each of the three pairwise blocks needs
                        ' two suits top-flagged and the third not. It then tries the
                        ' second-flagged suits through CheckGapCount, then a trump shortcut, and
                        ' finally a length choice in an If/Else that always exits, so a block
                        ' whose guards pass always returns.
                        If KingVoidCount = "Y" Then
                            If JackVoidCount = "Y" Then
                                If QueenVoidCount = "" Then
                                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                        ' Clubs second-flagged: GapCount 1 on the two highest
                                        ' clubs leads clubs, and otherwise "c" follows, since two
                                        ' or more clubs are guaranteed by the guard.
                                        Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                                        If GapCount = 1 Then Suit = "C" : Exit Sub
                                        If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                                    End If

                                    ' When diamonds carry only the second flag, the gap check runs
                                    ' on North's two highest hearts and chooses between "H" and
                                    ' "h". The second test holds whenever North has two or more
                                    ' hearts.
                                    If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                    End If

                                    ' Hearts as trump give "h" before length is compared. Three or
                                    ' more hearts would have taken a trump branch, so this fires
                                    ' with one or two hearts.
                                    If HoldSelectedNorthTrumpSuit = "H" Then
                                        Suit = "h"
                                        Exit Sub
                                    End If

                                    ' Longer of hearts and diamonds, hearts on a tie.
                                    If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                                        Suit = "H" : Exit Sub
                                    Else
                                        Suit = "D" : Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' Hearts and clubs top-flagged, diamonds not. A second-flagged diamond
                        ' suit is tried first through its own gap check, then a second-flagged
                        ' club suit through the heart gap check.
                        If KingVoidCount = "Y" Then
                            If QueenVoidCount = "Y" Then
                                If JackVoidCount = "" Then
                                    ' Diamond gap: 1 leads diamonds, otherwise "d", with two or
                                    ' more diamonds already guaranteed.
                                    If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                        Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                                        If GapCount = 1 Then Suit = "D" : Exit Sub
                                        If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                                    End If

                                    ' Clubs second-flagged leads into the heart gap check. With a
                                    ' single heart, neither test sets Suit, and the trump and
                                    ' length tests follow.
                                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                    End If

                                    If HoldSelectedNorthTrumpSuit = "H" Then
                                        Suit = "h"
                                        Exit Sub
                                    End If

                                    If NorthTotalHeartCount >= NorthTotalClubCount Then
                                        Suit = "H" : Exit Sub
                                    Else
                                        Suit = "C" : Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' Diamonds and clubs top-flagged, hearts not. Hearts, when second-flagged,
                        ' are tried through their gap check, and the final choice compares heart
                        ' and club lengths.
                        If JackVoidCount = "Y" Then
                            If QueenVoidCount = "Y" Then
                                If KingVoidCount = "" Then
                                    If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                    End If

                                    ' The club second flag also routes to the heart gap check, so
                                    ' both of these tests read the same two heart values.
                                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                        Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                        If GapCount = 1 Then Suit = "H" : Exit Sub
                                        If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                    End If

                                    If HoldSelectedNorthTrumpSuit = "H" Then
                                        Suit = "h"
                                        Exit Sub
                                    End If

                                    If NorthTotalHeartCount >= NorthTotalClubCount Then
                                        Suit = "H" : Exit Sub
                                    Else
                                        Suit = "C" : Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' 99 is a placeholder meaning "no gap count computed". Resetting all four
                        ' before each block stops a value from an earlier block leaking in. A suit
                        ' without its second flag keeps 99 and loses to any smaller gap count;
                        ' with neither flag set, the two 99s tie and length decides. The <, > and
                        ' = tests cover every case, so each block returns whenever its top flag is
                        ' "Y".
                        AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                        ' Hearts top-flagged: compare the diamond and club gap counts. Example:
                        ' diamonds give 1 and clubs 2, so 1 < 2 leads diamonds. If only clubs were
                        ' second-flagged, with 2, then 99 against 2 leads clubs.
                        If KingVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                                JackCardValue = GapCount
                            End If

                            If QueenDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                                QueenCardValue = GapCount
                            End If

                            If JackCardValue < QueenCardValue Then
                                Suit = "D" : Exit Sub
                            End If

                            If QueenCardValue < JackCardValue Then
                                Suit = "C" : Exit Sub
                            End If

                            ' Tie, including both at 99: longer of diamonds and clubs, diamonds
                            ' when equal.
                            If JackCardValue = QueenCardValue Then
                                If NorthTotalDiamondCount >= NorthTotalClubCount Then
                                    Suit = "D" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If

                        AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                        ' Clubs top-flagged: compare the diamond and heart gap counts the same
                        ' way.
                        If QueenVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                                JackCardValue = GapCount
                            End If

                            If KingDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                KingCardValue = GapCount
                            End If

                            If JackCardValue < KingCardValue Then
                                Suit = "D" : Exit Sub
                            End If

                            If KingCardValue < JackCardValue Then
                                Suit = "H" : Exit Sub
                            End If

                            ' Tie between the diamond and heart values goes to the longer suit,
                            ' diamonds when equal.
                            If JackCardValue = KingCardValue Then
                                If NorthTotalDiamondCount >= NorthTotalHeartCount Then
                                    Suit = "D" : Exit Sub
                                Else
                                    Suit = "H" : Exit Sub
                                End If
                            End If
                        End If

                        AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                        ' Diamonds top-flagged: compare the heart and club gap counts.
                        If JackVoidCount = "Y" Then
                            If KingDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                KingCardValue = GapCount
                            End If

                            If QueenDoubletonFlag = "Y" Then
                                Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                                QueenCardValue = GapCount
                            End If

                            If KingCardValue < QueenCardValue Then
                                Suit = "H" : Exit Sub
                            End If

                            If QueenCardValue < KingCardValue Then
                                Suit = "C" : Exit Sub
                            End If

                            ' Tie between hearts and clubs goes to the longer suit, hearts when
                            ' equal.
                            If KingCardValue = QueenCardValue Then
                                If NorthTotalHeartCount >= NorthTotalClubCount Then
                                    Suit = "H" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Hearts-and-diamonds ladder, the same shape as the hearts-and-clubs one. With
                    ' clubs held, any top flag among hearts, clubs and diamonds has already
                    ' returned above, so this ladder only chooses when clubs are void.
                    If KingVoidCount = "Y" Then
                        If KingDoubletonFlag = "Y" Then
                            If JackVoidCount = "Y" Then
                                If JackDoubletonFlag = "Y" Then
                                    If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                                        Suit = "H" : Exit Sub
                                    Else
                                        Suit = "D" : Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Hearts fully flagged with diamonds top-flagged but lacking their second
                    ' flag: hearts are led.
                    If KingVoidCount = "Y" Then
                        If KingDoubletonFlag = "Y" Then
                            If JackVoidCount = "Y" Then Suit = "H" : Exit Sub
                        End If
                    End If

                    ' Diamonds fully flagged with hearts top-flagged: diamonds are led.
                    If JackVoidCount = "Y" Then
                        If JackDoubletonFlag = "Y" Then
                            If KingVoidCount = "Y" Then Suit = "D" : Exit Sub
                        End If
                    End If

                    ' Hearts top-flagged, diamonds second-flagged: GapCount 1 on the two highest
                    ' diamonds leads diamonds, otherwise "h". The guard already ensures two or
                    ' more diamonds.
                    If (KingVoidCount = "Y") And (NorthTotalHeartCount > 1) Then
                        If JackVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                                If GapCount = 1 Then Suit = "D" : Exit Sub
                                If NorthTotalDiamondCount >= 2 Then Suit = "h" : Exit Sub
                            End If
                        End If
                    End If

                    ' Diamonds top-flagged, hearts second-flagged: GapCount 1 on the two highest
                    ' hearts leads hearts, otherwise "d".
                    If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                        If KingVoidCount = "" Then
                            If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                If GapCount = 1 Then Suit = "H" : Exit Sub
                                If NorthTotalHeartCount >= 2 Then Suit = "d" : Exit Sub
                            End If
                        End If
                    End If

                    ' Single top-flagged heart: GapCount 1 leads diamonds, otherwise "d".
                    If (KingVoidCount = "Y") And (NorthTotalHeartCount = 1) Then
                        If JackVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                                If GapCount = 1 Then Suit = "D" : Exit Sub
                                If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                            End If
                        End If
                    End If

                    ' Single top-flagged diamond: GapCount 1 leads hearts, otherwise "h".
                    If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                        If KingVoidCount = "" Then
                            If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                                If GapCount = 1 Then Suit = "H" : Exit Sub
                                If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                            End If
                        End If
                    End If
                    ' Ends the high-side hearts-held case, with an empty Suit if nothing matched.
                    Exit Sub
                End If

                ' Direction "D" with hearts held: a copy of the high-side rules using lowest and
                ' second-lowest values. The gap test is inverted to GapCount > 1, while the letter
                ' chosen on each path matches the high-side copy.
                If NorthTotalClubCount <> 0 Then
                    If NorthTotalDiamondCount = 0 Then

                        ' Hearts and clubs both fully low-flagged: the longer suit is led, hearts
                        ' on a tie.
                        If KingVoidCount = "Y" Then
                            If KingDoubletonFlag = "Y" Then
                                If QueenVoidCount = "Y" Then
                                    If QueenDoubletonFlag = "Y" Then
                                        If NorthTotalHeartCount >= NorthTotalClubCount Then
                                            Suit = "H" : Exit Sub
                                        Else
                                            Suit = "C" : Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        ' Hearts fully flagged and clubs top-flagged without their second flag:
                        ' hearts.
                        If KingVoidCount = "Y" Then
                            If KingDoubletonFlag = "Y" Then
                                If QueenVoidCount = "Y" Then Suit = "H" : Exit Sub
                            End If
                        End If

                        ' Clubs fully flagged and hearts top-flagged: clubs.
                        If QueenVoidCount = "Y" Then
                            If QueenDoubletonFlag = "Y" Then
                                If KingVoidCount = "Y" Then Suit = "C" : Exit Sub
                            End If
                        End If

                        ' Trace: clubs' two lowest values go to CheckGapCount. A result above 1
                        ' leads clubs, and 1 or less gives "h", since the guard already required
                        ' two or more clubs.
                        If (KingVoidCount = "Y") And (NorthTotalHeartCount > 1) Then
                            If QueenVoidCount = "" Then
                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                    If GapCount > 1 Then Suit = "C" : Exit Sub
                                    If NorthTotalClubCount >= 2 Then Suit = "h" : Exit Sub
                                End If
                            End If
                        End If

                        ' Clubs top-flagged, hearts second-flagged: a heart gap above 1 leads
                        ' hearts, otherwise "C".
                        If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                            If KingVoidCount = "" Then
                                If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "C" : Exit Sub
                                End If
                            End If
                        End If

                        ' Single top-flagged heart: both outcomes set "C".
                        If (KingVoidCount = "Y") And (NorthTotalHeartCount = 1) Then
                            If QueenVoidCount = "" Then
                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                    If GapCount > 1 Then Suit = "C" : Exit Sub
                                    If NorthTotalClubCount >= 2 Then Suit = "C" : Exit Sub
                                End If
                            End If
                        End If

                        ' Single top-flagged club: a heart gap above 1 leads hearts, otherwise
                        ' "h".
                        If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                            If KingVoidCount = "" Then
                                If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If
                            End If
                        End If
                        ' Closes the low-side hearts-and-clubs case.
                        Exit Sub
                    End If

                    ' Three-suit blocks on the low side, in the same order and with the same trump
                    ' shortcut to "h" as the high-side copy.
                    If KingVoidCount = "Y" Then
                        If JackVoidCount = "Y" Then
                            If QueenVoidCount = "" Then
                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                    If GapCount > 1 Then Suit = "C" : Exit Sub
                                    If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                                End If

                                ' Diamonds second-flagged routes to the low heart gap check; the
                                ' "h" fallback needs at least two hearts.
                                If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If

                                ' Reached with at most two hearts, since three trumps would have
                                ' taken the trump branch.
                                If HoldSelectedNorthTrumpSuit = "H" Then
                                    Suit = "h"
                                    Exit Sub
                                End If

                                If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                                    Suit = "H" : Exit Sub
                                Else
                                    Suit = "D" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Hearts and clubs low-flagged, diamonds not: diamond gap check, heart gap
                    ' check, heart trump shortcut, then the longer of hearts and clubs.
                    If KingVoidCount = "Y" Then
                        If QueenVoidCount = "Y" Then
                            If JackVoidCount = "" Then
                                If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                    Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                                    If GapCount > 1 Then Suit = "D" : Exit Sub
                                    If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                                End If

                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If

                                If HoldSelectedNorthTrumpSuit = "H" Then
                                    Suit = "h"
                                    Exit Sub
                                End If

                                If NorthTotalHeartCount >= NorthTotalClubCount Then
                                    Suit = "H" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Diamonds and clubs low-flagged, hearts not; both second-flag tests use the
                    ' low heart gap check.
                    If JackVoidCount = "Y" Then
                        If QueenVoidCount = "Y" Then
                            If KingVoidCount = "" Then
                                If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If

                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If

                                If HoldSelectedNorthTrumpSuit = "H" Then
                                    Suit = "h"
                                    Exit Sub
                                End If

                                If NorthTotalHeartCount >= NorthTotalClubCount Then
                                    Suit = "H" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Placeholder reset before the low-side gap comparisons. A block whose top
                    ' flag is set always returns.
                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    ' Hearts low-flagged: the diamond and club gap counts compete, and the smaller
                    ' value wins.
                    If KingVoidCount = "Y" Then
                        If JackDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            JackCardValue = GapCount
                        End If

                        If QueenDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            QueenCardValue = GapCount
                        End If

                        If JackCardValue < QueenCardValue Then
                            Suit = "D" : Exit Sub
                        End If

                        If QueenCardValue < JackCardValue Then
                            Suit = "C" : Exit Sub
                        End If

                        ' Tie goes to length, diamonds when equal.
                        If JackCardValue = QueenCardValue Then
                            If NorthTotalDiamondCount >= NorthTotalClubCount Then
                                Suit = "D" : Exit Sub
                            Else
                                Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    ' Clubs low-flagged: the diamond and heart gap counts compete.
                    If QueenVoidCount = "Y" Then
                        If JackDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            JackCardValue = GapCount
                        End If

                        If KingDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            KingCardValue = GapCount
                        End If

                        If JackCardValue < KingCardValue Then
                            Suit = "D" : Exit Sub
                        End If

                        If KingCardValue < JackCardValue Then
                            Suit = "H" : Exit Sub
                        End If

                        If JackCardValue = KingCardValue Then
                            If NorthTotalDiamondCount >= NorthTotalHeartCount Then
                                Suit = "D" : Exit Sub
                            Else
                                Suit = "H" : Exit Sub
                            End If
                        End If
                    End If

                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    ' Diamonds low-flagged: the heart and club gap counts compete.
                    If JackVoidCount = "Y" Then
                        If KingDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            KingCardValue = GapCount
                        End If

                        If QueenDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            QueenCardValue = GapCount
                        End If

                        If KingCardValue < QueenCardValue Then
                            Suit = "H" : Exit Sub
                        End If

                        If QueenCardValue < KingCardValue Then
                            Suit = "C" : Exit Sub
                        End If

                        If KingCardValue = QueenCardValue Then
                            If NorthTotalHeartCount >= NorthTotalClubCount Then
                                Suit = "H" : Exit Sub
                            Else
                                Suit = "C" : Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Low-side hearts-and-diamonds ladder. Like its high-side twin, it only chooses
                ' when clubs are void.
                If KingVoidCount = "Y" Then
                    If KingDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                                    Suit = "H" : Exit Sub
                                Else
                                    Suit = "D" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If KingVoidCount = "Y" Then
                    If KingDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then Suit = "H" : Exit Sub
                    End If
                End If

                If JackVoidCount = "Y" Then
                    If JackDoubletonFlag = "Y" Then
                        If KingVoidCount = "Y" Then Suit = "D" : Exit Sub
                    End If
                End If

                ' Hearts top-flagged, diamonds second-flagged: a diamond gap above 1 leads
                ' diamonds, otherwise "h".
                If (KingVoidCount = "Y") And (NorthTotalHeartCount > 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            If GapCount > 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "h" : Exit Sub
                        End If
                    End If
                End If

                ' Diamonds top-flagged, hearts second-flagged: a heart gap above 1 leads hearts,
                ' otherwise "d".
                If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            If GapCount > 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                ' Single top-flagged heart: a diamond gap above 1 leads diamonds, otherwise "d".
                If (KingVoidCount = "Y") And (NorthTotalHeartCount = 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            If GapCount > 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            If GapCount > 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                        End If
                    End If
                End If
                ' Ends the low-side hearts-held case.
                Exit Sub
            End If

            ' Spades and hearts void. With diamonds void too, North holds clubs at most, and the
            ' routine ends with Suit empty.
            If NorthTotalDiamondCount = 0 Then
                Exit Sub
            End If

            ' Clubs and diamonds held, high side. A suit with both flags is led at once, clubs
            ' before diamonds. Failing that, two top-flagged suits go to the longer one, clubs on
            ' a tie, and then the gap-count ladder runs.
            If PlayHandDirection <> "D" Then
                If QueenVoidCount = "Y" Then
                    If QueenDoubletonFlag = "Y" Then Suit = "C" : Exit Sub
                End If

                If JackVoidCount = "Y" Then
                    If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
                End If

                If QueenVoidCount = "Y" Then
                    If QueenDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                If NorthTotalClubCount >= NorthTotalDiamondCount Then
                                    Suit = "C" : Exit Sub
                                Else
                                    Suit = "D" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If QueenVoidCount = "Y" Then
                    If QueenDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then Suit = "C" : Exit Sub
                    End If
                End If

                If QueenVoidCount = "Y" Then
                    If JackVoidCount = "Y" Then
                        ' Example: 3 clubs and 4 diamonds, both top-flagged, give "D"; 4 and 4
                        ' give "C".
                        If NorthTotalClubCount >= NorthTotalDiamondCount Then
                            Suit = "C" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                ' Clubs top-flagged, diamonds second-flagged: GapCount 1 on the two highest
                ' diamonds leads diamonds, otherwise "C", since two or more diamonds are
                ' guaranteed.
                If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "C" : Exit Sub
                        End If
                    End If
                End If

                ' Diamonds top-flagged, clubs second-flagged: GapCount 1 leads clubs, otherwise
                ' "d".
                If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                ' Single top-flagged club: GapCount 1 leads diamonds, otherwise "d".
                If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                ' Single top-flagged diamond: both outcomes set "C".
                If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "C" : Exit Sub
                        End If
                    End If
                End If
                ' Ends the high-side clubs-and-diamonds case.
                Exit Sub
            End If

            ' Low-side copy for direction "D", with the gap test as GapCount > 1. No Exit Sub
            ' closes it, but the branch ends at End Sub either way.
            If QueenVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then Suit = "C" : Exit Sub
            End If

            If JackVoidCount = "Y" Then
                If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
            End If

            If QueenVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    If JackVoidCount = "Y" Then
                        If JackDoubletonFlag = "Y" Then
                            If NorthTotalClubCount >= NorthTotalDiamondCount Then
                                Suit = "C" : Exit Sub
                            Else
                                Suit = "D" : Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            If QueenVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    If JackVoidCount = "Y" Then Suit = "C" : Exit Sub
                End If
            End If

            ' Both suits low-flagged: longer suit, clubs on a tie.
            If QueenVoidCount = "Y" Then
                If JackVoidCount = "Y" Then
                    If NorthTotalClubCount >= NorthTotalDiamondCount Then
                        Suit = "C" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            ' Clubs top-flagged, diamonds second-flagged: a diamond gap above 1 leads diamonds,
            ' otherwise "C".
            If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                If JackVoidCount = "" Then
                    If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                        Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then Suit = "D" : Exit Sub
                        If NorthTotalDiamondCount >= 2 Then Suit = "C" : Exit Sub
                    End If
                End If
            End If

            ' Diamonds top-flagged, clubs second-flagged: a club gap above 1 leads clubs,
            ' otherwise "d".
            If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                If QueenVoidCount = "" Then
                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                        Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then Suit = "C" : Exit Sub
                        If NorthTotalClubCount >= 2 Then Suit = "d" : Exit Sub
                    End If
                End If
            End If

            ' Single top-flagged club: a diamond gap above 1 leads diamonds, otherwise "d".
            If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                If JackVoidCount = "" Then
                    If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                        Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then Suit = "D" : Exit Sub
                        If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                    End If
                End If
            End If

            If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                If QueenVoidCount = "" Then
                    If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                        Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then Suit = "C" : Exit Sub
                        ' Last test of the spade-void branch. Without a trailing Exit Sub, it
                        ' still ends the routine because nothing follows the chain.
                        If NorthTotalClubCount >= 2 Then Suit = "C"
                    End If
                End If
            End If

        ElseIf PlayHandDirection = "D" Then

            ' Spades held, direction "D", and no trump branch applied. With hearts and clubs also
            ' held, diamonds are void by the four-suit exit, so this part compares spades (Ace),
            ' hearts (King) and clubs (Queen) on low-side values.
            If NorthTotalHeartCount <> 0 Then
                If NorthTotalClubCount <> 0 Then

                    ' Spades and hearts low-flagged, clubs not. A second-flagged club suit is
                    ' tried through its gap check (above 1 leads clubs, else "c"), then a club
                    ' trump shortcut, then the longer of spades and hearts.
                    If AceVoidCount = "Y" Then
                        If KingVoidCount = "Y" Then
                            If QueenVoidCount = "" Then
                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                    If GapCount > 1 Then Suit = "C" : Exit Sub
                                    If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                                End If

                                If QueenVoidCount = "" Then
                                    ' Clubs as trump with two or more clubs gives "c". Three or
                                    ' more would have taken the trump branch, so this means
                                    ' exactly two.
                                    If HoldSelectedNorthTrumpSuit = "C" Then
                                        If NorthTotalClubCount >= 2 Then
                                            Suit = "c"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' Longer of spades and hearts, spades on a tie.
                                If NorthTotalSpadeCount >= NorthTotalHeartCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "H" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Spades and clubs low-flagged, hearts not: heart gap check, then a heart
                    ' trump shortcut that needs exactly two hearts, then the longer of spades and
                    ' clubs.
                    If AceVoidCount = "Y" Then
                        If QueenVoidCount = "Y" Then
                            If KingVoidCount = "" Then
                                If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                    Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                    If GapCount > 1 Then Suit = "H" : Exit Sub
                                    If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                                End If

                                If KingVoidCount = "" Then
                                    If HoldSelectedNorthTrumpSuit = "H" Then
                                        If NorthTotalHeartCount >= 2 Then
                                            Suit = "h"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' Spades when at least as long as clubs, otherwise clubs.
                                If NorthTotalSpadeCount >= NorthTotalClubCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Clubs and hearts low-flagged, spades not. When clubs are second-flagged, the
                    ' gap check runs on spades, and the "s" fallback needs two spades, which the
                    ' guard does not ensure. Then comes a spade trump shortcut, again meaning
                    ' exactly two spades, and finally the longer of clubs and hearts.
                    If QueenVoidCount = "Y" Then
                        If KingVoidCount = "Y" Then
                            If AceVoidCount = "" Then
                                If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                    Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                    If GapCount > 1 Then Suit = "S" : Exit Sub
                                    If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                                End If

                                If HoldSelectedNorthTrumpSuit = "S" Then
                                    If NorthTotalSpadeCount >= 2 Then
                                        Suit = "s"
                                        Exit Sub
                                    End If
                                End If

                                If NorthTotalClubCount >= NorthTotalHeartCount Then
                                    Suit = "C" : Exit Sub
                                Else
                                    Suit = "H" : Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' Gap comparisons with the 99 placeholder, one block per low-flagged suit. The
                    ' Ace block compares heart and club gaps, King compares spade and club gaps,
                    ' and Queen compares heart and spade gaps.
                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    If AceVoidCount = "Y" Then
                        If KingDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            KingCardValue = GapCount
                        End If

                        If QueenDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            QueenCardValue = GapCount
                        End If

                        ' Example: a heart gap of 2 against a club value of 99 (clubs not
                        ' second-flagged) leads hearts.
                        If KingCardValue < QueenCardValue Then
                            Suit = "H" : Exit Sub
                        End If

                        If QueenCardValue < KingCardValue Then
                            Suit = "C" : Exit Sub
                        End If

                        If KingCardValue = QueenCardValue Then
                            If NorthTotalHeartCount >= NorthTotalClubCount Then
                                Suit = "H" : Exit Sub
                            Else
                                Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    ' Hearts low-flagged: the spade and club gap counts compete.
                    If KingVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            AceCardValue = GapCount
                        End If

                        If QueenDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            QueenCardValue = GapCount
                        End If

                        If AceCardValue < QueenCardValue Then
                            Suit = "S" : Exit Sub
                        End If

                        If QueenCardValue < AceCardValue Then
                            Suit = "C" : Exit Sub
                        End If

                        If AceCardValue = QueenCardValue Then
                            If NorthTotalSpadeCount >= NorthTotalClubCount Then
                                Suit = "S" : Exit Sub
                            Else
                                Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                    ' Clubs low-flagged: the heart and spade gap counts compete; a tie goes to the
                    ' longer of hearts and spades.
                    If QueenVoidCount = "Y" Then
                        If KingDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                            KingCardValue = GapCount
                        End If

                        If AceDoubletonFlag = "Y" Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            AceCardValue = GapCount
                        End If

                        If KingCardValue < AceCardValue Then
                            Suit = "H" : Exit Sub
                        End If

                        If AceCardValue < KingCardValue Then
                            Suit = "S" : Exit Sub
                        End If

                        If KingCardValue = AceCardValue Then
                            If NorthTotalHeartCount >= NorthTotalSpadeCount Then
                                Suit = "H" : Exit Sub
                            Else
                                Suit = "S" : Exit Sub
                            End If
                        End If
                    End If
                    ' Ends the three-suit case. Suit stays empty when none of spades, hearts or
                    ' clubs is low-flagged.
                    Exit Sub
                End If

                ' Hearts held, clubs void: spades and diamonds first. A fully flagged spade suit
                ' wins, then a fully flagged diamond suit, then two top-flagged suits by length,
                ' then the gap ladder.
                If NorthTotalClubCount = 0 Then
                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                    End If

                    If JackVoidCount = "Y" Then
                        If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
                    End If

                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then
                            If JackVoidCount = "Y" Then
                                If JackDoubletonFlag = "Y" Then
                                    If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                                        Suit = "S" : Exit Sub
                                    Else
                                        Suit = "D" : Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then
                            If JackVoidCount = "Y" Then Suit = "S" : Exit Sub
                        End If
                    End If

                    ' Both top-flagged: the longer suit, spades on a tie. For example, 2 spades
                    ' and 3 diamonds give "D".
                    If AceVoidCount = "Y" Then
                        If JackVoidCount = "Y" Then
                            If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                                Suit = "S" : Exit Sub
                            Else
                                Suit = "D" : Exit Sub
                            End If
                        End If
                    End If

                    ' Spades top-flagged, diamonds second-flagged: a diamond gap above 1 leads
                    ' diamonds, otherwise "s".
                    If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                        If JackVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                                If GapCount > 1 Then Suit = "D" : Exit Sub
                                If NorthTotalDiamondCount >= 2 Then Suit = "s" : Exit Sub
                            End If
                        End If
                    End If

                    ' Diamonds top-flagged, spades second-flagged: a spade gap above 1 leads
                    ' spades, otherwise "d".
                    If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                        If AceVoidCount = "" Then
                            If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                                Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                If GapCount > 1 Then Suit = "S" : Exit Sub
                                If NorthTotalSpadeCount >= 2 Then Suit = "d" : Exit Sub
                            End If
                        End If
                    End If

                    ' Single top-flagged spade: a diamond gap above 1 leads diamonds, otherwise
                    ' "d".
                    If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                        If JackVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                                If GapCount > 1 Then Suit = "D" : Exit Sub
                                If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                            End If
                        End If
                    End If

                    ' Single top-flagged diamond: a spade gap above 1 leads spades, otherwise "s".
                    If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                        If AceVoidCount = "" Then
                            If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                                Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                If GapCount > 1 Then Suit = "S" : Exit Sub
                                If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                            End If
                        End If
                    End If
                End If

                ' The same ladder for spades and clubs when diamonds are void too.
                If NorthTotalDiamondCount = 0 Then
                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                    End If

                    If QueenVoidCount = "Y" Then
                        If QueenDoubletonFlag = "Y" Then Suit = "C" : Exit Sub
                    End If

                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then
                            If QueenVoidCount = "Y" Then
                                If QueenDoubletonFlag = "Y" Then
                                    If NorthTotalSpadeCount >= NorthTotalClubCount Then
                                        Suit = "S" : Exit Sub
                                    Else
                                        Suit = "C" : Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If

                    If AceVoidCount = "Y" Then
                        If AceDoubletonFlag = "Y" Then
                            If QueenVoidCount = "Y" Then Suit = "S" : Exit Sub
                        End If
                    End If

                    If AceVoidCount = "Y" Then
                        If QueenVoidCount = "Y" Then
                            If NorthTotalSpadeCount >= NorthTotalClubCount Then
                                Suit = "S" : Exit Sub
                            Else
                                Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    ' Spades top-flagged, clubs second-flagged: a club gap above 1 leads clubs,
                    ' otherwise "s".
                    If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                        If QueenVoidCount = "" Then
                            If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                If GapCount > 1 Then Suit = "C" : Exit Sub
                                If NorthTotalClubCount >= 2 Then Suit = "s" : Exit Sub
                            End If
                        End If
                    End If

                    ' Clubs top-flagged, spades second-flagged: a spade gap above 1 leads spades,
                    ' otherwise uppercase "C".
                    If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                        If AceVoidCount = "" Then
                            If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                                Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                If GapCount > 1 Then Suit = "S" : Exit Sub
                                If NorthTotalSpadeCount >= 2 Then Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                        If QueenVoidCount = "" Then
                            If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                                Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                                If GapCount > 1 Then Suit = "C" : Exit Sub
                                If NorthTotalClubCount >= 2 Then Suit = "C" : Exit Sub
                            End If
                        End If
                    End If

                    If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                        If AceVoidCount = "" Then
                            If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                                Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                If GapCount > 1 Then Suit = "S" : Exit Sub
                                If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Three-suit blocks for spades, hearts and diamonds. Each ends in a single-line
                ' If…Else where both arms set Suit and exit, so the block returns once its guards
                ' pass.
                If AceVoidCount = "Y" Then
                    If KingVoidCount = "Y" Then
                        If JackVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                                If GapCount > 1 Then Suit = "D" : Exit Sub
                                If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                            End If

                            ' Single-line If…Else: the Then part is Suit = "S" : Exit Sub, and the
                            ' Else part is Suit = "H" : Exit Sub.
                            If NorthTotalSpadeCount >= NorthTotalHeartCount Then Suit = "S" : Exit Sub Else Suit = "H" : Exit Sub
                        End If
                    End If
                End If

                ' Spades and diamonds low-flagged, hearts not: heart gap check, then the longer of
                ' spades and diamonds.
                If AceVoidCount = "Y" Then
                    If JackVoidCount = "Y" Then
                        If KingVoidCount = "" Then
                            If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                                Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                                If GapCount > 1 Then Suit = "H" : Exit Sub
                                If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                            End If

                            If NorthTotalSpadeCount >= NorthTotalDiamondCount Then Suit = "S" : Exit Sub Else Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                ' Diamonds and hearts low-flagged, spades not. A second-flagged diamond suit leads
                ' into the spade gap check, and after that comes the longer of diamonds and
                ' hearts.
                If JackVoidCount = "Y" Then
                    If KingVoidCount = "Y" Then
                        If AceVoidCount = "" Then
                            If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                                Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                                If GapCount > 1 Then Suit = "S" : Exit Sub
                                If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                            End If

                            If NorthTotalDiamondCount >= NorthTotalHeartCount Then Suit = "D" : Exit Sub Else Suit = "H" : Exit Sub
                        End If
                    End If
                End If

                ' Gap comparisons for spades, hearts and diamonds with the 99 placeholder. Spades
                ' low-flagged set hearts against diamonds.
                AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                If AceVoidCount = "Y" Then
                    If KingDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                        KingCardValue = GapCount
                    End If

                    If JackDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                        JackCardValue = GapCount
                    End If

                    If KingCardValue < JackCardValue Then
                        Suit = "H" : Exit Sub
                    End If

                    If JackCardValue < KingCardValue Then
                        Suit = "D" : Exit Sub
                    End If

                    If KingCardValue = JackCardValue Then
                        If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                            Suit = "H" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                ' Hearts low-flagged: the spade and diamond gap counts compete.
                If KingVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                        AceCardValue = GapCount
                    End If

                    If JackDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                        JackCardValue = GapCount
                    End If

                    If AceCardValue < JackCardValue Then
                        Suit = "S" : Exit Sub
                    End If

                    If JackCardValue < AceCardValue Then
                        Suit = "D" : Exit Sub
                    End If

                    If AceCardValue = JackCardValue Then
                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

                ' Diamonds low-flagged: the heart and spade gap counts compete.
                If JackVoidCount = "Y" Then
                    If KingDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "H", NorthLowestRemainingHeartValue, NorthSecondLowestRemainingHeartValue, Answer)
                        KingCardValue = GapCount
                    End If

                    If AceDoubletonFlag = "Y" Then
                        Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                        AceCardValue = GapCount
                    End If

                    If KingCardValue < AceCardValue Then
                        Suit = "H" : Exit Sub
                    End If

                    If AceCardValue < KingCardValue Then
                        Suit = "S" : Exit Sub
                    End If

                    If KingCardValue = AceCardValue Then
                        If NorthTotalHeartCount >= NorthTotalSpadeCount Then
                            Suit = "H" : Exit Sub
                        Else
                            Suit = "S" : Exit Sub
                        End If
                    End If
                End If
                ' Ends the hearts-held case of direction "D".
                Exit Sub
            End If

            ' Hearts void, spades held, direction "D". With clubs void too, North has spades and
            ' possibly diamonds. The order is fully flagged spades, fully flagged diamonds, the
            ' longer of two low-flagged suits, then gap checks.
            If NorthTotalClubCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If JackVoidCount = "Y" Then
                    If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If JackVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                ' Trace: spades low-flagged, diamonds second-flagged with two or more diamonds. A
                ' diamond gap above 1 leads diamonds; anything else gives "d", because the guard
                ' already ensured two or more diamonds.
                If AceVoidCount = "Y" Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            If GapCount > 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                ' Diamonds low-flagged, spades second-flagged: a spade gap above 1 leads spades,
                ' otherwise "s".
                If JackVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount > 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds void: the same ladder for spades and clubs.
            If NorthTotalDiamondCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If QueenVoidCount = "Y" Then
                    If QueenDoubletonFlag = "Y" Then Suit = "C" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If QueenVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalClubCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "C" : Exit Sub
                        End If
                    End If
                End If

                ' Spades low-flagged, clubs second-flagged: a club gap above 1 leads clubs,
                ' otherwise "c".
                If AceVoidCount = "Y" Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            If GapCount > 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                        End If
                    End If
                End If

                If QueenVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount > 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Spades, clubs and diamonds held. Spades and clubs low-flagged, diamonds not: diamond
            ' gap check, spade gap check, a spade trump shortcut, then the longer of spades and
            ' clubs.
            If AceVoidCount = "Y" Then
                If QueenVoidCount = "Y" Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                            If GapCount > 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If

                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        ' Spades as trump give "s" here. North has one or two spades, since the
                        ' flag needs at least one and three or more would have taken the trump
                        ' branch.
                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalClubCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "C" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Spades and diamonds low-flagged, clubs not: club gap, spade gap, spade trump
            ' shortcut, then the longer of spades and diamonds.
            If AceVoidCount = "Y" Then
                If JackVoidCount = "Y" Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                            If GapCount > 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                        End If

                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount > 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds and clubs low-flagged, spades not. Either second flag on diamonds or clubs
            ' leads into the spade gap check, followed by the spade trump shortcut.
            If JackVoidCount = "Y" Then
                If QueenVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount > 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                            If GapCount > 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        ' Diamonds are led when they are at least as long as clubs; otherwise
                        ' clubs are led.
                        If NorthTotalDiamondCount >= NorthTotalClubCount Then
                            Suit = "D" : Exit Sub
                        Else
                            Suit = "C" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Gap comparisons. The Ace block compares club and diamond gaps, Queen compares spade
            ' and diamond, and Jack compares club and spade. If no suit is low-flagged, the branch
            ' ends with Suit empty.
            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            If AceVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If QueenCardValue < JackCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If JackCardValue < QueenCardValue Then
                    Suit = "D" : Exit Sub
                End If

                ' Tie, including both at 99: the longer suit, clubs when equal.
                If QueenCardValue = JackCardValue Then
                    If NorthTotalClubCount >= NorthTotalDiamondCount Then
                        Suit = "C" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Clubs low-flagged: the spade and diamond gap counts compete.
            If QueenVoidCount = "Y" Then
                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthLowestRemainingDiamondValue, NorthSecondLowestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If AceCardValue < JackCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If JackCardValue < AceCardValue Then
                    Suit = "D" : Exit Sub
                End If

                If AceCardValue = JackCardValue Then
                    If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                        Suit = "S" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Diamonds low-flagged: the club and spade gap counts compete; a tie goes to clubs
            ' unless spades are longer.
            If JackVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthLowestRemainingClubValue, NorthSecondLowestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthLowestRemainingSpadeValue, NorthSecondLowestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If QueenCardValue < AceCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If AceCardValue < QueenCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If QueenCardValue = AceCardValue Then
                    If NorthTotalClubCount >= NorthTotalSpadeCount Then
                        Suit = "C" : Exit Sub
                    Else
                        Suit = "S" : Exit Sub
                    End If
                End If
            End If

        ElseIf NorthTotalHeartCount = 0 Then

            ' Hearts void, spades held, direction not "D". This is the high-side twin of the
            ' direction "D" hearts-void branch: the same order of tests, but with highest values
            ' and GapCount = 1 as the favourable result.
            If NorthTotalClubCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If JackVoidCount = "Y" Then
                    If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "D" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then Suit = "S" : Exit Sub
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If JackVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                ' Spades top-flagged with two or more spades, diamonds second-flagged: GapCount 1
                ' on the two highest diamonds leads diamonds, otherwise "s".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If

                ' Diamonds top-flagged, spades second-flagged: GapCount 1 on the two highest
                ' spades leads spades, otherwise "d".
                If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                ' Single spade: GapCount 1 leads diamonds, otherwise "d".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds void: the spades-and-clubs ladder on the high side.
            If NorthTotalDiamondCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If QueenVoidCount = "Y" Then
                    If QueenDoubletonFlag = "Y" Then Suit = "C" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If QueenVoidCount = "Y" Then
                            If QueenDoubletonFlag = "Y" Then
                                If NorthTotalSpadeCount >= NorthTotalClubCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "C" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If QueenVoidCount = "Y" Then Suit = "S" : Exit Sub
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If QueenVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalClubCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "C" : Exit Sub
                        End If
                    End If
                End If

                ' Spades top-flagged, clubs second-flagged: GapCount 1 leads clubs, otherwise "s".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If

                If (QueenVoidCount = "Y") And (NorthTotalClubCount > 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "C" : Exit Sub
                        End If
                    End If
                End If

                ' Single top-flagged spade: both outcomes set "C".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "C" : Exit Sub
                        End If
                    End If
                End If

                If (QueenVoidCount = "Y") And (NorthTotalClubCount = 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Three-suit blocks for spades, clubs and diamonds. Each ends with a single-line
            ' If…Else that always exits.
            If AceVoidCount = "Y" Then
                If QueenVoidCount = "Y" Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalClubCount Then Suit = "S" : Exit Sub Else Suit = "C" : Exit Sub
                    End If
                End If
            End If

            ' Spades and diamonds top-flagged, clubs not: club gap check, then the longer of
            ' spades and diamonds.
            If AceVoidCount = "Y" Then
                If JackVoidCount = "Y" Then
                    If QueenVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then Suit = "S" : Exit Sub Else Suit = "D" : Exit Sub
                    End If
                End If
            End If

            ' Diamonds and clubs top-flagged, spades not. A second-flagged diamond suit leads into
            ' the spade gap check; otherwise the longer of diamonds and clubs is led.
            If JackVoidCount = "Y" Then
                If QueenVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If NorthTotalDiamondCount >= NorthTotalClubCount Then Suit = "D" : Exit Sub Else Suit = "C" : Exit Sub
                    End If
                End If
            End If

            ' Gap comparisons for spades, clubs and diamonds. No top flag in any of them leaves
            ' Suit empty.
            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            If AceVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If QueenCardValue < JackCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If JackCardValue < QueenCardValue Then
                    Suit = "D" : Exit Sub
                End If

                If QueenCardValue = JackCardValue Then
                    If NorthTotalClubCount >= NorthTotalDiamondCount Then
                        Suit = "C" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Clubs top-flagged: the spade and diamond gap counts compete.
            If QueenVoidCount = "Y" Then
                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If AceCardValue < JackCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If JackCardValue < AceCardValue Then
                    Suit = "D" : Exit Sub
                End If

                If AceCardValue = JackCardValue Then
                    If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                        Suit = "S" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Diamonds top-flagged: the club and spade gap counts compete.
            If JackVoidCount = "Y" Then
                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If QueenCardValue < AceCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If AceCardValue < QueenCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If QueenCardValue = AceCardValue Then
                    If NorthTotalClubCount >= NorthTotalSpadeCount Then
                        Suit = "C" : Exit Sub
                    Else
                        Suit = "S" : Exit Sub
                    End If
                End If
            End If

        ElseIf NorthTotalClubCount = 0 Then

            If NorthTotalHeartCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If JackVoidCount = "Y" Then
                    If JackDoubletonFlag = "Y" Then Suit = "D" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then
                            If JackDoubletonFlag = "Y" Then
                                If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "D" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If JackVoidCount = "Y" Then Suit = "S" : Exit Sub
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If JackVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "D" : Exit Sub
                        End If
                    End If
                End If

                If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If

                If (JackVoidCount = "Y") And (NorthTotalDiamondCount > 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If
                    End If
                End If

                If (JackVoidCount = "Y") And (NorthTotalDiamondCount = 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Spades and hearts held, clubs void, direction not "D". With diamonds void too, the
            ' order is fully flagged spades, fully flagged hearts, the longer of two top-flagged
            ' suits, then gap checks.
            If NorthTotalDiamondCount = 0 Then
                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then Suit = "S" : Exit Sub
                End If

                If KingVoidCount = "Y" Then
                    If KingDoubletonFlag = "Y" Then Suit = "H" : Exit Sub
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If KingVoidCount = "Y" Then
                            If KingDoubletonFlag = "Y" Then
                                If NorthTotalSpadeCount >= NorthTotalHeartCount Then
                                    Suit = "S" : Exit Sub
                                Else
                                    Suit = "H" : Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

                If AceVoidCount = "Y" Then
                    If AceDoubletonFlag = "Y" Then
                        If KingVoidCount = "Y" Then Suit = "S" : Exit Sub
                    End If
                End If

                ' Both top-flagged: the longer suit, spades on a tie.
                If AceVoidCount = "Y" Then
                    If KingVoidCount = "Y" Then
                        If NorthTotalSpadeCount >= NorthTotalHeartCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "H" : Exit Sub
                        End If
                    End If
                End If

                ' Trace: spades top-flagged, hearts second-flagged with two or more hearts.
                ' GapCount 1 on the two highest hearts leads hearts, otherwise "s".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount > 1) Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                            If GapCount = 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If

                ' Hearts top-flagged, spades second-flagged: GapCount 1 leads spades, otherwise
                ' uppercase "H".
                If (KingVoidCount = "Y") And (NorthTotalHeartCount > 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "H" : Exit Sub
                        End If
                    End If
                End If

                ' Single top-flagged spade: both outcomes set "H".
                If (AceVoidCount = "Y") And (NorthTotalSpadeCount = 1) Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                            If GapCount = 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "H" : Exit Sub
                        End If
                    End If
                End If

                If (KingVoidCount = "Y") And (NorthTotalHeartCount = 1) Then
                    If AceVoidCount = "" Then
                        If (AceDoubletonFlag = "Y") And (NorthTotalSpadeCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Three-suit blocks for spades, hearts and diamonds, each closed by an If…Else that
            ' always exits.
            If AceVoidCount = "Y" Then
                If KingVoidCount = "Y" Then
                    If JackVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                            If GapCount = 1 Then Suit = "D" : Exit Sub
                            If NorthTotalDiamondCount >= 2 Then Suit = "d" : Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalHeartCount Then Suit = "S" : Exit Sub Else Suit = "H" : Exit Sub
                    End If
                End If
            End If

            ' Spades and diamonds top-flagged, hearts not: heart gap check (1 leads hearts, else
            ' "h"), then the longer of spades and diamonds.
            If AceVoidCount = "Y" Then
                If JackVoidCount = "Y" Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                            If GapCount = 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                        End If

                        If NorthTotalSpadeCount >= NorthTotalDiamondCount Then Suit = "S" : Exit Sub Else Suit = "D" : Exit Sub
                    End If
                End If
            End If

            ' Diamonds and hearts top-flagged, spades not. A second-flagged diamond suit leads
            ' into the spade gap check, then the longer of diamonds and hearts is led.
            If JackVoidCount = "Y" Then
                If KingVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (JackDoubletonFlag = "Y") And (NorthTotalDiamondCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If NorthTotalDiamondCount >= NorthTotalHeartCount Then Suit = "D" : Exit Sub Else Suit = "H" : Exit Sub
                    End If
                End If
            End If

            ' Gap comparisons with the 99 placeholder for spades, hearts and diamonds. Nothing
            ' matching leaves Suit empty at End Sub.
            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            If AceVoidCount = "Y" Then
                If KingDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                    KingCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If KingCardValue < JackCardValue Then
                    Suit = "H" : Exit Sub
                End If

                If JackCardValue < KingCardValue Then
                    Suit = "D" : Exit Sub
                End If

                If KingCardValue = JackCardValue Then
                    If NorthTotalHeartCount >= NorthTotalDiamondCount Then
                        Suit = "H" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Hearts top-flagged: the spade and diamond gap counts compete.
            If KingVoidCount = "Y" Then
                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If JackDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "D", NorthHighestRemainingDiamondValue, NorthSecondHighestRemainingDiamondValue, Answer)
                    JackCardValue = GapCount
                End If

                If AceCardValue < JackCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If JackCardValue < AceCardValue Then
                    Suit = "D" : Exit Sub
                End If

                If AceCardValue = JackCardValue Then
                    If NorthTotalSpadeCount >= NorthTotalDiamondCount Then
                        Suit = "S" : Exit Sub
                    Else
                        Suit = "D" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Diamonds top-flagged: the heart and spade gap counts compete.
            If JackVoidCount = "Y" Then
                If KingDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                    KingCardValue = GapCount
                End If

                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If KingCardValue < AceCardValue Then
                    Suit = "H" : Exit Sub
                End If

                If AceCardValue < KingCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If KingCardValue = AceCardValue Then
                    If NorthTotalHeartCount >= NorthTotalSpadeCount Then
                        Suit = "H" : Exit Sub
                    Else
                        Suit = "S" : Exit Sub
                    End If
                End If
            End If

        Else

            ' Spades, hearts and clubs held, direction not "D", and diamonds void by the four-suit
            ' exit. This is the high-side counterpart of the direction "D" three-suit rules, with
            ' an extra spade trump shortcut in each block.
            If AceVoidCount = "Y" Then
                If KingVoidCount = "Y" Then
                    If QueenVoidCount = "" Then
                        ' Clubs second-flagged: GapCount 1 on the two highest clubs leads clubs,
                        ' otherwise "c".
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                            If GapCount = 1 Then Suit = "C" : Exit Sub
                            If NorthTotalClubCount >= 2 Then Suit = "c" : Exit Sub
                        End If

                        ' The heart second flag leads into the spade gap check. With a single
                        ' spade, neither test sets Suit.
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        ' Spades as trump give "s" ahead of the club trump test. North has one or
                        ' two spades here.
                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        ' Clubs as trump with two or more clubs, which means exactly two given the
                        ' trump branch, gives "c".
                        If QueenVoidCount = "" Then
                            If HoldSelectedNorthTrumpSuit = "C" Then
                                If NorthTotalClubCount >= 2 Then
                                    Suit = "c"
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Longer of spades and hearts, spades on a tie.
                        If NorthTotalSpadeCount >= NorthTotalHeartCount Then
                            Suit = "S" : Exit Sub
                        Else
                            Suit = "H" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Spades and clubs top-flagged, hearts not: heart gap, spade gap, spade trump, heart
            ' trump with exactly two hearts, then spades unless clubs are longer.
            If AceVoidCount = "Y" Then
                If QueenVoidCount = "Y" Then
                    If KingVoidCount = "" Then
                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                            If GapCount = 1 Then Suit = "H" : Exit Sub
                            If NorthTotalHeartCount >= 2 Then Suit = "h" : Exit Sub
                        End If

                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        If KingVoidCount = "" Then
                            If HoldSelectedNorthTrumpSuit = "H" Then
                                If NorthTotalHeartCount >= 2 Then
                                    Suit = "h"
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' Spades when at least as long as clubs, otherwise clubs; for example, 2
                        ' spades and 3 clubs give "C".
                        If NorthTotalSpadeCount >= NorthTotalClubCount Then
                            Suit = "S" : Exit Sub
                        End If

                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If

            ' Clubs and hearts top-flagged, spades not. Either second flag leads into the spade
            ' gap check, then the spade trump shortcut, then the longer of clubs and hearts.
            If QueenVoidCount = "Y" Then
                If KingVoidCount = "Y" Then
                    If AceVoidCount = "" Then
                        If (QueenDoubletonFlag = "Y") And (NorthTotalClubCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If (KingDoubletonFlag = "Y") And (NorthTotalHeartCount > 1) Then
                            Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                            If GapCount = 1 Then Suit = "S" : Exit Sub
                            If NorthTotalSpadeCount >= 2 Then Suit = "s" : Exit Sub
                        End If

                        If HoldSelectedNorthTrumpSuit = "S" Then
                            Suit = "s"
                            Exit Sub
                        End If

                        If HoldSelectedNorthTrumpSuit = "S" Then
                            If NorthTotalSpadeCount >= 2 Then
                                Suit = "s"
                                Exit Sub
                            End If
                        End If

                        If NorthTotalClubCount >= NorthTotalHeartCount Then
                            Suit = "C" : Exit Sub
                        Else
                            Suit = "H" : Exit Sub
                        End If
                    End If
                End If
            End If

            ' Gap comparisons. The Ace block compares heart and club gaps, King compares spade and
            ' club, and Queen compares heart and spade. A tie goes to length; with no top flag,
            ' the routine ends with Suit empty.
            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            If AceVoidCount = "Y" Then
                If KingDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                    KingCardValue = GapCount
                End If

                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If KingCardValue < QueenCardValue Then
                    Suit = "H" : Exit Sub
                End If

                If QueenCardValue < KingCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If KingCardValue = QueenCardValue Then
                    If NorthTotalHeartCount >= NorthTotalClubCount Then
                        Suit = "H" : Exit Sub
                    Else
                        Suit = "C" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Hearts top-flagged: the spade and club gap counts compete.
            If KingVoidCount = "Y" Then
                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If QueenDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "C", NorthHighestRemainingClubValue, NorthSecondHighestRemainingClubValue, Answer)
                    QueenCardValue = GapCount
                End If

                If AceCardValue < QueenCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If QueenCardValue < AceCardValue Then
                    Suit = "C" : Exit Sub
                End If

                If AceCardValue = QueenCardValue Then
                    If NorthTotalSpadeCount >= NorthTotalClubCount Then
                        Suit = "S" : Exit Sub
                    Else
                        Suit = "C" : Exit Sub
                    End If
                End If
            End If

            AceCardValue = 99 : KingCardValue = 99 : QueenCardValue = 99 : JackCardValue = 99

            ' Clubs top-flagged: the heart and spade gap counts compete, hearts on a tie unless
            ' spades are longer.
            If QueenVoidCount = "Y" Then
                If KingDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "H", NorthHighestRemainingHeartValue, NorthSecondHighestRemainingHeartValue, Answer)
                    KingCardValue = GapCount
                End If

                If AceDoubletonFlag = "Y" Then
                    Call CheckGapCount("N", "S", NorthHighestRemainingSpadeValue, NorthSecondHighestRemainingSpadeValue, Answer)
                    AceCardValue = GapCount
                End If

                If KingCardValue < AceCardValue Then
                    Suit = "H" : Exit Sub
                End If

                If AceCardValue < KingCardValue Then
                    Suit = "S" : Exit Sub
                End If

                If KingCardValue = AceCardValue Then
                    If NorthTotalHeartCount >= NorthTotalSpadeCount Then
                        Suit = "H" : Exit Sub
                    Else
                        Suit = "S" : Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

End Module
