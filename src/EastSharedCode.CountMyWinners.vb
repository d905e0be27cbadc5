' Counts the cards in East's hand that top their suit and picks a suit for East, working only from
' shared play state and returning through the three ByRef arguments. With TypeCount "F" it jumps
' straight to a totalling section: for each non-trump suit it adds either East's whole holding or
' up to two top cards, plus amounts from EastWinnerGapCount, and it leaves OnlySuit empty. With
' any other TypeCount it runs an ordered chain of tests. These cover one-suit hands, no trump
' left, trump-length cases, and then per-suit top-card checks split by whether East is the winning
' bidder. The first test that matches sets OnlySuit, in upper or lower case depending on the test,
' and returns, so Cnt ends as 0 or 1. ValidateGoodLead is consulted through Resp, which is cleared
' on entry; a non-empty Resp lets a suit count.
Partial Module EastSharedCode

    ''' <summary>
    ''' Cnt and OnlySuit are pure outputs: both are overwritten on entry, so whatever the caller
    ''' passes in is lost. TypeCount is only read, and only its equality with "F" matters; any other
    ''' value, including an empty string, takes the suit-choosing path. On that path Cnt ends as 0
    ''' or 1 and OnlySuit names the chosen suit or stays empty. On the "F" path OnlySuit stays empty
    ''' and Cnt is a sum over the non-trump suits.
    ''' </summary>
    Public Sub EastCountMyWinners(ByRef Cnt As Integer, ByRef OnlySuit As String, ByRef TypeCount As String)

        ' Besides its reset below, this is used only in the closing sections of the "F" path,
        ' where it receives the amount EastWinnerGapCount hands back and is added to Cnt.
        Dim ExtraCount As Integer

        ExtraCount = 0
        ' Early exits below rely on these resets. The trump-length cases, for example, set only
        ' OnlySuit before Exit Sub, so they return Cnt as 0 because of this line.
        Cnt = 0
        OnlySuit = ""
        ' Resp is not declared in this routine. It is cleared because each counting test below
        ' reads an empty Resp as a rejection, including tests whose guard skips the
        ' ValidateGoodLead call entirely. A non-empty value left over from elsewhere would
        ' otherwise count a suit that was never validated.
        Resp = ""
        ' With "F", none of the tests up to BypassAllCounts run, not even the one-suit shortcuts,
        ' and neither do the two bidder branches. Control lands at SuitWinnersOK2, which totals
        ' winners for the non-trump suits.
        If (TypeCount = "F") Then
            GoTo SuitWinnersOK2
        Else
            ' One-suit shortcuts, tested in the order D, S, H, C. When East holds cards in a
            ' single suit, that suit is returned with Cnt 1 regardless of rank. If all four counts
            ' are 0, this first test already matches, so an empty hand returns Cnt 1 and "D".
            If (EastTotalSpadeCount = 0 And EastTotalHeartCount = 0 And EastTotalClubCount = 0) Then
                Cnt = 1
                OnlySuit = "D"
                Exit Sub
            End If
            If (EastTotalDiamondCount = 0 And EastTotalHeartCount = 0 And EastTotalClubCount = 0) Then
                Cnt = 1
                OnlySuit = "S"
                Exit Sub
            End If
            If (EastTotalDiamondCount = 0 And EastTotalSpadeCount = 0 And EastTotalClubCount = 0) Then
                Cnt = 1
                OnlySuit = "H"
                Exit Sub
            End If
            If (EastTotalDiamondCount = 0 And EastTotalHeartCount = 0 And EastTotalSpadeCount = 0) Then
                Cnt = 1
                OnlySuit = "C"
                Exit Sub
            End If

            ' When PlayRemainingTrumpCount is 0, the suit of the declarer's first lead is returned
            ' if East still holds cards in it; otherwise the suit of the second lead is tried.
            ' Example: first lead "H" with East void in hearts, and second lead "C" with East
            ' holding 2 clubs, gives Cnt 1 and "C". If neither lead suit matches, control falls
            ' through to the tests below instead of returning.
            If (DataVariables.PlayRemainingTrumpCount = 0) Then
                If (DataVariables.DeclarerFirstLeadSuit = "S" And EastTotalSpadeCount > 0) Then
                    Cnt = 1
                    OnlySuit = "S"
                    Exit Sub
                End If
                If (DataVariables.DeclarerFirstLeadSuit = "H" And EastTotalHeartCount > 0) Then
                    Cnt = 1
                    OnlySuit = "H"
                    Exit Sub
                End If
                If (DataVariables.DeclarerFirstLeadSuit = "C" And EastTotalClubCount > 0) Then
                    Cnt = 1
                    OnlySuit = "C"
                    Exit Sub
                End If
                If (DataVariables.DeclarerFirstLeadSuit = "D" And EastTotalDiamondCount > 0) Then
                    Cnt = 1
                    OnlySuit = "D"
                    Exit Sub
                End If

                ' The second lead suit is looked at only after all four first-lead tests fail. A
                ' first-lead suit East can follow therefore wins, even when East holds more cards
                ' of the second.
                If (DataVariables.DeclarerSecondLeadSuit = "S" And EastTotalSpadeCount > 0) Then
                    Cnt = 1
                    OnlySuit = "S"
                    Exit Sub
                End If
                If (DataVariables.DeclarerSecondLeadSuit = "H" And EastTotalHeartCount > 0) Then
                    Cnt = 1
                    OnlySuit = "H"
                    Exit Sub
                End If
                If (DataVariables.DeclarerSecondLeadSuit = "C" And EastTotalClubCount > 0) Then
                    Cnt = 1
                    OnlySuit = "C"
                    Exit Sub
                End If
                If (DataVariables.DeclarerSecondLeadSuit = "D" And EastTotalDiamondCount > 0) Then
                    Cnt = 1
                    OnlySuit = "D"
                    Exit Sub
                End If
            End If

            ' This test and the next both jump past the trump-length cases. Those cases therefore
            ' run only when WinningBidder is "E" and at least one of North and South is not marked
            ' "Y" for out of trump.
            If (DataVariables.NorthOutOfTrump = "Y" And DataVariables.SouthOutOfTrump = "Y") Then
                GoTo BypassAllCounts
            End If

            ' From here to the Exit Sub that closes this Else branch, WinningBidder is known to be
            ' "E".
            If (DataVariables.WinningBidder <> "E") Then
                GoTo BypassAllCounts
            End If

            ' Applies with spades as trump, more than 2 declarer trumps left, and East holding
            ' exactly 1 spade or exactly as many spades as DeclarerRemainingTrumpCount. Example: a
            ' count of 4 with East holding 4 spades matches; East holding 3 does not. Every
            ' outcome leaves Cnt at 0: lowercase "s" for the rank match below, uppercase "S" in an
            ' early round, or a jump to BypassAllCounts. PlayTrumpSuit holds one value, so at most
            ' one of these four trump blocks can match.
            If (DataVariables.PlayTrumpSuit = "S" And DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalSpadeCount = 1 Or EastTotalSpadeCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                ' In "U" hands the match uses East's highest spade against the declarer's second
                ' highest; in "D" hands it uses the lowest against the second lowest. A direction
                ' other than these two skips both tests and goes straight to the round test.
                If (DataVariables.PlayHandDirection = "U") Then
                    If (EastHighestRemainingSpadeValue = DataVariables.DeclarerSecondHighestRemainingSpadeValue) Then
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (EastLowestRemainingSpadeValue = DataVariables.DeclarerSecondLowestRemainingSpadeValue) Then
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
                ' WinningBidder is already "E" here, so only PlayRound decides. A PlayRound below
                ' 4 returns "S"; from round 4 on, the block jumps to BypassAllCounts.
                If (DataVariables.WinningBidder = "E" And DataVariables.PlayRound < 4) Then
                    OnlySuit = "S"
                    Exit Sub
                End If
                GoTo BypassAllCounts
            End If

            ' Hearts version of the block above, with the same count rule. Example:
            ' DeclarerRemainingTrumpCount 3 with East holding 1 heart matches, while East holding
            ' 2 hearts does not.
            If (DataVariables.PlayTrumpSuit = "H" And DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalHeartCount = 1 Or EastTotalHeartCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                If (DataVariables.PlayHandDirection = "U") Then
                    If (EastHighestRemainingHeartValue = DataVariables.DeclarerSecondHighestRemainingHeartValue) Then
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (EastLowestRemainingHeartValue = DataVariables.DeclarerSecondLowestRemainingHeartValue) Then
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
                If (DataVariables.WinningBidder = "E" And DataVariables.PlayRound < 4) Then
                    OnlySuit = "H"
                    Exit Sub
                End If
                GoTo BypassAllCounts
            End If

            ' Clubs version. East's matching club is compared with the declarer's second-ranked
            ' club, and a match returns lowercase "c" with Cnt still 0.
            If (DataVariables.PlayTrumpSuit = "C" And DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalClubCount = 1 Or EastTotalClubCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                If (DataVariables.PlayHandDirection = "U") Then
                    If (EastHighestRemainingClubValue = DataVariables.DeclarerSecondHighestRemainingClubValue) Then
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (EastLowestRemainingClubValue = DataVariables.DeclarerSecondLowestRemainingClubValue) Then
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
                If (DataVariables.WinningBidder = "E" And DataVariables.PlayRound < 4) Then
                    OnlySuit = "C"
                    Exit Sub
                End If
                GoTo BypassAllCounts
            End If

            ' Diamonds version. Whichever of the four blocks matches, it does not fall through
            ' into another suit, because each of its paths ends in Exit Sub or GoTo
            ' BypassAllCounts.
            If (DataVariables.PlayTrumpSuit = "D" And DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalDiamondCount = 1 Or EastTotalDiamondCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                If (DataVariables.PlayHandDirection = "U") Then
                    If (EastHighestRemainingDiamondValue = DataVariables.DeclarerSecondHighestRemainingDiamondValue) Then
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (EastLowestRemainingDiamondValue = DataVariables.DeclarerSecondLowestRemainingDiamondValue) Then
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
                If (DataVariables.WinningBidder = "E" And DataVariables.PlayRound < 4) Then
                    OnlySuit = "D"
                    Exit Sub
                End If
                GoTo BypassAllCounts
            End If

            If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S") Then
                If (DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalSpadeCount = 1 Or EastTotalSpadeCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                            OnlySuit = "s"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "S"
                            Exit Sub
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                            OnlySuit = "s"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "S"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H") Then
                If (DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalHeartCount = 1 Or EastTotalHeartCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                            OnlySuit = "h"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "H"
                            Exit Sub
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (EastLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                            OnlySuit = "h"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C") Then
                If (DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalClubCount = 1 Or EastTotalClubCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                            OnlySuit = "c"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "C"
                            Exit Sub
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (EastLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                            OnlySuit = "c"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D") Then
                If (DataVariables.DeclarerRemainingTrumpCount > 2 And (EastTotalDiamondCount = 1 Or EastTotalDiamondCount = DataVariables.DeclarerRemainingTrumpCount)) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                            OnlySuit = "d"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "D"
                            Exit Sub
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (EastLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                            OnlySuit = "d"
                            Exit Sub
                        Else
                            Cnt = 1
                            OnlySuit = "D"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Reached when the bidder is "E", North and South are not both out of trump, and no
            ' trump-length block matched. The routine returns Cnt 0 and an empty OnlySuit without
            ' reaching the counting sections below.
            Exit Sub
        End If

' Entered from the jumps above in three cases: North and South are both out of trump, East is not
' the winning bidder, or a trump-length block found neither a rank match nor an early round. The
' "F" path never passes through here.
BypassAllCounts:

        ' Get enough winners in each suit to remove all of the declarer's cards in each suit

        If (WinningBidder = "W" And PlayRound < 4) Then
            ' Runs inside the enclosing test, so West has won the bid and PlayRound is below 4. If
            ' North or South is not yet marked out of trump, East returns its trump suit in
            ' lowercase with Cnt 0, provided it holds at least one trump. Example: trump "H",
            ' NorthOutOfTrump empty and East holding 2 hearts gives "h". With PlayTrumpSuit "N"
            ' none of the four tests match and control falls through.
            If (NorthOutOfTrump = "" Or SouthOutOfTrump = "") Then
                If (DataVariables.PlayTrumpSuit = "S" And EastTotalSpadeCount <> 0) Then
                    OnlySuit = "s"
                    Exit Sub
                End If
                If (DataVariables.PlayTrumpSuit = "H" And EastTotalHeartCount <> 0) Then
                    OnlySuit = "h"
                    Exit Sub
                End If
                If (DataVariables.PlayTrumpSuit = "C" And EastTotalClubCount <> 0) Then
                    OnlySuit = "c"
                    Exit Sub
                End If
                If (DataVariables.PlayTrumpSuit = "D" And EastTotalDiamondCount <> 0) Then
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
        End If

        ' Applies with spades as trump, West as the winning bidder and East holding 2 or more
        ' spades. The block either jumps to SuitWinnersOK1 or returns Cnt 1 with "S"; it does not
        ' fall through to the heart block.
        If (DataVariables.PlayTrumpSuit = "S" And WinningBidder = "W" And EastTotalSpadeCount > 1) Then
            ' First pass-through case: North either is not marked out of trump or has discarded on
            ' spades, and the same holds for South. Example: NorthOutOfTrump "Y" with
            ' NorthHasDiscardedOnSpades empty fails here and moves on to the count test.
            If (NorthOutOfTrump = "" Or DataVariables.NorthHasDiscardedOnSpades = "Y") Then
                If (SouthOutOfTrump = "" Or DataVariables.SouthHasDiscardedOnSpades = "Y") Then
                    GoTo SuitWinnersOK1
                End If
            End If
            ' Second pass-through case: East's spade count plus one equals
            ' PlayRemainingTrumpCount, and West is not marked out of trump. Example: East with 3
            ' spades and a remaining count of 4 passes; with a count of 5 the block returns Cnt 1
            ' and "S".
            If (EastTotalSpadeCount + 1 = PlayRemainingTrumpCount And WestOutOfTrump = "") Then
                GoTo SuitWinnersOK1
            End If
            Cnt = 1
            OnlySuit = "S"
            Exit Sub
        End If

        ' Hearts version of the spade block, with the same two pass-through cases. Example: East
        ' with 4 hearts passes the second case when PlayRemainingTrumpCount is 5 and
        ' WestOutOfTrump is empty.
        If (DataVariables.PlayTrumpSuit = "H" And DataVariables.WinningBidder = "W" And EastTotalHeartCount > 1) Then
            If (NorthOutOfTrump = "" Or DataVariables.NorthHasDiscardedOnHearts = "Y") Then
                If (SouthOutOfTrump = "" Or DataVariables.SouthHasDiscardedOnHearts = "Y") Then
                    GoTo SuitWinnersOK1
                End If
            End If
            If (EastTotalHeartCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.WestOutOfTrump = "") Then
                GoTo SuitWinnersOK1
            End If
            Cnt = 1
            OnlySuit = "H"
            Exit Sub
        End If

        ' Clubs version. Each of these four blocks needs PlayTrumpSuit to equal its own suit, so
        ' at most one of them runs. With PlayTrumpSuit "N" all four are skipped and control
        ' reaches SuitWinnersOK1 directly.
        If (DataVariables.PlayTrumpSuit = "C" And DataVariables.WinningBidder = "W" And EastTotalClubCount > 1) Then
            If (NorthOutOfTrump = "" Or DataVariables.NorthHasDiscardedOnClubs = "Y") Then
                If (SouthOutOfTrump = "" Or DataVariables.SouthHasDiscardedOnClubs = "Y") Then
                    GoTo SuitWinnersOK1
                End If
            End If
            If (EastTotalClubCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.WestOutOfTrump = "") Then
                GoTo SuitWinnersOK1
            End If
            Cnt = 1
            OnlySuit = "C"
            Exit Sub
        End If

        ' Diamonds version. Returning here sets Cnt to 1 rather than adding to it, as the other
        ' three do; Cnt is still 0 at this point, so both amount to the same.
        If (DataVariables.PlayTrumpSuit = "D" And DataVariables.WinningBidder = "W" And EastTotalDiamondCount > 1) Then
            If (NorthOutOfTrump = "" Or DataVariables.NorthHasDiscardedOnDiamonds = "Y") Then
                If (SouthOutOfTrump = "" Or DataVariables.SouthHasDiscardedOnDiamonds = "Y") Then
                    GoTo SuitWinnersOK1
                End If
            End If
            If (EastTotalDiamondCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.WestOutOfTrump = "") Then
                GoTo SuitWinnersOK1
            End If
            Cnt = 1
            OnlySuit = "D"
            Exit Sub
        End If

' Reached by the pass-through jumps above or by falling out of the four trump blocks. Here the
' routine splits by bidder. When East is the winning bidder, East's cards are compared with the
' Declarer... values. Any other bidder jumps to SuitWinnersOK3, which compares them with the
' Play... values.
SuitWinnersOK1:

        If (DataVariables.WinningBidder <> "E") Then
            GoTo SuitWinnersOK3
        End If

        ' Give winners there is not enough of when the enemy trump otherwise

        If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
            ' A suit that South has trumped while still holding trump, or that North has trumped
            ' likewise, is skipped here by jumping to the next suit's block. Such a suit can still
            ' be counted by the second pass after SuitTrumpOK4, which has no trumping test.
            If (SouthHasTrumpedSpades = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK1
            End If
            If (DataVariables.NorthHasTrumpedSpades = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK1
            End If
            If (PlayHandDirection = "U") Then
                ' In "U" hands a spade counts when East's highest spade equals the declarer's
                ' highest remaining spade. The tests beneath decide whether that card counts at
                ' once or needs ValidateGoodLead.
                If (EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                    ' And binds tighter than Or in VB, so this reads as (trump is not "N" and
                    ' North is "Y" and South is "Y") or PlayRound 5 or later. From round 5 on, a
                    ' top card qualifies without ValidateGoodLead. The same reading holds for
                    ' every copy of this test below.
                    If (DataVariables.PlayTrumpSuit <> "N" And DataVariables.NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    Else
                        ' ValidateGoodLead is asked only when East last played spades,
                        ' DeclarerRemainingSpadesCount is 13, or EastHasLeadSpades is "Y". When
                        ' none of these holds, the call is skipped and Resp is still empty from
                        ' entry, because any earlier non-empty answer has already returned. The
                        ' spade is then not counted.
                        If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        ' The empty Then branch lets a rejection fall through to the next test. A
                        ' non-empty Resp returns Cnt 1 with lowercase "s".
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If
                ' With And binding tighter than Or, this reads: West's first discard was a spade,
                ' or West's second discard was a spade and West won the bid. Only bidder "E"
                ' reaches this branch, so the second half is false and West's first discard alone
                ' decides. A match then needs East's highest spade to equal
                ' PlaySecondHighestRemainingSpadeValue.
                If (DataVariables.WestFirstCardSuitDiscard = "S" Or DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.WinningBidder = "W") Then
                    If (EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
            ' The "D" hand mirrors the "U" checks, comparing East's lowest spade with
            ' DeclarerLowestRemainingSpadeValue.
            If (PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Unlike its "U" counterpart, this discard test sits outside both direction blocks. It
            ' therefore runs in "U" and "D" hands alike and compares East's lowest spade with
            ' PlaySecondLowestRemainingSpadeValue.
            If (DataVariables.WestFirstCardSuitDiscard = "S" Or DataVariables.WestSecondCardSuitDiscard = "S" And DataVariables.WinningBidder = "W") Then
                If (EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If

        End If
' Target of the spade skip above. The heart block repeats the spade logic with heart values;
' EastHasLeadHearts and DeclarerRemainingHeartsCount take the place of their spade counterparts in
' the guard.
SuitTrumpOK1:
        If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
            ' Example: SouthHasTrumpedHearts "Y" with SouthOutOfTrump empty jumps straight to the
            ' club block, so hearts are not counted in this pass whatever East holds.
            If (SouthHasTrumpedHearts = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK2
            End If
            If (DataVariables.NorthHasTrumpedHearts = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK2
            End If
            If (PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If
                ' As with spades, only West's first discard can satisfy this test in the
                ' East-bidder branch. East's highest heart must then equal
                ' PlaySecondHighestRemainingHeartValue to count.
                If (DataVariables.WestFirstCardSuitDiscard = "H" Or DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.WinningBidder = "W") Then
                    If (EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
            If (PlayHandDirection = "D") Then
                If (EastLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Runs in both directions, like the matching spade test, and compares East's lowest
            ' heart with PlaySecondLowestRemainingHeartValue.
            If (DataVariables.WestFirstCardSuitDiscard = "H" Or DataVariables.WestSecondCardSuitDiscard = "H" And DataVariables.WinningBidder = "W") Then
                If (EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If

        End If
SuitTrumpOK2:

        ' Club block. It is skipped when East holds no clubs or clubs are trump, and jumped over
        ' when North or South has trumped clubs while still holding trump.
        If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
            If (SouthHasTrumpedClubs = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK3
            End If
            If (DataVariables.NorthHasTrumpedClubs = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK3
            End If
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    Else
                        ' Same three-way guard for ValidateGoodLead as in the other suits, using
                        ' the club fields; a non-empty answer returns lowercase "c".
                        If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If
                If (DataVariables.WestFirstCardSuitDiscard = "C" Or DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.WinningBidder = "W") Then
                    If (EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If (DataVariables.WestFirstCardSuitDiscard = "C" Or DataVariables.WestSecondCardSuitDiscard = "C" And DataVariables.WinningBidder = "W") Then
                If (EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If

        End If
SuitTrumpOK3:

        ' Diamond block, the last of the first pass. Leaving it without a match, or skipping it
        ' through SuitTrumpOK4, continues into the second pass.
        If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
            If (SouthHasTrumpedDiamonds = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK4
            End If
            If (DataVariables.NorthHasTrumpedDiamonds = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK4
            End If
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If
                If (DataVariables.WestFirstCardSuitDiscard = "D" Or DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.WinningBidder = "W") Then
                    If (EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If (DataVariables.WestFirstCardSuitDiscard = "D" Or DataVariables.WestSecondCardSuitDiscard = "D" And DataVariables.WinningBidder = "W") Then
                If (EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If

        End If
SuitTrumpOK4:

        ' Second pass over the non-trump suits, in the same order. It drops the trumping skip and
        ' the out-of-trump or round shortcut. A suit counts only when East's top card matches the
        ' declarer's and ValidateGoodLead returns a non-empty Resp. Suits already tried in the
        ' first pass call ValidateGoodLead again here. Suits skipped there because an opponent
        ' could trump are checked against ValidateGoodLead for the first time.
        If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                    If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                    If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Hearts in the second pass. A heart skipped above because North or South had trumped
        ' hearts can be counted here. Example: East's highest heart equals the declarer's, East
        ' has already led hearts so ValidateGoodLead is consulted, and it answers non-empty.
        If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                    If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                    If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Clubs in the second pass. ValidateGoodLead receives "C", and a club result is returned
        ' in lowercase like the other results of this branch.
        If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                    If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                    If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds in the second pass. If this also fails, only the discard test below remains for
        ' the East-bidder branch.
        If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                    If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                    If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Only uncashable winners with a gap left
        ' for cashing an additional winner when the declarer trumps

        If (NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y") Then
            ' Applies only when North and South are both marked out of trump. The first non-trump
            ' suit, in the order S, H, C, D, on which both have discarded and in which East holds
            ' a card returns Cnt 1 in lowercase, regardless of rank. Example: trump "H", both
            ' players discarded on clubs and diamonds but not spades, and East holds clubs: the
            ' result is "c".
            If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
                If (DataVariables.NorthHasDiscardedOnSpades = "Y" And DataVariables.SouthHasDiscardedOnSpades = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If
            If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
                If (DataVariables.NorthHasDiscardedOnHearts = "Y" And DataVariables.SouthHasDiscardedOnHearts = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If
            If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
                If (DataVariables.NorthHasDiscardedOnClubs = "Y" And DataVariables.SouthHasDiscardedOnClubs = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If
            If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
                If (DataVariables.NorthHasDiscardedOnDiamonds = "Y" And DataVariables.SouthHasDiscardedOnDiamonds = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
        End If
        ' End of the East-bidder branch. Without a match, Cnt is 0 and OnlySuit is empty. This
        ' Exit Sub also keeps control from running into SuitWinnersOK3, which serves the other
        ' bidders.
        Exit Sub

' Other-bidder branch, reached only from the bidder test at SuitWinnersOK1. It follows the
' East-bidder branch step by step with three differences: East's cards are compared with the
' Play... values instead of the Declarer... ones, the guard reads PlayRemaining...Count, and there
' are no West-discard tests.
SuitWinnersOK3:

        If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
            ' Same trumping skip as in the East-bidder branch: a suit that South or North has
            ' trumped while still holding trump goes on to the next suit's block.
            If (SouthHasTrumpedSpades = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK5
            End If
            If (DataVariables.NorthHasTrumpedSpades = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK5
            End If
            If (PlayHandDirection = "U") Then
                ' East's highest spade must equal PlayHighestRemainingSpadeValue. Example: with
                ' North and South both "Y" out of trump and PlayTrumpSuit not "N", the match
                ' counts at once, giving Cnt 1 and "s".
                If (EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    Else
                        ' The guard here tests PlayRemainingSpadesCount = 13 in place of the
                        ' declarer count used in the East-bidder branch; the other two conditions
                        ' are unchanged.
                        If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
' Target of the spade skip above. Hearts follow with the same structure, using
' PlayHighestRemainingHeartValue and PlayLowestRemainingHeartValue.
SuitTrumpOK5:
        If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
            If (SouthHasTrumpedHearts = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK6
            End If
            If (DataVariables.NorthHasTrumpedHearts = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK6
            End If
            If (PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    Else
                        ' The heart guard uses PlayRemainingHeartsCount, EastLastSuitPlayed and
                        ' EastHasLeadHearts. When none applies, Resp stays empty and hearts are
                        ' passed over.
                        If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (PlayHandDirection = "D") Then
                If (EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
SuitTrumpOK6:

        ' Clubs block of this first pass. Its trumping skip jumps to SuitTrumpOK7, where the
        ' diamonds start.
        If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
            If (SouthHasTrumpedClubs = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK7
            End If
            If (DataVariables.NorthHasTrumpedClubs = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK7
            End If
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
SuitTrumpOK7:

        ' Last suit of this first pass. A skip from here lands at SuitTrumpOK8, the start of the
        ' second pass.
        If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
            If (SouthHasTrumpedDiamonds = "Y" And SouthOutOfTrump = "") Then
                GoTo SuitTrumpOK8
            End If
            If (DataVariables.NorthHasTrumpedDiamonds = "Y" And DataVariables.NorthOutOfTrump = "") Then
                GoTo SuitTrumpOK8
            End If
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                    If (DataVariables.PlayTrumpSuit <> "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5) Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    Else
                        If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
SuitTrumpOK8:

        ' Second pass of the other-bidder branch. As in the East-bidder branch, only the top-card
        ' match plus a non-empty ValidateGoodLead result counts, so suits skipped above for
        ' trumping are reconsidered. Example: in a "D" hand East's lowest spade equals
        ' PlayLowestRemainingSpadeValue, East led spades before, and ValidateGoodLead answers
        ' non-empty, giving Cnt 1 and "s".
        If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                    If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                    If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or EastHasLeadSpades = "Y") Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Hearts in the second pass, using the same guard fields as the first pass.
        If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                    If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                    If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Clubs in the second pass; a rejection here moves on to diamonds.
        If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                    If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                    If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds close the second pass. A miss here leads on to the discard test and the
        ' West-bidder checks.
        If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                    If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                    If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If (Resp = "") Then
                    Else
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Same discard rule as in the East-bidder branch: North and South are both out of trump
        ' and have both discarded on a suit East still holds. Because this runs after the two
        ' passes, a suit counted here either failed or skipped the top-card tests.
        If (NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y") Then
            If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
                If (DataVariables.NorthHasDiscardedOnSpades = "Y" And DataVariables.SouthHasDiscardedOnSpades = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If
            If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
                If (DataVariables.NorthHasDiscardedOnHearts = "Y" And DataVariables.SouthHasDiscardedOnHearts = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If
            If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
                If (DataVariables.NorthHasDiscardedOnClubs = "Y" And DataVariables.SouthHasDiscardedOnClubs = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If
            If (EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
                If (DataVariables.NorthHasDiscardedOnDiamonds = "Y" And DataVariables.SouthHasDiscardedOnDiamonds = "Y") Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
        End If
        ' Applies only when West won the bid. For each non-trump suit East holds, the suit counts
        ' when four things hold: it was South's first discard, PlayLead is "N", neither North nor
        ' South has trumped it, and ValidateGoodLead approves. Unlike the tests above, a match
        ' returns the suit letter in uppercase.
        If (DataVariables.WinningBidder = "W") Then
            If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And DataVariables.SouthFirstCardSuitDiscard = "S") Then
                If (DataVariables.PlayLead = "N") Then
                    ' Both trumped flags must still be empty; a "Y" from North or South skips the
                    ' suit.
                    If (DataVariables.NorthHasTrumpedSpades = "" And SouthHasTrumpedSpades = "") Then
                        If (DataVariables.EastLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.EastHasLeadSpades = "Y") Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        ' Resp is still empty when the guard skipped ValidateGoodLead or when it
                        ' rejected the suit; in either case the next suit is tried.
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "S"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Hearts version. Example: South's first discard was a heart, PlayLead is "N", neither
            ' North nor South has trumped hearts, East last played hearts, and ValidateGoodLead
            ' answers non-empty, giving Cnt 1 and "H".
            If (DataVariables.EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And DataVariables.SouthFirstCardSuitDiscard = "H") Then
                If (DataVariables.PlayLead = "N") Then
                    If (DataVariables.NorthHasTrumpedHearts = "" And DataVariables.SouthHasTrumpedHearts = "") Then
                        If (DataVariables.EastLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.EastHasLeadHearts = "Y") Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Clubs version, needing South's first discard to be a club.
            If (DataVariables.EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And DataVariables.SouthFirstCardSuitDiscard = "C") Then
                If (DataVariables.PlayLead = "N") Then
                    If (DataVariables.NorthHasTrumpedClubs = "" And DataVariables.SouthHasTrumpedClubs = "") Then
                        If (DataVariables.EastLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.EastHasLeadClubs = "Y") Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Diamonds version. A miss here leads to the top-card pass below.
            If (DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And DataVariables.SouthFirstCardSuitDiscard = "D") Then
                If (DataVariables.PlayLead = "N") Then
                    If (DataVariables.NorthHasTrumpedDiamonds = "" And DataVariables.SouthHasTrumpedDiamonds = "") Then
                        If (DataVariables.EastLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.EastHasLeadDiamonds = "Y") Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If (Resp = "") Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "D"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Now count the winners that can be shown without conceding a trump trick to declarer

        If DataVariables.PlayTrumpSuit <> "S" And EastTotalSpadeCount > 0 Then
            ' OnlySuit is still empty here because every earlier assignment is followed by Exit
            ' Sub. The inner test therefore always passes, and the first suit where East's card
            ' equals the top card in play returns Cnt 1 in uppercase. Example: trump "S" in a "U"
            ' hand, with East's highest heart equal to PlayHighestRemainingHeartValue, gives "H";
            ' spades are skipped as trump.
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If
            End If
            ' In "D" hands East's lowest spade is compared with PlayLowestRemainingSpadeValue
            ' instead.
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Hearts are reached only when spades did not match, so the suit order S, H, C, D sets the
        ' priority.
        If (DataVariables.PlayTrumpSuit <> "H" And EastTotalHeartCount > 0) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Clubs top-card test, with the same uppercase result.
        If (DataVariables.PlayTrumpSuit <> "C" And EastTotalClubCount > 0) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds top-card test. Missing here leads to the second-rank pass.
        If (DataVariables.PlayTrumpSuit <> "D" And EastTotalDiamondCount > 0) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Second-rank pass, tried only after no suit had East's card at the top. A suit needs at
        ' least 2 East cards, and East's best card must equal the second value in play:
        ' PlaySecondHighest... in "U" hands, PlaySecondLowest... in "D" hands. The first match
        ' returns Cnt 1 in uppercase. Example: spades and hearts fail and East holds 3 clubs whose
        ' highest equals PlaySecondHighestRemainingClubValue: the result is Cnt 1 and "C".
        If (DataVariables.PlayTrumpSuit <> "S" And EastTotalSpadeCount >= 2) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Hearts second-rank test, needing 2 or more hearts in East's hand.
        If (DataVariables.PlayTrumpSuit <> "H" And EastTotalHeartCount >= 2) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Clubs second-rank test.
        If (DataVariables.PlayTrumpSuit <> "C" And EastTotalClubCount >= 2) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds second-rank test, the last chance on this path.
        If (DataVariables.PlayTrumpSuit <> "D" And EastTotalDiamondCount >= 2) Then
            If (DataVariables.PlayHandDirection = "U") Then
                If (EastHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.PlayHandDirection = "D") Then
                If (EastLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                    Cnt = Cnt + 1
                    If (OnlySuit = "") Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' End of the other-bidder branch: Cnt 0 and OnlySuit empty when nothing matched. This Exit
        ' Sub keeps the suit-choosing path out of the totalling code that follows.
        Exit Sub

' Entered only by the "F" jump at the top, with Cnt 0. From here the routine adds winners suit by
' suit and has no early return. Cards of the trump suit are not examined, and with PlayTrumpSuit
' "N" all four suits are eligible.
SuitWinnersOK2:
        ' Assume both hands have a 'Z' winner
        ' when they both have the same number of cards left is each suit

        If (EastTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S") Then
            ' For bidder "E", the suit is counted whole when DeclarerRemainingSpadesCount equals
            ' East's spade count; otherwise up to two top cards count. Example: both counts 3 adds
            ' 3 to Cnt and skips to hearts.
            If (DataVariables.WinningBidder = "E") Then
                If (DataVariables.DeclarerRemainingSpadesCount = EastTotalSpadeCount) Then
                    Cnt = Cnt + EastTotalSpadeCount
                    GoTo SuitNextWinner2
                End If
                ' Top-card count in "U" hands. It adds 1 when East's highest spade equals
                ' PlayHighestRemainingSpadeValue, and 2 when East's second highest also equals
                ' PlaySecondHighestRemainingSpadeValue. The second card is never counted without
                ' the first: if East's highest spade does not match, nothing is added.
                If (PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                ' The "D" hand does the same with the lowest and second-lowest values.
                If (PlayHandDirection = "D") Then
                    If (DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            Else
                ' For other bidders the whole suit counts when PlayRemainingSpadesCount equals
                ' East's spade count; the inner positive-count test is already guaranteed by the
                ' block's opening test. Example: both counts 2 adds 2.
                If (DataVariables.PlayRemainingSpadesCount = EastTotalSpadeCount) Then
                    If (EastTotalSpadeCount > 0) Then
                        Cnt = Cnt + EastTotalSpadeCount
                        GoTo SuitNextWinner2
                    End If
                End If
                If (PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (PlayHandDirection = "D") Then
                    If (DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            End If
        End If
SuitNextWinner2:
        ' Hearts, with the same rule as spades. Example for bidder "E":
        ' DeclarerRemainingHeartsCount 4, East with 2 hearts in a "U" hand, and East's two highest
        ' equal to the two highest in play: 2 is added to Cnt.
        If (EastTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H") Then
            If (DataVariables.WinningBidder = "E") Then
                If (DataVariables.DeclarerRemainingHeartsCount = EastTotalHeartCount) Then
                    Cnt = Cnt + EastTotalHeartCount
                    GoTo SuitNextWinner3
                End If
                If (PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (PlayHandDirection = "D") Then
                    If (DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            Else
                If (DataVariables.PlayRemainingHeartsCount = EastTotalHeartCount) Then
                    If (EastTotalHeartCount > 0) Then
                        Cnt = Cnt + EastTotalHeartCount
                        GoTo SuitNextWinner3
                    End If
                End If
                If (PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (PlayHandDirection = "D") Then
                    If (DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            End If
        End If
SuitNextWinner3:

        ' Clubs. A whole-suit count jumps to SuitNextWinner4, so the top-card tests do not add to
        ' a suit already counted whole.
        If (EastTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C") Then
            If (DataVariables.WinningBidder = "E") Then
                If (DataVariables.DeclarerRemainingClubsCount = EastTotalClubCount) Then
                    Cnt = Cnt + EastTotalClubCount
                    GoTo SuitNextWinner4
                End If
                If (PlayHandDirection = "U") Then
                    If (EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (PlayHandDirection = "D") Then
                    If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                        Cnt = Cnt + 1
                        If (DataVariables.EastSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            Else
                If (DataVariables.PlayRemainingClubsCount = EastTotalClubCount) Then
                    If (EastTotalClubCount > 0) Then
                        Cnt = Cnt + EastTotalClubCount
                        GoTo SuitNextWinner4
                    End If
                End If
                If (PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (PlayHandDirection = "D") Then
                    If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            End If
        End If
SuitNextWinner4:

        ' Diamonds, with the same rules. A whole-suit count jumps to SuitNextWinner5, where the
        ' extra-winner sections start.
        If (DataVariables.EastTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D") Then
            If (DataVariables.WinningBidder = "E") Then
                If (DataVariables.DeclarerRemainingDiamondsCount = DataVariables.EastTotalDiamondCount) Then
                    Cnt = Cnt + DataVariables.EastTotalDiamondCount
                    GoTo SuitNextWinner5
                End If
                If (DataVariables.PlayHandDirection = "U") Then
                    If (EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                        Cnt = Cnt + 1
                        If (EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                        Cnt = Cnt + 1
                        If (DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            Else
                If (DataVariables.PlayRemainingDiamondsCount = DataVariables.EastTotalDiamondCount) Then
                    If (DataVariables.EastTotalDiamondCount > 0) Then
                        Cnt = Cnt + DataVariables.EastTotalDiamondCount
                        GoTo SuitNextWinner5
                    End If
                End If
                If (DataVariables.PlayHandDirection = "U") Then
                    If (DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                        Cnt = Cnt + 1
                        If (DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
                If (DataVariables.PlayHandDirection = "D") Then
                    If (DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                        Cnt = Cnt + 1
                        If (DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                            Cnt = Cnt + 1
                        End If
                    End If
                End If
            End If
        End If
SuitNextWinner5:
        If (DataVariables.WinningBidder = "E") Then
            ' If enough winners to Cnt, Cnt up to enough to remove locked in
            ' trump for East as all sure trump tricks to get him in during play.
            ' To trap other winners do with the preceeding code not enough eastside winners

            If (EastTotalSpadeCount > 1 And DataVariables.PlayTrumpSuit <> "S") Then
                ' Suits already counted whole above, where DeclarerRemainingSpadesCount equals
                ' East's count, are left out here so they are not counted twice. A suit in which
                ' East holds only 1 spade is also skipped.
                If (DataVariables.DeclarerRemainingSpadesCount <> EastTotalSpadeCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        ' Example in a "U" hand: East holds 4 spades whose top two equal the
                        ' declarer's top two, but East's highest is not the highest in play. The
                        ' section above added 0 and this adds 1. Since 4 is more than 2,
                        ' EastWinnerGapCount is also called and its ExtraCount added.
                        If (DataVariables.EastHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue) Then
                            If (DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.DeclarerSecondHighestRemainingSpadeValue) Then
                                ' When the pair is also the top two in play, the section above
                                ' has already counted 2 for it, so only ExtraCount is added here.
                                If Not (DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue And DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalSpadeCount > 2) Then
                                    ' EastWinnerGapCount gets the suit letter and East's second
                                    ' card, and whatever ExtraCount holds after the call is added.
                                    ' ExtraCount is set to 0 only on entry, not per suit.
                                    EastWinnerGapCount("S", DataVariables.EastSecondHighestRemainingSpadeValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    ' The "D" version compares East's two lowest spades with the declarer's two
                    ' lowest, and passes East's second-lowest spade to EastWinnerGapCount.
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue) Then
                            If (DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.DeclarerSecondLowestRemainingSpadeValue) Then
                                If Not (DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue And DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalSpadeCount > 2) Then
                                    EastWinnerGapCount("S", EastSecondLowestRemainingSpadeValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Hearts version. With exactly 2 hearts East gains at most the single extra count
            ' here, because EastWinnerGapCount is called only for more than 2.
            If (EastTotalHeartCount > 1 And DataVariables.PlayTrumpSuit <> "H") Then
                If (DataVariables.DeclarerRemainingHeartsCount <> EastTotalHeartCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (DataVariables.EastHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue) Then
                            If (DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.DeclarerSecondHighestRemainingHeartValue) Then
                                If Not (DataVariables.EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue And DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalHeartCount > 2) Then
                                    EastWinnerGapCount("H", EastSecondHighestRemainingHeartValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue) Then
                            If (DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.DeclarerSecondLowestRemainingHeartValue) Then
                                If Not (DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue And DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalHeartCount > 2) Then
                                    EastWinnerGapCount("H", EastSecondLowestRemainingHeartValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Clubs version. Example: DeclarerRemainingClubsCount 3 with East also holding 3 clubs
            ' means the clubs were counted whole above, so this block adds nothing for them.
            If (EastTotalClubCount > 1 And DataVariables.PlayTrumpSuit <> "C") Then
                If (DataVariables.DeclarerRemainingClubsCount <> EastTotalClubCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (DataVariables.EastHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue) Then
                            If (DataVariables.EastSecondHighestRemainingClubValue = DataVariables.DeclarerSecondHighestRemainingClubValue) Then
                                If Not (DataVariables.EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue And DataVariables.EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalClubCount > 2) Then
                                    EastWinnerGapCount("C", EastSecondHighestRemainingClubValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue) Then
                            If (DataVariables.EastSecondLowestRemainingClubValue = DataVariables.DeclarerSecondLowestRemainingClubValue) Then
                                If Not (DataVariables.EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue And DataVariables.EastSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalClubCount > 2) Then
                                    EastWinnerGapCount("C", EastSecondLowestRemainingClubValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Diamonds version of the same extra count, using the declarer's two highest or two
            ' lowest diamonds.
            If (DataVariables.EastTotalDiamondCount > 1 And DataVariables.PlayTrumpSuit <> "D") Then
                If (DataVariables.DeclarerRemainingDiamondsCount <> DataVariables.EastTotalDiamondCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (DataVariables.EastHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue) Then
                            If (DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.DeclarerSecondHighestRemainingDiamondValue) Then
                                If Not (DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue And DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalDiamondCount > 2) Then
                                    EastWinnerGapCount("D", EastSecondHighestRemainingDiamondValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue) Then
                            If (DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.DeclarerSecondLowestRemainingDiamondValue) Then
                                If Not (DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue And DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If (EastTotalDiamondCount > 2) Then
                                    EastWinnerGapCount("D", EastSecondLowestRemainingDiamondValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        ' For any bidder other than East, only ExtraCount is added, against the Play... values: the
        ' section above has already counted 2 for the top pair. It is again skipped when East holds
        ' every remaining card of the suit.
        If (DataVariables.WinningBidder <> "E") Then
            ' Example: East holds 3 spades, PlayRemainingSpadesCount is 6, and East's two highest
            ' equal the two highest in play. The section above added 2; here EastWinnerGapCount
            ' receives East's second spade and its ExtraCount is added. With only 2 spades nothing
            ' is added.
            If (EastTotalSpadeCount > 1 And DataVariables.PlayTrumpSuit <> "S") Then
                If (DataVariables.PlayRemainingSpadesCount <> EastTotalSpadeCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (DataVariables.EastHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue) Then
                            If (DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                                If (EastTotalSpadeCount > 2) Then
                                    EastWinnerGapCount("S", EastSecondHighestRemainingSpadeValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue) Then
                            If (DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                                If (EastTotalSpadeCount > 2) Then
                                    EastWinnerGapCount("S", EastSecondLowestRemainingSpadeValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            If (DataVariables.EastTotalHeartCount > 1 And DataVariables.PlayTrumpSuit <> "H") Then
                ' A suit East holds entirely, where PlayRemainingHeartsCount equals East's count,
                ' was counted whole above and is skipped here.
                If (PlayRemainingHeartsCount <> EastTotalHeartCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue) Then
                            If (EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                                If (EastTotalHeartCount > 2) Then
                                    EastWinnerGapCount("H", EastSecondHighestRemainingHeartValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue) Then
                            If (DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                                If (EastTotalHeartCount > 2) Then
                                    EastWinnerGapCount("H", EastSecondLowestRemainingHeartValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Clubs version; it needs both of East's top clubs to match the top two in play before
            ' EastWinnerGapCount is consulted.
            If (DataVariables.EastTotalClubCount > 1 And DataVariables.PlayTrumpSuit <> "C") Then
                If (DataVariables.PlayRemainingClubsCount <> EastTotalClubCount) Then
                    If (DataVariables.PlayHandDirection = "U") Then
                        If (EastHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue) Then
                            If (EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                                If (EastTotalClubCount > 2) Then
                                    EastWinnerGapCount("C", EastSecondHighestRemainingClubValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (EastLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue) Then
                            If (EastSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                                If (EastTotalClubCount > 2) Then
                                    EastWinnerGapCount("C", EastSecondLowestRemainingClubValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Diamonds version, the last addition to Cnt on the "F" path.
            If (DataVariables.EastTotalDiamondCount > 1 And DataVariables.PlayTrumpSuit <> "D") Then
                If (DataVariables.PlayRemainingDiamondsCount <> DataVariables.EastTotalDiamondCount) Then
                    If (PlayHandDirection = "U") Then
                        If (DataVariables.EastHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue) Then
                            If (DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                                If (EastTotalDiamondCount > 2) Then
                                    EastWinnerGapCount("D", EastSecondHighestRemainingDiamondValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayHandDirection = "D") Then
                        If (DataVariables.EastLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue) Then
                            If (EastSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                                If (EastTotalDiamondCount > 2) Then
                                    EastWinnerGapCount("D", EastSecondLowestRemainingDiamondValue, ExtraCount)
                                    Cnt = Cnt + ExtraCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Module
