' Decides which of two suits in West's hand is the weaker and which is the stronger, and writes
' the suit letters back through Weaker and Stronger. WestCheckCombo walks the suits in the order
' spades, hearts, clubs, diamonds. The first suit of the pair met in that order becomes the anchor
' and the other becomes the challenger. For each suit it reads the two lowest sorted card values,
' or the two highest when PlayHandDirection is "D", and hands them to WestGapCount. That routine
' leaves its result in the shared DataVariables.GapCount, so the caller copies it out at once,
' before the next call overwrites it. GoTo jumps then land on one label per suit pair and
' direction, where the smaller gap wins, equal gaps go to the longer suit, and TertiaryControlSuit
' may be set for the winner.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module WestSharedCode
    ''' <summary>
    ''' Suit1 and Suit2 are single letters among S, H, C and D, and each of Weaker and Stronger
    ''' receives one of those two letters. A void anchor suit, or void diamonds, ends the call at
    ''' once with that suit as Weaker. A void heart or club challenger is instead given a gap one
    ''' above the anchor's, so it loses the comparison.
    ''' </summary>
    Public Sub WestCheckCombo(ByRef Suit1 As String, ByRef Suit2 As String, ByRef Weaker As String, ByRef Stronger As String)
        ' Stays empty until a suit claims the anchor role; the later suit blocks test it for empty
        ' to tell whether they are the anchor or the challenger.
        Dim SuitAnchor As String = ""
        ' A value of -1 marks a card that does not exist: either a void or the absent second card
        ' of a singleton.
        Dim SuitAnchorCard1 As Integer
        Dim SuitAnchorCard2 As Integer
        Dim PotentialStronger As String = ""
        Dim PotentialStrongerCardV1 As Integer
        Dim PotentialStrongerCardV2 As Integer
        ' In every comparison label below, the smaller gap is the stronger suit; equal gaps fall
        ' back to suit length.
        Dim AnchorGap As Integer
        Dim PotentialStrongerGap As Integer

        ' Spades are examined first, so whenever either argument is S, spades become the anchor
        ' and the other suit is measured against them.
        If Suit1 = "S" Or Suit2 = "S" Then
            SuitAnchor = "S"
            ' A spade void is the weaker suit at once; a singleton is measured by WestGapCount.
            If DataVariables.WestTotalSpadeCount = 0 Then
                SuitAnchorCard1 = -1
                SuitAnchorCard2 = -1
                ' In this single-line If, both colon-joined assignments belong to whichever branch
                ' is taken, so void spades always end up as Weaker and the other argument as
                ' Stronger.
                If Suit1 = "S" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
                Exit Sub
            ElseIf DataVariables.WestTotalSpadeCount = 1 Then
                ' With one card only that value is read, and the -1 second card makes WestGapCount
                ' use its singleton rule. For example, a value of 4 in direction "U" gives a gap
                ' of 4 - 1 = 3.
                SuitAnchorCard1 = DataVariables.SortedWestHandValue(SpadeStartAt)
                SuitAnchorCard2 = -1
                WestGapCount("S", SuitAnchorCard1, SuitAnchorCard2)
                AnchorGap = DataVariables.GapCount
            Else
                ' In direction "D", the two highest spades are read from the end of the sorted
                ' range, with the top card passed first. In every other direction, the two lowest
                ' are read from the start.
                If DataVariables.PlayHandDirection = "D" Then
                    SuitAnchor = "S"
                    SuitAnchorCard1 = DataVariables.SortedWestHandValue(SpadeEndAt)
                    SuitAnchorCard2 = DataVariables.SortedWestHandValue(SpadeEndAt - 1)
                    ' For end values 12 and 10, WestGapCount gives 12 - 10 = 2.
                    WestGapCount("S", SuitAnchorCard1, SuitAnchorCard2)
                    AnchorGap = DataVariables.GapCount

                Else
                    SuitAnchorCard1 = DataVariables.SortedWestHandValue(SpadeStartAt)
                    SuitAnchorCard2 = DataVariables.SortedWestHandValue(SpadeStartAt + 1)
                    ' For start values 2 and 5 in direction "U", the gap is 5 - 2 = 3.
                    WestGapCount("S", SuitAnchorCard1, SuitAnchorCard2)
                    AnchorGap = DataVariables.GapCount

                End If
            End If
        End If
        ' When spades already anchor, hearts become the challenger and control jumps to a
        ' spade-heart label. Otherwise hearts become the anchor and the flow goes on to the club
        ' or diamond block.
        If Suit1 = "H" Or Suit2 = "H" Then
            If DataVariables.WestTotalHeartCount = 0 Then
                ' No hearts against spades sets the heart gap one above the spade gap, so hearts
                ' come out weaker.
                If Suit1 = "S" Or Suit2 = "S" Then
                    PotentialStronger = "H"
                    PotentialStrongerCardV1 = -1
                    PotentialStrongerCardV2 = -1
                    PotentialStrongerGap = AnchorGap + 1
                    ' The +1 gap guarantees that the first test in either label fires, so hearts
                    ' come out Weaker before any length tie-break is reached.
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo SpadeHeartEnd
                    Else
                        GoTo SpadeHeart
                    End If
                Else
                    ' With no spades in the pair, void hearts are weaker outright and the call
                    ' ends before any gap is computed.
                    SuitAnchor = "H"
                    SuitAnchorCard1 = -1
                    SuitAnchorCard2 = -1
                    If Suit1 = "H" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
                    Exit Sub
                End If
            ElseIf DataVariables.WestTotalHeartCount = 1 Then
                ' The pair is tested through Suit1 and Suit2 rather than SuitAnchor. This matches
                ' the anchor test because spades, when present and not void, have already claimed
                ' the anchor.
                If Suit1 = "S" Or Suit2 = "S" Then
                    PotentialStronger = "H"
                    PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(HeartStartAt)
                    PotentialStrongerCardV2 = -1
                    WestGapCount("H", PotentialStrongerCardV1, PotentialStrongerCardV2)
                    PotentialStrongerGap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo SpadeHeartEnd
                    Else
                        GoTo SpadeHeart
                    End If
                Else
                    SuitAnchor = "H"
                    SuitAnchorCard1 = DataVariables.SortedWestHandValue(HeartStartAt)
                    SuitAnchorCard2 = -1
                    WestGapCount("H", SuitAnchorCard1, SuitAnchorCard2)
                    AnchorGap = DataVariables.GapCount
                End If
            Else
                ' With two or more hearts, direction "D" is handled first and always leaves by
                ' GoTo, so the start-of-range code after this If runs only for other directions.
                If DataVariables.PlayHandDirection = "D" Then
                    ' A non-empty SuitAnchor can only be S at this point, so this path pairs
                    ' spades with hearts.
                    If Not SuitAnchor = "" Then
                        PotentialStronger = "H"
                        PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(HeartEndAt)
                        PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(HeartEndAt - 1)
                        WestGapCount("H", PotentialStrongerCardV1, PotentialStrongerCardV2)
                        PotentialStrongerGap = DataVariables.GapCount
                        GoTo SpadeHeartEnd
                    Else
                        SuitAnchor = "H"
                        SuitAnchorCard1 = DataVariables.SortedWestHandValue(HeartEndAt)
                        SuitAnchorCard2 = DataVariables.SortedWestHandValue(HeartEndAt - 1)
                        WestGapCount("H", SuitAnchorCard1, SuitAnchorCard2)
                        AnchorGap = DataVariables.GapCount
                        ' Without this jump, control would fall into the start-of-range code below
                        ' and overwrite the anchor cards and gap with the lowest hearts.
                        GoTo SkipHeart
                    End If
                End If
                If Not SuitAnchor = "" Then
                    PotentialStronger = "H"
                    PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(HeartStartAt)
                    PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(HeartStartAt + 1)
                    WestGapCount("H", PotentialStrongerCardV1, PotentialStrongerCardV2)
                    PotentialStrongerGap = DataVariables.GapCount
                    GoTo SpadeHeart
                Else
                    SuitAnchor = "H"
                    SuitAnchorCard1 = DataVariables.SortedWestHandValue(HeartStartAt)
                    SuitAnchorCard2 = DataVariables.SortedWestHandValue(HeartStartAt + 1)
                    WestGapCount("H", SuitAnchorCard1, SuitAnchorCard2)
                    AnchorGap = DataVariables.GapCount
                    GoTo SkipHeart
                End If
            End If
        End If
' The club block is reached when spades anchor against clubs, when clubs themselves anchor, or
' when neither argument is H or C.
SkipHeart:
        If Suit1 = "C" Or Suit2 = "C" Then
            If DataVariables.WestTotalClubCount = 0 Then
                ' A void club challenger gets AnchorGap + 1 against either a spade or a heart
                ' anchor, so clubs lose. Only when clubs are the anchor does the void end the call
                ' at once.
                If Suit1 = "S" Or Suit2 = "S" Then
                    PotentialStronger = "C"
                    PotentialStrongerCardV1 = -1
                    PotentialStrongerCardV2 = -1
                    PotentialStrongerGap = AnchorGap + 1
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo SpadeClubEnd
                    Else
                        GoTo SpadeClub
                    End If
                ElseIf Suit1 = "H" Or Suit2 = "H" Then
                    PotentialStronger = "C"
                    PotentialStrongerCardV1 = -1
                    PotentialStrongerCardV2 = -1
                    PotentialStrongerGap = AnchorGap + 1
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo HeartClubEnd
                    Else
                        GoTo HeartClub
                    End If
                Else
                    SuitAnchor = "C"
                    SuitAnchorCard1 = -1
                    SuitAnchorCard2 = -1
                    If Suit1 = "C" Then Weaker = Suit1 : Stronger = Suit2 Else Weaker = Suit2 : Stronger = Suit1
                    Exit Sub
                End If
            ElseIf DataVariables.WestTotalClubCount = 1 Then
                ' A single club against spades or hearts is measured with the singleton rule and
                ' compared straight away; the label chosen follows the direction.
                If Suit1 = "S" Or Suit2 = "S" Then
                    PotentialStronger = "C"
                    PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(ClubStartAt)
                    PotentialStrongerCardV2 = -1
                    WestGapCount("C", PotentialStrongerCardV1, PotentialStrongerCardV2)
                    PotentialStrongerGap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo SpadeClubEnd
                    Else
                        GoTo SpadeClub
                    End If
                ElseIf Suit1 = "H" Or Suit2 = "H" Then
                    PotentialStronger = "C"
                    PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(ClubStartAt)
                    PotentialStrongerCardV2 = -1
                    WestGapCount("C", PotentialStrongerCardV1, PotentialStrongerCardV2)
                    PotentialStrongerGap = DataVariables.GapCount
                    If DataVariables.PlayHandDirection = "D" Then
                        GoTo HeartClubEnd
                    Else
                        GoTo HeartClub
                    End If
                Else
                    SuitAnchor = "C"
                    SuitAnchorCard1 = DataVariables.SortedWestHandValue(ClubStartAt)
                    SuitAnchorCard2 = -1
                    WestGapCount("C", SuitAnchorCard1, SuitAnchorCard2)
                    AnchorGap = DataVariables.GapCount
                End If
            Else
                ' In direction "D" with two or more clubs, the two highest are read. The anchor
                ' letter then picks the heart-club or spade-club end label.
                If DataVariables.PlayHandDirection = "D" Then
                    If Not SuitAnchor = "" Then
                        PotentialStronger = "C"
                        PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(ClubEndAt)
                        PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(ClubEndAt - 1)
                        WestGapCount("S", PotentialStrongerCardV1, PotentialStrongerCardV2)
                        PotentialStrongerGap = DataVariables.GapCount
                        If SuitAnchor = "H" Then
                            GoTo HeartClubEnd
                        Else
                            GoTo SpadeClubEnd
                        End If
                    Else
                        SuitAnchor = "C"
                        SuitAnchorCard1 = DataVariables.SortedWestHandValue(ClubEndAt)
                        SuitAnchorCard2 = DataVariables.SortedWestHandValue(ClubEndAt - 1)
                        WestGapCount("C", SuitAnchorCard1, SuitAnchorCard2)
                        AnchorGap = DataVariables.GapCount
                        GoTo SkipClub
                    End If
                Else
                    ' In other directions the two lowest clubs are read. An H anchor goes to
                    ' HeartClub, and any other anchor goes to SpadeClub.
                    If Not SuitAnchor = "" Then
                        PotentialStronger = "C"
                        PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(ClubStartAt)
                        PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(ClubStartAt + 1)
                        WestGapCount("C", PotentialStrongerCardV1, PotentialStrongerCardV2)
                        PotentialStrongerGap = DataVariables.GapCount
                        If SuitAnchor = "H" Then
                            GoTo HeartClub
                        Else
                            GoTo SpadeClub
                        End If
                    Else
                        ' Clubs anchor only when neither spades nor hearts are in the pair,
                        ' leaving diamonds as the challenger.
                        SuitAnchor = "C"
                        SuitAnchorCard1 = DataVariables.SortedWestHandValue(ClubStartAt)
                        SuitAnchorCard2 = DataVariables.SortedWestHandValue(ClubStartAt + 1)
                        WestGapCount("C", SuitAnchorCard1, SuitAnchorCard2)
                        AnchorGap = DataVariables.GapCount
                        GoTo SkipClub
                    End If
                End If

            End If
        End If
' Diamonds come last, so by this point the other suit of the pair already holds SuitAnchor and
' diamonds take the challenger role.
SkipClub:
        PotentialStronger = "D"
        ' Void diamonds are weaker outright, whatever the anchor's gap. This differs from void
        ' heart or club challengers, which go through the +1 gap instead.
        If DataVariables.WestTotalDiamondCount = 0 Then
            If Suit1 = "D" Then
                Weaker = Suit1
                Stronger = Suit2
                Exit Sub
            Else
                Weaker = Suit2
                Stronger = Suit1
                Exit Sub
            End If
        End If

        ' In "D" diamonds are read from the end of their range, and in any other direction from
        ' the start, as for the other suits.
        If DataVariables.PlayHandDirection = "D" Then
            ' A single diamond is read from the start of its range in both directions. With
            ' SecondCard -1 in direction "D", WestGapCount gives FirstCard + 1; for example, a
            ' value of 5 gives 5 - (-1) = 6, while a value of 1 gives 13 - (-1) = 14.
            If DataVariables.WestTotalDiamondCount = 1 Then
                PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(DiamondStartAt)
                PotentialStrongerCardV2 = -1
            Else
                PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(DiamondEndAt)
                PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(DiamondEndAt - 1)

            End If
            WestGapCount("D", PotentialStrongerCardV1, PotentialStrongerCardV2)
            PotentialStrongerGap = DataVariables.GapCount
            ' The anchor letter selects the label, and any anchor other than S or H goes to the
            ' club-diamond label.
            If SuitAnchor = "S" Then
                GoTo SpadeDiamondEnd
            ElseIf SuitAnchor = "H" Then
                GoTo HeartDiamondEnd
            Else
                GoTo ClubDiamondEnd
            End If
        Else
            If DataVariables.WestTotalDiamondCount = 1 Then
                PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(DiamondStartAt)
                PotentialStrongerCardV2 = -1
            Else
                PotentialStrongerCardV1 = DataVariables.SortedWestHandValue(DiamondStartAt)
                PotentialStrongerCardV2 = DataVariables.SortedWestHandValue(DiamondStartAt + 1)
            End If
            ' For start values 3 and 4 in direction "U", the diamond gap is 1, which beats any
            ' anchor gap of 2 or more.
            WestGapCount("D", PotentialStrongerCardV1, PotentialStrongerCardV2)
            PotentialStrongerGap = DataVariables.GapCount
            If SuitAnchor = "S" Then
                GoTo SpadeDiamond
            ElseIf SuitAnchor = "H" Then
                GoTo HeartDiamond
            Else
                GoTo ClubDiamond
            End If
        End If


' Compares spades against hearts when cards were read from the start of each suit. For example, a
' spade gap of 1 against a heart gap of 3 makes spades Stronger and hearts Weaker.
SpadeHeart:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            ' TertiaryControlSuit is set only when the winning suit's first read card has value 3
            ' and the suit holds at least three cards. This routine never clears it, so otherwise
            ' it keeps whatever value it had before the call.
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        ' Equal gaps fall to suit length, and the >= keeps spades stronger when lengths are also
        ' equal; four spades against four hearts gives Stronger S.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            ' On a tie, the TertiaryControlSuit test reads the winner's Queen flag ("Y") instead
            ' of a card value.
            If DataVariables.WestSpadesQueen = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "H"
            If DataVariables.WestHeartsQueen = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        End If
        Exit Sub
' Same comparison for direction "D", where the first card is the highest read from the end of the
' suit. The tertiary checks look for value 12 instead of 3, and on a tie they read the Three flags
' instead of the Queen flags.
SpadeHeartEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        ' For example, with gaps equal at 2, five hearts against three spades make hearts
        ' Stronger.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            If DataVariables.WestSpadesThree = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "H"
            If DataVariables.WestHeartsThree = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        End If
        Exit Sub
' Spades against clubs with start-of-range cards. This is reached from the club block, whether
' clubs have two or more cards, one card, or are void with the +1 gap.
SpadeClub:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        ' With equal gaps and equal lengths, spades stay stronger, because the >= favours the
        ' anchor suit.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If DataVariables.WestSpadesQueen = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "C"
            If DataVariables.WestClubsQueen = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        End If
        Exit Sub
' Direction "D" version of the spade-club comparison. A void club challenger arrives here with
' AnchorGap + 1 and always loses at the first test.
SpadeClubEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        ' On a tie with clubs longer, clubs become Stronger, and the tertiary test then reads
        ' WestClubsThree.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If DataVariables.WestSpadesThree = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "C"
            If DataVariables.WestClubsThree = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        End If
        Exit Sub
' Spades against diamonds, with the diamond gap taken from the diamond block above.
SpadeDiamond:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' Equal gaps with spades at least as long as diamonds make diamonds Weaker.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If DataVariables.WestSpadesQueen = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "D"
            If DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
        Exit Sub
' Direction "D" version of the spade-diamond comparison, using the highest cards of each suit.
SpadeDiamondEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' On equal gaps the longer suit wins, and spades win on equal length.
        If DataVariables.WestTotalSpadeCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If DataVariables.WestSpadesThree = "Y" And DataVariables.WestTotalSpadeCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "S"
            End If
        Else
            Weaker = "S"
            Stronger = "D"
            If DataVariables.WestDiamondsThree = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
        Exit Sub
' Hearts anchor against clubs; this is reached only when spades are not in the pair.
HeartClub:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        ' On a tie, hearts win unless clubs are strictly longer.
        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If DataVariables.WestHeartsQueen = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        Else
            Weaker = "H"
            Stronger = "C"
            If DataVariables.WestClubsQueen = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        End If
        Exit Sub
' Direction "D" version of the heart-club comparison.
HeartClubEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        ' For example, with gaps tied at 3, three hearts against three clubs keep hearts Stronger.
        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If DataVariables.WestHeartsThree = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        Else
            Weaker = "H"
            Stronger = "C"
            If DataVariables.WestClubsThree = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        End If
        Exit Sub
' Hearts anchor against diamonds, with cards read from the start of each suit.
HeartDiamond:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' Equal gaps leave diamonds Weaker unless they are strictly longer than hearts.
        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If DataVariables.WestHeartsQueen = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        Else
            Weaker = "H"
            Stronger = "D"
            If DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
        Exit Sub
' Direction "D" version of the heart-diamond comparison, using the 12 and Three-flag tertiary
' tests.
HeartDiamondEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' On a tie, the tertiary test reads WestHeartsThree or WestDiamondsThree, depending on
        ' which suit wins on length.
        If DataVariables.WestTotalHeartCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If DataVariables.WestHeartsThree = "Y" And DataVariables.WestTotalHeartCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "H"
            End If
        Else
            Weaker = "H"
            Stronger = "D"
            If DataVariables.WestDiamondsThree = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
        Exit Sub
' Reached from the diamond block whenever SuitAnchor is neither S nor H, which covers clubs as the
' anchor.
ClubDiamond:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 3 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 3 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' For example, with gaps equal, three clubs against five diamonds make diamonds Stronger.
        If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If DataVariables.WestClubsQueen = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        Else
            Weaker = "C"
            Stronger = "D"
            If DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
        Exit Sub
' Direction "D" version of the club-diamond comparison.
ClubDiamondEnd:
        If AnchorGap < PotentialStrongerGap Then
            Weaker = PotentialStronger
            Stronger = SuitAnchor
            If SuitAnchorCard1 = 12 And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
            Exit Sub
        End If
        If AnchorGap > PotentialStrongerGap Then
            Stronger = PotentialStronger
            Weaker = SuitAnchor
            If PotentialStrongerCardV1 = 12 And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
            Exit Sub
        End If
        ' On a tie, clubs win unless diamonds are strictly longer, and the tertiary test reads the
        ' winner's Three flag.
        If DataVariables.WestTotalClubCount >= DataVariables.WestTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If DataVariables.WestClubsThree = "Y" And DataVariables.WestTotalClubCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "C"
            End If
        Else
            Weaker = "C"
            Stronger = "D"
            If DataVariables.WestDiamondsThree = "Y" And DataVariables.WestTotalDiamondCount >= 3 Then '2nd Pnt
                TertiaryControlSuit = "D"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Measures a suit's gap from one or two card values and writes it to DataVariables.GapCount;
    ''' the arguments are left unchanged. Direction "U" measures upward from the lowest card, and
    ''' every other direction measures downward from the highest.
    ''' </summary>
    Public Sub WestGapCount(ByRef Suit As String, ByRef FirstCard As Integer, ByRef SecondCard As Integer)
        '2nd Pnt/'3rd Pnt
        DataVariables.GapCount = 0
        ' In "U" the singleton rule counts down to 1, so a lone card of value 4 gives 3.
        If DataVariables.PlayHandDirection = "U" Then
            If SecondCard = -1 Then
                If DataVariables.PlayHandDirection = "U" Then
                    DataVariables.GapCount = FirstCard - 1
                    Exit Sub
                End If
            End If
            ' With two cards in "U", the gap is the distance from the lowest card to the next one;
            ' for example, 2 and 6 give 4.
            DataVariables.GapCount = SecondCard - FirstCard
        Else
            ' When the first card is 1, the gap is counted from the second card up to 13 instead;
            ' for example, a first card of 1 and a second of 11 give 2.
            If FirstCard = 1 Then
                DataVariables.GapCount = 13 - SecondCard
            Else
                ' Otherwise the gap is the first card minus the second, so 12 and 9 give 3. For a
                ' singleton, the -1 second card turns this into FirstCard + 1.
                DataVariables.GapCount = FirstCard - SecondCard
            End If
        End If
    End Sub


End Module
