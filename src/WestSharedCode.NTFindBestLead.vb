' Picks the suit West leads and writes it to the ByRef Suit argument as an upper- or lower-case
' suit letter, or leaves it empty when no rule fires. Every input comes from DataVariables: West's
' count and top or bottom card values in each suit, matched against play-wide or declarer figures.
' The sub runs ordered gates (PlayRound, a trump-length match, an exit when all four suits are
' held, a winners target checked through WestCountMyWinners). It then flags, per suit, whether
' West owns the first- or second-ranked card, and walks a tree keyed on West's voids that consults
' CheckGapCount through DataVariables.GapCount. The first rule that matches returns, so rule order
' is priority order.
Partial Module WestSharedCode

    ''' <summary>
    ''' Suit is the only output. It is cleared on entry, and nearly every rule sets it just before
    ''' Exit Sub. The trump-continuation rule is the exception: it assigns an upper-case letter and
    ''' lets control run on to End Sub. Upper case and lower case for the same suit are separate
    ''' answers the tree chooses between, for example "S" after a gap of 1 and "s" otherwise, so
    ''' callers that need the distinction must compare case-sensitively. An empty Suit on return
    ''' means nothing matched, which includes the PlayRound = 0 exit.
    ''' </summary>
    Public Sub WestNTFindBestLead(ByRef Suit As String)
        ' Counts how many suits West holds, for gate 2. It is declared as String and starts as
        ' "0". Each "+ 1" converts the text to a number, adds, and stores the sum back as text.
        ' Holding all four suits therefore leaves "4", which the later "> 3" test compares
        ' numerically.
        Dim WestSuitsHeld As String
        ' Per-suit flags, each either blank or "Y". Hold1 means West holds the suit's first-ranked
        ' remaining card: the highest, or the lowest when PlayHandDirection is "D". Hold2 means
        ' West holds the second-ranked card, whether or not Hold1 is also set. All eight flags are
        ' filled in one pass after gate 3 and are read only by the decision tree.
        Dim WestSpadeHold1 As String
        ' Hold2 can be set with or without Hold1. Suppose the play's highest spade value is 12 and
        ' its second is 11. West holding 12 and 11 sets both flags. West holding 11 and 4 sets
        ' only Hold2, because West's best spade is the play's second-best.
        Dim WestSpadeHold2 As String
        Dim WestHeartHold1 As String
        Dim WestHeartHold2 As String
        Dim WestClubHold1 As String
        Dim WestClubHold2 As String
        Dim WestDiamondHold1 As String
        Dim WestDiamondHold2 As String

        ' Passed to WestCountMyWinners and read back at gate 3. It starts at 0, so unless that
        ' call raises it, gate 3 opens only when WestCheckValue is 0 or below.
        Dim EastWestRemainingWinners As Integer
        ' Target for gate 3: LowestCount minus the tricks East-West have already won. The result
        ' can reach zero or go negative once East-West have won enough tricks.
        Dim WestCheckValue As Integer
        ' Bid level plus 6; a level-3 bid gives 9 and a level-1 bid gives 7.
        Dim LowestCount As Integer
        ' Each gap variable receives a copy of DataVariables.GapCount for one suit inside the
        ' comparison blocks. Every block resets all four to 99 first, so a suit that was not
        ' measured loses to any measured gap below 99.
        Dim SpadeGap As Integer
        Dim HeartGap As Integer
        Dim ClubGap As Integer
        Dim DiamondGap As Integer


        ' The suit counter starts as the text "0"; gate 2 turns it into a count.
        WestSuitsHeld = CStr(0)
        ' Suit is cleared before any check, so every Exit Sub reached without an assignment
        ' returns an empty string, meaning no lead was chosen.
        Suit = ""
        ' All hold flags start blank. Only the pass after gate 3 sets them to "Y", and the tree
        ' tests for "" to mean West lacks that card.
        WestSpadeHold1 = ""
        WestHeartHold1 = ""
        WestClubHold1 = ""
        WestDiamondHold1 = ""
        WestSpadeHold2 = ""
        WestHeartHold2 = ""
        WestClubHold2 = ""
        WestDiamondHold2 = ""

        'COMPETITIVE LEAD CODE        
        If DataVariables.PlayRound = 0 Then
            ' With PlayRound at 0 no rule is tried at all, and the caller gets an empty Suit.
            Exit Sub
        End If

        'gate 1
        If DataVariables.WinningBidder = "W" Then
            ' Gate 1 looks only at the suit named by HoldSelectedWestTrumpSuit, so at most one of
            ' these four tests can succeed. When West won the bid, West's count in that suit is
            ' compared with the declarer figure. For example, with trump "S", 4 West spades and
            ' DeclarerRemainingSpadesCount 4, the result is "S".
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                ' The "> 0" test beside it keeps a void trump suit from matching when both counts
                ' are zero.
                If DataVariables.WestTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            ' With hearts as trumps, 5 West hearts against a declarer figure of 5 leads "H". With
            ' 5 against 6 the test fails, and the club and diamond tests cannot match because the
            ' trump letter is "H".
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                If DataVariables.WestTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            ' The club-trump case follows the same rule: West's club count must equal
            ' DeclarerRemainingClubsCount and be above zero.
            If DataVariables.WestTotalClubCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                If DataVariables.WestTotalClubCount = DataVariables.DeclarerRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If

            End If
            ' The diamond-trump case, the last of the four; if none matched, control passes to
            ' gate 2 with Suit still empty.
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "D" Then
                If DataVariables.WestTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        Else
            ' When someone other than West won the bid, the same trump-suit test uses the
            ' play-wide remaining counts instead of the declarer figures. For example, trump "H",
            ' 3 West hearts and PlayRemainingHeartsCount 3 returns "H".
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                ' Here PlayRemainingSpadesCount replaces the declarer figure; West must still hold
                ' at least one spade.
                If DataVariables.WestTotalSpadeCount = DataVariables.PlayRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                If DataVariables.WestTotalHeartCount = DataVariables.PlayRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            ' Clubs as trumps in the non-declarer case: 2 West clubs against
            ' PlayRemainingClubsCount 2 returns "C".
            If DataVariables.WestTotalClubCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                If DataVariables.WestTotalClubCount = DataVariables.PlayRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            ' Last trump test of gate 1. A mismatch in every suit leaves Suit empty and moves on
            ' to counting suits.
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "D" Then
                If DataVariables.WestTotalDiamondCount = DataVariables.PlayRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If


        'gate 2
        If DataVariables.WestTotalSpadeCount > 0 Then
            ' Gate 2 counts the non-empty suits. If spades are void the counter keeps its initial
            ' "0", and each of the other tests adds one, so the total is right either way. Holding
            ' all four suits leaves "4" and returns with Suit empty, so everything below runs only
            ' when West is void in at least one suit.
            WestSuitsHeld = CStr(1)
        End If
        If DataVariables.WestTotalHeartCount > 0 Then
            ' Adding 1 to the string works through implicit conversion: "1" + 1 evaluates to 2,
            ' which is stored back as "2".
            WestSuitsHeld = WestSuitsHeld + 1
        End If
        If DataVariables.WestTotalClubCount > 0 Then
            ' With spades and hearts held, this step moves the counter from "2" to "3".
            WestSuitsHeld = WestSuitsHeld + 1
        End If
        If DataVariables.WestTotalDiamondCount > 0 Then
            WestSuitsHeld = WestSuitsHeld + 1
        End If
        ' The comparison converts the text, so "4" exceeds 3 and exits; "3" or fewer continues to
        ' gate 3.
        If WestSuitsHeld > 3 Then
            Exit Sub
        End If

        ' For example, a level-3 bid gives LowestCount 9. With East-West holding 4 tricks,
        ' WestCheckValue becomes 9 - 4 = 5.
        LowestCount = 6 + DataVariables.WinningBidLevel
        ' Any change to how LowestCount is built shifts the gate 3 threshold one for one.
        WestCheckValue = LowestCount - DataVariables.TricksWonByEastWest
        ' WestCountMyWinners receives the winners variable together with OnlySuit and the flag
        ' "F". Gate 3 reads EastWestRemainingWinners straight afterwards, so this call must stay
        ' ahead of that test.
        WestCountMyWinners(EastWestRemainingWinners, DataVariables.OnlySuit, "F")

        'gate 3
        If EastWestRemainingWinners >= WestCheckValue Then
            ' Gate 3 acts only when the winner count reaches the target; with winners 5 and a
            ' target of 5 it proceeds. With PlayHandDirection "U" it looks for a suit where West
            ' owns the highest remaining card: the trump suit first, then spades, hearts, clubs
            ' and diamonds in that order. A direction other than "U" or "D" passes through gate 3
            ' without choosing a lead.
            If DataVariables.PlayHandDirection = "U" Then
                ' Trump-suit pass. Because HoldSelectedWestTrumpSuit has a single value, at most
                ' one of these four tests can succeed, which gives the trump suit priority over
                ' the plain-suit pass below.
                If DataVariables.WestTotalSpadeCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                    ' West's highest spade equalling the play's highest means West owns that card.
                    ' The count test beside it keeps a void suit out even if its recorded values
                    ' happen to match.
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                ' Trump hearts topped by West lead "H" before any plain suit is considered.
                If DataVariables.WestTotalHeartCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "D" Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
                ' This second pass ignores trumps and takes the first suit, in S, H, C, D order,
                ' where West holds the top card. For example, West topping hearts and clubs but
                ' not spades leads "H".
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                ' Diamonds come last in the pass; if West tops no suit, gate 3 ends without a lead
                ' and the hold flags are computed.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' With direction "D", gate 3 mirrors the "U" logic using the lowest remaining card
            ' instead of the highest: the trump suit first, then S, H, C, D.
            If DataVariables.PlayHandDirection = "D" Then
                If DataVariables.WestTotalSpadeCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                    ' Matches when West's lowest spade equals the play's lowest spade and spades
                    ' are trumps.
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalHeartCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalDiamondCount > 0 And DataVariables.HoldSelectedWestTrumpSuit = "D" Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

                ' The unrestricted bottom-card pass. For example, West holding the play's lowest
                ' club but not the lowest spade or heart leads "C".
                If DataVariables.WestTotalSpadeCount > 0 Then
                    If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalHeartCount > 0 Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If DataVariables.WestTotalClubCount > 0 Then
                    If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                ' Last bottom-card test; a miss leaves Suit empty and the code goes on to the hold
                ' flags.
                If DataVariables.WestTotalDiamondCount > 0 Then
                    If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Exactly one set of hold flags is filled. For "D" it is the lowest-card pass further
        ' down; for any other direction, including blank or "U", it is the highest-card pass in
        ' the Else branch.
        If DataVariables.PlayHandDirection = "D" Then

        Else 'North Righthand play or blind play
            ' Hold1 requires West's highest spade to be the play's highest. Inside it, Hold2 also
            ' needs West's second spade to be the play's second, and the count test keeps a
            ' singleton from being judged on a second value it does not have. With the play's top
            ' spades at 12 and 11, West holding 12 and 11 sets both flags, while West holding 12
            ' and 7 sets only Hold1.
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                WestSpadeHold1 = "Y"
                ' The count must exceed 1 here because a singleton has no meaningful
                ' second-highest value.
                If DataVariables.WestTotalSpadeCount > 1 And DataVariables.WestSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                    WestSpadeHold2 = "Y"
                End If
            Else
                ' When West lacks the top spade, Hold2 is still set if West's highest spade is the
                ' play's second-highest, as long as West has at least two spades. For example,
                ' with top values 12 and 11, West holding 11 and 3 gives Hold2 only. A singleton
                ' second-ranked card is not flagged.
                If DataVariables.WestTotalSpadeCount > 1 And DataVariables.WestHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                    WestSpadeHold2 = "Y"
                End If
            End If
            ' Hearts use the same two-step test. The flags are independent per suit, so Hold1 can
            ' be set in several suits at once.
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                WestHeartHold1 = "Y"
                If DataVariables.WestTotalHeartCount > 1 And DataVariables.WestSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                    WestHeartHold2 = "Y"
                End If
            Else
                ' West's best heart being the play's second heart sets only HeartHold2, and only
                ' if West has two or more hearts.
                If DataVariables.WestTotalHeartCount > 1 And DataVariables.WestHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                    WestHeartHold2 = "Y"
                End If
            End If
            ' Club flags follow the same rule; a void club suit leaves both flags blank because
            ' both branches need a positive count.
            If DataVariables.WestTotalClubCount > 0 And DataVariables.WestHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                WestClubHold1 = "Y"
                If DataVariables.WestTotalClubCount > 1 And DataVariables.WestSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                    WestClubHold2 = "Y"
                End If
            Else
                If DataVariables.WestTotalClubCount > 1 And DataVariables.WestHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                    WestClubHold2 = "Y"
                End If
            End If
            ' Diamond flags complete the highest-card pass; West must hold at least two diamonds
            ' for DiamondHold2.
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                WestDiamondHold1 = "Y"
                If DataVariables.WestTotalDiamondCount > 1 And DataVariables.WestSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                    WestDiamondHold2 = "Y"
                End If
            Else
                If DataVariables.WestTotalDiamondCount > 1 And DataVariables.WestHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                    WestDiamondHold2 = "Y"
                End If
            End If
        End If
        ' Direction "D" fills the flags from the bottom: Hold1 means West owns the lowest
        ' remaining spade, and Hold2 the second-lowest. With the play's lowest spades at 2 and 3,
        ' West holding 2 and 3 sets both flags, while West holding 3 and 8 sets only Hold2 through
        ' the Else branch.
        If DataVariables.PlayHandDirection = "D" Then
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                WestSpadeHold1 = "Y"
                If DataVariables.WestTotalSpadeCount > 1 And DataVariables.WestSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                    WestSpadeHold2 = "Y"
                End If
            Else
                ' Lowest-card Hold2 without Hold1 needs West's lowest spade to be the play's
                ' second-lowest and at least two spades.
                If DataVariables.WestTotalSpadeCount > 1 And DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                    WestSpadeHold2 = "Y"
                End If
            End If
            ' The heart bottom-card flags use the same pairing of lowest with lowest and
            ' second-lowest with second-lowest.
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                WestHeartHold1 = "Y"
                If DataVariables.WestTotalHeartCount > 1 And DataVariables.WestSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                    WestHeartHold2 = "Y"
                End If
            Else
                If DataVariables.WestTotalHeartCount > 1 And DataVariables.WestLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                    WestHeartHold2 = "Y"
                End If
            End If
            ' The club bottom-card flags; the counts guard against void or singleton suits as in
            ' the highest-card pass.
            If DataVariables.WestTotalClubCount > 0 And DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                WestClubHold1 = "Y"
                If DataVariables.WestTotalClubCount > 1 And DataVariables.WestSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                    WestClubHold2 = "Y"
                End If
            Else
                If DataVariables.WestTotalClubCount > 1 And DataVariables.WestLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                    WestClubHold2 = "Y"
                End If
            End If
            ' Diamond bottom-card flags end the second pass; from here on every rule reads only
            ' these flags and the counts.
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                WestDiamondHold1 = "Y"
                If DataVariables.WestTotalDiamondCount > 1 And DataVariables.WestSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                    WestDiamondHold2 = "Y"
                End If
            Else
                If DataVariables.WestTotalDiamondCount > 1 And DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                    WestDiamondHold2 = "Y"
                End If
            End If
        End If

        ' Any-suit version of gate 1. The first suit in S, H, C, D order where West has cards and
        ' West's count equals the declarer's figure (West won the bid) or the play-wide remaining
        ' count (otherwise) is led. Unlike gate 1 the suit need not be trumps. It runs after the
        ' flags are set, though it does not read them.
        If DataVariables.WinningBidder = "W" Then
            ' For example, with West as declarer holding 3 spades and DeclarerRemainingSpadesCount
            ' 3, the result is "S" regardless of trumps.
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount Then
                Suit = "S"
                Exit Sub
            End If
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount Then
                Suit = "H"
                Exit Sub
            End If
            ' A club match here wins only if neither spades nor hearts matched first.
            If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalClubCount = DataVariables.DeclarerRemainingClubsCount Then
                Suit = "C"
                Exit Sub
            End If
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount Then
                Suit = "D"
                Exit Sub
            End If
        Else
            ' In the non-declarer case the counts are compared with the PlayRemaining figures. For
            ' example, West with 2 clubs and PlayRemainingClubsCount 2, with no spade or heart
            ' match, returns "C".
            If DataVariables.WestTotalSpadeCount > 0 And DataVariables.WestTotalSpadeCount = DataVariables.PlayRemainingSpadesCount Then
                Suit = "S"
                Exit Sub
            End If
            If DataVariables.WestTotalHeartCount > 0 And DataVariables.WestTotalHeartCount = DataVariables.PlayRemainingHeartsCount Then
                Suit = "H"
                Exit Sub
            End If
            If DataVariables.WestTotalClubCount > 0 And DataVariables.WestTotalClubCount = DataVariables.PlayRemainingClubsCount Then
                Suit = "C"
                Exit Sub
            End If
            ' If no suit's count matches, Suit is still empty and the trump-continuation check
            ' follows.
            If DataVariables.WestTotalDiamondCount > 0 And DataVariables.WestTotalDiamondCount = DataVariables.PlayRemainingDiamondsCount Then
                Suit = "D"
                Exit Sub
            End If
        End If

        'CHECK FOR HOLDCONTINUE
        If DataVariables.HoldSelectedWestTrumpSuit = "S" And DataVariables.WestTotalSpadeCount > 2 Then
            ' This rule applies only when West holds more than two cards of the trump suit. If
            ' West's lowest trump equals the declarer's lowest (West won the bid), it returns "s".
            If DataVariables.WinningBidder = "W" Then
                ' Uses the declarer's lowest spade when West is declarer; for example, both at
                ' value 2 gives "s".
                If DataVariables.WestLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            End If
            ' A separate If rather than an Else; since the WinningBidder tests are mutually
            ' exclusive, only one comparison ever runs.
            If DataVariables.WinningBidder <> "W" Then
                If DataVariables.WestLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            End If
            ' There is no Exit Sub here. The assignment stands because everything after this point
            ' sits in the Else branches, so control goes straight to End Sub.
            Suit = "S"
        Else
            ' Hearts, clubs and diamonds repeat the trump rule. The chain of Else blocks means
            ' only the suit named by HoldSelectedWestTrumpSuit is examined. The tree below runs
            ' only when that suit holds two or fewer West cards, or when no suit letter matches.
            If DataVariables.HoldSelectedWestTrumpSuit = "H" And DataVariables.WestTotalHeartCount > 2 Then
                If DataVariables.WinningBidder = "W" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
                If DataVariables.WinningBidder <> "W" Then
                    If DataVariables.WestLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
                Suit = "H"
            Else
                ' Club trumps: with 3 or more West clubs the answer is "c" when West's lowest club
                ' matches, otherwise "C".
                If DataVariables.HoldSelectedWestTrumpSuit = "C" And DataVariables.WestTotalClubCount > 2 Then
                    If DataVariables.WinningBidder = "W" Then
                        If DataVariables.WestLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    If DataVariables.WinningBidder <> "W" Then
                        If DataVariables.WestLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    Suit = "C"
                Else
                    ' Diamond trumps follow the same rule; with exactly 2 West diamonds this
                    ' branch is skipped and the tree below decides.
                    If DataVariables.HoldSelectedWestTrumpSuit = "D" And DataVariables.WestTotalDiamondCount > 2 Then
                        If DataVariables.WinningBidder = "W" Then
                            If DataVariables.WestLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                                Suit = "d"
                                Exit Sub
                            End If
                        End If
                        If DataVariables.WinningBidder <> "W" Then
                            If DataVariables.WestLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                                Suit = "d"
                                Exit Sub
                            End If
                        End If
                        ' Assigned without Exit Sub, like the other three suits, so "D" is what
                        ' the caller receives.
                        Suit = "D"
                    Else

                        ' Tree entry. A spade void skips to the section that handles it further
                        ' down. Otherwise this branch covers every case with spades, and every
                        ' path through it ends in Exit Sub, so the later sections can assume West
                        ' has no spades.
                        If DataVariables.WestTotalSpadeCount = 0 Then

                        Else
                            ' Direction "D" skips past this branch to the lowest-card rules. Every
                            ' other direction takes the highest-card rules in the Else part, which
                            ' ends at its own Exit Sub.
                            If DataVariables.PlayHandDirection = "D" Then

                            Else
                                ' A heart void skips to the heart-void rules after this If. The
                                ' Else part always ends in Exit Sub, so those rules see only hands
                                ' without hearts.
                                If DataVariables.WestTotalHeartCount = 0 Then

                                Else
                                    ' With spades, hearts and clubs all held, gate 2 (on the
                                    ' counts it read) means diamonds are void here. A club void
                                    ' falls through to the club-void rules after this If.
                                    If DataVariables.WestTotalClubCount = 0 Then

                                    Else
                                        ' Rules for West owning the top spade and top heart but
                                        ' not the top club. Every path inside ends in Exit Sub,
                                        ' finally by length: spades unless hearts are strictly
                                        ' longer.
                                        If WestSpadeHold1 = "Y" Then
                                            If WestHeartHold1 = "Y" Then
                                                If WestClubHold1 = "" Then
                                                    If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                        ' CheckGapCount receives West's top two club values,
                                                        ' and the code reads DataVariables.GapCount
                                                        ' afterwards. A gap of 1 leads "C". Any other gap
                                                        ' leads "c", because the club count was already
                                                        ' required to exceed one.
                                                        CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "C"
                                                            Exit Sub
                                                        End If
                                                        ' Always true at this point, given the "> 1" test
                                                        ' above.
                                                        If DataVariables.WestTotalClubCount >= 2 Then
                                                            Suit = "c"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    ' This rule tests the second heart but measures the
                                                    ' spade pair. A spade gap of 1 gives "S"; otherwise
                                                    ' "s" if West has two or more spades. A singleton
                                                    ' spade falls through to the next rule.
                                                    If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        End If
                                                        If DataVariables.WestTotalSpadeCount >= 2 Then
                                                            Suit = "s"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    ' Spades as trumps here means West has at most two
                                                    ' spades, since the continuation rule did not take
                                                    ' them, so "s" is returned before any length
                                                    ' comparison.
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                    If WestClubHold1 = "" Then
                                                        ' With club trumps and at least two clubs the result
                                                        ' is "c"; a singleton club skips this rule.
                                                        If DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                                                            If DataVariables.WestTotalClubCount >= 2 Then
                                                                Suit = "c"
                                                                Exit Sub
                                                            End If
                                                        End If
                                                    End If

                                                    ' Length decides, with ties going to spades: 3
                                                    ' spades and 3 hearts leads "S", while 2 spades and
                                                    ' 4 hearts leads "H".
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' Rules for the top spade and top club without the top
                                        ' heart. Hearts take the role that clubs had in the rules
                                        ' above, and every path ends in Exit Sub.
                                        If WestSpadeHold1 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                If WestHeartHold1 = "" Then
                                                    If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                        ' Heart pair gap: 1 leads "H", anything else "h",
                                                        ' since West is known to hold two or more hearts.
                                                        CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "H"
                                                            Exit Sub
                                                        End If
                                                        If DataVariables.WestTotalHeartCount >= 2 Then
                                                            Suit = "h"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                        ' The second-club test measures the spade pair: a
                                                        ' gap of 1 gives "S", otherwise "s" when spades
                                                        ' number at least two.
                                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        End If
                                                        If DataVariables.WestTotalSpadeCount >= 2 Then
                                                            Suit = "s"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    ' Trump spades with at most two West spades returns
                                                    ' "s".
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                    If WestHeartHold1 = "" Then
                                                        ' Trump hearts with at least two hearts leads "h".
                                                        If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                            If DataVariables.WestTotalHeartCount >= 2 Then
                                                                Suit = "h"
                                                                Exit Sub
                                                            End If
                                                        End If
                                                    End If

                                                    ' Spades win ties against clubs: 5 clubs and 4
                                                    ' spades leads "C", while 4 and 4 leads "S".
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' Rules for the top club and top heart without the top
                                        ' spade. Both gap tests below measure the spade pair,
                                        ' whichever Hold2 flag triggers them.
                                        If WestClubHold1 = "Y" Then
                                            If WestHeartHold1 = "Y" Then
                                                If WestSpadeHold1 = "" Then
                                                    If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                        ' A spade gap of 1 gives "S"; otherwise "s" when
                                                        ' West has two or more spades. With a singleton
                                                        ' spade, the heart test runs next.
                                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        End If
                                                        If DataVariables.WestTotalSpadeCount >= 2 Then
                                                            Suit = "s"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                        ' Same spade measurement, triggered by West holding
                                                        ' the second heart.
                                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                        If DataVariables.GapCount = 1 Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        End If
                                                        If DataVariables.WestTotalSpadeCount >= 2 Then
                                                            Suit = "s"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    ' Trump spades returns "s" regardless of spade
                                                    ' length in this rule set.
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                                        If DataVariables.WestTotalSpadeCount >= 2 Then
                                                            Suit = "s"
                                                            Exit Sub
                                                        End If
                                                    End If

                                                    ' Clubs win ties against hearts: 3 clubs and 3
                                                    ' hearts leads "C".
                                                    If DataVariables.WestTotalClubCount >= DataVariables.WestTotalHeartCount Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    Else
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' Gap comparison when West holds the top spade. Gaps start
                                        ' at 99, so a suit whose second card West lacks cannot win
                                        ' the less-than tests. Once WestSpadeHold1 is "Y", one of
                                        ' the three comparisons below always holds, so this block
                                        ' always returns. The blocks after it therefore run only
                                        ' without the top spade.
                                        SpadeGap = 99
                                        HeartGap = 99
                                        ClubGap = 99
                                        DiamondGap = 99
                                        If WestSpadeHold1 = "Y" Then
                                            If WestHeartHold2 = "Y" Then
                                                ' The heart gap is measured only if West holds the
                                                ' second heart. For example, a HeartGap of 2 against
                                                ' an unmeasured ClubGap of 99 leads "H".
                                                CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                HeartGap = DataVariables.GapCount
                                            End If
                                            If WestClubHold2 = "Y" Then
                                                CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                ClubGap = DataVariables.GapCount
                                            End If
                                            ' A lower gap wins outright; for example, HeartGap 1
                                            ' against ClubGap 3 leads "H".
                                            If HeartGap < ClubGap Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                            If ClubGap < HeartGap Then
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                            ' Equal gaps, including both left at 99, fall back to
                                            ' length, with hearts winning ties.
                                            If HeartGap = ClubGap Then
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        ' Top heart without the top spade: spades and clubs
                                        ' compete on gap, then on length with spades winning ties.
                                        ' Like the block above, it always returns once entered.
                                        SpadeGap = 99
                                        HeartGap = 99
                                        ClubGap = 99
                                        DiamondGap = 99
                                        If WestHeartHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                ' The spade gap counts only when West holds the
                                                ' second spade.
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                SpadeGap = DataVariables.GapCount
                                            End If
                                            If WestClubHold2 = "Y" Then
                                                CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                ClubGap = DataVariables.GapCount
                                            End If
                                            ' For example, SpadeGap 3 and ClubGap 1 leads "C".
                                            If SpadeGap < ClubGap Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If ClubGap < SpadeGap Then
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                            ' Both at 99 means West holds neither second card; the
                                            ' longer suit of the two is led.
                                            If SpadeGap = ClubGap Then
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        SpadeGap = 99
                                        HeartGap = 99
                                        ClubGap = 99
                                        DiamondGap = 99
                                        ' Top club only, with no top spade or heart: hearts and
                                        ' spades compete on gap, then on length with hearts
                                        ' winning ties.
                                        If WestClubHold1 = "Y" Then
                                            If WestHeartHold2 = "Y" Then
                                                CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                HeartGap = DataVariables.GapCount
                                            End If
                                            If WestSpadeHold2 = "Y" Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                SpadeGap = DataVariables.GapCount
                                            End If
                                            ' For example, HeartGap 1 against SpadeGap 2 leads
                                            ' "H".
                                            If HeartGap < SpadeGap Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                            If SpadeGap < HeartGap Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If HeartGap = SpadeGap Then
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalSpadeCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                        ' Reached only when West holds none of the three top
                                        ' cards. Suit is still empty, so no lead is chosen for
                                        ' this shape.
                                        Exit Sub
                                    End If

                                    If DataVariables.WestTotalHeartCount = 0 Then
                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                        If WestDiamondHold1 = "Y" Then
                                            If WestDiamondHold2 = "Y" Then
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                If WestDiamondHold1 = "Y" Then
                                                    If WestDiamondHold2 = "Y" Then
                                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        Else
                                                            Suit = "D"
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                If WestDiamondHold1 = "Y" Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        If WestSpadeHold1 = "Y" Then
                                            If WestDiamondHold1 = "Y" Then
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            If WestDiamondHold1 = "" Then
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            If WestSpadeHold1 = "" Then
                                                If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "d"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                            If WestDiamondHold1 = "" Then
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                                        Suit = "d"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                            If WestSpadeHold1 = "" Then
                                                If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Reached with clubs void, since the held-clubs branch exits
                                    ' above. When diamonds are also void, only spades and hearts
                                    ' are held, and a suit where West owns both top cards is led
                                    ' first, spades before hearts.
                                    If DataVariables.WestTotalDiamondCount = 0 Then
                                        ' West owning the first and second spade leads "S" at
                                        ' once.
                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                        ' Otherwise, owning both top hearts leads "H".
                                        If WestHeartHold1 = "Y" Then
                                            If WestHeartHold2 = "Y" Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                        End If
                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                If WestHeartHold1 = "Y" Then
                                                    If WestHeartHold2 = "Y" Then
                                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                            Suit = "S"
                                                            Exit Sub
                                                        Else
                                                            Suit = "H"
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If

                                        If WestSpadeHold1 = "Y" Then
                                            If WestSpadeHold2 = "Y" Then
                                                If WestHeartHold1 = "Y" Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        ' Top spade and top heart, with neither suit holding both
                                        ' top cards: the longer suit is led, spades on ties.
                                        If WestSpadeHold1 = "Y" Then
                                            If WestHeartHold1 = "Y" Then
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If

                                        ' The top spade (of two or more) against the second heart
                                        ' without the top heart. A heart gap of 1 leads "H"; any
                                        ' other gap leads "s", since hearts were already required
                                        ' to number two or more.
                                        If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' The top heart against the second spade without the top
                                        ' spade. A spade gap of 1 leads "S"; otherwise "H" is
                                        ' returned, since spades number two or more.
                                        If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                            If WestSpadeHold1 = "" Then
                                                If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' With a singleton top spade, either gap result leads "H".
                                        If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ' A singleton top heart against the second spade: a spade
                                        ' gap of 1 gives "S", otherwise "s".
                                        If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount = 1 Then
                                            If WestSpadeHold1 = "" Then
                                                If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Clubs void, diamonds possibly held. These rules apply to the
                                    ' top spade and top heart without the top diamond. If West
                                    ' holds the second diamond, the diamond gap chooses between
                                    ' "D" and "d". Failing that, the longer of spades and hearts
                                    ' is led, spades on ties.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestHeartHold1 = "Y" Then
                                            If WestDiamondHold1 = "" Then
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    ' The diamond count is already above one, so a gap
                                                    ' other than 1 always gives "d".
                                                    CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                                        Suit = "d"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Reached when West lacks the second diamond or is
                                                ' void in diamonds.
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Top spade and top diamond without the top heart: the heart
                                    ' gap picks "H" or "h"; otherwise spades and diamonds are
                                    ' compared by length.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' For example, 4 spades and 5 diamonds leads "D"; 5
                                                ' and 5 leads "S".
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Top diamond and top heart without the top spade. Holding the
                                    ' second diamond triggers a spade-gap test that returns "S",
                                    ' or "s" with two or more spades. Otherwise diamonds and
                                    ' hearts are compared by length, diamonds winning ties.
                                    If WestDiamondHold1 = "Y" Then
                                        If WestHeartHold1 = "Y" Then
                                            If WestSpadeHold1 = "" Then
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Diamonds at least as long as hearts lead "D"; 2
                                                ' diamonds and 3 hearts leads "H".
                                                If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalHeartCount Then
                                                    Suit = "D"
                                                    Exit Sub
                                                Else
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Gap comparison for the club-void shape, with diamonds taking
                                    ' the place clubs had in the held-clubs case. Each block uses
                                    ' the same 99 start and always returns once its top-card flag
                                    ' is set.
                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    If WestSpadeHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If WestDiamondHold2 = "Y" Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            DiamondGap = DataVariables.GapCount
                                        End If
                                        ' For example, HeartGap 2 against DiamondGap 1 leads "D".
                                        If HeartGap < DiamondGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If DiamondGap < HeartGap Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If HeartGap = DiamondGap Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    ' Top heart without the top spade: spades and diamonds compete
                                    ' on gap, then on length with spades winning ties.
                                    If WestHeartHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                            SpadeGap = DataVariables.GapCount
                                        End If
                                        If WestDiamondHold2 = "Y" Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            DiamondGap = DataVariables.GapCount
                                        End If
                                        If SpadeGap < DiamondGap Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                        If DiamondGap < SpadeGap Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If SpadeGap = DiamondGap Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    ' Top diamond only: hearts against spades on gap, then on
                                    ' length with hearts winning ties.
                                    If WestDiamondHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If WestSpadeHold2 = "Y" Then
                                            CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                            SpadeGap = DataVariables.GapCount
                                        End If
                                        If HeartGap < SpadeGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If SpadeGap < HeartGap Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                        If HeartGap = SpadeGap Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalSpadeCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                    ' Reached when West has none of the top spade, heart or
                                    ' diamond; Suit stays empty.
                                    Exit Sub
                                End If


                                ' Heart-void rules for directions other than "D", reached only
                                ' when West holds spades but no hearts. With clubs also void,
                                ' spades and diamonds are weighed, and a suit where West owns both
                                ' top cards is led first, spades ahead of diamonds.
                                If DataVariables.WestTotalClubCount = 0 Then
                                    ' Both top spades lead "S" before diamonds are considered.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If

                                    ' Otherwise, both top diamonds lead "D".
                                    If WestDiamondHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestDiamondHold1 = "Y" Then
                                                If WestDiamondHold2 = "Y" Then
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestDiamondHold1 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' Top spade and top diamond, without both top cards in either
                                    ' suit: the longer is led, spades on ties.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The top spade (of two or more) against the second diamond
                                    ' without the top diamond. A diamond gap of 1 leads "D"; any
                                    ' other gap returns "s", as the diamond count is already above
                                    ' one.
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' The top diamond (of two or more) against the second spade. A
                                    ' spade gap of 1 leads "S"; otherwise "d" is returned.
                                    If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' A singleton top spade: the diamond gap gives "D" at 1,
                                    ' otherwise "d".
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' A singleton top diamond: the spade gap gives "S" at 1,
                                    ' otherwise "s".
                                    If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Hearts and diamonds void, so only spades and clubs can be held.
                                ' A suit where West owns both top cards goes first, spades before
                                ' clubs, then the rules below apply.
                                If DataVariables.WestTotalDiamondCount = 0 Then
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If

                                    ' Both top clubs lead "C" when the spade pair did not.
                                    If WestClubHold1 = "Y" Then
                                        If WestClubHold2 = "Y" Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                If WestClubHold2 = "Y" Then
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' Top spade and top club: the longer suit is led, spades on
                                    ' ties.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestClubHold1 = "Y" Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The top spade (of two or more) against the second club. A
                                    ' club gap of 1 gives "C"; otherwise "s".
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' The top club (of two or more) against the second spade. A
                                    ' spade gap of 1 gives "S"; otherwise "C" is returned.
                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' With a singleton top spade both outcomes lead "C", whatever
                                    ' the club gap.
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' A singleton top club: a spade gap of 1 leads "S", otherwise
                                    ' "s".
                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Heart-void shapes that reach here may hold clubs and diamonds.
                                ' These rules cover the top spade and top club without the top
                                ' diamond. The second diamond makes the diamond gap pick "D" or
                                ' "d"; otherwise spades and clubs are compared by length.
                                If WestSpadeHold1 = "Y" Then
                                    If WestClubHold1 = "Y" Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                            ' For example, 3 spades and 4 clubs leads "C".
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Top spade and top diamond without the top club: the club gap
                                ' picks "C" or "c", then spades and diamonds by length.
                                If WestSpadeHold1 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "c"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Top diamond and top club without the top spade. The
                                ' second-diamond flag triggers a spade-gap test: "S" at 1, "s"
                                ' with two or more spades, and a singleton spade falls through to
                                ' length, diamonds winning ties.
                                If WestDiamondHold1 = "Y" Then
                                    If WestClubHold1 = "Y" Then
                                        If WestSpadeHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount = 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "D"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Gap comparison with the top spade in a heart-void hand: the club
                                ' and diamond gaps compete, clubs winning ties on length. It
                                ' always returns once WestSpadeHold1 is set.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestSpadeHold1 = "Y" Then
                                    If WestClubHold2 = "Y" Then
                                        CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                        ClubGap = DataVariables.GapCount
                                    End If
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    ' For example, ClubGap 1 against DiamondGap 99 leads "C".
                                    If ClubGap < DiamondGap Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If DiamondGap < ClubGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If ClubGap = DiamondGap Then
                                        If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "C"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' Top club without the top spade: spades and diamonds compete on
                                ' gap, then on length with spades winning ties.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestClubHold1 = "Y" Then
                                    If WestSpadeHold2 = "Y" Then
                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                        SpadeGap = DataVariables.GapCount
                                    End If
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    If SpadeGap < DiamondGap Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                    If DiamondGap < SpadeGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If SpadeGap = DiamondGap Then
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' Top diamond only: clubs against spades on gap, clubs winning
                                ' ties on length.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestDiamondHold1 = "Y" Then
                                    If WestClubHold2 = "Y" Then
                                        CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                        ClubGap = DataVariables.GapCount
                                    End If
                                    If WestSpadeHold2 = "Y" Then
                                        CheckGapCount("W", "S", DataVariables.WestHighestRemainingSpadeValue, DataVariables.WestSecondHighestRemainingSpadeValue, DataVariables.Answer)
                                        SpadeGap = DataVariables.GapCount
                                    End If
                                    If ClubGap < SpadeGap Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If SpadeGap < ClubGap Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                    If ClubGap = SpadeGap Then
                                        If DataVariables.WestTotalClubCount >= DataVariables.WestTotalSpadeCount Then
                                            Suit = "C"
                                            Exit Sub
                                        Else
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' Every heart-void path ends here or earlier; reaching it leaves
                                ' Suit empty.
                                Exit Sub
                            End If

                            ' Lowest-card rules for hands with spades under direction "D". A heart
                            ' void skips to the rules after this If. The Else part always exits,
                            ' so those rules see only spade-holding hands without hearts.
                            If DataVariables.WestTotalHeartCount = 0 Then

                            Else
                                ' A club void skips ahead. The Else part always returns, so clubs
                                ' are void whenever control passes this If, and diamonds are void
                                ' inside it, by gate 2.
                                If DataVariables.WestTotalClubCount = 0 Then

                                Else
                                    ' Bottom-card rules for West owning the lowest spade and
                                    ' lowest heart but not the lowest club. Every path ends in
                                    ' Exit Sub, finally on length, spades winning ties.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestHeartHold1 = "Y" Then
                                            If WestClubHold1 = "" Then
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    ' CheckGapCount receives West's two lowest club
                                                    ' values. Here the test is reversed from the
                                                    ' highest-card rules: a gap above 1 leads "C", and a
                                                    ' gap of 1 or less leads "c", since clubs number two
                                                    ' or more.
                                                    CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                    If DataVariables.GapCount > 1 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalClubCount >= 2 Then
                                                        Suit = "c"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Club trumps with at least two clubs gives "c"
                                                ' before the length comparison.
                                                If WestClubHold1 = "" Then
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "C" Then
                                                        If DataVariables.WestTotalClubCount >= 2 Then
                                                            Suit = "c"
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                                ' For example, 2 spades and 3 hearts leads "H"; 3
                                                ' and 3 leads "S".
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' The lowest spade and lowest club without the lowest heart:
                                    ' the heart gap picks "H" above 1, otherwise "h", then trumps
                                    ' and length.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestClubHold1 = "Y" Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    ' Uses West's two lowest heart values, so a larger
                                                    ' gap there selects plain "H".
                                                    CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount > 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                If WestHeartHold1 = "" Then
                                                    ' Heart trumps with at least two hearts gives "h".
                                                    If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                        If DataVariables.WestTotalHeartCount >= 2 Then
                                                            Suit = "h"
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                    Suit = "S"
                                                    Exit Sub
                                                Else
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' The lowest club and lowest heart without the lowest spade.
                                    ' The second-club flag triggers a spade-gap test: above 1
                                    ' gives "S"; otherwise "s" with two or more spades, and a
                                    ' singleton spade falls through.
                                    If WestClubHold1 = "Y" Then
                                        If WestHeartHold1 = "Y" Then
                                            If WestSpadeHold1 = "" Then
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                    If DataVariables.GapCount > 1 Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Spade trumps need at least two spades here before
                                                ' "s" is returned.
                                                If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                                    If DataVariables.WestTotalSpadeCount >= 2 Then
                                                        Suit = "s"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Clubs win ties against hearts: 4 clubs and 4
                                                ' hearts leads "C".
                                                If DataVariables.WestTotalClubCount >= DataVariables.WestTotalHeartCount Then
                                                    Suit = "C"
                                                    Exit Sub
                                                Else
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Gap comparison with the lowest spade, using bottom-card
                                    ' gaps; the lower gap still wins. For example, HeartGap 2
                                    ' against ClubGap 3 leads "H", and ties fall to length with
                                    ' hearts first. It always returns once WestSpadeHold1 is set.
                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    If WestSpadeHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If WestClubHold2 = "Y" Then
                                            CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                            ClubGap = DataVariables.GapCount
                                        End If
                                        ' A smaller heart gap wins over an unmeasured club gap of
                                        ' 99.
                                        If HeartGap < ClubGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If ClubGap < HeartGap Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If HeartGap = ClubGap Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The lowest heart without the lowest spade: spades against
                                    ' clubs on gap, spades winning ties on length.
                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    If WestHeartHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            SpadeGap = DataVariables.GapCount
                                        End If
                                        If WestClubHold2 = "Y" Then
                                            CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                            ClubGap = DataVariables.GapCount
                                        End If
                                        If SpadeGap < ClubGap Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                        If ClubGap < SpadeGap Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If SpadeGap = ClubGap Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The lowest club only: hearts against spades on gap, hearts
                                    ' winning ties.
                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    If WestClubHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If WestSpadeHold2 = "Y" Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            SpadeGap = DataVariables.GapCount
                                        End If
                                        If HeartGap < SpadeGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If SpadeGap < HeartGap Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                        If HeartGap = SpadeGap Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalSpadeCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' No lowest spade, heart or club: Suit stays empty.
                                    Exit Sub
                                End If

                                ' Clubs are void whenever control reaches here, because the
                                ' held-clubs branch above always returns. This block weighs spades
                                ' against diamonds, and anything it leaves undecided goes on to
                                ' the rules that follow.
                                If DataVariables.WestTotalClubCount = 0 Then
                                    ' Both lowest spades lead "S" at once.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If

                                    ' Otherwise, both lowest diamonds lead "D".
                                    If WestDiamondHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestDiamondHold1 = "Y" Then
                                                If WestDiamondHold2 = "Y" Then
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestDiamondHold1 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The lowest spade and lowest diamond: the longer suit is led,
                                    ' spades on ties.
                                    If WestSpadeHold1 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    ' The lowest spade (of two or more) against the second-lowest
                                    ' diamond. A diamond gap above 1 leads "D"; otherwise "s" is
                                    ' returned, since diamonds number two or more.
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' The lowest diamond (of two or more) against the
                                    ' second-lowest spade. A spade gap above 1 leads "S";
                                    ' otherwise "d".
                                    If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' A singleton lowest spade: the diamond gap gives "D" above 1,
                                    ' else "d".
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' A singleton lowest diamond: the spade gap gives "S" above 1,
                                    ' else "s".
                                    If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                If DataVariables.WestTotalDiamondCount = 0 Then
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If

                                    If WestClubHold1 = "Y" Then
                                        If WestClubHold2 = "Y" Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                If WestClubHold2 = "Y" Then
                                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                        Suit = "S"
                                                        Exit Sub
                                                    Else
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" Then
                                        If WestSpadeHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" Then
                                        If WestClubHold1 = "Y" Then
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    If WestSpadeHold1 = "Y" And DataVariables.WestTotalSpadeCount = 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                                        If WestSpadeHold1 = "" Then
                                            If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If


                                ' The lowest spade and lowest heart without the lowest diamond.
                                ' The second-lowest diamond makes the diamond gap pick "D" (above
                                ' 1) or "d"; otherwise spades and hearts are compared by length.
                                If WestSpadeHold1 = "Y" Then
                                    If WestHeartHold1 = "Y" Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                            ' For example, 4 spades and 2 hearts leads "S".
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest spade and lowest diamond without the lowest heart:
                                ' the heart gap picks "H" or "h", then spades against diamonds by
                                ' length.
                                If WestSpadeHold1 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If WestHeartHold1 = "" Then
                                            If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "S"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest diamond and lowest heart without the lowest spade.
                                ' Holding the second-lowest diamond triggers a spade-gap test: "S"
                                ' above 1, "s" with two or more spades. Then diamonds against
                                ' hearts by length.
                                If WestDiamondHold1 = "Y" Then
                                    If WestHeartHold1 = "Y" Then
                                        If WestSpadeHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "S"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalSpadeCount >= 2 Then
                                                    Suit = "s"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalHeartCount Then
                                                Suit = "D"
                                                Exit Sub
                                            Else
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Gap comparison with the lowest spade: hearts against diamonds,
                                ' the lower gap winning, hearts on ties. It always returns once
                                ' entered.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestSpadeHold1 = "Y" Then
                                    If WestHeartHold2 = "Y" Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        HeartGap = DataVariables.GapCount
                                    End If
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    If HeartGap < DiamondGap Then
                                        Suit = "H"
                                        Exit Sub
                                    End If
                                    If DiamondGap < HeartGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If HeartGap = DiamondGap Then
                                        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "H"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' The lowest heart without the lowest spade: spades against
                                ' diamonds, spades winning ties.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestHeartHold1 = "Y" Then
                                    If WestSpadeHold2 = "Y" Then
                                        CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                        SpadeGap = DataVariables.GapCount
                                    End If
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    If SpadeGap < DiamondGap Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                    If DiamondGap < SpadeGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If SpadeGap = DiamondGap Then
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' The lowest diamond only: hearts against spades, hearts winning
                                ' ties.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestDiamondHold1 = "Y" Then
                                    If WestHeartHold2 = "Y" Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        HeartGap = DataVariables.GapCount
                                    End If
                                    If WestSpadeHold2 = "Y" Then
                                        CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                        SpadeGap = DataVariables.GapCount
                                    End If
                                    If HeartGap < SpadeGap Then
                                        Suit = "H"
                                        Exit Sub
                                    End If
                                    If SpadeGap < HeartGap Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                    If HeartGap = SpadeGap Then
                                        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalSpadeCount Then
                                            Suit = "H"
                                            Exit Sub
                                        Else
                                            Suit = "S"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' Reached only without the lowest spade, heart or diamond; Suit is
                                ' still empty.
                                Exit Sub
                            End If

                            ' Direction "D" with spades held and hearts void. With clubs also
                            ' void, spades and diamonds are weighed on bottom cards: both lowest
                            ' cards in one suit first, then the lowest in both suits, then the
                            ' single-suit gap rules.
                            If DataVariables.WestTotalClubCount = 0 Then
                                If WestSpadeHold1 = "Y" Then
                                    If WestSpadeHold2 = "Y" Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                End If
                                If WestDiamondHold1 = "Y" Then
                                    If WestDiamondHold2 = "Y" Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                End If
                                ' The lowest spade and lowest diamond: spades on ties, for example
                                ' 3 and 3 leads "S".
                                If WestSpadeHold1 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' The lowest spade against the second-lowest diamond; this rule
                                ' does not check West's spade count. A diamond gap above 1 leads
                                ' "D"; otherwise "d", since diamonds number two or more.
                                If WestSpadeHold1 = "Y" Then
                                    If WestDiamondHold1 = "" Then
                                        If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= 2 Then
                                                Suit = "d"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest diamond against the second-lowest spade: a spade gap
                                ' above 1 leads "S", otherwise "s".
                                If WestDiamondHold1 = "Y" Then
                                    If WestSpadeHold1 = "" Then
                                        If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Hearts and diamonds void, so only spades and clubs remain: both
                            ' lowest cards in a suit first, then the lowest of each, then the gap
                            ' rules.
                            If DataVariables.WestTotalDiamondCount = 0 Then
                                If WestSpadeHold1 = "Y" Then
                                    If WestSpadeHold2 = "Y" Then
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                End If
                                If WestClubHold1 = "Y" Then
                                    If WestClubHold2 = "Y" Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                End If
                                ' The lowest spade and lowest club: length decides, spades on
                                ' ties.
                                If WestSpadeHold1 = "Y" Then
                                    If WestClubHold1 = "Y" Then
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' The lowest spade against the second-lowest club: a club gap
                                ' above 1 gives "C", otherwise "c".
                                If WestSpadeHold1 = "Y" Then
                                    If WestClubHold1 = "" Then
                                        If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                            CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalClubCount >= 2 Then
                                                Suit = "c"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest club against the second-lowest spade: "S" above 1,
                                ' otherwise "s".
                                If WestClubHold1 = "Y" Then
                                    If WestSpadeHold1 = "" Then
                                        If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Spades, clubs and maybe diamonds, with the lowest spade and lowest
                            ' club but not the lowest diamond. The second-lowest diamond triggers
                            ' a diamond gap ("D" or "d"). The second-lowest spade triggers a spade
                            ' gap ("S" or "s"). Then spade trumps give "s", and finally length.
                            If WestSpadeHold1 = "Y" Then
                                If WestClubHold1 = "Y" Then
                                    If WestDiamondHold1 = "" Then
                                        If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= 2 Then
                                                Suit = "d"
                                                Exit Sub
                                            End If
                                        End If
                                        ' WestSpadeHold2 alongside WestSpadeHold1 means West owns
                                        ' both lowest spades; their gap picks the case.
                                        If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                        ' Spade trumps (at most two spades here) return "s" ahead
                                        ' of the length test.
                                        If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                            Suit = "s"
                                            Exit Sub
                                        End If
                                        ' For example, 2 spades and 5 clubs leads "C".
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' The lowest spade and lowest diamond without the lowest club: the
                            ' club gap, then the spade gap, then spade trumps, then spades against
                            ' diamonds by length.
                            If WestSpadeHold1 = "Y" Then
                                If WestDiamondHold1 = "Y" Then
                                    If WestClubHold1 = "" Then
                                        If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                            CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalClubCount >= 2 Then
                                                Suit = "c"
                                                Exit Sub
                                            End If
                                        End If
                                        ' The spade gap from West's two lowest spades: above 1
                                        ' gives "S".
                                        If WestSpadeHold2 = "Y" And DataVariables.WestTotalSpadeCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                        ' Trump spades return "s" before length is compared.
                                        If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                            Suit = "s"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "S"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' The lowest diamond and lowest club without the lowest spade. Both
                            ' Hold2 triggers measure the spade pair: above 1 gives "S", otherwise
                            ' "s" with two or more spades.
                            If WestDiamondHold1 = "Y" Then
                                If WestClubHold1 = "Y" Then
                                    If WestSpadeHold1 = "" Then
                                        If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                        ' Triggered by the second-lowest club, yet still measuring
                                        ' the spade pair.
                                        If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                            CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                            If DataVariables.GapCount > 1 Then
                                                Suit = "S"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalSpadeCount >= 2 Then
                                                Suit = "s"
                                                Exit Sub
                                            End If
                                        End If
                                        ' Spade trumps return "s" before the length choice.
                                        If DataVariables.HoldSelectedWestTrumpSuit = "S" Then
                                            Suit = "s"
                                            Exit Sub
                                        End If
                                        ' Diamonds are led when they are at least as long as clubs.
                                        ' Otherwise clubs are led.
                                        If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalClubCount Then
                                            Suit = "D"
                                            Exit Sub
                                        Else
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' Gap comparison with the lowest spade: clubs against diamonds on
                            ' bottom-card gaps, clubs winning ties on length. It always returns
                            ' once entered.
                            SpadeGap = 99
                            HeartGap = 99
                            ClubGap = 99
                            DiamondGap = 99
                            If WestSpadeHold1 = "Y" Then
                                If WestClubHold2 = "Y" Then
                                    CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                    ClubGap = DataVariables.GapCount
                                End If
                                If WestDiamondHold2 = "Y" Then
                                    CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                    DiamondGap = DataVariables.GapCount
                                End If
                                If ClubGap < DiamondGap Then
                                    Suit = "C"
                                    Exit Sub
                                End If
                                If DiamondGap < ClubGap Then
                                    Suit = "D"
                                    Exit Sub
                                End If
                                If ClubGap = DiamondGap Then
                                    If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                        Suit = "C"
                                        Exit Sub
                                    Else
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                End If
                            End If

                            ' The lowest club without the lowest spade: spades against diamonds,
                            ' spades winning ties.
                            SpadeGap = 99
                            HeartGap = 99
                            ClubGap = 99
                            DiamondGap = 99
                            If WestClubHold1 = "Y" Then
                                If WestSpadeHold2 = "Y" Then
                                    CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                    SpadeGap = DataVariables.GapCount
                                End If
                                If WestDiamondHold2 = "Y" Then
                                    CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                    DiamondGap = DataVariables.GapCount
                                End If
                                If SpadeGap < DiamondGap Then
                                    Suit = "S"
                                    Exit Sub
                                End If
                                If DiamondGap < SpadeGap Then
                                    Suit = "D"
                                    Exit Sub
                                End If
                                If SpadeGap = DiamondGap Then
                                    If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
                                        Suit = "S"
                                        Exit Sub
                                    Else
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                End If
                            End If

                            ' The lowest diamond only: clubs against spades, clubs winning ties.
                            SpadeGap = 99
                            HeartGap = 99
                            ClubGap = 99
                            DiamondGap = 99
                            If WestDiamondHold1 = "Y" Then
                                If WestClubHold2 = "Y" Then
                                    CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                    ClubGap = DataVariables.GapCount
                                End If
                                If WestSpadeHold2 = "Y" Then
                                    CheckGapCount("W", "S", DataVariables.WestLowestRemainingSpadeValue, DataVariables.WestSecondLowestRemainingSpadeValue, DataVariables.Answer)
                                    SpadeGap = DataVariables.GapCount
                                End If
                                If ClubGap < SpadeGap Then
                                    Suit = "C"
                                    Exit Sub
                                End If
                                If SpadeGap < ClubGap Then
                                    Suit = "S"
                                    Exit Sub
                                End If
                                If ClubGap = SpadeGap Then
                                    If DataVariables.WestTotalClubCount >= DataVariables.WestTotalSpadeCount Then
                                        Suit = "C"
                                        Exit Sub
                                    Else
                                        Suit = "S"
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' Ends the spade-holding section; no lowest spade, club or diamond
                            ' leaves Suit empty.
                            Exit Sub
                        End If

                        ' Everything from here on has a spade void. A heart void skips to the
                        ' final clubs-and-diamonds rules. With hearts held, the Else part always
                        ' returns.
                        If DataVariables.WestTotalHeartCount = 0 Then

                        Else
                            ' Direction "D" skips to the lowest-card heart rules further down;
                            ' other directions use highest cards here.
                            If DataVariables.PlayHandDirection = "D" Then

                            Else
                                ' A club void skips to the hearts-and-diamonds rules after this
                                ' If.
                                If DataVariables.WestTotalClubCount = 0 Then

                                Else
                                    ' Spades and diamonds void, so only hearts and clubs are held.
                                    ' The rules below, then an Exit Sub, settle this shape
                                    ' entirely.
                                    If DataVariables.WestTotalDiamondCount = 0 Then
                                        ' West owning both top hearts and both top clubs: the
                                        ' longer suit is led, hearts on ties.
                                        If WestHeartHold1 = "Y" Then
                                            If WestHeartHold2 = "Y" Then
                                                If WestClubHold1 = "Y" Then
                                                    If WestClubHold2 = "Y" Then
                                                        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                            Suit = "H"
                                                            Exit Sub
                                                        Else
                                                            Suit = "C"
                                                            Exit Sub
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Both top hearts plus the top club leads "H".
                                        If WestHeartHold1 = "Y" Then
                                            If WestHeartHold2 = "Y" Then
                                                If WestClubHold1 = "Y" Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                        ' Both top clubs plus the top heart, without the second
                                        ' heart, leads "C".
                                        If WestClubHold1 = "Y" Then
                                            If WestClubHold2 = "Y" Then
                                                If WestHeartHold1 = "Y" Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                        ' The top heart (of two or more) against the second club.
                                        ' A club gap of 1 leads "C"; any other gap returns "h",
                                        ' since clubs number two or more.
                                        If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                            If WestClubHold1 = "" Then
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalClubCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' The top club (of two or more) against the second heart.
                                        ' A heart gap of 1 leads "H"; otherwise "C".
                                        If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' A singleton top heart: either gap result leads "C".
                                        If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount = 1 Then
                                            If WestClubHold1 = "" Then
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalClubCount >= 2 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' A singleton top club: the heart gap gives "H" at 1,
                                        ' otherwise "h".
                                        If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' Hearts and clubs only, with nothing matched: Suit stays
                                        ' empty.
                                        Exit Sub
                                    End If

                                    ' Hearts, clubs and diamonds held, with the top heart and top
                                    ' diamond but not the top club. The club gap gives "C" or "c".
                                    ' The second-diamond flag triggers a heart-gap test. Heart
                                    ' trumps give "h". Finally hearts and diamonds are compared by
                                    ' length.
                                    If WestHeartHold1 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            If WestClubHold1 = "" Then
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalClubCount >= 2 Then
                                                        Suit = "c"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' A heart gap of 1 gives "H"; otherwise "h" only
                                                ' with two or more hearts, and a singleton heart
                                                ' falls through.
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Heart trumps (at most two hearts here) return "h".
                                                If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                                ' For example, 3 hearts and 4 diamonds leads "D".
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' The top heart and top club without the top diamond: the
                                    ' diamond gap gives "D" or "d", the second-club flag triggers
                                    ' a heart gap, heart trumps give "h", then hearts against
                                    ' clubs by length.
                                    If WestHeartHold1 = "Y" Then
                                        If WestClubHold1 = "Y" Then
                                            If WestDiamondHold1 = "" Then
                                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                    CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "D"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                                        Suit = "d"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Triggered by the second club, but it measures the
                                                ' heart pair.
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' The top diamond and top club without the top heart. The
                                    ' second-heart flag measures hearts ("H" or "h"); the
                                    ' second-club flag also measures hearts. Heart trumps give
                                    ' "h". Finally hearts against clubs by length, even though
                                    ' West lacks the top heart.
                                    If WestDiamondHold1 = "Y" Then
                                        If WestClubHold1 = "Y" Then
                                            If WestHeartHold1 = "" Then
                                                If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                ' Measures the heart pair again; a singleton heart
                                                ' with a gap other than 1 falls through.
                                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                    CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                                    If DataVariables.GapCount = 1 Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    End If
                                                    If DataVariables.WestTotalHeartCount >= 2 Then
                                                        Suit = "h"
                                                        Exit Sub
                                                    End If
                                                End If
                                                If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                                ' For example, 2 hearts and 3 clubs leads "C"; 3 and
                                                ' 3 leads "H".
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If

                                    ' Gap comparison with the top heart: diamonds against clubs,
                                    ' diamonds winning ties on length. The DiamondGap and ClubGap
                                    ' values are used only when West holds the second card, and
                                    ' the block always returns once entered.
                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    If WestHeartHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            DiamondGap = DataVariables.GapCount
                                        End If
                                        If WestClubHold2 = "Y" Then
                                            CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                            ClubGap = DataVariables.GapCount
                                        End If
                                        If DiamondGap < ClubGap Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If ClubGap < DiamondGap Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If DiamondGap = ClubGap Then
                                            If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "D"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    ' The top club without the top heart: diamonds against hearts,
                                    ' diamonds winning ties.
                                    If WestClubHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            DiamondGap = DataVariables.GapCount
                                        End If
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If DiamondGap < HeartGap Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If HeartGap < DiamondGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If DiamondGap = HeartGap Then
                                            If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalHeartCount Then
                                                Suit = "D"
                                                Exit Sub
                                            Else
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                        End If
                                    End If

                                    SpadeGap = 99
                                    HeartGap = 99
                                    ClubGap = 99
                                    DiamondGap = 99
                                    ' The top diamond only: hearts against clubs, hearts winning
                                    ' ties.
                                    If WestDiamondHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            HeartGap = DataVariables.GapCount
                                        End If
                                        If WestClubHold2 = "Y" Then
                                            CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                            ClubGap = DataVariables.GapCount
                                        End If
                                        If HeartGap < ClubGap Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If ClubGap < HeartGap Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If HeartGap = ClubGap Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Hearts and diamonds. These rules can match only when clubs are
                                ' void, since with clubs held any top heart or top diamond already
                                ' returned above. Owning both top cards in either suit comes
                                ' first; then the single-suit gap rules.
                                If WestHeartHold1 = "Y" Then
                                    If WestHeartHold2 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            If WestDiamondHold2 = "Y" Then
                                                If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                                    Suit = "H"
                                                    Exit Sub
                                                Else
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                ' Both top hearts plus the top diamond, without the second
                                ' diamond, leads "H".
                                If WestHeartHold1 = "Y" Then
                                    If WestHeartHold2 = "Y" Then
                                        If WestDiamondHold1 = "Y" Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' Both top diamonds plus the top heart leads "D".
                                If WestDiamondHold1 = "Y" Then
                                    If WestDiamondHold2 = "Y" Then
                                        If WestHeartHold1 = "Y" Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                                ' The top heart (of two or more) against the second diamond. A
                                ' diamond gap of 1 leads "D"; otherwise "h" is returned, since
                                ' diamonds number two or more.
                                If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                    If WestDiamondHold1 = "" Then
                                        If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            If DataVariables.GapCount = 1 Then
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= 2 Then
                                                Suit = "h"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The top diamond (of two or more) against the second heart. A
                                ' heart gap of 1 leads "H"; otherwise "d".
                                If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                    If WestHeartHold1 = "" Then
                                        If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            If DataVariables.GapCount = 1 Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalHeartCount >= 2 Then
                                                Suit = "d"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' A singleton top heart: the diamond gap gives "D" at 1, else "d".
                                If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount = 1 Then
                                    If WestDiamondHold1 = "" Then
                                        If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                            CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                            If DataVariables.GapCount = 1 Then
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalDiamondCount >= 2 Then
                                                Suit = "d"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' A singleton top diamond: the heart gap gives "H" at 1, else "h".
                                If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                    If WestHeartHold1 = "" Then
                                        If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                            CheckGapCount("W", "H", DataVariables.WestHighestRemainingHeartValue, DataVariables.WestSecondHighestRemainingHeartValue, DataVariables.Answer)
                                            If DataVariables.GapCount = 1 Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalHeartCount >= 2 Then
                                                Suit = "h"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' No rule fired for the spade-void, heart-holding shape; Suit
                                ' stays empty.
                                Exit Sub
                            End If

                            ' Direction "D" with spades void and hearts held. A club void skips to
                            ' the hearts-and-diamonds rules after this If. Otherwise the
                            ' bottom-card rules below run, and if none fires, control falls
                            ' through to that section.
                            If DataVariables.WestTotalClubCount = 0 Then

                            Else
                                ' Diamonds void too, so only hearts and clubs are held. The
                                ' lowest-card rules mirror the highest-card ones but use a gap
                                ' above 1 in place of a gap of 1.
                                If DataVariables.WestTotalDiamondCount = 0 Then
                                    If WestHeartHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                If WestClubHold2 = "Y" Then
                                                    If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                        Suit = "H"
                                                        Exit Sub
                                                    Else
                                                        Suit = "C"
                                                        Exit Sub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                    If WestHeartHold1 = "Y" Then
                                        If WestHeartHold2 = "Y" Then
                                            If WestClubHold1 = "Y" Then
                                                Suit = "H"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                    If WestClubHold1 = "Y" Then
                                        If WestClubHold2 = "Y" Then
                                            If WestHeartHold1 = "Y" Then
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                    ' The lowest heart (of two or more) against the second-lowest
                                    ' club. A club gap above 1 leads "C"; otherwise "h", since
                                    ' clubs number two or more.
                                    If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' The lowest club (of two or more) against the second-lowest
                                    ' heart. A heart gap above 1 gives "H"; otherwise "C".
                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                        If WestHeartHold1 = "" Then
                                            If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' A singleton lowest heart: either gap outcome leads "C".
                                    If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount = 1 Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' A singleton lowest club: "H" above 1, otherwise "h".
                                    If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                                        If WestHeartHold1 = "" Then
                                            If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Hearts and clubs only, unmatched: Suit stays empty.
                                    Exit Sub
                                End If

                                ' The lowest heart and lowest diamond without the lowest club. The
                                ' club gap picks "C" or "c"; the second-lowest diamond triggers a
                                ' heart gap; heart trumps give "h"; then length with hearts on
                                ' ties.
                                If WestHeartHold1 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If WestClubHold1 = "" Then
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "C"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalClubCount >= 2 Then
                                                    Suit = "c"
                                                    Exit Sub
                                                End If
                                            End If
                                            ' A heart gap above 1 gives "H"; otherwise "h" with
                                            ' two or more hearts.
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                            ' Heart trumps return "h" ahead of length.
                                            If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                Suit = "h"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest heart and lowest club without the lowest diamond:
                                ' diamond gap, heart gap, heart trumps, then hearts against clubs.
                                If WestHeartHold1 = "Y" Then
                                    If WestClubHold1 = "Y" Then
                                        If WestDiamondHold1 = "" Then
                                            If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                                CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "D"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalDiamondCount >= 2 Then
                                                    Suit = "d"
                                                    Exit Sub
                                                End If
                                            End If
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                Suit = "h"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                                ' The lowest diamond and lowest club without the lowest heart. The
                                ' second-lowest heart or second-lowest club triggers a heart-gap
                                ' test. Then heart trumps, then hearts against clubs by length,
                                ' hearts on ties.
                                If WestDiamondHold1 = "Y" Then
                                    If WestClubHold1 = "Y" Then
                                        If WestHeartHold1 = "" Then
                                            If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                            If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                                CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                                If DataVariables.GapCount > 1 Then
                                                    Suit = "H"
                                                    Exit Sub
                                                End If
                                                If DataVariables.WestTotalHeartCount >= 2 Then
                                                    Suit = "h"
                                                    Exit Sub
                                                End If
                                            End If
                                            If DataVariables.HoldSelectedWestTrumpSuit = "H" Then
                                                Suit = "h"
                                                Exit Sub
                                            End If
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "C"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If

                                ' Bottom-card gap comparison with the lowest heart: diamonds
                                ' against clubs, the lower gap winning, diamonds on ties. For
                                ' example, DiamondGap 2 against ClubGap 1 leads "C".
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestHeartHold1 = "Y" Then
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    If WestClubHold2 = "Y" Then
                                        CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                        ClubGap = DataVariables.GapCount
                                    End If
                                    If DiamondGap < ClubGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If ClubGap < DiamondGap Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If DiamondGap = ClubGap Then
                                        If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalClubCount Then
                                            Suit = "D"
                                            Exit Sub
                                        Else
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' The lowest club without the lowest heart: diamonds against
                                ' hearts, diamonds on ties.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestClubHold1 = "Y" Then
                                    If WestDiamondHold2 = "Y" Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        DiamondGap = DataVariables.GapCount
                                    End If
                                    If WestHeartHold2 = "Y" Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        HeartGap = DataVariables.GapCount
                                    End If
                                    If DiamondGap < HeartGap Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If HeartGap < DiamondGap Then
                                        Suit = "H"
                                        Exit Sub
                                    End If
                                    If DiamondGap = HeartGap Then
                                        If DataVariables.WestTotalDiamondCount >= DataVariables.WestTotalHeartCount Then
                                            Suit = "D"
                                            Exit Sub
                                        Else
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                    End If
                                End If

                                ' The lowest diamond only: hearts against clubs, hearts on ties.
                                SpadeGap = 99
                                HeartGap = 99
                                ClubGap = 99
                                DiamondGap = 99
                                If WestDiamondHold1 = "Y" Then
                                    If WestHeartHold2 = "Y" Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        HeartGap = DataVariables.GapCount
                                    End If
                                    If WestClubHold2 = "Y" Then
                                        CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                        ClubGap = DataVariables.GapCount
                                    End If
                                    If HeartGap < ClubGap Then
                                        Suit = "H"
                                        Exit Sub
                                    End If
                                    If ClubGap < HeartGap Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If HeartGap = ClubGap Then
                                        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
                                            Suit = "H"
                                            Exit Sub
                                        Else
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' Lowest-card hearts-and-diamonds rules. With clubs held, any lowest
                            ' heart or lowest diamond already returned above, so in practice these
                            ' serve the club-void case. Owning both lowest cards of both suits
                            ' picks the longer suit.
                            If WestHeartHold1 = "Y" Then
                                If WestHeartHold2 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "H"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If WestHeartHold1 = "Y" Then
                                If WestHeartHold2 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        Suit = "H"
                                        Exit Sub
                                    End If
                                End If
                            End If
                            If WestDiamondHold1 = "Y" Then
                                If WestDiamondHold2 = "Y" Then
                                    If WestHeartHold1 = "Y" Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' The lowest heart (of two or more) against the second-lowest diamond.
                            ' A diamond gap above 1 gives "D"; otherwise "h".
                            If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                If WestDiamondHold1 = "" Then
                                    If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        If DataVariables.GapCount > 1 Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalDiamondCount >= 2 Then
                                            Suit = "h"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' The lowest diamond (of two or more) against the second-lowest heart.
                            ' A heart gap above 1 gives "H"; otherwise "d".
                            If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                If WestHeartHold1 = "" Then
                                    If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        If DataVariables.GapCount > 1 Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalHeartCount >= 2 Then
                                            Suit = "d"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' A singleton lowest heart: "D" above 1, otherwise "d".
                            If WestHeartHold1 = "Y" And DataVariables.WestTotalHeartCount = 1 Then
                                If WestDiamondHold1 = "" Then
                                    If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                        If DataVariables.GapCount > 1 Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalDiamondCount >= 2 Then
                                            Suit = "d"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' A singleton lowest diamond: "H" above 1, otherwise "h".
                            If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                If WestHeartHold1 = "" Then
                                    If WestHeartHold2 = "Y" And DataVariables.WestTotalHeartCount > 1 Then
                                        CheckGapCount("W", "H", DataVariables.WestLowestRemainingHeartValue, DataVariables.WestSecondLowestRemainingHeartValue, DataVariables.Answer)
                                        If DataVariables.GapCount > 1 Then
                                            Suit = "H"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalHeartCount >= 2 Then
                                            Suit = "h"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' End of the spade-void, heart-holding rules; no match leaves Suit
                            ' empty.
                            Exit Sub
                        End If

                        ' Spades and hearts are both void here. With diamonds also void only clubs
                        ' can be held, and the sub returns with Suit empty.
                        If DataVariables.WestTotalDiamondCount = 0 Then Exit Sub

                        ' Direction "D" skips to the bottom-card club and diamond rules at the
                        ' end; other directions use the top-card rules that follow.
                        If DataVariables.PlayHandDirection = "D" Then

                        Else
                            ' Both top clubs lead "C" before diamonds are considered.
                            If WestClubHold1 = "Y" Then
                                If WestClubHold2 = "Y" Then
                                    Suit = "C"
                                    Exit Sub
                                End If
                            End If

                            ' Otherwise, both top diamonds lead "D".
                            If WestDiamondHold1 = "Y" Then
                                If WestDiamondHold2 = "Y" Then
                                    Suit = "D"
                                    Exit Sub
                                End If
                            End If

                            If WestClubHold1 = "Y" Then
                                If WestClubHold2 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        If WestDiamondHold2 = "Y" Then
                                            If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                                Suit = "C"
                                                Exit Sub
                                            Else
                                                Suit = "D"
                                                Exit Sub
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            If WestClubHold1 = "Y" Then
                                If WestClubHold2 = "Y" Then
                                    If WestDiamondHold1 = "Y" Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                End If
                            End If

                            ' The top club and top diamond, with neither pair complete: the longer
                            ' suit is led, clubs on ties.
                            If WestClubHold1 = "Y" Then
                                If WestDiamondHold1 = "Y" Then
                                    If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                        Suit = "C"
                                        Exit Sub
                                    Else
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                End If
                            End If

                            ' The top club (of two or more) against the second diamond. A diamond
                            ' gap of 1 leads "D"; any other gap returns "C", since diamonds number
                            ' two or more.
                            If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                If WestDiamondHold1 = "" Then
                                    If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                        If DataVariables.GapCount = 1 Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalDiamondCount >= 2 Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' The top diamond (of two or more) against the second club. A club gap
                            ' of 1 leads "C"; otherwise "d".
                            If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                If WestClubHold1 = "" Then
                                    If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                        CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                        If DataVariables.GapCount = 1 Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalClubCount >= 2 Then
                                            Suit = "d"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' A singleton top club: the diamond gap gives "D" at 1, else "d".
                            If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                                If WestDiamondHold1 = "" Then
                                    If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                        CheckGapCount("W", "D", DataVariables.WestHighestRemainingDiamondValue, DataVariables.WestSecondHighestRemainingDiamondValue, DataVariables.Answer)
                                        If DataVariables.GapCount = 1 Then
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalDiamondCount >= 2 Then
                                            Suit = "d"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If

                            ' A singleton top diamond: either gap result leads "C".
                            If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                                If WestClubHold1 = "" Then
                                    If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                        CheckGapCount("W", "C", DataVariables.WestHighestRemainingClubValue, DataVariables.WestSecondHighestRemainingClubValue, DataVariables.Answer)
                                        If DataVariables.GapCount = 1 Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                        If DataVariables.WestTotalClubCount >= 2 Then
                                            Suit = "C"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                            ' Top-card rules for clubs and diamonds exhausted: Suit stays empty.
                            Exit Sub
                        End If

                        ' Bottom-card rules for clubs and diamonds under direction "D". Both
                        ' lowest clubs lead "C", then both lowest diamonds lead "D", then the
                        ' lowest of each by length. After that come the gap rules, which use a gap
                        ' above 1.
                        If WestClubHold1 = "Y" Then
                            If WestClubHold2 = "Y" Then
                                Suit = "C"
                                Exit Sub
                            End If
                        End If

                        If WestDiamondHold1 = "Y" Then
                            If WestDiamondHold2 = "Y" Then
                                Suit = "D"
                                Exit Sub
                            End If
                        End If

                        If WestClubHold1 = "Y" Then
                            If WestClubHold2 = "Y" Then
                                If WestDiamondHold1 = "Y" Then
                                    If WestDiamondHold2 = "Y" Then
                                        If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                            Suit = "C"
                                            Exit Sub
                                        Else
                                            Suit = "D"
                                            Exit Sub
                                        End If
                                    End If
                                End If
                            End If
                        End If

                        If WestClubHold1 = "Y" Then
                            If WestClubHold2 = "Y" Then
                                If WestDiamondHold1 = "Y" Then
                                    Suit = "C"
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' The lowest club and lowest diamond: clubs on ties, for example 3 and 3
                        ' leads "C".
                        If WestClubHold1 = "Y" Then
                            If WestDiamondHold1 = "Y" Then
                                If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
                                    Suit = "C"
                                    Exit Sub
                                Else
                                    Suit = "D"
                                    Exit Sub
                                End If
                            End If
                        End If

                        ' The lowest club (of two or more) against the second-lowest diamond. A
                        ' diamond gap above 1 leads "D"; otherwise "C".
                        If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                            If WestDiamondHold1 = "" Then
                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                    CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                    If DataVariables.GapCount > 1 Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' The lowest diamond (of two or more) against the second-lowest club. A
                        ' club gap above 1 leads "C"; otherwise "d".
                        If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                            If WestClubHold1 = "" Then
                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                    CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                    If DataVariables.GapCount > 1 Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If DataVariables.WestTotalClubCount >= 2 Then
                                        Suit = "d"
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                        ' A singleton lowest club: "D" above 1, otherwise "d".
                        If WestClubHold1 = "Y" And DataVariables.WestTotalClubCount = 1 Then
                            If WestDiamondHold1 = "" Then
                                If WestDiamondHold2 = "Y" And DataVariables.WestTotalDiamondCount > 1 Then
                                    CheckGapCount("W", "D", DataVariables.WestLowestRemainingDiamondValue, DataVariables.WestSecondLowestRemainingDiamondValue, DataVariables.Answer)
                                    If DataVariables.GapCount > 1 Then
                                        Suit = "D"
                                        Exit Sub
                                    End If
                                    If DataVariables.WestTotalDiamondCount >= 2 Then
                                        Suit = "d"
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' The final rule, for a singleton lowest diamond: both gap outcomes lead
                        ' "C". If it does not apply, End Sub returns with Suit empty.
                        If WestDiamondHold1 = "Y" And DataVariables.WestTotalDiamondCount = 1 Then
                            If WestClubHold1 = "" Then
                                If WestClubHold2 = "Y" And DataVariables.WestTotalClubCount > 1 Then
                                    CheckGapCount("W", "C", DataVariables.WestLowestRemainingClubValue, DataVariables.WestSecondLowestRemainingClubValue, DataVariables.Answer)
                                    If DataVariables.GapCount > 1 Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                    If DataVariables.WestTotalClubCount >= 2 Then
                                        Suit = "C"
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub


End Module
