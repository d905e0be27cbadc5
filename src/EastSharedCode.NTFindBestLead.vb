' Picks the suit East leads and returns it through the ByRef Suit argument as S, H, C or D, or as
' the lowercase s, h, c or d, leaving Suit empty when no test fires. Every decision reads
' module-level game state: East's per-suit counts and end card values, the matching values for
' cards still in play or held by the declarer, the trump suit, the bid and the tricks won. Tests
' run as a fixed cascade and the first one that assigns Suit exits. Later stages build per-suit
' flags, then GoTo labels split the work by PlayHandDirection and by East's voids, ranking suits
' with CheckGapCount's shared GapCount.
Option Strict Off
Option Explicit On
Partial Module EastSharedCode
    ''' <summary>
    ''' Suit is cleared first, and each rule that fires assigns one letter and leaves at once, so
    ''' the first matching test in source order wins. Uppercase and lowercase letters of the same
    ''' suit are separate results for the caller. Suit stays empty when PlayRound is 0, when East
    ''' holds all four suits and the opening trump test did not fire, when the no-spade, no-heart
    ''' path finds no diamonds, and when a block runs off its end without assigning. The method
    ''' itself assigns only Suit and its locals; shared values such as GapCount can change through
    ''' the calls it makes.
    ''' </summary>
    Public Sub EastNTFindBestLead(ByRef Suit As String)
        ' Per-suit flags that only ever hold "Y" or "". A Winners flag is set when East holds the
        ' suit and its highest card equals the highest value still in play, or on the "D" path its
        ' lowest equals the lowest in play. A NotWinners flag is set when East also holds the
        ' second card in that order, or when East lacks the end card but its own best card in that
        ' order equals the second value in play. NotWinners always needs at least two cards in the
        ' suit, and a void suit keeps both flags empty.
        Dim NWSpadeWinners As String, NWHeartWinners As String, NWDiamondWinners As String, NWClubWinners As String
        Dim NWSpadeNotWinners As String, NWHeartNotWinners As String, NWDiamondNotWinners As String, NWClubNotWinners As String
        ' Number of suits East holds, kept as a string and moved through CStr and CDbl at each
        ' step.
        Dim SuitCount As String

        ' Tricks still needed by the bidding side, compared with East's winner count before the
        ' flag pass.
        Dim SoughtCards As Integer
        Dim NumTricks As Integer

        ' Gap holders for the minimum-gap blocks. Each block resets all four to 99; a suit whose
        ' gap is never measured keeps 99, so any measured gap below 99 beats it, and two
        ' unmeasured suits tie and fall through to the length comparison.
        Dim MinimumSpadeGap As Integer
        Dim MinimumHeartGap As Integer
        Dim MinimumDiamondGap As Integer
        Dim MinimumClubGap As Integer

        ' Receives East's winner count from the EastCountMyWinners call and is then compared with
        ' SoughtCards.
        Dim SoughtWinners As Integer
        SuitCount = CStr(0)
        ' Cleared before any test so every Exit Sub that runs without an assignment, the PlayRound
        ' check included, hands back an empty string.
        Suit = ""
        ' All eight flags start empty. Later code treats "" as false and "Y" as true, and the
        ' flags are set only by the one flag pass further down and never cleared afterwards.
        NWSpadeWinners = ""
        NWHeartWinners = ""
        NWClubWinners = ""
        NWDiamondWinners = ""
        NWSpadeNotWinners = ""
        NWHeartNotWinners = ""
        NWClubNotWinners = ""
        NWDiamondNotWinners = ""
        ' A zero PlayRound stops here with Suit empty, before any count or card value is read.
        If PlayRound = 0 Then Exit Sub
        ' Opening test, run before the suit count: if East's holding in the trump suit numbers
        ' exactly the count the shared state gives for that suit, lead trump. When East won the
        ' bid the Declarer counts are the reference, otherwise the Play counts. Example: trump is
        ' spades, East holds 3 spades and DeclarerRemainingSpadesCount is 3, so Suit becomes S.
        ' HoldSelectedEastTrumpSuit holds one letter, so at most one of the four tests can pass,
        ' and a value outside S, H, C and D skips them all.
        If WinningBidder = "E" Then
            ' VB And evaluates both comparisons; the count guard keeps a void suit from matching a
            ' reference count of 0.
            If EastTotalSpadeCount > 0 And HoldSelectedEastTrumpSuit = "S" Then
                If EastTotalSpadeCount = DeclarerRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If EastTotalHeartCount > 0 And HoldSelectedEastTrumpSuit = "H" Then
                If EastTotalHeartCount = DeclarerRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            If EastTotalClubCount > 0 And HoldSelectedEastTrumpSuit = "C" Then
                If EastTotalClubCount = DeclarerRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If EastTotalDiamondCount > 0 And HoldSelectedEastTrumpSuit = "D" Then
                If EastTotalDiamondCount = DeclarerRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        Else
            ' Same four tests against the Play counts when another player won the bid. Because
            ' this runs before the suit count, it can still lead trump from a hand that holds all
            ' four suits.
            If EastTotalSpadeCount > 0 And HoldSelectedEastTrumpSuit = "S" Then
                If EastTotalSpadeCount = PlayRemainingSpadesCount Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If EastTotalHeartCount > 0 And HoldSelectedEastTrumpSuit = "H" Then
                If EastTotalHeartCount = PlayRemainingHeartsCount Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
            If EastTotalClubCount > 0 And HoldSelectedEastTrumpSuit = "C" Then
                If EastTotalClubCount = PlayRemainingClubsCount Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If EastTotalDiamondCount > 0 And HoldSelectedEastTrumpSuit = "D" Then
                If EastTotalDiamondCount = PlayRemainingDiamondsCount Then
                    Suit = "D"
                    Exit Sub
                End If
            End If

        End If

        ' SuitCount ends as the number of non-void suits. The spade step assigns 1 instead of
        ' adding, which gives the same result because the count starts at "0". Example: East holds
        ' spades, clubs and diamonds, so the value goes 1, stays 1 for hearts, then 2 and 3.
        If EastTotalSpadeCount > 0 Then
            SuitCount = CStr(1)
        End If
        If EastTotalHeartCount > 0 Then
            SuitCount = CStr(CDbl(SuitCount) + 1)
        End If
        If EastTotalClubCount > 0 Then
            SuitCount = CStr(CDbl(SuitCount) + 1)
        End If
        If EastTotalDiamondCount > 0 Then
            SuitCount = CStr(CDbl(SuitCount) + 1)
        End If
        ' Four non-void suits end the search with Suit empty. Past this point East is void in at
        ' least one suit, and the later void jumps rely on it: a hand that still holds spades,
        ' hearts and clubs must have no diamonds.
        If CDbl(SuitCount) > 3 Then Exit Sub
        ' Worked example: WinningBidLevel 4 gives NumTricks 10; with TricksWonByEastWest 7,
        ' SoughtCards is 3.
        NumTricks = 6 + WinningBidLevel
        SoughtCards = NumTricks - TricksWonByEastWest
        ' OnlySuit and "F" are passed as they stand; only the SoughtWinners value present after
        ' the call is used here.
        Call EastCountMyWinners(SoughtWinners, OnlySuit, "F")
        ' When East's counted winners reach the tricks still sought, East looks for a suit in
        ' which it holds the end card. Example: SoughtCards 3 with SoughtWinners 4 enters this
        ' branch, SoughtWinners 2 skips it. Only PlayHandDirection values "U" and "D" act inside;
        ' any other value leaves the branch with nothing chosen and goes on to the flag pass.
        If SoughtWinners >= SoughtCards Then
            ' For "U" the trump suit is tried first, then every suit in spade, heart, club,
            ' diamond order, taking the first where East's highest remaining card equals the
            ' highest remaining in play.
            If PlayHandDirection = "U" Then
                If EastTotalSpadeCount > 0 And HoldSelectedEastTrumpSuit = "S" Then
                    If EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If EastTotalHeartCount > 0 And HoldSelectedEastTrumpSuit = "H" Then
                    If EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If EastTotalClubCount > 0 And HoldSelectedEastTrumpSuit = "C" Then
                    If EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If EastTotalDiamondCount > 0 And HoldSelectedEastTrumpSuit = "D" Then
                    If EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

                ' Second pass over all four suits. A trump suit that matched has already exited
                ' above, so this pass can only add a non-trump suit, with spades checked first.
                If EastTotalSpadeCount > 0 Then
                    If EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If EastTotalHeartCount > 0 Then
                    If EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If EastTotalClubCount > 0 Then
                    If EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If EastTotalDiamondCount > 0 Then
                    If EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If


            ' For "D" the same two passes compare lowest remaining values, so East leads a suit in
            ' which it holds the lowest card still in play, trump first.
            If PlayHandDirection = "D" Then
                If EastTotalSpadeCount > 0 And HoldSelectedEastTrumpSuit = "S" Then
                    If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If EastTotalHeartCount > 0 And HoldSelectedEastTrumpSuit = "H" Then
                    If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If EastTotalClubCount > 0 And HoldSelectedEastTrumpSuit = "C" Then
                    If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If EastTotalDiamondCount > 0 And HoldSelectedEastTrumpSuit = "D" Then
                    If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

                ' Non-trump pass for "D", in the same spade, heart, club, diamond order as the
                ' high side.
                If EastTotalSpadeCount > 0 Then
                    If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
                If EastTotalHeartCount > 0 Then
                    If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                        Suit = "H"
                        Exit Sub
                    End If
                End If
                If EastTotalClubCount > 0 Then
                    If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
                If EastTotalDiamondCount > 0 Then
                    If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                        Suit = "D"
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' Flag pass. Only "D" switches to lowest values; "U" and any other PlayHandDirection build
        ' the flags from highest values. Every block after this reads the flags built here.
        If PlayHandDirection = "D" Then GoTo LowFlagsLabel

        ' Spade flags on the high side. Holding the highest spade in play sets Winners, and
        ' NotWinners too when East also holds the second-highest with at least two spades.
        ' Otherwise NotWinners is set when East's best spade equals the second-highest in play and
        ' East holds at least two. Example with 12 and 11 as the two highest spades in play: East
        ' with 12 and 11 sets both flags; East with 11 and 5 sets only NotWinners; a lone 11 sets
        ' neither.
        If EastTotalSpadeCount > 0 And EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
            NWSpadeWinners = "Y"
            If EastTotalSpadeCount > 1 And EastSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                NWSpadeNotWinners = "Y"
            End If
        Else
            ' Also reached when East has no spades at all; the count guard then leaves NotWinners
            ' empty.
            If EastTotalSpadeCount > 1 And EastHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                NWSpadeNotWinners = "Y"
            End If

        End If
        ' Hearts, clubs and diamonds follow the same rule, each reading only its own suit's
        ' values.
        If EastTotalHeartCount > 0 And EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
            NWHeartWinners = "Y"
            If EastTotalHeartCount > 1 And EastSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                NWHeartNotWinners = "Y"
            End If
        Else
            If EastTotalHeartCount > 1 And EastHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                NWHeartNotWinners = "Y"
            End If

        End If

        If EastTotalClubCount > 0 And EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
            NWClubWinners = "Y"
            If EastTotalClubCount > 1 And EastSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                NWClubNotWinners = "Y"
            End If
        Else
            If EastTotalClubCount > 1 And EastHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                NWClubNotWinners = "Y"
            End If

        End If
        ' Diamonds are flagged even on paths that never read diamond flags; a void suit leaves
        ' both flags empty through the count guards.
        If EastTotalDiamondCount > 0 And EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
            NWDiamondWinners = "Y"
            If EastTotalDiamondCount > 1 And EastSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                NWDiamondNotWinners = "Y"
            End If
        Else
            If EastTotalDiamondCount > 1 And EastHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                NWDiamondNotWinners = "Y"
            End If

        End If
        ' Skips the low-value pass so each suit is flagged by one rule only.
        GoTo OtherSuit

' Low-value mirror used only for "D". Winners here means East holds the lowest card still in play;
' NotWinners means East also holds the second-lowest, or lacks the lowest but its own lowest
' equals the second-lowest in play, always with at least two cards. Example with 2 and 3 as the
' two lowest in play: East holding 2 and 3 sets both flags, East holding 3 and 9 sets only
' NotWinners, a lone 3 sets neither.
LowFlagsLabel:
        If EastTotalSpadeCount > 0 And EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
            NWSpadeWinners = "Y"
            If EastTotalSpadeCount > 1 And EastSecondLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                NWSpadeNotWinners = "Y"
            End If
        Else
            ' As on the high side, a void or single-card suit cannot set NotWinners here.
            If EastTotalSpadeCount > 1 And EastLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                NWSpadeNotWinners = "Y"
            End If

        End If
        If EastTotalHeartCount > 0 And EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
            NWHeartWinners = "Y"
            If EastTotalHeartCount > 1 And EastSecondLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                NWHeartNotWinners = "Y"
            End If
        Else
            If EastTotalHeartCount > 1 And EastLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                NWHeartNotWinners = "Y"
            End If

        End If

        If EastTotalClubCount > 0 And EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
            NWClubWinners = "Y"
            If EastTotalClubCount > 1 And EastSecondLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                NWClubNotWinners = "Y"
            End If
        Else
            If EastTotalClubCount > 1 And EastLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                NWClubNotWinners = "Y"
            End If

        End If
        If EastTotalDiamondCount > 0 And EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
            NWDiamondWinners = "Y"
            If EastTotalDiamondCount > 1 And EastSecondLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                NWDiamondNotWinners = "Y"
            End If
        Else
            If EastTotalDiamondCount > 1 And EastLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                NWDiamondNotWinners = "Y"
            End If

        End If
' Repeats the opening count test for every suit instead of trump alone, in both directions, with
' spades first through the ElseIf chain. Example: East is not declarer, holds 2 hearts and
' PlayRemainingHeartsCount is 2, so Suit becomes H unless the spade test matched first.
OtherSuit:
        If WinningBidder = "E" Then
            If EastTotalSpadeCount > 0 And EastTotalSpadeCount = DeclarerRemainingSpadesCount Then
                Suit = "S"
                Exit Sub
            ElseIf EastTotalHeartCount > 0 And EastTotalHeartCount = DeclarerRemainingHeartsCount Then
                Suit = "H"
                Exit Sub
            ElseIf EastTotalClubCount > 0 And EastTotalClubCount = DeclarerRemainingClubsCount Then
                Suit = "C"
                Exit Sub
            ElseIf EastTotalDiamondCount > 0 And EastTotalDiamondCount = DeclarerRemainingDiamondsCount Then
                Suit = "D"
                Exit Sub
            End If
        Else
            If EastTotalSpadeCount > 0 And EastTotalSpadeCount = PlayRemainingSpadesCount Then
                Suit = "S"
                Exit Sub
            ElseIf EastTotalHeartCount > 0 And EastTotalHeartCount = PlayRemainingHeartsCount Then
                Suit = "H"
                Exit Sub
            ElseIf EastTotalClubCount > 0 And EastTotalClubCount = PlayRemainingClubsCount Then
                Suit = "C"
                Exit Sub
            ElseIf EastTotalDiamondCount > 0 And EastTotalDiamondCount = PlayRemainingDiamondsCount Then
                Suit = "D"
                Exit Sub
            End If

        End If

        '  Look for long trump suits
        If HoldSelectedEastTrumpSuit = "S" And EastTotalSpadeCount > 2 Then
            ' A trump holding of three or more always ends the search in this block. The lowercase
            ' letter is returned when East's lowest trump equals the lowest trump in the reference
            ' set, the Declarer values if East won the bid and the Play values otherwise; any
            ' other holding returns the uppercase letter. Past this block East holds two or fewer
            ' trumps, or the trump letter names none of the four suits.
            If WinningBidder = "E" Then
                If EastLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            Else
                If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                    Suit = "s"
                    Exit Sub
                End If
            End If
            ' Uppercase trump when East's lowest trump is not the lowest in the reference set.
            Suit = "S"
            Exit Sub
        ElseIf HoldSelectedEastTrumpSuit = "H" And EastTotalHeartCount > 2 Then
            If WinningBidder = "E" Then
                If EastLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                    Suit = "h"
                    Exit Sub
                End If
            Else
                If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                    Suit = "h"
                    Exit Sub
                End If
            End If
            Suit = "H"
            Exit Sub
        ElseIf HoldSelectedEastTrumpSuit = "C" And EastTotalClubCount > 2 Then
            If WinningBidder = "E" Then
                If EastLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                    Suit = "c"
                    Exit Sub
                End If
            Else
                If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                    Suit = "c"
                    Exit Sub
                End If
            End If
            Suit = "C"
            Exit Sub
        ElseIf HoldSelectedEastTrumpSuit = "D" And EastTotalDiamondCount > 2 Then
            If WinningBidder = "E" Then
                If EastLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                    Suit = "d"
                    Exit Sub
                End If
            Else
                If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                    Suit = "d"
                    Exit Sub
                End If
            End If
            Suit = "D"
            Exit Sub
        End If

        ' A spade void goes to NoSpadeLabel before the direction test, so the no-spade branch
        ' checks the direction itself. With spades held, "D" goes to SpadeLowLabel, and the heart
        ' and club voids then branch off for the other directions.
        If EastTotalSpadeCount = 0 Then GoTo NoSpadeLabel
        If PlayHandDirection = "D" Then GoTo SpadeLowLabel
        If EastTotalHeartCount = 0 Then GoTo NoHeartLabel
        ' With spades, hearts and clubs all held, and at most three suits possible, diamonds are
        ' void from here to the next label, so the blocks below weigh only spades, hearts and
        ' clubs using the high-side flags.
        If EastTotalClubCount = 0 Then GoTo NoClubLabel

        ' Spades and hearts hold the top card, clubs do not. If East's best club is second in play
        ' and East holds at least two clubs, the gap between East's two highest clubs decides the
        ' letter. Example: GapCount 1 leads C; a gap of 3 leads c. With no second-card club
        ' holding, the heart test, the trump tests and then the length fallback are tried in turn.
        If NWSpadeWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        ' CheckGapCount receives the player letter E, a suit letter and two of
                        ' East's card values; the code then reads the shared GapCount. Answer is
                        ' passed along but not read anywhere in this method.
                        Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                        If GapCount = 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        ' The enclosing guard already requires more than one club, so this test
                        ' always holds and any gap other than 1 ends in c.
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If

                    ' A second-card heart holding triggers the gap check on East's two highest
                    ' spades rather than hearts: gap 1 leads S, any other gap leads s when East
                    ' holds two or more spades, and a single spade lets control continue.
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If

                    ' Spades as trump leads s. The long-trump block has already exited on three or
                    ' more trumps, so East holds at most two spades here.
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    ' The club flag was already required to be empty by the enclosing test; clubs
                    ' as trump with two or more lead c.
                    If NWClubWinners = "" Then
                        If HoldSelectedEastTrumpSuit = "C" And EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If

                    ' Length fallback between the two top-card suits, spades winning a tie.
                    ' Example: 4 spades and 3 hearts lead S; 2 spades and 5 hearts lead H.
                    If EastTotalSpadeCount >= EastTotalHeartCount Then
                        Suit = "S"
                    Else
                        Suit = "H"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Spades and clubs hold the top card, hearts do not. A second-card heart holding is
        ' measured on hearts, leading H on gap 1 and h otherwise, since the guard requires more
        ' than one heart.
        If NWSpadeWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If

                    ' A second-card club holding is measured on East's two highest spades: gap 1
                    ' leads S, otherwise s when East holds at least two spades.
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If

                    ' Trump spades lead s; failing that, trump hearts with two or more lead h,
                    ' then the longer of spades and clubs with spades on a tie.
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    If NWHeartWinners = "" Then
                        If HoldSelectedEastTrumpSuit = "H" And EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If

                    End If
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Clubs and hearts hold the top card, spades do not. Both the club and the heart
        ' second-card tests measure East's two highest spades, leading S on gap 1 and s when East
        ' holds two or more spades.
        If NWClubWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If

                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If

                    ' Trump spades lead s here; the repeated trump-spade test that follows can
                    ' only lead s in the same case.
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    If HoldSelectedEastTrumpSuit = "S" Then
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    ' Length fallback between clubs and hearts, clubs winning a tie. Example: 3
                    ' clubs and 3 hearts lead C.
                    If EastTotalClubCount >= EastTotalHeartCount Then
                        Suit = "C"
                    Else
                        Suit = "H"
                    End If
                    Exit Sub
                End If
            End If
        End If


        ' All four gap holders are reset to 99 before each comparison block; only the two suits
        ' named in the block are read.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        ' Reached when no two-suit block above exited. With spades on top, heart and club gaps are
        ' measured only for suits whose NotWinners flag is set; the smaller gap wins, and a tie,
        ' both left at 99 included, goes to the longer suit with hearts on equal length. The three
        ' branches cover every ordering, so this block always exits when NWSpadeWinners is Y.
        ' Example: heart gap 2 and club left at 99 lead H; both at 99 with 3 hearts and 4 clubs
        ' lead C.
        If NWSpadeWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            ' Comparison order: strictly smaller heart gap, strictly smaller club gap, then
            ' equality with the length test.
            If MinimumHeartGap < MinimumClubGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumClubGap < MinimumHeartGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumClubGap Then
                If EastTotalHeartCount >= EastTotalClubCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        ' Reset again for the heart-led comparison below.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        ' Reached only when NWSpadeWinners is not Y, because the block above always exits when it
        ' is. With hearts on top, spade and club gaps are compared the same way, spades winning a
        ' length tie.
        If NWHeartWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumSpadeGap < MinimumClubGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumClubGap < MinimumSpadeGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumClubGap Then
                If EastTotalSpadeCount >= EastTotalClubCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Reached only when neither spades nor hearts hold the top card. Clubs on top compares
        ' heart and spade gaps, hearts winning a length tie.
        If NWClubWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumHeartGap < MinimumSpadeGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumHeartGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumSpadeGap Then
                If EastTotalHeartCount >= EastTotalSpadeCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' No spade, heart or club holds the top card, so Suit stays empty.
        Exit Sub

' Spades and hearts held, clubs void, direction not "D". When diamonds are void too East holds
' only spades and hearts, and the block below ranks those two: a suit with both top cards, then
' both suits on top by length, then second-card holdings measured by gap, with separate cases for
' a single top card.
NoClubLabel:
        If EastTotalDiamondCount = 0 Then

            ' A suit where East holds both the top card and the second card is led first, spades
            ' before hearts.
            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWHeartWinners = "Y" Then
                If NWHeartNotWinners = "Y" Then
                    Suit = "H"
                    Exit Sub
                End If
            End If

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWHeartWinners = "Y" Then
                        If NWHeartNotWinners = "Y" Then
                            If EastTotalSpadeCount >= EastTotalHeartCount Then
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

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWHeartWinners = "Y" Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

            End If
            ' Both suits hold the top card without a second card: lead the longer, spades on a
            ' tie. Example: 3 spades and 4 hearts lead H.
            If NWSpadeWinners = "Y" Then
                If NWHeartWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalHeartCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "H"
                        Exit Sub
                    End If
                End If
            End If

            ' Spades on top with two or more, hearts holding only the second card with at least
            ' two: gap 1 between East's two highest hearts leads H; any other gap leads s, since
            ' the heart count test always holds under the guard.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount > 1 Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Mirror with hearts on top and spades holding the second card: gap 1 on spades leads
            ' S, any other gap leads H.
            If NWHeartWinners = "Y" And EastTotalHeartCount > 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top spade with hearts holding the second card: both outcomes lead H, the
            ' gap only decides which branch assigns it.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount = 1 Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "H"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top heart with spades holding the second card: gap 1 on spades leads S,
            ' otherwise s.
            If NWHeartWinners = "Y" And EastTotalHeartCount = 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Spades, hearts and diamonds, or the two-suit case continuing from the block above. Void
        ' diamonds keep the diamond flags empty, so with spades and hearts both on top this block
        ' leads the longer of the two. Otherwise a second-card diamond holding with two or more is
        ' measured: gap 1 leads D, any other gap leads d.
        If NWSpadeWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                        If GapCount = 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                    ' Length fallback between spades and hearts, spades winning a tie.
                    If EastTotalSpadeCount >= EastTotalHeartCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Spades and diamonds on top, hearts not: a second-card heart holding leads H on gap 1 and
        ' h otherwise, then the longer of spades and diamonds, spades on a tie.
        If NWSpadeWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Diamonds and hearts on top, spades not: a second-card diamond holding triggers the gap
        ' check on East's two highest spades, leading S on gap 1 or s with two or more spades,
        ' then the longer of diamonds and hearts, diamonds on a tie.
        If NWDiamondWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If EastTotalDiamondCount >= EastTotalHeartCount Then
                        Suit = "D"
                        Exit Sub
                    Else
                        Suit = "H"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Reset before the three minimum-gap comparisons for spades, hearts and diamonds.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        ' Spades on top: heart and diamond gaps compared, hearts winning a length tie; always
        ' exits when NWSpadeWinners is Y.
        If NWSpadeWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumHeartGap < MinimumDiamondGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumHeartGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumDiamondGap Then
                If EastTotalHeartCount >= EastTotalDiamondCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Reached only without a top spade. Hearts on top: spade and diamond gaps compared, spades
        ' winning a length tie.
        If NWHeartWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumSpadeGap < MinimumDiamondGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumSpadeGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumDiamondGap Then
                If EastTotalSpadeCount >= EastTotalDiamondCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Diamonds on top with neither spades nor hearts on top: heart and spade gaps compared,
        ' hearts winning a length tie.
        If NWDiamondWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumHeartGap < MinimumSpadeGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumHeartGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumSpadeGap Then
                If EastTotalHeartCount >= EastTotalSpadeCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Suit stays empty when none of spades, hearts or diamonds holds the top card.
        Exit Sub

' Spades held, hearts void, direction not "D". When clubs are void too East holds spades and
' possibly diamonds, ranked in the same order as the no-club path: a suit with both top cards,
' both suits on top by length, then second-card holdings by gap.
NoHeartLabel:
        If EastTotalClubCount = 0 Then

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWDiamondWinners = "Y" Then
                If NWDiamondNotWinners = "Y" Then
                    Suit = "D"
                    Exit Sub
                End If
            End If

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWDiamondWinners = "Y" Then
                        If NWDiamondNotWinners = "Y" Then
                            If EastTotalSpadeCount >= EastTotalDiamondCount Then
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

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWDiamondWinners = "Y" Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

            End If
            ' Spades and diamonds both on top: lead the longer, spades on a tie.
            If NWSpadeWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If

            ' Spades on top with two or more, diamonds holding the second card: gap 1 on diamonds
            ' leads D, otherwise s.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount > 1 Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                        If GapCount = 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Diamonds on top with two or more, spades holding the second card: gap 1 on spades
            ' leads S, otherwise d.
            If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top spade with diamonds holding the second card: gap 1 leads D, otherwise
            ' d.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount = 1 Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                        If GapCount = 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top diamond with spades holding the second card: gap 1 leads S, otherwise
            ' s.
            If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' With diamonds void as well, East holds spades and possibly clubs, ranked the same way
        ' with clubs in place of diamonds. Also reached when the club-void block above assigned
        ' nothing.
        If EastTotalDiamondCount = 0 Then

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWClubWinners = "Y" Then
                If NWClubNotWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWClubWinners = "Y" Then
                        If NWClubNotWinners = "Y" Then
                            If EastTotalSpadeCount >= EastTotalClubCount Then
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

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWClubWinners = "Y" Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

            End If
            If NWSpadeWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If

            ' Spades on top with two or more, clubs holding the second card: gap 1 on clubs leads
            ' C, otherwise s.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount > 1 Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                        If GapCount = 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Clubs on top with two or more, spades holding the second card: gap 1 on spades leads
            ' S, any other gap leads C.
            If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top spade with clubs holding the second card: both outcomes lead C.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount = 1 Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                        If GapCount = 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single top club with spades holding the second card: gap 1 leads S, otherwise s.
            If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Spades, clubs and diamonds on the high side. Spades and clubs on top, diamonds not: a
        ' second-card diamond holding leads D on gap 1 and d otherwise, then the longer of spades
        ' and clubs.
        If NWSpadeWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                        If GapCount = 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Spades and diamonds on top, clubs not: a second-card club holding leads C on gap 1 and c
        ' otherwise, then the longer of spades and diamonds, spades on a tie.
        If NWSpadeWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                        If GapCount = 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Diamonds and clubs on top, spades not: a second-card diamond holding is measured on
        ' East's two highest spades, then the longer of diamonds and clubs, diamonds on a tie.
        If NWDiamondWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                        If GapCount = 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If EastTotalDiamondCount >= EastTotalClubCount Then
                        Suit = "D"
                        Exit Sub
                    Else
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Reset before the minimum-gap comparisons for spades, clubs and diamonds.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        ' Spades on top: club and diamond gaps compared, clubs winning a length tie; always exits
        ' when NWSpadeWinners is Y.
        If NWSpadeWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumClubGap < MinimumDiamondGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumClubGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumClubGap = MinimumDiamondGap Then
                If EastTotalClubCount >= EastTotalDiamondCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Clubs on top without a top spade: spade and diamond gaps compared, spades winning a
        ' length tie.
        If NWClubWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumSpadeGap < MinimumDiamondGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumSpadeGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumDiamondGap Then
                If EastTotalSpadeCount >= EastTotalDiamondCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Diamonds on top without a top spade or club: club and spade gaps compared, clubs winning
        ' a length tie.
        If NWDiamondWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastHighestRemainingSpadeValue, EastSecondHighestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumClubGap < MinimumSpadeGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumClubGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumClubGap = MinimumSpadeGap Then
                If EastTotalClubCount >= EastTotalSpadeCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Suit stays empty when no spade, club or diamond top card was found.
        Exit Sub

' Low-value path for "D" with spades held; the flags were built from lowest values, so "on top"
' here means East holds the lowest card in play. The blocks mirror the high side but measure
' East's two lowest cards and invert the GapCount test.
SpadeLowLabel:
        ' A heart void goes to NoHeartLowLabel and a club void to NoClubLowLabel; otherwise East
        ' holds spades, hearts and clubs and diamonds are void.
        If EastTotalHeartCount = 0 Then GoTo NoHeartLowLabel
        If EastTotalClubCount = 0 Then GoTo NoClubLowLabel

        ' Spades and hearts hold the low end, clubs do not. A second-card club holding is measured
        ' on East's two lowest clubs.
        If NWSpadeWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        ' On the low side a gap greater than 1 leads the uppercase letter, the
                        ' reverse of the high-side test. Example: gap 3 leads C; gap 1 goes on to
                        ' c, which the count test always allows under the more-than-one guard.
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    ' Clubs as trump with two or more lead c before the length fallback between
                    ' spades and hearts.
                    If NWClubWinners = "" Then
                        If HoldSelectedEastTrumpSuit = "C" Then
                            If EastTotalClubCount >= 2 Then
                                Suit = "c"
                                Exit Sub
                            End If
                        End If
                    End If
                    If EastTotalSpadeCount >= EastTotalHeartCount Then
                        Suit = "S"
                    Else
                        Suit = "H"
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Spades and clubs hold the low end, hearts do not: a second-card heart holding leads H on
        ' a gap above 1 and h otherwise, trump hearts with two or more lead h, then the longer of
        ' spades and clubs.
        If NWSpadeWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If NWHeartWinners = "" Then
                        If HoldSelectedEastTrumpSuit = "H" Then
                            If EastTotalHeartCount >= 2 Then
                                Suit = "h"
                                Exit Sub
                            End If
                        End If
                    End If
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Clubs and hearts hold the low end, spades do not: a second-card club holding is measured
        ' on East's two lowest spades, leading S on a gap above 1 or s with two or more spades.
        If NWClubWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    ' Trump spades with two or more lead s, then the longer of clubs and hearts,
                    ' clubs winning a tie.
                    If HoldSelectedEastTrumpSuit = "S" Then
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If EastTotalClubCount >= EastTotalHeartCount Then
                        Suit = "C"
                    Else
                        Suit = "H"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Reset before the low-side minimum-gap comparisons for spades, hearts and clubs.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        ' Spades hold the low end: heart and club gaps from East's two lowest cards are compared,
        ' the smaller winning and hearts taking a length tie. The comparison itself still prefers
        ' the smaller gap even though the two-suit blocks above prefer gaps above 1.
        If NWSpadeWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumHeartGap < MinimumClubGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumClubGap < MinimumHeartGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumClubGap Then
                If EastTotalHeartCount >= EastTotalClubCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Hearts hold the low end without spades: spade and club gaps compared, spades winning a
        ' length tie.
        If NWHeartWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumSpadeGap < MinimumClubGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumClubGap < MinimumSpadeGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumClubGap Then
                If EastTotalSpadeCount >= EastTotalClubCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Clubs hold the low end without spades or hearts: heart and spade gaps compared, hearts
        ' winning a length tie.
        If NWClubWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumHeartGap < MinimumSpadeGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumHeartGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumSpadeGap Then
                If EastTotalHeartCount >= EastTotalSpadeCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Suit stays empty when no spade, heart or club holds the low end.
        Exit Sub

' Entered from the jump above only when clubs are void, so the test below holds on that path. With
' spades and hearts held, this block ranks spades against diamonds, whose flags stay empty unless
' East holds diamonds.
NoClubLowLabel:
        If EastTotalClubCount = 0 Then

            ' A suit with both low cards leads first, spades before diamonds.
            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWDiamondWinners = "Y" Then
                If NWDiamondNotWinners = "Y" Then
                    Suit = "D"
                    Exit Sub
                End If
            End If

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWDiamondWinners = "Y" Then
                        If NWDiamondNotWinners = "Y" Then
                            If EastTotalSpadeCount >= EastTotalDiamondCount Then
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

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWDiamondWinners = "Y" Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If
            End If
            ' Spades and diamonds both hold the low end: the longer leads, spades on a tie.
            If NWSpadeWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
            ' Spades hold the low end with two or more and diamonds the second card: a gap above 1
            ' on diamonds leads D, otherwise s.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount > 1 Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If

            End If

            ' Diamonds hold the low end with two or more and spades the second card: a gap above 1
            ' on spades leads S, otherwise d.
            If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single low spade with diamonds holding the second card: a gap above 1 leads D,
            ' otherwise d.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount = 1 Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single low diamond with spades holding the second card: a gap above 1 leads S,
            ' otherwise s.
            If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Runs when diamonds are void as well, ranking the spade and club flags in the same order
        ' as above.
        If EastTotalDiamondCount = 0 Then

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWClubWinners = "Y" Then
                If NWClubNotWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWClubWinners = "Y" Then
                        If NWClubNotWinners = "Y" Then
                            If EastTotalSpadeCount >= EastTotalClubCount Then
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

            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    If NWClubWinners = "Y" Then
                        Suit = "S"
                        Exit Sub
                    End If
                End If

            End If
            If NWSpadeWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If

            ' Spades low with two or more and clubs holding the second card: a gap above 1 leads
            ' C, otherwise s.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount > 1 Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Clubs low with two or more and spades holding the second card: a gap above 1 leads
            ' S, any other gap leads C.
            If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single low spade with clubs holding the second card: both outcomes lead C.
            If NWSpadeWinners = "Y" And EastTotalSpadeCount = 1 Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "C"
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' A single low club with spades holding the second card: a gap above 1 leads S,
            ' otherwise s.
            If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Spades, hearts and diamonds on the low side. Spades and hearts hold the low end,
        ' diamonds not: a second-card diamond holding leads D on a gap above 1 and d otherwise,
        ' then the longer of spades and hearts.
        If NWSpadeWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If

                    If EastTotalSpadeCount >= EastTotalHeartCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "H"
                        Exit Sub
                    End If

                End If
            End If
        End If

        ' Spades and diamonds hold the low end, hearts not: a second-card heart holding leads H on
        ' a gap above 1 and h otherwise, then the longer of spades and diamonds.
        If NWSpadeWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If

                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If

                End If
            End If
        End If

        ' Diamonds and hearts hold the low end, spades not: a second-card diamond holding is
        ' measured on East's two lowest spades, then the longer of diamonds and hearts, diamonds
        ' on a tie.
        If NWDiamondWinners = "Y" Then
            If NWHeartWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If

                    If EastTotalDiamondCount >= EastTotalHeartCount Then
                        Suit = "D"
                        Exit Sub
                    Else
                        Suit = "H"
                        Exit Sub
                    End If

                End If
            End If
        End If


        ' Spades low: heart and diamond gaps compared, hearts winning a length tie; always exits
        ' when NWSpadeWinners is Y.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWSpadeWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumHeartGap < MinimumDiamondGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumHeartGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumDiamondGap Then
                If EastTotalHeartCount >= EastTotalDiamondCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Hearts low without spades: spade and diamond gaps compared, spades winning a length tie.
        If NWHeartWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumSpadeGap < MinimumDiamondGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumSpadeGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumDiamondGap Then
                If EastTotalSpadeCount >= EastTotalDiamondCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Diamonds low without spades or hearts: heart and spade gaps compared, hearts winning a
        ' length tie.
        If NWDiamondWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumHeartGap < MinimumSpadeGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumHeartGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumSpadeGap Then
                If EastTotalHeartCount >= EastTotalSpadeCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Suit stays empty when none of spades, hearts or diamonds holds the low end.
        Exit Sub

' Low-value path with spades held and hearts void. With clubs void too, spades and diamonds are
' ranked: a suit holding both low cards, then both suits low by length, then second-card holdings
' by gap, without the separate single-card cases of the high side.
NoHeartLowLabel:
        If EastTotalClubCount = 0 Then
            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWDiamondWinners = "Y" Then
                If NWDiamondNotWinners = "Y" Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
            ' Spades and diamonds both low: the longer leads, spades on a tie.
            If NWSpadeWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "D"
                        Exit Sub
                    End If
                End If
            End If
            ' Spades low, diamonds holding the second card with two or more: a gap above 1 leads
            ' D, otherwise d.
            If NWSpadeWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Diamonds low, spades holding the second card with two or more: a gap above 1 leads
            ' S, otherwise s.
            If NWDiamondWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Diamonds void: the same ranking with clubs in place of diamonds. Also reached when the
        ' club-void block assigned nothing.
        If EastTotalDiamondCount = 0 Then
            If NWSpadeWinners = "Y" Then
                If NWSpadeNotWinners = "Y" Then
                    Suit = "S"
                    Exit Sub
                End If
            End If
            If NWClubWinners = "Y" Then
                If NWClubNotWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
            If NWSpadeWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                        Exit Sub
                    Else
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
            ' Spades low, clubs holding the second card with two or more: a gap above 1 leads C,
            ' otherwise c.
            If NWSpadeWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' Clubs low, spades holding the second card with two or more: a gap above 1 leads S,
            ' otherwise s.
            If NWClubWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Spades, clubs and diamonds on the low side. Spades and clubs low, diamonds not: the
        ' diamond second-card test runs first, then a second-card spade holding is measured on
        ' spades too.
        If NWSpadeWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    ' Trump spades lead s, then the longer of spades and clubs, spades on a tie.
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    If EastTotalSpadeCount >= EastTotalClubCount Then
                        Suit = "S"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Spades and diamonds low, clubs not: a second-card club holding, then a second-card spade
        ' holding, are each measured on their own suit, then trump spades lead s, then the longer
        ' of spades and diamonds.
        If NWSpadeWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    If NWSpadeNotWinners = "Y" And EastTotalSpadeCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    If EastTotalSpadeCount >= EastTotalDiamondCount Then
                        Suit = "S"
                    Else
                        Suit = "D"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Diamonds and clubs low, spades not: both second-card tests measure East's two lowest
        ' spades, leading S on a gap above 1 or s with two or more spades; trump spades then lead
        ' s.
        If NWDiamondWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWSpadeWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                        If GapCount > 1 Then
                            Suit = "S"
                            Exit Sub
                        End If
                        If EastTotalSpadeCount >= 2 Then
                            Suit = "s"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "S" Then
                        Suit = "s"
                        Exit Sub
                    End If
                    ' D is led only when diamonds are at least as long as clubs and the diamond
                    ' NotWinners flag is empty; otherwise C. Example: 4 diamonds, 3 clubs and
                    ' NWDiamondNotWinners Y lead C.
                    If EastTotalDiamondCount >= EastTotalClubCount And NWDiamondNotWinners = "" Then
                        Suit = "D"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Spades low: club and diamond gaps compared, clubs winning a length tie; always exits
        ' when NWSpadeWinners is Y.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99

        If NWSpadeWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumClubGap < MinimumDiamondGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumClubGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumClubGap = MinimumDiamondGap Then
                If EastTotalClubCount >= EastTotalDiamondCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Clubs low without spades: spade and diamond gaps compared, spades winning a length tie.
        If NWClubWinners = "Y" Then
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If MinimumSpadeGap < MinimumDiamondGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumDiamondGap < MinimumSpadeGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumSpadeGap = MinimumDiamondGap Then
                If EastTotalSpadeCount >= EastTotalDiamondCount Then
                    Suit = "S"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        ' Diamonds low without spades or clubs: club and spade gaps compared, clubs winning a
        ' length tie.
        If NWDiamondWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If NWSpadeNotWinners = "Y" Then
                Call CheckGapCount("E", "S", EastLowestRemainingSpadeValue, EastSecondLowestRemainingSpadeValue, Answer)
                MinimumSpadeGap = GapCount
            End If
            If MinimumClubGap < MinimumSpadeGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumSpadeGap < MinimumClubGap Then
                Suit = "S"
                Exit Sub
            ElseIf MinimumClubGap = MinimumSpadeGap Then
                If EastTotalClubCount >= EastTotalSpadeCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "S"
                    Exit Sub
                End If
            End If
        End If
        ' Suit stays empty when none of spades, clubs or diamonds holds the low end.
        Exit Sub

' A heart void sends control to NoSpadeHeartLabel before the direction test, so NoSpadeHeartLabel checks
' direction itself. With hearts held, "D" goes to NoSpadeLowLabel and a club or diamond void picks
' a two-suit block. If none of these jumps is taken, East holds hearts, clubs and diamonds.
NoSpadeLabel:
        If EastTotalHeartCount = 0 Then GoTo NoSpadeHeartLabel
        If PlayHandDirection = "D" Then GoTo NoSpadeLowLabel
        If EastTotalClubCount = 0 Then GoTo HeartDiamondLabel
        If EastTotalDiamondCount = 0 Then GoTo HeartClubLabel

        ' East holds hearts, clubs and diamonds on the high side. Hearts and diamonds on top,
        ' clubs not: a second-card club holding leads C on gap 1 and c otherwise; a second-card
        ' diamond holding is measured on East's two highest hearts; trump hearts lead h; then the
        ' longer of hearts and diamonds.
        If NWHeartWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                        If GapCount = 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalDiamondCount Then
                        Suit = "H"
                    Else
                        Suit = "D"
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Hearts and clubs on top, diamonds not: a second-card diamond holding leads D or d; a
        ' second-card club holding is measured on hearts; trump hearts lead h; then the longer of
        ' hearts and clubs.
        If NWHeartWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                        If GapCount = 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalClubCount Then
                        Suit = "H"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Diamonds and clubs on top, hearts not: both second-card tests measure East's two highest
        ' hearts; trump hearts lead h; the closing choice compares hearts with clubs, hearts
        ' winning a tie.
        If NWDiamondWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                        If GapCount = 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalClubCount Then
                        Suit = "H"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Hearts on top: diamond and club gaps compared, diamonds winning a length tie; always
        ' exits when NWHeartWinners is Y.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWHeartWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumDiamondGap < MinimumClubGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumClubGap < MinimumDiamondGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumDiamondGap = MinimumClubGap Then
                If EastTotalDiamondCount >= EastTotalClubCount Then
                    Suit = "D"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        ' Clubs on top without hearts: diamond and heart gaps compared, diamonds winning a length
        ' tie.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWClubWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If MinimumDiamondGap < MinimumHeartGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumHeartGap < MinimumDiamondGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumDiamondGap = MinimumHeartGap Then
                If EastTotalDiamondCount >= EastTotalHeartCount Then
                    Suit = "D"
                    Exit Sub
                Else
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If

        ' Diamonds on top without hearts or clubs: heart and club gaps compared, hearts winning a
        ' length tie.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWDiamondWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumHeartGap < MinimumClubGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumClubGap < MinimumHeartGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumClubGap Then
                If EastTotalHeartCount >= EastTotalClubCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

' Reached by the jump when clubs are void, or by continuing from the comparisons above when none
' of hearts, clubs or diamonds holds the top card; in that second case every test below needs a
' Winners flag that is empty, so Suit stays empty. Otherwise hearts and diamonds are ranked, both
' suits with both top cards first, by length.
HeartDiamondLabel:
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If NWDiamondNotWinners = "Y" Then
                        If EastTotalHeartCount >= EastTotalDiamondCount Then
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
        ' Hearts with both top cards and diamonds also on top lead H; the diamond mirror follows.
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If
        If NWDiamondWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                If NWHeartWinners = "Y" Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts on top with two or more, diamonds holding the second card: gap 1 leads D,
        ' otherwise h.
        If NWHeartWinners = "Y" And EastTotalHeartCount > 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                    If GapCount = 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds on top with two or more, hearts holding the second card: gap 1 leads H,
        ' otherwise d.
        If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                    If GapCount = 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single top heart: gap 1 leads D, otherwise d. A single top diamond below leads H or h.
        If NWHeartWinners = "Y" And EastTotalHeartCount = 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                    If GapCount = 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                    If GapCount = 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Suit stays empty when no heart or diamond rule fired.
        Exit Sub

' Diamonds void, spades void, hearts and clubs held, high side: the same ranking as the block
' above with clubs in place of diamonds.
HeartClubLabel:
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    If NWClubNotWinners = "Y" Then
                        If EastTotalHeartCount >= EastTotalClubCount Then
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
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWHeartWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts on top with two or more, clubs holding the second card: gap 1 leads C, otherwise
        ' h.
        If NWHeartWinners = "Y" And EastTotalHeartCount > 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                    If GapCount = 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Clubs on top with two or more, hearts holding the second card: gap 1 leads H, any other
        ' gap leads C.
        If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                    If GapCount = 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single top heart with clubs holding the second card: both outcomes lead C.
        If NWHeartWinners = "Y" And EastTotalHeartCount = 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                    If GapCount = 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single top club with hearts holding the second card: gap 1 leads H, otherwise h.
        If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastHighestRemainingHeartValue, EastSecondHighestRemainingHeartValue, Answer)
                    If GapCount = 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        Exit Sub

' Low-value path with spades void and hearts held. A club void goes to HeartDiamondLowLabel and a
' diamond void to HeartClubLowLabel; otherwise East holds hearts, clubs and diamonds and the three
' pair blocks below mirror the high side with gaps above 1 preferred.
NoSpadeLowLabel:
        If EastTotalClubCount = 0 Then GoTo HeartDiamondLowLabel
        If EastTotalDiamondCount = 0 Then GoTo HeartClubLowLabel

        If NWHeartWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If NWClubWinners = "" Then
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                        If GapCount > 1 Then
                            Suit = "C"
                            Exit Sub
                        End If
                        If EastTotalClubCount >= 2 Then
                            Suit = "c"
                            Exit Sub
                        End If
                    End If
                    ' A second-card diamond holding is measured on East's two lowest hearts,
                    ' leading H on a gap above 1 or h with two or more hearts.
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalDiamondCount Then
                        Suit = "H"
                    Else
                        Suit = "D"
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Hearts and clubs low, diamonds not: diamond, then club second-card tests, trump hearts
        ' leading h, then the longer of hearts and clubs.
        If NWHeartWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWDiamondWinners = "" Then
                    If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                        Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                        If GapCount > 1 Then
                            Suit = "D"
                            Exit Sub
                        End If
                        If EastTotalDiamondCount >= 2 Then
                            Suit = "d"
                            Exit Sub
                        End If
                    End If
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalClubCount Then
                        Suit = "H"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If
        ' Diamonds and clubs low, hearts not: both second-card tests measure hearts, then trump
        ' hearts lead h, then hearts against clubs by length.
        If NWDiamondWinners = "Y" Then
            If NWClubWinners = "Y" Then
                If NWHeartWinners = "" Then
                    If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                        Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                        If GapCount > 1 Then
                            Suit = "H"
                            Exit Sub
                        End If
                        If EastTotalHeartCount >= 2 Then
                            Suit = "h"
                            Exit Sub
                        End If
                    End If
                    If HoldSelectedEastTrumpSuit = "H" Then
                        Suit = "h"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= EastTotalClubCount Then
                        Suit = "H"
                    Else
                        Suit = "C"
                    End If
                    Exit Sub
                End If
            End If
        End If

        ' Reset before the low-side minimum-gap comparisons for hearts, clubs and diamonds; each
        ' block always exits when its own Winners flag is Y.
        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWHeartWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumDiamondGap < MinimumClubGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumClubGap < MinimumDiamondGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumDiamondGap = MinimumClubGap Then
                If EastTotalDiamondCount >= EastTotalClubCount Then
                    Suit = "D"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWClubWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                MinimumDiamondGap = GapCount
            End If
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If MinimumDiamondGap < MinimumHeartGap Then
                Suit = "D"
                Exit Sub
            ElseIf MinimumHeartGap < MinimumDiamondGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumDiamondGap = MinimumHeartGap Then
                If EastTotalDiamondCount >= EastTotalHeartCount Then
                    Suit = "D"
                    Exit Sub
                Else
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If

        MinimumSpadeGap = 99
        MinimumHeartGap = 99
        MinimumClubGap = 99
        MinimumDiamondGap = 99
        If NWDiamondWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                MinimumHeartGap = GapCount
            End If
            If NWClubNotWinners = "Y" Then
                Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                MinimumClubGap = GapCount
            End If
            If MinimumHeartGap < MinimumClubGap Then
                Suit = "H"
                Exit Sub
            ElseIf MinimumClubGap < MinimumHeartGap Then
                Suit = "C"
                Exit Sub
            ElseIf MinimumHeartGap = MinimumClubGap Then
                If EastTotalHeartCount >= EastTotalClubCount Then
                    Suit = "H"
                    Exit Sub
                Else
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If

' Reached by the jump when clubs are void, or by continuing from the comparisons above when none
' of hearts, clubs or diamonds holds the low end, in which case no test here can fire. Hearts and
' diamonds are ranked as on the high side, with a gap above 1 leading the uppercase letter.
HeartDiamondLowLabel:
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If NWDiamondNotWinners = "Y" Then
                        If EastTotalHeartCount >= EastTotalDiamondCount Then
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
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If
        If NWDiamondWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                If NWHeartWinners = "Y" Then
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts low with two or more, diamonds holding the second card: a gap above 1 leads D,
        ' otherwise h.
        If NWHeartWinners = "Y" And EastTotalHeartCount > 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                    If GapCount > 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                    If GapCount > 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWHeartWinners = "Y" And EastTotalHeartCount = 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                    If GapCount > 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                    If GapCount > 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        Exit Sub

' Diamonds void with hearts and clubs held on the low side: the same ranking with clubs in place
' of diamonds.
HeartClubLowLabel:
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    If NWClubNotWinners = "Y" Then
                        If EastTotalHeartCount >= EastTotalClubCount Then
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
        If NWHeartWinners = "Y" Then
            If NWHeartNotWinners = "Y" Then
                If NWClubWinners = "Y" Then
                    Suit = "H"
                    Exit Sub
                End If
            End If
        End If
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWHeartWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If
        ' Hearts low with two or more, clubs holding the second card: a gap above 1 leads C,
        ' otherwise h; the club mirror leads H or C.
        If NWHeartWinners = "Y" And EastTotalHeartCount > 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                    If GapCount > 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                    If GapCount > 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWHeartWinners = "Y" And EastTotalHeartCount = 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                    If GapCount > 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
            If NWHeartWinners = "" Then
                If NWHeartNotWinners = "Y" And EastTotalHeartCount > 1 Then
                    Call CheckGapCount("E", "H", EastLowestRemainingHeartValue, EastSecondLowestRemainingHeartValue, Answer)
                    If GapCount > 1 Then
                        Suit = "H"
                        Exit Sub
                    End If
                    If EastTotalHeartCount >= 2 Then
                        Suit = "h"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Suit stays empty when no heart or club rule fired.
        Exit Sub

' Spades and hearts void.
NoSpadeHeartLabel:

        ' With no diamonds either, East holds only clubs or nothing, and Suit stays empty.
        If EastTotalDiamondCount = 0 Then
            Exit Sub
        End If

        ' "D" moves to the low-side copy; any other direction ranks clubs and diamonds from the
        ' high-side flags.
        If PlayHandDirection = "D" Then
            GoTo NoSpadeHeartLowLabel
        End If

        ' A suit holding both top cards leads first, clubs before diamonds.
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Suit = "C"
                Exit Sub
            End If
        End If
        If NWDiamondWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Suit = "D"
                Exit Sub
            End If
        End If
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If NWDiamondNotWinners = "Y" Then
                        If EastTotalClubCount >= EastTotalDiamondCount Then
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
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If
        ' Clubs and diamonds both on top: the longer leads, clubs on a tie.
        If NWClubWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If EastTotalClubCount >= EastTotalDiamondCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        ' Clubs on top with two or more, diamonds holding the second card: gap 1 leads D, any
        ' other gap leads C.
        If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                    If GapCount = 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds on top with two or more, clubs holding the second card: gap 1 leads C,
        ' otherwise d.
        If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                    If GapCount = 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single top club: gap 1 leads D, otherwise d. A single top diamond below leads C either
        ' way.
        If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastHighestRemainingDiamondValue, EastSecondHighestRemainingDiamondValue, Answer)
                    If GapCount = 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastHighestRemainingClubValue, EastSecondHighestRemainingClubValue, Answer)
                    If GapCount = 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Suit stays empty when no club or diamond rule fired.
        Exit Sub

' Low-side copy of the club and diamond ranking, with a gap above 1 leading the uppercase letter.
NoSpadeHeartLowLabel:
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                Suit = "C"
                Exit Sub
            End If
        End If
        If NWDiamondWinners = "Y" Then
            If NWDiamondNotWinners = "Y" Then
                Suit = "D"
                Exit Sub
            End If
        End If
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    If NWDiamondNotWinners = "Y" Then
                        If EastTotalClubCount >= EastTotalDiamondCount Then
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
        If NWClubWinners = "Y" Then
            If NWClubNotWinners = "Y" Then
                If NWDiamondWinners = "Y" Then
                    Suit = "C"
                    Exit Sub
                End If
            End If
        End If
        If NWClubWinners = "Y" Then
            If NWDiamondWinners = "Y" Then
                If EastTotalClubCount >= EastTotalDiamondCount Then
                    Suit = "C"
                    Exit Sub
                Else
                    Suit = "D"
                    Exit Sub
                End If
            End If
        End If
        ' Clubs low with two or more, diamonds holding the second card: a gap above 1 leads D,
        ' otherwise C.
        If NWClubWinners = "Y" And EastTotalClubCount > 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                    If GapCount > 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "C"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Diamonds low with two or more, clubs holding the second card: a gap above 1 leads C,
        ' otherwise d.
        If NWDiamondWinners = "Y" And EastTotalDiamondCount > 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                    If GapCount > 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    If EastTotalClubCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single low club with diamonds holding the second card: a gap above 1 leads D,
        ' otherwise d.
        If NWClubWinners = "Y" And EastTotalClubCount = 1 Then
            If NWDiamondWinners = "" Then
                If NWDiamondNotWinners = "Y" And EastTotalDiamondCount > 1 Then
                    Call CheckGapCount("E", "D", EastLowestRemainingDiamondValue, EastSecondLowestRemainingDiamondValue, Answer)
                    If GapCount > 1 Then
                        Suit = "D"
                        Exit Sub
                    End If
                    If EastTotalDiamondCount >= 2 Then
                        Suit = "d"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' A single low diamond with clubs holding the second card: both outcomes lead C.
        If NWDiamondWinners = "Y" And EastTotalDiamondCount = 1 Then
            If NWClubWinners = "" Then
                If NWClubNotWinners = "Y" And EastTotalClubCount > 1 Then
                    Call CheckGapCount("E", "C", EastLowestRemainingClubValue, EastSecondLowestRemainingClubValue, Answer)
                    If GapCount > 1 Then
                        Suit = "C"
                        Exit Sub
                    End If
                    ' This assignment has no Exit Sub, but End Sub follows, so Suit leaves as C
                    ' just the same.
                    If EastTotalClubCount >= 2 Then
                        Suit = "C"
                    End If
                End If
            End If
        End If

    End Sub


End Module
