' Chooses a suit for West to lead and counts West's winners in it, or, when JustCount is "F", only
' adds up West's winners across the side suits. All input comes from module-wide game state: suit
' counts, remaining card values for West, the declarer and the Play totals, trump and out-of-trump
' flags, discard flags and the round number. Results go back through the ByRef Cnt and OnlySuit,
' and the shared Resp carries the answer from each ValidateGoodLead call. In lead mode the rules
' run in a fixed order and every rule that sets OnlySuit exits at once, so rule order is priority
' order, with one branch for a West winning bidder and another for every other bidder. Counting
' mode skips all lead rules, leaves OnlySuit empty, and adds top-card winners plus
' WestWinnerGapCount results for each side suit.
Option Strict Off
Option Explicit On

Partial Module WestSharedCode

    ''' <summary>
    ''' Cnt and OnlySuit are outputs only, because both are overwritten before any test runs;
    ''' JustCount is only read. "F" selects pure counting, and any other value, empty included,
    ''' selects a lead. Many lead returns leave Cnt at 0 because several rules set only OnlySuit.
    ''' The letter's case differs by rule and is part of the returned value, so keep it when editing
    ''' a branch.
    ''' </summary>
    Public Sub WestCountMyWinners(ByRef Cnt As Integer, ByRef OnlySuit As String, ByRef JustCount As String)

        ' Receives the result of each WestWinnerGapCount call in the counting section, where it is
        ' added to Cnt straight after the call; nothing else reads it.
        Dim GapCount As Integer
        GapCount = 0
        ' Clearing Cnt matters because many rules below add to it rather than assign it. On the
        ' lead-choice paths nothing has been added by the time those increments run, so each of
        ' them returns 1.
        Cnt = 0
        ' The fallback rules near the end test OnlySuit for empty. Every rule that assigns a
        ' letter exits at once, so the value set here is still in place whenever such a test runs.
        OnlySuit = ""
        ' Resp is shared with ValidateGoodLead and is cleared here because several tests read Resp
        ' even when the call just before them was skipped. Without this, a value left over from
        ' some earlier use would approve a lead that was never validated on this call.
        Resp = ""
        ' Counting mode jumps straight to Top25, past every lead rule, so OnlySuit comes back
        ' empty and Cnt holds only the per-suit winner totals. Any other JustCount value runs the
        ' lead rules, and each of their paths ends at an Exit Sub before Top25.
        If JustCount = "F" Then GoTo Top25
        ' When West holds cards in just one suit, that suit is the only possible lead, so it is
        ' returned with Cnt 1 before any other rule. The four tests run diamonds, spades, hearts,
        ' clubs. A hand with all four counts at zero matches this first test and returns D.
        If WestTotalSpadeCount = 0 And WestTotalHeartCount = 0 And WestTotalClubCount = 0 Then
            Cnt = 1
            OnlySuit = "D"
            Exit Sub
        End If
        If WestTotalDiamondCount = 0 And WestTotalHeartCount = 0 And WestTotalClubCount = 0 Then
            Cnt = 1
            OnlySuit = "S"
            Exit Sub
        End If
        If WestTotalDiamondCount = 0 And WestTotalSpadeCount = 0 And WestTotalClubCount = 0 Then
            Cnt = 1
            OnlySuit = "H"
            Exit Sub
        End If
        If WestTotalDiamondCount = 0 And WestTotalHeartCount = 0 And WestTotalSpadeCount = 0 Then
            Cnt = 1
            OnlySuit = "C"
            Exit Sub
        End If
        ' With no trumps left in play, West returns the suit the declarer led first, provided West
        ' still holds it. The S, H, C, D order inside the group does not matter, because
        ' DeclarerFirstLeadSuit can equal only one letter. If trumps remain, or West holds neither
        ' lead suit, the rules further down decide.
        If PlayRemainingTrumpCount = 0 Then

            If DeclarerFirstLeadSuit = "S" And WestTotalSpadeCount > 0 Then
                Cnt = 1
                OnlySuit = "S"
                Exit Sub
            End If

            If DeclarerFirstLeadSuit = "H" And WestTotalHeartCount > 0 Then
                Cnt = 1
                OnlySuit = "H"
                Exit Sub
            End If

            If DeclarerFirstLeadSuit = "C" And WestTotalClubCount > 0 Then
                Cnt = 1
                OnlySuit = "C"
                Exit Sub
            End If

            If DeclarerFirstLeadSuit = "D" And WestTotalDiamondCount > 0 Then
                Cnt = 1
                OnlySuit = "D"
                Exit Sub
            End If

            ' These tests are reached when West is void in the declarer's first lead suit or that
            ' value matches no letter. The same check then runs for DeclarerSecondLeadSuit, again
            ' returning Cnt 1.
            If DeclarerSecondLeadSuit = "S" And WestTotalSpadeCount > 0 Then
                Cnt = 1
                OnlySuit = "S"
                Exit Sub
            End If

            If DeclarerSecondLeadSuit = "H" And WestTotalHeartCount > 0 Then
                Cnt = 1
                OnlySuit = "H"
                Exit Sub
            End If

            If DeclarerSecondLeadSuit = "C" And WestTotalClubCount > 0 Then
                Cnt = 1
                OnlySuit = "C"
                Exit Sub
            End If

            If DeclarerSecondLeadSuit = "D" And WestTotalDiamondCount > 0 Then
                Cnt = 1
                OnlySuit = "D"
                Exit Sub
            End If


        End If


        'Fix for C or D leads with East Discarding Away Winners
        If NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Then
            ' With North and South both marked out of trump, this jump passes over the trump rules
            ' for a declaring West and the early East trump lead at Next31. Top7 acts only when
            ' East won the bid; for other bidders, control falls through it to Next3S and the
            ' side-suit rules.
            GoTo Top7
        End If




        ' Only a West winning bidder tries the trump rules that follow; any other bidder resumes
        ' at Next31.
        If Not WinningBidder = "W" Then
            GoTo Next31
        End If

        ' Spade-trump rule for a declaring West. It applies when DeclarerRemainingTrumpCount is
        ' above 2 and West holds either one spade or exactly that many. For example, with
        ' DeclarerRemainingTrumpCount 4, West qualifies with 1 or 4 spades but not with 2 or 3. A
        ' match either returns a suit with Cnt left at 0 or jumps to Top7; no match moves on to
        ' the heart version.
        If PlayTrumpSuit = "S" And DeclarerRemainingTrumpCount > 2 And (WestTotalSpadeCount = 1 Or WestTotalSpadeCount = DeclarerRemainingTrumpCount) Then
            ' Direction "U" compares highest values and "D" compares lowest, the mirror used
            ' throughout the method. Here West's top spade must equal the declarer's
            ' second-highest spade to return lowercase s. Any other PlayHandDirection skips both
            ' tests.
            If PlayHandDirection = "U" Then
                If WestHighestRemainingSpadeValue = DeclarerSecondHighestRemainingSpadeValue Then
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = DeclarerSecondLowestRemainingSpadeValue Then
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If
            ' With no card match, rounds 1 to 3 return uppercase S with Cnt still 0. From round 4
            ' on, the rule ends at Top7 instead.
            If WinningBidder = "W" And PlayRound < 4 Then '3/31-no trump here on early round
                OnlySuit = "S"
                Exit Sub
            End If
            ' Top7 acts only when East won the bid. For a declaring West, this jump therefore
            ' skips Top6 and Next31 and carries on through Next3S to the side-suit rules at Top8.
            GoTo Top7
        End If

Top3:
        ' Heart version of the same trump rule. PlayTrumpSuit equals only one letter, so at most
        ' one of these four trump blocks can apply on any call.
        If PlayTrumpSuit = "H" And DeclarerRemainingTrumpCount > 2 And (WestTotalHeartCount = 1 Or WestTotalHeartCount = DeclarerRemainingTrumpCount) Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = DeclarerSecondHighestRemainingHeartValue Then
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = DeclarerSecondLowestRemainingHeartValue Then
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If
            If WinningBidder = "W" And PlayRound < 4 Then '3/31-no trump here on early round
                OnlySuit = "H"
                Exit Sub
            End If
            GoTo Top7
        End If

Top4:
        ' Club version of the trump rule. Values and outcomes mirror the spade block, including
        ' the round-based uppercase return and the jump to Top7.
        If PlayTrumpSuit = "C" And DeclarerRemainingTrumpCount > 2 And (WestTotalClubCount = 1 Or WestTotalClubCount = DeclarerRemainingTrumpCount) Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = DeclarerSecondHighestRemainingClubValue Then
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = DeclarerSecondLowestRemainingClubValue Then
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If
            If WinningBidder = "W" And PlayRound < 4 Then '3/31-no trump here on early round
                OnlySuit = "C"
                Exit Sub
            End If
            GoTo Top7
        End If

Top5:
        ' Diamond version of the trump rule. If none of the four blocks applies, a declaring West
        ' falls through Top6 into Next31, whose East-only test passes it on to Top7.
        If PlayTrumpSuit = "D" And DeclarerRemainingTrumpCount > 2 And (WestTotalDiamondCount = 1 Or WestTotalDiamondCount = DeclarerRemainingTrumpCount) Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = DeclarerSecondHighestRemainingDiamondValue Then
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = DeclarerSecondLowestRemainingDiamondValue Then
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
            If WinningBidder = "W" And PlayRound < 4 Then '3/31-no trump here on early round
                OnlySuit = "D"
                Exit Sub
            End If
            GoTo Top7
        End If

Top6:
        ' Count the Spades at the top.
        If WestTotalSpadeCount > 0 And PlayTrumpSuit = "S" Then
            If DeclarerRemainingTrumpCount > 2 And (WestTotalSpadeCount = 1 Or WestTotalSpadeCount = DeclarerRemainingTrumpCount) Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                        OnlySuit = "s"
                        Exit Sub
                    Else
                        Cnt = 1
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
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

        ' Count the Hearts at the top.
        If WestTotalHeartCount > 0 And PlayTrumpSuit = "H" Then
            If DeclarerRemainingTrumpCount > 2 And (WestTotalHeartCount = 1 Or WestTotalHeartCount = DeclarerRemainingTrumpCount) Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                        OnlySuit = "h"
                        Exit Sub
                    Else
                        Cnt = 1
                        OnlySuit = "H"
                        Exit Sub
                    End If

                End If

                If PlayHandDirection = "D" Then
                    If WestLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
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

        ' Count the Clubs on top.
        If WestTotalClubCount > 0 And PlayTrumpSuit = "C" Then
            If DeclarerRemainingTrumpCount > 2 And (WestTotalClubCount = 1 Or WestTotalClubCount = DeclarerRemainingTrumpCount) Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                        OnlySuit = "c"
                        Exit Sub
                    Else
                        Cnt = 1
                        OnlySuit = "C"
                        Exit Sub
                    End If

                End If

                If PlayHandDirection = "D" Then
                    If WestLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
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

        ' Count Diamonds on top
        If WestTotalDiamondCount > 0 And PlayTrumpSuit = "D" Then
            If DeclarerRemainingTrumpCount > 2 And (WestTotalDiamondCount = 1 Or WestTotalDiamondCount = DeclarerRemainingTrumpCount) Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                        OnlySuit = "d"
                        Exit Sub
                    Else
                        Cnt = 1
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If

                If PlayHandDirection = "D" Then
                    If WestLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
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

' East as winning bidder in rounds 1 to 3: while North or South is not yet marked out of trump,
' West returns the lowercase trump suit if it holds any, with Cnt left at 0. When PlayTrumpSuit is
' none of S, H, C or D, none of the four tests below can match, and control continues at Top7.
Next31:
        ' 1012 Increase Trump 31 if East is Winning the Bid
        If WinningBidder = "E" And PlayRound < 4 Then
            ' An empty out-of-trump flag counts as still holding trump, so the rule applies unless
            ' both North and South are marked.
            If NorthOutOfTrump = "" Or SouthOutOfTrump = "" Then
                If PlayTrumpSuit = "S" And Not WestTotalSpadeCount = 0 Then
                    OnlySuit = "s"
                    Exit Sub
                End If
                If PlayTrumpSuit = "H" And Not WestTotalHeartCount = 0 Then
                    OnlySuit = "h"
                    Exit Sub
                End If
                If PlayTrumpSuit = "C" And Not WestTotalClubCount = 0 Then
                    OnlySuit = "c"
                    Exit Sub
                End If
                If PlayTrumpSuit = "D" And Not WestTotalDiamondCount = 0 Then
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
        End If

' East as winning bidder, with West holding at least two cards of the trump suit. The lead is
' refused, by jumping to Next3S, in two cases: each of North and South is either not marked out of
' trump or has already discarded on that suit, or West holds all but one of the trumps still in
' play while East is not marked out. Otherwise West returns the uppercase trump suit with Cnt 1.
Top7:
        ' Try to Count and Lead Less Than Optimum Spades
        If PlayTrumpSuit = "S" And WinningBidder = "E" And WestTotalSpadeCount > 1 Then
            ' Both nested tests must pass for the skip. For instance, North unmarked and South out
            ' of trump without discarding on spades keeps the rule alive, and control falls
            ' through to the count test.
            If NorthOutOfTrump = "" Or NorthHasDiscardedOnSpades = "Y" Then
                If SouthOutOfTrump = "" Or SouthHasDiscardedOnSpades = "Y" Then
                    GoTo Next3S
                End If
            End If
            ' Worked example: PlayRemainingTrumpCount 4 and West holding 3 spades gives 3 + 1 = 4,
            ' so with EastOutOfTrump empty the lead is skipped. With West holding 2 spades the sum
            ' is 3, and the lead goes ahead.
            If WestTotalSpadeCount + 1 = PlayRemainingTrumpCount And EastOutOfTrump = "" Then
                GoTo Next3S
            End If
            ' Cnt is assigned 1 here rather than incremented, because nothing on this path has
            ' changed it since entry.
            Cnt = 1
            OnlySuit = "S"
            Exit Sub
        End If

        ' Try to Count and Lead Less Than Optimum Hearts
        If PlayTrumpSuit = "H" And WinningBidder = "E" And WestTotalHeartCount > 1 Then
            ' Heart version of the East-declarer trump rule. Only the heart discard flags are
            ' checked, so discard flags for other suits never affect it.
            If NorthOutOfTrump = "" Or NorthHasDiscardedOnHearts = "Y" Then
                If SouthOutOfTrump = "" Or SouthHasDiscardedOnHearts = "Y" Then
                    GoTo Next3S
                End If
            End If
            If WestTotalHeartCount + 1 = PlayRemainingTrumpCount And EastOutOfTrump = "" Then
                GoTo Next3S
            End If
            Cnt = 1
            OnlySuit = "H"
            Exit Sub
        End If

        ' Try to Count and Lead Less Than Optimum Clubs
        If PlayTrumpSuit = "C" And WinningBidder = "E" And WestTotalClubCount > 1 Then
            ' Club version; the skip and count tests match the spade block, using the club discard
            ' flags and WestTotalClubCount.
            If NorthOutOfTrump = "" Or NorthHasDiscardedOnClubs = "Y" Then
                If SouthOutOfTrump = "" Or SouthHasDiscardedOnClubs = "Y" Then
                    GoTo Next3S
                End If
            End If

            If WestTotalClubCount + 1 = PlayRemainingTrumpCount And EastOutOfTrump = "" Then
                GoTo Next3S
            End If
            Cnt = 1
            OnlySuit = "C"
            Exit Sub
        End If

        ' Try to Count and Lead Less Than Optimum Diamonds
        If PlayTrumpSuit = "D" And WinningBidder = "E" And WestTotalDiamondCount > 1 Then
            ' Diamond version. If no trump block fires, control reaches Next3S either here or by
            ' falling through.
            If NorthOutOfTrump = "" Or NorthHasDiscardedOnDiamonds = "Y" Then
                If SouthOutOfTrump = "" Or SouthHasDiscardedOnDiamonds = "Y" Then
                    GoTo Next3S
                End If
            End If

            If WestTotalDiamondCount + 1 = PlayRemainingTrumpCount And EastOutOfTrump = "" Then
                GoTo Next3S
            End If
            Cnt = 1
            OnlySuit = "D"
            Exit Sub
        End If

' The remaining lead rules split by bidder. A West winning bidder runs Top8 through Next12D and
' stops at the Exit Sub after them; every other bidder jumps to the defender rules at Next412.
Next3S:

        If Not WinningBidder = "W" Then
            GoTo Next412
        End If


Top8:
        ' First pass over the side suits for a declaring West, spades first; the trump suit itself
        ' is excluded. The suit is skipped, by jumping to Top9, when South or North has already
        ' trumped spades and is not marked out of trump.
        If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
            If SouthHasTrumpedSpades = "Y" And SouthOutOfTrump = "" Then
                GoTo Top9
            End If
            If NorthHasTrumpedSpades = "Y" And NorthOutOfTrump = "" Then
                GoTo Top9
            End If
            If PlayHandDirection = "U" Then
                ' West holding the declarer's top spade, or the lowest under "D", is the
                ' precondition for every lead in this block except the East-discard test further
                ' down.
                If WestHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                    ' And binds tighter than Or, so this reads: (trump suit is not N and North and
                    ' South are both out of trump) or PlayRound is at least 5. From round 5 on,
                    ' the top-card match alone is enough, with no validation.
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                    ' ValidateGoodLead is consulted only when West last played spades,
                    ' DeclarerRemainingSpadesCount is 13, or West has led spades before. Otherwise
                    ' Resp keeps the empty value it has held since entry, because every earlier
                    ' call that left Resp non-empty was followed by an immediate return.
                    If WestLastSuitPlayed = "S" Or DeclarerRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    ' A non-empty Resp from the call above counts as approval: Cnt goes from 0 to
                    ' 1 and lowercase s is returned.
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
                ' And binds tighter than Or here. East's first discard being a spade is enough on
                ' its own, while the second discard counts only together with WinningBidder E.
                ' West's top spade must then equal PlaySecondHighestRemainingSpadeValue.
                If EastFirstCardSuitDiscard = "S" Or EastSecondCardSuitDiscard = "S" And WinningBidder = "E" Then
                    If WestHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "S" Or DeclarerRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
            If EastFirstCardSuitDiscard = "S" Or EastSecondCardSuitDiscard = "S" And WinningBidder = "E" Then
                If WestLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If
        End If


Next9S:

Top9:
        ' Heart version of the first declarer pass. A heart that South or North has trumped, while
        ' that player is not marked out of trump, sends control on to clubs at Top10.
        If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
            If SouthHasTrumpedHearts = "Y" And SouthOutOfTrump = "" Then
                GoTo Top10
            End If
            If NorthHasTrumpedHearts = "Y" And NorthOutOfTrump = "" Then
                GoTo Top10
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "H" Or DeclarerRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
                If EastFirstCardSuitDiscard = "H" Or EastSecondCardSuitDiscard = "H" And WinningBidder = "E" Then
                    If WestHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "H" Or DeclarerRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
            If EastFirstCardSuitDiscard = "H" Or EastSecondCardSuitDiscard = "H" And WinningBidder = "E" Then
                If WestLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If
        End If


Next9H:

Top10:
        ' Club version of the first pass; skipped clubs go on to diamonds at Top11.
        If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
            If SouthHasTrumpedClubs = "Y" And SouthOutOfTrump = "" Then
                GoTo Top11
            End If
            If NorthHasTrumpedClubs = "Y" And NorthOutOfTrump = "" Then
                GoTo Top11
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "C" Or DeclarerRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
                If EastFirstCardSuitDiscard = "C" Or EastSecondCardSuitDiscard = "C" And WinningBidder = "E" Then
                    If WestHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "C" Or DeclarerRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
            If EastFirstCardSuitDiscard = "C" Or EastSecondCardSuitDiscard = "C" And WinningBidder = "E" Then
                If WestLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If
        End If


Next9C:

Top11:
        ' Diamond version of the first pass. Skipped diamonds land on Next9D, which is where the
        ' second pass starts.
        If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
            If SouthHasTrumpedDiamonds = "Y" And SouthOutOfTrump = "" Then
                GoTo Next9D
            End If
            If NorthHasTrumpedDiamonds = "Y" And NorthOutOfTrump = "" Then
                GoTo Next9D
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "D" Or DeclarerRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
                If EastFirstCardSuitDiscard = "D" Or EastSecondCardSuitDiscard = "D" And WinningBidder = "E" Then
                    If WestHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "D" Or DeclarerRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
            If EastFirstCardSuitDiscard = "D" Or EastSecondCardSuitDiscard = "D" And WinningBidder = "E" Then
                If WestLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If
        End If

Next9D:

' Second pass for a declaring West. It repeats the top-card test without the opponent-trumping
' skip and without the round and out-of-trump shortcut. A suit passed over above can therefore
' still be chosen here, if ValidateGoodLead leaves Resp non-empty.
Top12:
        '''''Start of the Added code for the Winneing Bidder
        If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                    ' The same three conditions gate the validation call. When none of them holds,
                    ' Resp is still empty and the suit is not chosen.
                    If WestLastSuitPlayed = "S" Or DeclarerRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                    If WestLastSuitPlayed = "S" Or DeclarerRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

        End If


Next12S:

Top13:
        ' Heart version of the second pass, with the same gate and the same lowercase result.
        If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                    If WestLastSuitPlayed = "H" Or DeclarerRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                    If WestLastSuitPlayed = "H" Or DeclarerRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If

Next12H:

Top14:
        ' Club version of the second pass; its Resp test works as it does for spades.
        If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                    If WestLastSuitPlayed = "C" Or DeclarerRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                    If WestLastSuitPlayed = "C" Or DeclarerRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
        End If

Next12C:
Top15:
        ' Diamond version of the second pass; if it does not choose diamonds, control moves on to
        ' the discard rule below.
        If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                    If WestLastSuitPlayed = "D" Or DeclarerRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                    If WestLastSuitPlayed = "D" Or DeclarerRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If

Next12D:

        ' Last declarer rule: with North and South both out of trump, West leads a side suit on
        ' which both of them have discarded, trying S, H, C and D in that order.
        If NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Then

            If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
                If NorthHasDiscardedOnSpades = "Y" And SouthHasDiscardedOnSpades = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If

            If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
                If NorthHasDiscardedOnHearts = "Y" And SouthHasDiscardedOnHearts = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If

            If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
                If NorthHasDiscardedOnClubs = "Y" And SouthHasDiscardedOnClubs = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If

            If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
                If NorthHasDiscardedOnDiamonds = "Y" And SouthHasDiscardedOnDiamonds = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If

        End If

        ' The declarer path ends here. If no rule matched, OnlySuit is empty and Cnt is 0; the
        ' counting code at Top25 is not reached from lead mode.
        Exit Sub

' Lead rules when West did not win the bid. They repeat the declarer's first and second passes,
' but compare West's cards with the Play values and PlayRemaining counts instead of the Declarer
' ones, and they have no East-discard tests. In the first pass, a suit an opponent has trumped
' while still holding trump skips to the next suit.
Next412:

        ''''Start of the Added code for The Defenders 
        If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
            If SouthHasTrumpedSpades = "Y" And SouthOutOfTrump = "" Then
                GoTo Next1S
            End If
            If NorthHasTrumpedSpades = "Y" And NorthOutOfTrump = "" Then
                GoTo Next1S
            End If

            If PlayHandDirection = "U" Then
                ' Holding the top Play spade is enough on its own from round 5 on, or with a trump
                ' suit and both North and South out of trump; And binds tighter than Or, as in the
                ' declarer rules.
                If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                    ' This validation gate tests PlayRemainingSpadesCount for 13 where the
                    ' declarer rules tested DeclarerRemainingSpadesCount; otherwise it is
                    ' unchanged.
                    If WestLastSuitPlayed = "S" Or PlayRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "S" Or PlayRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

        End If

Next1S:
        ' Heart version of the defender first pass; a trumped heart moves on to clubs at Next2H.
        If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
            If SouthHasTrumpedHearts = "Y" And SouthOutOfTrump = "" Then
                GoTo Next2H
            End If
            If NorthHasTrumpedHearts = "Y" And NorthOutOfTrump = "" Then
                GoTo Next2H
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "H" Or PlayRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "H" Or PlayRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next2H:
        ' Club version of the defender first pass; skipped clubs move on to diamonds at Next2C.
        If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
            If SouthHasTrumpedClubs = "Y" And SouthOutOfTrump = "" Then
                GoTo Next2C
            End If
            If NorthHasTrumpedClubs = "Y" And NorthOutOfTrump = "" Then
                GoTo Next2C
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "C" Or PlayRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "C" Or PlayRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next2C:
        ' Diamond version; skipped diamonds land on Next2D, where the defender second pass starts.
        If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
            If SouthHasTrumpedDiamonds = "Y" And SouthOutOfTrump = "" Then
                GoTo Next2D
            End If
            If NorthHasTrumpedDiamonds = "Y" And NorthOutOfTrump = "" Then
                GoTo Next2D
            End If
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "D" Or PlayRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                    If Not PlayTrumpSuit = "N" And NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Or PlayRound >= 5 Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                    If WestLastSuitPlayed = "D" Or PlayRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next2D:
        ' Second defender pass: the top Play card plus a non-empty Resp from ValidateGoodLead,
        ' with no opponent-trumping skip, so suits skipped in the first pass get another chance.
        If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                    If WestLastSuitPlayed = "S" Or PlayRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    If WestLastSuitPlayed = "S" Or PlayRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                        Resp = ""
                        ValidateGoodLead("S", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next3S2:

        If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                    If WestLastSuitPlayed = "H" Or PlayRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    If WestLastSuitPlayed = "H" Or PlayRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                        Resp = ""
                        ValidateGoodLead("H", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next4H:

        If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                    If WestLastSuitPlayed = "C" Or PlayRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                    If WestLastSuitPlayed = "C" Or PlayRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                        Resp = ""
                        ValidateGoodLead("C", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next4C:

        If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                    If WestLastSuitPlayed = "D" Or PlayRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                    If WestLastSuitPlayed = "D" Or PlayRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                        Resp = ""
                        ValidateGoodLead("D", Resp)
                    End If
                    If Not Resp = "" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next4D:

        ' With North and South both out of trump, a side suit on which both have discarded is led,
        ' in S, H, C, D order, as in the declarer rules.
        If NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" Then

Top21:

            If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
                If NorthHasDiscardedOnSpades = "Y" And SouthHasDiscardedOnSpades = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "s"
                    Exit Sub
                End If
            End If

Top22:
            If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
                If NorthHasDiscardedOnHearts = "Y" And SouthHasDiscardedOnHearts = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "h"
                    Exit Sub
                End If
            End If

Top23:

            If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
                If NorthHasDiscardedOnClubs = "Y" And SouthHasDiscardedOnClubs = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "c"
                    Exit Sub
                End If
            End If

            If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
                If NorthHasDiscardedOnDiamonds = "Y" And SouthHasDiscardedOnDiamonds = "Y" Then
                    Cnt = Cnt + 1
                    OnlySuit = "d"
                    Exit Sub
                End If
            End If

        End If


Next4:

        ' When East won the bid, West returns, in uppercase, the side suit East discarded first.
        ' This requires PlayLead "N", neither North nor South having trumped that suit, and a
        ' non-empty Resp from ValidateGoodLead. Cnt becomes 1.
        If WinningBidder = "E" Then
            If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
                If EastFirstCardSuitDiscard = "S" Then
                    ' Only the first discard is checked in this group; EastSecondCardSuitDiscard
                    ' plays no part.
                    If PlayLead = "N" Then

                        ' An empty flag here means the player is not known to have trumped the
                        ' suit, and both flags must be empty.
                        If NorthHasTrumpedSpades = "" And SouthHasTrumpedSpades = "" Then
                            If WestLastSuitPlayed = "S" Or PlayRemainingSpadesCount = 13 Or WestHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            ' If the gate above was false, Resp is still empty and the suit is
                            ' passed over.
                            If Not Resp = "" Then
                                Cnt = Cnt + 1
                                OnlySuit = "S"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

Next411S:
            If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
                If EastFirstCardSuitDiscard = "H" Then
                    If PlayLead = "N" Then
                        If NorthHasTrumpedHearts = "" And SouthHasTrumpedHearts = "" Then
                            If WestLastSuitPlayed = "H" Or PlayRemainingHeartsCount = 13 Or WestHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Not Resp = "" Then
                                Cnt = Cnt + 1
                                OnlySuit = "H"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

Next411H:
            If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
                If EastFirstCardSuitDiscard = "C" Then
                    If PlayLead = "N" Then
                        If NorthHasTrumpedClubs = "" And SouthHasTrumpedClubs = "" Then
                            If WestLastSuitPlayed = "C" Or PlayRemainingClubsCount = 13 Or WestHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Not Resp = "" Then
                                Cnt = Cnt + 1
                                OnlySuit = "C"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

Next411C:
            If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
                If EastFirstCardSuitDiscard = "D" Then
                    If PlayLead = "N" Then
                        If NorthHasTrumpedDiamonds = "" And SouthHasTrumpedDiamonds = "" Then
                            If WestLastSuitPlayed = "D" Or PlayRemainingDiamondsCount = 13 Or WestHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Not Resp = "" Then
                                Cnt = Cnt + 1
                                OnlySuit = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
        End If

Next411D:

        ' Fallback rules: West returns the first side suit, in S, H, C, D order, in which it holds
        ' the top Play card under "U" or the lowest under "D". No validation is done.
        If Not PlayTrumpSuit = "S" And WestTotalSpadeCount > 0 Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                    Cnt = Cnt + 1

                    ' OnlySuit is still empty here, because every rule that set it has already
                    ' exited. The first match therefore raises Cnt from 0 to 1 and returns.
                    If OnlySuit = "" Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If

            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If

            End If
        End If
Next512:

        If Not PlayTrumpSuit = "H" And WestTotalHeartCount > 0 Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next612:
        If Not PlayTrumpSuit = "C" And WestTotalClubCount > 0 Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
Next712:
        If Not PlayTrumpSuit = "D" And WestTotalDiamondCount > 0 Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Last fallback: with at least two cards in a side suit, West returns it when its top card
        ' equals the second-highest Play value, or its lowest equals the second-lowest under "D".
        ' Cnt becomes 1, as in the fallback above.
        If WestTotalSpadeCount >= 2 And Not PlayTrumpSuit = "S" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If

            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "S"
                        Exit Sub
                    End If
                End If

            End If
        End If

        If WestTotalHeartCount >= 2 And Not PlayTrumpSuit = "H" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If

            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "H"
                        Exit Sub
                    End If
                End If

            End If
        End If

        If WestTotalClubCount >= 2 And Not PlayTrumpSuit = "C" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If

            End If

            If PlayHandDirection = "D" Then
                If WestLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "C"
                        Exit Sub
                    End If
                End If

            End If

        End If

        If WestTotalDiamondCount >= 2 And Not PlayTrumpSuit = "D" Then
            If PlayHandDirection = "U" Then
                If WestHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If

            End If


            If PlayHandDirection = "D" Then
                If WestLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                    Cnt = Cnt + 1
                    If OnlySuit = "" Then
                        OnlySuit = "D"
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' End of the defender path; if nothing matched, OnlySuit is empty and Cnt is 0. The
        ' counting code below runs only in JustCount "F" mode.
        Exit Sub

Next8:

        '''''End of the Added code for The Defenders  
Top25:
        ' Counting mode: for each side suit West holds, add its winners to Cnt; the trump suit is
        ' left out. The two branches differ only in the full-length count they compare with: the
        ' Declarer count for a declaring West, the Play count otherwise.
        If WestTotalSpadeCount > 0 And Not PlayTrumpSuit = "S" Then
            If WinningBidder = "W" Then
                ' Full-length case. For example, DeclarerRemainingSpadesCount 4 with West holding
                ' 4 spades adds all 4, and no top-card test is made.
                If DeclarerRemainingSpadesCount = WestTotalSpadeCount Then
                    Cnt = Cnt + WestTotalSpadeCount
                Else
                    ' Otherwise only top cards count. Under "U" West's highest spade must equal
                    ' the Play highest, and under "D" its lowest must equal the Play lowest. Any
                    ' other direction adds nothing.
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            ' The second card counts only after the first. Holding the two top
                            ' Play spades adds 2; holding the top one but not the second adds 1;
                            ' holding the second without the first adds 0.
                            If WestSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                ' For a defending West, a suit counts in full when PlayRemainingSpadesCount equals
                ' West's spade count; 3 and 3, for example, adds 3.
                If PlayRemainingSpadesCount = WestTotalSpadeCount And WestTotalSpadeCount > 0 Then
                    Cnt = Cnt + WestTotalSpadeCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If


Top26:
        ' Heart version of the per-suit count. All four suits add to the same Cnt, so the result
        ' is the sum over the side suits.
        If WestTotalHeartCount > 0 And Not PlayTrumpSuit = "H" Then
            If WinningBidder = "W" Then
                If DeclarerRemainingHeartsCount = WestTotalHeartCount Then
                    Cnt = Cnt + WestTotalHeartCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                If PlayRemainingHeartsCount = WestTotalHeartCount And WestTotalHeartCount > 0 Then
                    Cnt = Cnt + WestTotalHeartCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

Top27:
        ' Club version of the per-suit count, with the same full-length and top-card cases.
        If WestTotalClubCount > 0 And Not PlayTrumpSuit = "C" Then
            If WinningBidder = "W" Then
                If DeclarerRemainingClubsCount = WestTotalClubCount Then
                    Cnt = Cnt + WestTotalClubCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                If PlayRemainingClubsCount = WestTotalClubCount And WestTotalClubCount > 0 Then
                    Cnt = Cnt + WestTotalClubCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

Top28:
        ' Diamond version of the per-suit count; the gap counting below adds to the total built
        ' here.
        If WestTotalDiamondCount > 0 And Not PlayTrumpSuit = "D" Then
            If WinningBidder = "W" Then
                If DeclarerRemainingDiamondsCount = WestTotalDiamondCount Then
                    Cnt = Cnt + WestTotalDiamondCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                If PlayRemainingDiamondsCount = WestTotalDiamondCount And WestTotalDiamondCount > 0 Then
                    Cnt = Cnt + WestTotalDiamondCount
                Else
                    If PlayHandDirection = "U" Then
                        If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If WestSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If WestSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If




Top19:

        ' Gap counting against the Declarer values runs only for a declaring West; any other
        ' bidder goes to Top20, which uses the Play values.
        If Not WinningBidder = "W" Then
            GoTo Top20
        End If

        ' A suit needs at least two West cards and must not be trump.
        If WestTotalSpadeCount > 1 And Not PlayTrumpSuit = "S" Then
            ' A suit already counted in full at Top25, where DeclarerRemainingSpadesCount equals
            ' West's count, is left out here so it is not counted twice.
            If Not DeclarerRemainingSpadesCount = WestTotalSpadeCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                        ' Both of West's top two cards must match the declarer's top two. At most 1
                        ' is added for the pair, then GapCount for the rest of the suit.
                        If WestSecondHighestRemainingSpadeValue = DeclarerSecondHighestRemainingSpadeValue Then 'No Gap in the Top Cards
                            ' When the pair is also the top two outstanding cards, Top25 has
                            ' already added 2 for it, so only GapCount is added here.
                            If Not (WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue And WestSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue) Then
                                ' Worked example: West's top two spades match the declarer's top
                                ' two, and only the first also matches the Play top card. Top25
                                ' added 1, this adds 1, giving 2 before GapCount.
                                Cnt = Cnt + 1
                            End If
                            ' GapCount is requested only for three or more spades, because with
                            ' exactly two the matched pair is the whole suit.
                            If WestTotalSpadeCount > 2 Then ' Compute Gaps after ignoring the top two cards.
                                WestWinnerGapCount("S", WestSecondHighestRemainingSpadeValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                ' Under "D" the same test uses the lowest and second-lowest values, and GapCount
                ' is computed from West's second-lowest spade.
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                        If WestSecondLowestRemainingSpadeValue = DeclarerSecondLowestRemainingSpadeValue Then 'No Gap in the Top Cards
                            If Not (WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue And WestSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalSpadeCount > 2 Then
                                WestWinnerGapCount("S", WestSecondLowestRemainingSpadeValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Heart version of the declarer gap count, with the same full-length exclusion and the
        ' same single extra winner for the pair.
        If WestTotalHeartCount > 1 And Not PlayTrumpSuit = "H" Then
            If Not DeclarerRemainingHeartsCount = WestTotalHeartCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                        If WestSecondHighestRemainingHeartValue = DeclarerSecondHighestRemainingHeartValue Then 'No Gap in the top Cards
                            If Not (WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue And WestSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalHeartCount > 2 Then
                                WestWinnerGapCount("H", WestSecondHighestRemainingHeartValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                        If WestSecondLowestRemainingHeartValue = DeclarerSecondLowestRemainingHeartValue Then 'No Gap in the top Cards
                            If Not (WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue And WestSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalHeartCount > 2 Then
                                WestWinnerGapCount("H", WestSecondLowestRemainingHeartValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Club version of the declarer gap count.
        If WestTotalClubCount > 1 And Not PlayTrumpSuit = "C" Then
            If Not DeclarerRemainingClubsCount = WestTotalClubCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                        If WestSecondHighestRemainingClubValue = DeclarerSecondHighestRemainingClubValue Then 'No Gap in the top Club cards
                            If Not (WestHighestRemainingClubValue = PlayHighestRemainingClubValue And WestSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalClubCount > 2 Then
                                WestWinnerGapCount("C", WestSecondHighestRemainingClubValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                        If WestSecondLowestRemainingClubValue = DeclarerSecondLowestRemainingClubValue Then 'No Gap in the top Club cards
                            If Not (WestLowestRemainingClubValue = PlayLowestRemainingClubValue And WestSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalClubCount > 2 Then
                                WestWinnerGapCount("C", WestSecondLowestRemainingClubValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Diamond version; after it, a declaring West jumps past the defender gap counting at
        ' Top20.
        If WestTotalDiamondCount > 1 And Not PlayTrumpSuit = "D" Then
            If Not DeclarerRemainingDiamondsCount = WestTotalDiamondCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                        If WestSecondHighestRemainingDiamondValue = DeclarerSecondHighestRemainingDiamondValue Then 'No gap in the top Diamond cards
                            If Not (WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue And WestSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalDiamondCount > 2 Then
                                WestWinnerGapCount("D", WestSecondHighestRemainingDiamondValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                        If WestSecondLowestRemainingDiamondValue = DeclarerSecondLowestRemainingDiamondValue Then 'No gap in the top Diamond cards
                            If Not (WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue And WestSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue) Then
                                Cnt = Cnt + 1
                            End If
                            If WestTotalDiamondCount > 2 Then
                                WestWinnerGapCount("D", WestSecondLowestRemainingDiamondValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

Top20:

        ' A declaring West has already had its gap counting above, so it jumps past the defender
        ' version to the end of the method.
        If WinningBidder = "W" Then
            GoTo Top24
        End If

        ' Defender gap counting for spades, against the Play values. Top25 has already added 2 for
        ' the top pair, so only GapCount is added here.
        If WestTotalSpadeCount > 1 And Not PlayTrumpSuit = "S" Then
            ' This uses the same exclusion as the declarer version: a suit counted in full at
            ' Top25, where PlayRemainingSpadesCount equals West's count, is skipped.
            If Not PlayRemainingSpadesCount = WestTotalSpadeCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                        If WestSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then 'No Gap in the Top Cards
                            If WestTotalSpadeCount > 2 Then ' Compute Gaps after ignoring the top two cards.
                                WestWinnerGapCount("S", WestSecondHighestRemainingSpadeValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                        If WestSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then 'No Gap in the Top Cards
                            If WestTotalSpadeCount > 2 Then
                                WestWinnerGapCount("S", WestSecondLowestRemainingSpadeValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Heart version of the defender gap count; a suit with only two hearts adds nothing here
        ' beyond Top25's count.
        If WestTotalHeartCount > 1 And Not PlayTrumpSuit = "H" Then
            If Not PlayRemainingHeartsCount = WestTotalHeartCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                        If WestSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then 'No Gap in the top Cards
                            If WestTotalHeartCount > 2 Then
                                WestWinnerGapCount("H", WestSecondHighestRemainingHeartValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                        If WestSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then 'No Gap in the top Cards
                            If WestTotalHeartCount > 2 Then
                                WestWinnerGapCount("H", WestSecondLowestRemainingHeartValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If WestTotalClubCount > 1 And Not PlayTrumpSuit = "C" Then
            If Not PlayRemainingClubsCount = WestTotalClubCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                        If WestSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then 'No Gap in the top Club cards
                            If WestTotalClubCount > 2 Then
                                WestWinnerGapCount("C", WestSecondHighestRemainingClubValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                        If WestSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then 'No Gap in the top Club cards
                            If WestTotalClubCount > 2 Then
                                WestWinnerGapCount("C", WestSecondLowestRemainingClubValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

        If WestTotalDiamondCount > 1 And Not PlayTrumpSuit = "D" Then
            If Not PlayRemainingDiamondsCount = WestTotalDiamondCount Then
                If PlayHandDirection = "U" Then
                    If WestHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                        If WestSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then 'No gap in the top Diamond cards
                            If WestTotalDiamondCount > 2 Then
                                WestWinnerGapCount("D", WestSecondHighestRemainingDiamondValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If WestLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                        If WestSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then 'No gap in the top Diamond cards
                            If WestTotalDiamondCount > 2 Then
                                WestWinnerGapCount("D", WestSecondLowestRemainingDiamondValue, GapCount)
                                Cnt = Cnt + GapCount
                            End If
                        End If
                    End If
                End If
            End If
        End If

' A declaring West in counting mode reaches this point by the jump from Top20. Other bidders in
' counting mode reach it by falling through the defender gap counting, while lead mode always
' returns earlier.
Top24:
    End Sub


End Module
