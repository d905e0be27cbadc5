' Picks one suit for North, or counts North's top-ranking cards, using hand and play state held in
' DataVariables, and returns both results through the ByRef parameters Cnt and OnlySuit. Unless
' TypeCount is "F", a long first-match chain runs: each test either sets OnlySuit to one suit
' letter, upper or lower case, with Cnt at 0 or 1 and leaves at once, or falls through, while GoTo
' labels jump past groups whose conditions fail. If no test matches, the chain ends with Cnt 0 and
' OnlySuit empty. With "F" the chain is skipped and Cnt becomes a running total over the side
' suits. ValidateGoodLead reports through Resp and NorthWinnerGapCount through GapCount, and each
' result is read right after its call.
Partial Module NorthSharedCode

    ''' <summary>
    ''' Cnt and OnlySuit act only as outputs: both are overwritten on entry, so whatever the caller
    ''' passes in is lost. TypeCount is read but never changed. In the chain Cnt never goes above 1,
    ''' because every increment there starts from 0 and is followed by Exit Sub. Only the "F" mode
    ''' can return larger counts, since there the additions pile up across suits.
    ''' </summary>
    Public Sub NorthCountMyWinners(ByRef Cnt As Integer, ByRef OnlySuit As String, ByRef TypeCount As String)

        ' Holds whatever NorthWinnerGapCount leaves after each of its calls in counting mode. It
        ' starts at 0 for each call of this method, and this method never clears it between those
        ' calls, so each addition uses the value present right after the latest call.
        Dim GapCount As Integer = 0

        ' Reset because the counting mode adds into Cnt and the chain increments it. Without this,
        ' a value left by the caller would be added to the result.
        Cnt = 0
        OnlySuit = ""
        ' Resp is declared outside this method and carries ValidateGoodLead's answer. Every later
        ' test reads a non-empty Resp as acceptance, including tests in blocks that did not call
        ' ValidateGoodLead on this pass. Clearing it here keeps a value left from an earlier run
        ' from choosing a suit without a check.
        Resp = ""

        ' Only "F" takes the empty Then branch and falls through to the counting code after End
        ' If. Every other value, including an empty string, enters the chain, which always ends in
        ' Exit Sub, so the two modes never run in the same call.
        If TypeCount = "F" Then
        Else
            ' These four tests catch a hand that holds cards in a single suit: when the other
            ' three counts are zero, that suit is returned with Cnt 1. They run in the order D, S,
            ' H, C, so a hand with no cards in any suit meets the first test and returns "D".
            If DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Cnt = 1
                OnlySuit = "D"
                Exit Sub
            End If

            If DataVariables.NorthTotalDiamondCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Cnt = 1
                OnlySuit = "S"
                Exit Sub
            End If

            If DataVariables.NorthTotalDiamondCount = 0 And DataVariables.NorthTotalSpadeCount = 0 And DataVariables.NorthTotalClubCount = 0 Then
                Cnt = 1
                OnlySuit = "H"
                Exit Sub
            End If

            If DataVariables.NorthTotalDiamondCount = 0 And DataVariables.NorthTotalHeartCount = 0 And DataVariables.NorthTotalSpadeCount = 0 Then
                Cnt = 1
                OnlySuit = "C"
                Exit Sub
            End If

            ' With no trumps left in play, the declarer's first lead suit is returned if North
            ' still holds it, and only after that the second lead suit. Example: first lead "H"
            ' with North out of hearts and second lead "C" with North holding two clubs gives Cnt
            ' 1 and "C". If neither applies, control continues, and the guards below send it
            ' straight to Skip00.
            If DataVariables.PlayRemainingTrumpCount = 0 Then
                If (DataVariables.DeclarerFirstLeadSuit = "S" And DataVariables.NorthTotalSpadeCount > 0) Then
                    Cnt = 1
                    OnlySuit = "S"
                    Exit Sub
                End If

                If (DataVariables.DeclarerFirstLeadSuit = "H" And DataVariables.NorthTotalHeartCount > 0) Then
                    Cnt = 1
                    OnlySuit = "H"
                    Exit Sub
                End If

                If (DataVariables.DeclarerFirstLeadSuit = "C" And DataVariables.NorthTotalClubCount > 0) Then
                    Cnt = 1
                    OnlySuit = "C"
                    Exit Sub
                End If

                If (DataVariables.DeclarerFirstLeadSuit = "D" And DataVariables.NorthTotalDiamondCount > 0) Then
                    Cnt = 1
                    OnlySuit = "D"
                    Exit Sub
                End If

                ' The second lead suit is tried only after all four first-lead tests have failed.
                ' When North holds both suits, a first-lead match therefore always wins.
                If (DataVariables.DeclarerSecondLeadSuit = "S" And DataVariables.NorthTotalSpadeCount > 0) Then
                    Cnt = 1
                    OnlySuit = "S"
                    Exit Sub
                End If

                If (DataVariables.DeclarerSecondLeadSuit = "H" And DataVariables.NorthTotalHeartCount > 0) Then
                    Cnt = 1
                    OnlySuit = "H"
                    Exit Sub
                End If

                If (DataVariables.DeclarerSecondLeadSuit = "C" And DataVariables.NorthTotalClubCount > 0) Then
                    Cnt = 1
                    OnlySuit = "C"
                    Exit Sub
                End If

                If (DataVariables.DeclarerSecondLeadSuit = "D" And DataVariables.NorthTotalDiamondCount > 0) Then
                    Cnt = 1
                    OnlySuit = "D"
                    Exit Sub
                End If
            End If

            ' Empty Then branches act as guards here. The trump-holding groups down to Skip00 run
            ' only when East and West are not both marked "Y" for out of trump and trumps remain
            ' in play. The groups up to the GoTo Skip00 jumps also need WinningBidder "N". A
            ' failed guard lands at Skip00 with nothing changed.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
            Else
                If DataVariables.PlayRemainingTrumpCount = 0 Then
                Else
                    If DataVariables.WinningBidder <> "N" Then
                    Else
                        ' Inside this branch WinningBidder is already "N", so the bidder test
                        ' further down reduces to PlayRound below 4. The group applies when the
                        ' declarer has more than two trumps left and North holds either one spade
                        ' or exactly as many spades as the declarer's remaining trumps. With 3
                        ' declarer trumps, for example, North must hold 1 or 3. Once entered, the
                        ' group leaves by one of its exits or by the jump to Skip00.
                        If DataVariables.PlayTrumpSuit = "S" And DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalSpadeCount = 1 Or DataVariables.NorthTotalSpadeCount = DataVariables.DeclarerRemainingTrumpCount) Then
                            If DataVariables.PlayHandDirection = "U" Then
                                ' North's highest spade is matched against the declarer's
                                ' second-highest spade, not the highest. On a match the lowercase
                                ' letter is returned and Cnt stays 0.
                                If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerSecondHighestRemainingSpadeValue Then
                                    OnlySuit = "s"
                                    Exit Sub
                                End If
                            End If

                            ' The "D" direction repeats the test at the low end, pairing North's
                            ' lowest spade with the declarer's second-lowest. A PlayHandDirection
                            ' that is neither "U" nor "D" passes over both tests.
                            If DataVariables.PlayHandDirection = "D" Then
                                If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerSecondLowestRemainingSpadeValue Then
                                    OnlySuit = "s"
                                    Exit Sub
                                End If
                            End If

                            ' Reached when neither card comparison returned. In the first three
                            ' rounds the uppercase letter is returned with Cnt left at 0, unlike
                            ' the single-suit returns near the top, which set it to 1.
                            If DataVariables.WinningBidder = "N" And DataVariables.PlayRound < 4 Then
                                OnlySuit = "S"
                                Exit Sub
                            End If

                            ' From round 4 on, this jump skips the remaining trump groups and the
                            ' South-bidder test and resumes at the Skip00 checks.
                            GoTo Skip00

                        End If

                        ' Hearts as trump follow the same pattern, with heart values and the
                        ' letters "h" and "H". Because PlayTrumpSuit holds one letter, at most one
                        ' of these four trump groups can be entered.
                        If DataVariables.PlayTrumpSuit = "H" And DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalHeartCount = 1 Or DataVariables.NorthTotalHeartCount = DataVariables.DeclarerRemainingTrumpCount) Then
                            If DataVariables.PlayHandDirection = "U" Then
                                If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerSecondHighestRemainingHeartValue Then
                                    OnlySuit = "h"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.PlayHandDirection = "D" Then
                                If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerSecondLowestRemainingHeartValue Then
                                    OnlySuit = "h"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.WinningBidder = "N" And DataVariables.PlayRound < 4 Then
                                OnlySuit = "H"
                                Exit Sub
                            End If

                            GoTo Skip00

                        End If

                        ' Clubs as trump. Example: a declarer with 4 trumps and North with 4 clubs
                        ' pass the size test. North with 2 clubs fails it, and with clubs trump
                        ' the diamond group that follows fails too.
                        If DataVariables.PlayTrumpSuit = "C" And DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalClubCount = 1 Or DataVariables.NorthTotalClubCount = DataVariables.DeclarerRemainingTrumpCount) Then
                            If DataVariables.PlayHandDirection = "U" Then
                                If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerSecondHighestRemainingClubValue Then
                                    OnlySuit = "c"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.PlayHandDirection = "D" Then
                                If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerSecondLowestRemainingClubValue Then
                                    OnlySuit = "c"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.WinningBidder = "N" And DataVariables.PlayRound < 4 Then
                                OnlySuit = "C"
                                Exit Sub
                            End If

                            GoTo Skip00

                        End If

                        ' Diamonds as trump. Example with direction "D": if North's lowest diamond
                        ' equals the declarer's second-lowest diamond, "d" is returned with Cnt 0.
                        ' Otherwise "D" is returned before round 4, also with Cnt 0.
                        If DataVariables.PlayTrumpSuit = "D" And DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalDiamondCount = 1 Or DataVariables.NorthTotalDiamondCount = DataVariables.DeclarerRemainingTrumpCount) Then
                            If DataVariables.PlayHandDirection = "U" Then
                                If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerSecondHighestRemainingDiamondValue Then
                                    OnlySuit = "d"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.PlayHandDirection = "D" Then
                                If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerSecondLowestRemainingDiamondValue Then
                                    OnlySuit = "d"
                                    Exit Sub
                                End If
                            End If

                            If DataVariables.WinningBidder = "N" And DataVariables.PlayRound < 4 Then
                                OnlySuit = "D"
                                Exit Sub
                            End If

                            GoTo Skip00

                        End If

                        If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit = "S" Then
                            If DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalSpadeCount = 1 Or DataVariables.NorthTotalSpadeCount = DataVariables.DeclarerRemainingTrumpCount) Then
                                If DataVariables.PlayHandDirection = "U" Then
                                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                                        OnlySuit = "s"
                                        Exit Sub
                                    Else
                                        Cnt = 1
                                        OnlySuit = "S"
                                        Exit Sub
                                    End If
                                End If

                                If DataVariables.PlayHandDirection = "D" Then
                                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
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

                        If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit = "H" Then
                            If DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalHeartCount = 1 Or DataVariables.NorthTotalHeartCount = DataVariables.DeclarerRemainingTrumpCount) Then
                                If DataVariables.PlayHandDirection = "U" Then
                                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                                        OnlySuit = "h"
                                        Exit Sub
                                    Else
                                        Cnt = 1
                                        OnlySuit = "H"
                                        Exit Sub
                                    End If
                                End If

                                If DataVariables.PlayHandDirection = "D" Then
                                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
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

                        If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit = "C" Then
                            If DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalClubCount = 1 Or DataVariables.NorthTotalClubCount = DataVariables.DeclarerRemainingTrumpCount) Then
                                If DataVariables.PlayHandDirection = "U" Then
                                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                                        OnlySuit = "c"
                                        Exit Sub
                                    Else
                                        Cnt = 1
                                        OnlySuit = "C"
                                        Exit Sub
                                    End If
                                End If

                                If DataVariables.PlayHandDirection = "D" Then
                                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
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

                        If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit = "D" Then
                            If DataVariables.DeclarerRemainingTrumpCount > 2 And (DataVariables.NorthTotalDiamondCount = 1 Or DataVariables.NorthTotalDiamondCount = DataVariables.DeclarerRemainingTrumpCount) Then
                                If DataVariables.PlayHandDirection = "U" Then
                                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                                        OnlySuit = "d"
                                        Exit Sub
                                    Else
                                        Cnt = 1
                                        OnlySuit = "D"
                                        Exit Sub
                                    End If
                                End If

                                If DataVariables.PlayHandDirection = "D" Then
                                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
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
                    End If

                    ' Reached inside the guards above for any WinningBidder, but it acts only for
                    ' "S" in the first three rounds. The East/West test needs just one of the two
                    ' markers to be empty, so it fails when both hold any value.
                    If DataVariables.WinningBidder = "S" And DataVariables.PlayRound < 4 Then
                        If DataVariables.EastOutOfTrump = "" Or DataVariables.WestOutOfTrump = "" Then
                            ' Any card in the trump suit is enough here. With hearts trump and
                            ' North holding one heart, "h" is returned with Cnt 0. If North holds
                            ' no trump, control falls through to Skip00.
                            If DataVariables.PlayTrumpSuit = "S" And Not DataVariables.NorthTotalSpadeCount = 0 Then
                                OnlySuit = "s"
                                Exit Sub
                            End If

                            If DataVariables.PlayTrumpSuit = "H" And Not DataVariables.NorthTotalHeartCount = 0 Then
                                OnlySuit = "h"
                                Exit Sub
                            End If

                            If DataVariables.PlayTrumpSuit = "C" And Not DataVariables.NorthTotalClubCount = 0 Then
                                OnlySuit = "c"
                                Exit Sub
                            End If

                            If DataVariables.PlayTrumpSuit = "D" And Not DataVariables.NorthTotalDiamondCount = 0 Then
                                OnlySuit = "d"
                                Exit Sub
                            End If
                        End If

                    End If
                End If
            End If

' Every route into this label arrives with Cnt 0 and with OnlySuit and Resp still empty, whether
' it came by falling through the guards or by a GoTo jump. The tests from here on therefore do not
' depend on the route taken.
Skip00:

            ' With South as winning bidder and spades trump, North holding two or more trumps
            ' returns "S" with Cnt 1 unless one of the two escapes applies. Both escapes jump to
            ' Skip01, past the other trump groups, which could not match anyway because only one
            ' suit is trump.
            If DataVariables.PlayTrumpSuit = "S" And DataVariables.WinningBidder = "S" And DataVariables.NorthTotalSpadeCount > 1 Then
                ' First escape: East must be out of trump or marked as having discarded on spades,
                ' and West must pass the same test. Because the West check sits inside the East
                ' check, one side alone does not qualify.
                If DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnSpades = "Y" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnSpades = "Y" Then
                        GoTo Skip01
                    End If
                End If
                ' Second escape: North holds all but one of the trumps in play and South is not
                ' marked out of trump. Example: North has 3 spades, PlayRemainingTrumpCount is 4
                ' and SouthOutOfTrump is empty, so 3 + 1 = 4 and the jump is taken. With
                ' SouthOutOfTrump "Y", "S" is returned instead.
                If DataVariables.NorthTotalSpadeCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.SouthOutOfTrump = "" Then
                    GoTo Skip01
                End If
                Cnt = 1
                OnlySuit = "S"
                Exit Sub
            End If

            ' Hearts version. Example: North has 2 hearts, 5 trumps are in play, and East is out
            ' of trump but West is neither out nor marked as discarding on hearts. The first
            ' escape fails and 2 + 1 is not 5, so "H" is returned with Cnt 1.
            If DataVariables.PlayTrumpSuit = "H" And DataVariables.WinningBidder = "S" And DataVariables.NorthTotalHeartCount > 1 Then
                If DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnHearts = "Y" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnHearts = "Y" Then
                        GoTo Skip01
                    End If
                End If
                If DataVariables.NorthTotalHeartCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.SouthOutOfTrump = "" Then
                    GoTo Skip01
                End If
                Cnt = 1
                OnlySuit = "H"
                Exit Sub
            End If

            ' Clubs version. A single club fails the count test at the top, so North holding one
            ' club as trump is never returned here, and the chain goes on to Skip01 with Cnt 0.
            If DataVariables.PlayTrumpSuit = "C" And DataVariables.WinningBidder = "S" And DataVariables.NorthTotalClubCount > 1 Then
                If DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnClubs = "Y" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnClubs = "Y" Then
                        GoTo Skip01
                    End If
                End If
                If DataVariables.NorthTotalClubCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.SouthOutOfTrump = "" Then
                    GoTo Skip01
                End If
                Cnt = 1
                OnlySuit = "C"
                Exit Sub
            End If

            If DataVariables.PlayTrumpSuit = "D" And DataVariables.WinningBidder = "S" And DataVariables.NorthTotalDiamondCount > 1 Then
                If DataVariables.EastOutOfTrump = "Y" Or DataVariables.EastHasDiscardedOnDiamonds = "Y" Then
                    If DataVariables.WestOutOfTrump = "Y" Or DataVariables.WestHasDiscardedOnDiamonds = "Y" Then
                        GoTo Skip01
                    End If
                End If
                ' Diamonds version of the second escape: North has 4 diamonds, 5 trumps are in
                ' play and SouthOutOfTrump is empty, so 4 + 1 = 5 and the jump is taken.
                If DataVariables.NorthTotalDiamondCount + 1 = DataVariables.PlayRemainingTrumpCount And DataVariables.SouthOutOfTrump = "" Then
                    GoTo Skip01
                End If
                Cnt = 1
                OnlySuit = "D"
                Exit Sub
            End If

' Past this label the chain splits on WinningBidder. "N" runs tests against the declarer's cards
' and ends at its own Exit Sub. Any other value skips that branch and runs the same kinds of tests
' against the cards still in play.
Skip01:

            If DataVariables.WinningBidder <> "N" Then
            Else
                ' For each side suit North holds, North's end card is compared with the
                ' declarer's. The <> test leaves out the trump suit, and when PlayTrumpSuit is "N"
                ' no suit is left out. The two GoTo tests drop the suit when West or East has
                ' trumped it and that side's out-of-trump marker is still empty.
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.WestHasTrumpedSpades = "Y" And DataVariables.WestOutOfTrump = "" Then
                        GoTo Skip02
                    End If

                    If DataVariables.EastHasTrumpedSpades = "Y" And DataVariables.EastOutOfTrump = "" Then
                        GoTo Skip02
                    End If

                    ' Direction "U" compares the highest spades. On a match the suit is taken
                    ' outright when there is a trump suit and both East and West are out of trump,
                    ' or from round 5 on. Otherwise ValidateGoodLead decides.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                            ' And binds tighter than Or, so this reads (trump not "N" And East out
                            ' And West out) Or PlayRound >= 5. Example: in round 5 the suit is
                            ' taken even while East still holds trumps. In round 3 with
                            ' PlayTrumpSuit "N" the first part can never be true, so only
                            ' ValidateGoodLead can accept.
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            Else
                                ' ValidateGoodLead is consulted only when North last played
                                ' spades, the declarer's remaining spade count equals 13, or North
                                ' has led spades before. If none of these holds, no call is made
                                ' and Resp stays empty, so the suit is not chosen here.
                                If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("S", Resp)
                                End If
                                ' Resp can only be non-empty here from this block's own call. It
                                ' was cleared at the start, and any earlier non-empty answer ended
                                ' the method at once.
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "s"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' The "D" side uses lowest values with the same shortcut and the same
                    ' ValidateGoodLead fallback. PlayHandDirection holds one value, so only one of
                    ' the two direction blocks can run and a suit is checked at most once here.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("S", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "s"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

' Target of the spade group's trumped-suit jumps. Resp is empty here whether a jump or the
' fall-through brought control in.
Skip02:

                ' Hearts version. Example: West has trumped hearts and WestOutOfTrump is empty, so
                ' the heart group is skipped even if North holds the top heart. With
                ' WestOutOfTrump "Y", the same hand is checked.
                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.WestHasTrumpedHearts = "Y" And DataVariables.WestOutOfTrump = "" Then
                        GoTo Skip03
                    End If

                    If DataVariables.EastHasTrumpedHearts = "Y" And DataVariables.EastOutOfTrump = "" Then
                        GoTo Skip03
                    End If

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            Else
                                ' Any of three triggers starts a ValidateGoodLead call for hearts:
                                ' North last played hearts, the declarer's remaining heart count
                                ' is 13, or North has led hearts. Example: North last played
                                ' clubs, has never led hearts and the count is below 13, so no
                                ' call is made and hearts are passed over.
                                If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("H", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "h"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("H", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "h"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

' Target of the heart group's jumps. The club group follows with Resp empty.
Skip03:

                ' Clubs version of the same test. When PlayTrumpSuit is "C" the whole group is
                ' skipped, so clubs are considered here only as a side suit.
                If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.WestHasTrumpedClubs = "Y" And DataVariables.WestOutOfTrump = "" Then
                        GoTo Skip04
                    End If

                    If DataVariables.EastHasTrumpedClubs = "Y" And DataVariables.EastOutOfTrump = "" Then
                        GoTo Skip04
                    End If

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            End If

                            ' Example: North's highest club equals the declarer's, PlayRound is 2
                            ' and East still holds trump, so the shortcut fails. A
                            ' ValidateGoodLead call then decides, provided one of its three
                            ' triggers holds.
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("C", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "c"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("C", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "c"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

' Target of the club group's jumps. The diamond group follows with Resp empty.
Skip04:

                ' Diamonds version. Example with direction "D": North's lowest diamond equals the
                ' declarer's lowest, both East and West are out of trump and spades are trump, so
                ' "d" is returned with Cnt 1 whatever the round.
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.WestHasTrumpedDiamonds = "Y" And DataVariables.WestOutOfTrump = "" Then
                        GoTo Skip05
                    End If

                    If DataVariables.EastHasTrumpedDiamonds = "Y" And DataVariables.EastOutOfTrump = "" Then
                        GoTo Skip05
                    End If

                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("D", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "d"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                            If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            Else
                                If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                    Resp = ""
                                    ValidateGoodLead("D", Resp)
                                End If
                                If Resp = "" Then
                                Else
                                    Cnt = Cnt + 1
                                    OnlySuit = "d"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If

' Second pass over the four side suits, with no trumped-suit jumps and no round or out-of-trump
' shortcut. A suit dropped earlier because East or West had trumped it can still be returned here,
' but only when ValidateGoodLead sets Resp.
Skip05:

                ' Spades in the second pass. A match still needs North's end card to equal the
                ' declarer's, in the direction given by PlayHandDirection.
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                            If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            ' Resp is empty here unless the call just above set it, because a
                            ' non-empty answer from any earlier call would already have ended the
                            ' method.
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                            If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.DeclarerRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Hearts in the second pass, with the same three triggers for calling
                ' ValidateGoodLead.
                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                            If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                            If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.DeclarerRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Clubs in the second pass. A clubs trump leaves this group out.
                If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                            If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                            If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.DeclarerRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Diamonds in the second pass, the last of the four before the discard test.
                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                            If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                            If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.DeclarerRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' When both East and West are out of trump, a side suit North holds on which both
                ' have discarded is returned in lowercase with Cnt 1, even when North does not
                ' hold its top card. Suits are tried in the order spades, hearts, clubs, diamonds,
                ' so if hearts and clubs both qualify, "h" is returned.
                If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                    If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                        If DataVariables.EastHasDiscardedOnSpades = "Y" And DataVariables.WestHasDiscardedOnSpades = "Y" Then
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If

                    If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                        If DataVariables.EastHasDiscardedOnHearts = "Y" And DataVariables.WestHasDiscardedOnHearts = "Y" Then
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If

                    If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                        If DataVariables.EastHasDiscardedOnClubs = "Y" And DataVariables.WestHasDiscardedOnClubs = "Y" Then
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If

                    If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                        If DataVariables.EastHasDiscardedOnDiamonds = "Y" And DataVariables.WestHasDiscardedOnDiamonds = "Y" Then
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If

                ' End of the "N" branch: when nothing matched, Cnt is 0 and OnlySuit is empty. The
                ' play-based tests below therefore run only for other WinningBidder values.
                Exit Sub
            End If

            ' Same shape as the "N" tests after Skip01, but North's end card is compared with the
            ' highest or lowest card still in play, the Play values, instead of the declarer's.
            ' The 13-count trigger uses PlayRemainingSpadesCount.
            If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.WestHasTrumpedSpades = "Y" And DataVariables.WestOutOfTrump = "" Then
                    GoTo Skip06
                End If

                If DataVariables.EastHasTrumpedSpades = "Y" And DataVariables.EastOutOfTrump = "" Then
                    GoTo Skip06
                End If

                If DataVariables.PlayHandDirection = "U" Then
                    ' Example: with direction "U", North's highest spade is the highest in play
                    ' and PlayRound is 6, so "s" is returned with Cnt 1 without asking
                    ' ValidateGoodLead.
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            End If
                        End If
                    End If

                    ' And binds tighter than Or, so the test is first discard spades Or (second
                    ' discard spades And WinningBidder "S"). A first discard of spades counts for
                    ' any bidder, a second discard only when South bid. When the test holds,
                    ' North's highest spade must be the second-highest in play, one place below
                    ' the top card tested just above.
                    If DataVariables.SouthFirstCardSuitDiscard = "S" Or DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.WinningBidder = "S" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "s"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Low-end form of the discard test. It pairs North's lowest spade with the
                ' second-lowest in play and uses the same Or/And grouping.
                If DataVariables.SouthFirstCardSuitDiscard = "S" Or DataVariables.SouthSecondCardSuitDiscard = "S" And DataVariables.WinningBidder = "S" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If
            End If

' Target of the spade group's trumped-suit jumps on this branch. The heart group starts with Resp
' empty.
Skip06:

            ' Hearts against the cards in play. Example: East has trumped hearts but is marked "Y"
            ' for out of trump, so the jump is not taken and the heart tests run.
            If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.WestHasTrumpedHearts = "Y" And DataVariables.WestOutOfTrump = "" Then
                    GoTo Skip07
                End If

                If DataVariables.EastHasTrumpedHearts = "Y" And DataVariables.EastOutOfTrump = "" Then
                    GoTo Skip07
                End If

                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Example of the grouping: first discard empty, second discard "H" and a
                    ' WinningBidder other than "S" give False Or (True And False), which is False,
                    ' so this test is skipped. With a first discard of "H", it passes for any
                    ' bidder.
                    If DataVariables.SouthFirstCardSuitDiscard = "H" Or DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.WinningBidder = "S" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "h"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.SouthFirstCardSuitDiscard = "H" Or DataVariables.SouthSecondCardSuitDiscard = "H" And DataVariables.WinningBidder = "S" Then
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If
            End If

' Target of the heart group's jumps.
Skip07:

            ' Clubs against the cards in play. With clubs trump the group is skipped, and its
            ' jumps send control to Skip08.
            If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.WestHasTrumpedClubs = "Y" And DataVariables.WestOutOfTrump = "" Then
                    GoTo Skip08
                End If

                If DataVariables.EastHasTrumpedClubs = "Y" And DataVariables.EastOutOfTrump = "" Then
                    GoTo Skip08
                End If

                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If

                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Example: South's first discard was clubs and North's highest club is the
                    ' second-highest club in play, so "c" is returned with Cnt 1 whatever the
                    ' round or trump state.
                    If DataVariables.SouthFirstCardSuitDiscard = "C" Or DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.WinningBidder = "S" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "c"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.SouthFirstCardSuitDiscard = "C" Or DataVariables.SouthSecondCardSuitDiscard = "C" And DataVariables.WinningBidder = "S" Then
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If
            End If

' Target of the club group's jumps.
Skip08:

            ' Diamonds against the cards in play, the last suit in this pass. Its jumps land at
            ' Skip09.
            If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.WestHasTrumpedDiamonds = "Y" And DataVariables.WestOutOfTrump = "" Then
                    GoTo Skip09
                End If

                If DataVariables.EastHasTrumpedDiamonds = "Y" And DataVariables.EastOutOfTrump = "" Then
                    GoTo Skip09
                End If

                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Example: direction "U", first discard clubs, second discard diamonds and
                    ' WinningBidder "S" give False Or (True And True), which holds, so North's
                    ' highest diamond is compared with the second-highest in play.
                    If DataVariables.SouthFirstCardSuitDiscard = "D" Or DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.WinningBidder = "S" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        If DataVariables.PlayTrumpSuit <> "N" And DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Or DataVariables.PlayRound >= 5 Then
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        Else
                            If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "d"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.SouthFirstCardSuitDiscard = "D" Or DataVariables.SouthSecondCardSuitDiscard = "D" And DataVariables.WinningBidder = "S" Then
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If

' Second pass on this branch. Like the pass after Skip05, it has no trumped-suit jumps, compares
' with the Play values, and returns a suit only when ValidateGoodLead sets Resp.
Skip09:

            If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                        ' Example: North's highest spade is the top spade in play, North last
                        ' played spades, and ValidateGoodLead leaves Resp non-empty, so "s" is
                        ' returned with Cnt 1.
                        If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                        If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                            Resp = ""
                            ValidateGoodLead("S", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Hearts in this second pass. A suit already passed over above is asked about again
            ' here, without the shortcut.
            If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                        If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                        If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                            Resp = ""
                            ValidateGoodLead("H", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "h"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Clubs in this second pass, using PlayRemainingClubsCount for the 13-count trigger.
            If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                        If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                        If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                            Resp = ""
                            ValidateGoodLead("C", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "c"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds, the last suit of the second pass before the discard test.
            If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                        If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                        If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                            Resp = ""
                            ValidateGoodLead("D", Resp)
                        End If
                        If Resp = "" Then
                        Else
                            Cnt = Cnt + 1
                            OnlySuit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Same discard test as in the "N" branch: with both East and West out of trump, a side
            ' suit on which both have discarded is returned in lowercase. Example: with hearts
            ' trump, both have discarded on spades and on diamonds and North holds both suits, so
            ' "s" is returned first.
            If DataVariables.EastOutOfTrump = "Y" And DataVariables.WestOutOfTrump = "Y" Then
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
                    If DataVariables.EastHasDiscardedOnSpades = "Y" And DataVariables.WestHasDiscardedOnSpades = "Y" Then
                        Cnt = Cnt + 1
                        OnlySuit = "s"
                        Exit Sub
                    End If
                End If

                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
                    If DataVariables.EastHasDiscardedOnHearts = "Y" And DataVariables.WestHasDiscardedOnHearts = "Y" Then
                        Cnt = Cnt + 1
                        OnlySuit = "h"
                        Exit Sub
                    End If
                End If

                If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
                    If DataVariables.EastHasDiscardedOnClubs = "Y" And DataVariables.WestHasDiscardedOnClubs = "Y" Then
                        Cnt = Cnt + 1
                        OnlySuit = "c"
                        Exit Sub
                    End If
                End If

                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
                    If DataVariables.EastHasDiscardedOnDiamonds = "Y" And DataVariables.WestHasDiscardedOnDiamonds = "Y" Then
                        Cnt = Cnt + 1
                        OnlySuit = "d"
                        Exit Sub
                    End If
                End If
            End If

            ' When South is the winning bidder, the side suit South discarded first is returned in
            ' uppercase with Cnt 1 if North is on lead, neither East nor West has trumped that
            ' suit, and ValidateGoodLead accepts. Only the first discard is used here, and the
            ' result is the uppercase letter, unlike the lowercase returns above.
            If DataVariables.WinningBidder = "S" Then
                If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" And DataVariables.SouthFirstCardSuitDiscard = "S" Then
                    If DataVariables.PlayLead = "N" Then
                        ' Both trumped markers must be empty. A "Y", or any other value, on either
                        ' side drops the suit from this test.
                        If DataVariables.EastHasTrumpedSpades = "" And DataVariables.WestHasTrumpedSpades = "" Then
                            If DataVariables.NorthLastSuitPlayed = "S" Or DataVariables.PlayRemainingSpadesCount = 13 Or DataVariables.NorthHasLeadSpades = "Y" Then
                                Resp = ""
                                ValidateGoodLead("S", Resp)
                            End If
                            ' If none of the three triggers held, no call was made and Resp is
                            ' still empty, so the suit is not returned.
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "S"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" And DataVariables.SouthFirstCardSuitDiscard = "H" Then
                    If DataVariables.PlayLead = "N" Then
                        If DataVariables.EastHasTrumpedHearts = "" And DataVariables.WestHasTrumpedHearts = "" Then
                            If DataVariables.NorthLastSuitPlayed = "H" Or DataVariables.PlayRemainingHeartsCount = 13 Or DataVariables.NorthHasLeadHearts = "Y" Then
                                Resp = ""
                                ValidateGoodLead("H", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "H"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" And DataVariables.SouthFirstCardSuitDiscard = "C" Then
                    If DataVariables.PlayLead = "N" Then
                        If DataVariables.EastHasTrumpedClubs = "" And DataVariables.WestHasTrumpedClubs = "" Then
                            If DataVariables.NorthLastSuitPlayed = "C" Or DataVariables.PlayRemainingClubsCount = 13 Or DataVariables.NorthHasLeadClubs = "Y" Then
                                Resp = ""
                                ValidateGoodLead("C", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "C"
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" And DataVariables.SouthFirstCardSuitDiscard = "D" Then
                    If DataVariables.PlayLead = "N" Then
                        If DataVariables.EastHasTrumpedDiamonds = "" And DataVariables.WestHasTrumpedDiamonds = "" Then
                            If DataVariables.NorthLastSuitPlayed = "D" Or DataVariables.PlayRemainingDiamondsCount = 13 Or DataVariables.NorthHasLeadDiamonds = "Y" Then
                                Resp = ""
                                ValidateGoodLead("D", Resp)
                            End If
                            If Resp = "" Then
                            Else
                                Cnt = Cnt + 1
                                OnlySuit = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Fallback: the first side suit where North holds the top card in play (direction "U")
            ' or the bottom one (direction "D") is returned in uppercase with Cnt 1. OnlySuit is
            ' always empty at this point because every earlier assignment was followed by Exit
            ' Sub, so the OnlySuit test always passes and the first match ends the method.
            If Not DataVariables.PlayTrumpSuit = "S" Then
                If DataVariables.NorthTotalSpadeCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "S"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "S"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Example: spades are trump and North holds the highest heart still in play with
            ' direction "U", so "H" is returned with Cnt 1 without any ValidateGoodLead call.
            If Not DataVariables.PlayTrumpSuit = "H" Then
                If DataVariables.NorthTotalHeartCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "H"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "H"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Clubs fallback, reached only when neither spades nor hearts matched.
            If Not DataVariables.PlayTrumpSuit = "C" Then
                If DataVariables.NorthTotalClubCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "C"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "C"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Diamonds fallback, the last of the top-card tests.
            If Not DataVariables.PlayTrumpSuit = "D" Then
                If DataVariables.NorthTotalDiamondCount > 0 Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "D"
                                Exit Sub
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If OnlySuit = "" Then
                                OnlySuit = "D"
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If

            ' Last fallback: North needs at least two cards in the suit, and its end card must be
            ' the second-highest (direction "U") or second-lowest (direction "D") in play.
            ' Example: North holds 2 spades and its higher spade is the second-highest spade left,
            ' so "S" is returned with Cnt 1.
            If DataVariables.NorthTotalSpadeCount >= 2 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "S"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "S"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Hearts version. Example with direction "D": North holds 3 hearts and its lowest is
            ' the second-lowest heart in play, so "H" is returned with Cnt 1.
            If DataVariables.NorthTotalHeartCount >= 2 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "H"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Clubs version. A single club never qualifies, even when it is second in play,
            ' because the count test needs two.
            If DataVariables.NorthTotalClubCount >= 2 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "C"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds, the final test of the chain.
            If DataVariables.NorthTotalDiamondCount >= 2 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.PlayHandDirection = "U" Then
                    If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "D"
                            Exit Sub
                        End If
                    End If
                End If

                If DataVariables.PlayHandDirection = "D" Then
                    If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                        Cnt = Cnt + 1
                        If OnlySuit = "" Then
                            OnlySuit = "D"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' No test matched: the chain ends with Cnt 0 and OnlySuit empty, and the counting code
            ' after End If is not reached in this mode.
            Exit Sub

        End If

        'General Winners

        If DataVariables.NorthTotalSpadeCount > 0 And DataVariables.PlayTrumpSuit <> "S" Then
            ' Counting mode: every side suit North holds can add to Cnt and nothing exits early,
            ' so the total sums over up to four suits while OnlySuit stays empty. With North as
            ' winning bidder, the full-suit test uses the declarer's remaining count. For other
            ' bidders it uses the count still in play.
            If DataVariables.WinningBidder = "N" Then
                ' When the declarer's remaining spade count equals North's, all of North's spades
                ' are added at once. Example: both are 3, so Cnt rises by 3 and the top-card tests
                ' are not run for spades.
                If DataVariables.DeclarerRemainingSpadesCount = DataVariables.NorthTotalSpadeCount Then
                    Cnt = Cnt + DataVariables.NorthTotalSpadeCount
                Else
                    ' Otherwise at most 2 are added: 1 when North's highest spade is the highest
                    ' in play, and 1 more only if North's second-highest is also second in play.
                    ' The second card is not checked when the first fails, so a second-place card
                    ' alone adds nothing.
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If

                    ' Example for "D": North's lowest spade is the lowest in play but its
                    ' second-lowest is not the second-lowest, so Cnt rises by 1.
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                ' For other bidders, holding every spade still in play adds North's whole spade
                ' count. With 2 spades in play, both North's, Cnt rises by 2.
                If DataVariables.PlayRemainingSpadesCount = DataVariables.NorthTotalSpadeCount And DataVariables.NorthTotalSpadeCount > 0 Then
                    Cnt = Cnt + DataVariables.NorthTotalSpadeCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Hearts follow the same two branches. Example with North as bidder: the declarer has 5
        ' hearts left and North has 2, so the full-suit test fails and the top-card tests can add
        ' at most 2.
        If DataVariables.NorthTotalHeartCount > 0 And DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.WinningBidder = "N" Then
                If DataVariables.DeclarerRemainingHeartsCount = DataVariables.NorthTotalHeartCount Then
                    Cnt = Cnt + DataVariables.NorthTotalHeartCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                ' Example: bidder "S", 4 hearts in play and North holds all 4, so 4 are added.
                If DataVariables.PlayRemainingHeartsCount = DataVariables.NorthTotalHeartCount And DataVariables.NorthTotalHeartCount > 0 Then
                    Cnt = Cnt + DataVariables.NorthTotalHeartCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Clubs follow the same rule. A clubs trump leaves them out of the count entirely.
        If DataVariables.NorthTotalClubCount > 0 And DataVariables.PlayTrumpSuit <> "C" Then
            If DataVariables.WinningBidder = "N" Then
                If DataVariables.DeclarerRemainingClubsCount = DataVariables.NorthTotalClubCount Then
                    Cnt = Cnt + DataVariables.NorthTotalClubCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                ' Example: bidder "S", 5 clubs in play, and North holds 3 of them, including the
                ' top two in play, with direction "U". The full-suit test fails, and the top-card
                ' tests add 2.
                If DataVariables.PlayRemainingClubsCount = DataVariables.NorthTotalClubCount And DataVariables.NorthTotalClubCount > 0 Then
                    Cnt = Cnt + DataVariables.NorthTotalClubCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Diamonds, the last suit of the general count. With PlayTrumpSuit "N", all four suits
        ' take part.
        If DataVariables.NorthTotalDiamondCount > 0 And DataVariables.PlayTrumpSuit <> "D" Then
            If DataVariables.WinningBidder = "N" Then
                If DataVariables.DeclarerRemainingDiamondsCount = DataVariables.NorthTotalDiamondCount Then
                    Cnt = Cnt + DataVariables.NorthTotalDiamondCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            Else
                If DataVariables.PlayRemainingDiamondsCount = DataVariables.NorthTotalDiamondCount And DataVariables.NorthTotalDiamondCount > 0 Then
                    Cnt = Cnt + DataVariables.NorthTotalDiamondCount
                Else
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            Cnt = Cnt + 1
                            If DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                                Cnt = Cnt + 1
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Extra count for North as winning bidder, comparing North's top two cards with declarer's
        ' top two. The 1 for the pair is added only when the General Winners block above has not
        ' already counted 2 for the same pair as the top two in play.
        If DataVariables.WinningBidder = "N" Then
            ' Applies only when North holds more than one spade and the full-suit branch above was
            ' not taken, because the declarer's count differs from North's. Cards added there are
            ' therefore not counted again here.
            If DataVariables.NorthTotalSpadeCount > 1 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.DeclarerRemainingSpadesCount <> DataVariables.NorthTotalSpadeCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.DeclarerHighestRemainingSpadeValue Then
                            If DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.DeclarerSecondHighestRemainingSpadeValue Then
                                ' Example: North's top two spades equal the declarer's top two,
                                ' but the highest spade in play is held elsewhere, so the general
                                ' block added 0 and this adds 1. If North's top two are also the
                                ' top two in play, 2 were already added and this adds nothing.
                                If Not (DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue And DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue) Then
                                    Cnt = Cnt + 1
                                End If
                                ' With more than two spades, NorthWinnerGapCount is called with
                                ' North's second spade value, and the GapCount it leaves is added
                                ' on top.
                                If DataVariables.NorthTotalSpadeCount > 2 Then
                                    NorthWinnerGapCount("S", DataVariables.NorthSecondHighestRemainingSpadeValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.DeclarerLowestRemainingSpadeValue Then
                            If DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.DeclarerSecondLowestRemainingSpadeValue Then
                                ' Low-end form: North's two lowest spades are matched against the
                                ' declarer's two lowest, with the same exclusion against the two
                                ' lowest in play.
                                If Not (DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue And DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalSpadeCount > 2 Then
                                    NorthWinnerGapCount("S", DataVariables.NorthSecondLowestRemainingSpadeValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Hearts. Example: North's highest heart is the highest in play but its second heart
            ' is not second in play, so the general block added 1. If the top two still equal the
            ' declarer's top two, this adds 1 more, for 2.
            If DataVariables.NorthTotalHeartCount > 1 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.DeclarerRemainingHeartsCount <> DataVariables.NorthTotalHeartCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.DeclarerHighestRemainingHeartValue Then
                            If DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.DeclarerSecondHighestRemainingHeartValue Then
                                If Not (DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue And DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalHeartCount > 2 Then
                                    NorthWinnerGapCount("H", DataVariables.NorthSecondHighestRemainingHeartValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.DeclarerLowestRemainingHeartValue Then
                            If DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.DeclarerSecondLowestRemainingHeartValue Then
                                If Not (DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue And DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalHeartCount > 2 Then
                                    NorthWinnerGapCount("H", DataVariables.NorthSecondLowestRemainingHeartValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Clubs. With exactly 2 clubs, at most 1 is added here, because the gap count needs
            ' more than two cards.
            If DataVariables.NorthTotalClubCount > 1 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.DeclarerRemainingClubsCount <> DataVariables.NorthTotalClubCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.DeclarerHighestRemainingClubValue Then
                            If DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.DeclarerSecondHighestRemainingClubValue Then
                                If Not (DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue And DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalClubCount > 2 Then
                                    NorthWinnerGapCount("C", DataVariables.NorthSecondHighestRemainingClubValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.DeclarerLowestRemainingClubValue Then
                            If DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.DeclarerSecondLowestRemainingClubValue Then
                                If Not (DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue And DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalClubCount > 2 Then
                                    NorthWinnerGapCount("C", DataVariables.NorthSecondLowestRemainingClubValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Diamonds. Example: North holds 4 diamonds and the declarer 6, and North's top two
            ' match the declarer's, so 1 is added unless they are also the top two in play, and
            ' GapCount is added as well.
            If DataVariables.NorthTotalDiamondCount > 1 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.DeclarerRemainingDiamondsCount <> DataVariables.NorthTotalDiamondCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.DeclarerHighestRemainingDiamondValue Then
                            If DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.DeclarerSecondHighestRemainingDiamondValue Then
                                If Not (DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue And DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalDiamondCount > 2 Then
                                    NorthWinnerGapCount("D", DataVariables.NorthSecondHighestRemainingDiamondValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.DeclarerLowestRemainingDiamondValue Then
                            If DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.DeclarerSecondLowestRemainingDiamondValue Then
                                If Not (DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue And DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue) Then
                                    Cnt = Cnt + 1
                                End If
                                If DataVariables.NorthTotalDiamondCount > 2 Then
                                    NorthWinnerGapCount("D", DataVariables.NorthSecondLowestRemainingDiamondValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' When North is not the winning bidder, only GapCount is added, against the Play values:
        ' the General Winners block has already counted 2 for the top pair.
        If DataVariables.WinningBidder <> "N" Then
            ' Mirror of the full-suit branch: runs only when the count in play differs from
            ' North's, and only after North's top two match the top two in play, for which the
            ' general block has already added 2.
            If DataVariables.NorthTotalSpadeCount > 1 And DataVariables.PlayTrumpSuit <> "S" Then
                If DataVariables.PlayRemainingSpadesCount <> DataVariables.NorthTotalSpadeCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingSpadeValue = DataVariables.PlayHighestRemainingSpadeValue Then
                            If DataVariables.NorthSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then
                                ' The gap count needs a third card, so with exactly 2 spades
                                ' nothing more is added.
                                If DataVariables.NorthTotalSpadeCount > 2 Then
                                    NorthWinnerGapCount("S", DataVariables.NorthSecondHighestRemainingSpadeValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingSpadeValue = DataVariables.PlayLowestRemainingSpadeValue Then
                            If DataVariables.NorthSecondLowestRemainingSpadeValue = DataVariables.PlaySecondLowestRemainingSpadeValue Then
                                If DataVariables.NorthTotalSpadeCount > 2 Then
                                    NorthWinnerGapCount("S", DataVariables.NorthSecondLowestRemainingSpadeValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Hearts. Example: direction "D", North's two lowest hearts are the two lowest in
            ' play, North holds 4 hearts and 6 are in play, so GapCount is added.
            If DataVariables.NorthTotalHeartCount > 1 And DataVariables.PlayTrumpSuit <> "H" Then
                If DataVariables.PlayRemainingHeartsCount <> DataVariables.NorthTotalHeartCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingHeartValue = DataVariables.PlayHighestRemainingHeartValue Then
                            If DataVariables.NorthSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then
                                If DataVariables.NorthTotalHeartCount > 2 Then
                                    NorthWinnerGapCount("H", DataVariables.NorthSecondHighestRemainingHeartValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingHeartValue = DataVariables.PlayLowestRemainingHeartValue Then
                            If DataVariables.NorthSecondLowestRemainingHeartValue = DataVariables.PlaySecondLowestRemainingHeartValue Then
                                If DataVariables.NorthTotalHeartCount > 2 Then
                                    NorthWinnerGapCount("H", DataVariables.NorthSecondLowestRemainingHeartValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Clubs, skipped when PlayTrumpSuit is "C".
            If DataVariables.NorthTotalClubCount > 1 And DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.PlayRemainingClubsCount <> DataVariables.NorthTotalClubCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingClubValue = DataVariables.PlayHighestRemainingClubValue Then
                            If DataVariables.NorthSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then
                                If DataVariables.NorthTotalClubCount > 2 Then
                                    NorthWinnerGapCount("C", DataVariables.NorthSecondHighestRemainingClubValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingClubValue = DataVariables.PlayLowestRemainingClubValue Then
                            If DataVariables.NorthSecondLowestRemainingClubValue = DataVariables.PlaySecondLowestRemainingClubValue Then
                                If DataVariables.NorthTotalClubCount > 2 Then
                                    NorthWinnerGapCount("C", DataVariables.NorthSecondLowestRemainingClubValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Diamonds, the last addition before the method returns, so after it Cnt holds the
            ' full total.
            If DataVariables.NorthTotalDiamondCount > 1 And DataVariables.PlayTrumpSuit <> "D" Then
                If DataVariables.PlayRemainingDiamondsCount <> DataVariables.NorthTotalDiamondCount Then
                    If DataVariables.PlayHandDirection = "U" Then
                        If DataVariables.NorthHighestRemainingDiamondValue = DataVariables.PlayHighestRemainingDiamondValue Then
                            If DataVariables.NorthSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then
                                If DataVariables.NorthTotalDiamondCount > 2 Then
                                    NorthWinnerGapCount("D", DataVariables.NorthSecondHighestRemainingDiamondValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If

                    If DataVariables.PlayHandDirection = "D" Then
                        If DataVariables.NorthLowestRemainingDiamondValue = DataVariables.PlayLowestRemainingDiamondValue Then
                            If DataVariables.NorthSecondLowestRemainingDiamondValue = DataVariables.PlaySecondLowestRemainingDiamondValue Then
                                If DataVariables.NorthTotalDiamondCount > 2 Then
                                    NorthWinnerGapCount("D", DataVariables.NorthSecondLowestRemainingDiamondValue, GapCount)
                                    Cnt = Cnt + GapCount
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Module
