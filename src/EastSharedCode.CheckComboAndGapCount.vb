' Ranks two of East's suits as weaker and stronger by the distance between the top two cards of
' each suit, and may name a TertiaryControlSuit along the way. EastCheckCombo walks the suits in a
' fixed order. It reads card values from the shared SortedEastHandValue array through each suit's
' start and end indexes, and calls EastGapCount for each suit in which East holds a card.
' EastGapCount leaves its answer in the shared GapCount field, so each caller copies it before the
' next call. PlayHandDirection "D" reads the last two entries of a suit's range and any other
' value reads the first two. The smaller gap wins, and ties go to the longer suit.
Partial Module EastSharedCode

    ''' <summary>
    ''' Ranks two of East's suits, Suit1 and Suit2, by the gap between each suit's top two cards,
    ''' and writes the results to Weaker and Stronger. Suits are handled in the order S, H, C, D.
    ''' The first suit met becomes LongSuit, or the weaker suit at once when East is void in it.
    ''' The next one becomes OtherSuit, and control jumps straight to the matching Compare label.
    ''' </summary>
    Public Sub EastCheckCombo(ByRef Suit1 As String, ByRef Suit2 As String, ByRef Weaker As String, ByRef Stronger As String)
        ' FirstHonorCard, SecondHonorCard and LongSuitGapCount describe LongSuit. OtherFirstCard,
        ' OtherSecondCard and OtherSuitGapCount describe OtherSuit. A card value of -1 marks a
        ' card East does not hold.
        Dim LongSuitGapCount As Integer
        Dim FirstHonorCard As Integer
        Dim OtherSuitGapCount As Integer
        Dim LongSuit As String
        Dim SecondHonorCard As Integer
        Dim OtherSuit As String
        Dim OtherSecondCard As Integer
        Dim OtherFirstCard As Integer

        ' Both start empty because later sections test LongSuit <> "" to learn whether an earlier
        ' suit of the pair has already been measured.
        LongSuit = ""
        OtherSuit = ""

        If Suit1 <> "S" And Suit2 <> "S" Then GoTo AfterSpadeGapCount

        LongSuit = "S"
        ' A spade void makes spades the weaker suit outright. No gap is measured and
        ' TertiaryControlSuit keeps whatever value it had.
        If EastTotalSpadeCount = 0 Then
            FirstHonorCard = -1
            SecondHonorCard = -1
            If Suit1 = "S" Then
                Weaker = Suit1
                Stronger = Suit2
            Else
                Weaker = Suit2
                Stronger = Suit1
            End If
            Exit Sub
        ElseIf EastTotalSpadeCount = 1 Then
            ' With one spade the second card is -1, which EastGapCount treats as a single card. In
            ' the "U" direction a lone card of value 4 gives a gap of 3. This branch reads
            ' SpadeStartAt whatever PlayHandDirection is.
            FirstHonorCard = SortedEastHandValue(SpadeStartAt)
            SecondHonorCard = -1
            EastGapCount("S", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
        Else
            ' With two or more spades, direction "D" measures the last two entries of the spade
            ' range and any other direction measures the first two.
            If PlayHandDirection = "D" Then GoTo SpadeDownGapCount
            FirstHonorCard = SortedEastHandValue(SpadeStartAt)
            SecondHonorCard = SortedEastHandValue(SpadeStartAt + 1)
            EastGapCount("S", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
            GoTo AfterSpadeGapCount
SpadeDownGapCount:
            LongSuit = "S"
            ' The last entry is passed as the first card and the one before it as the second, so
            ' the down formula in EastGapCount subtracts the second from the first.
            FirstHonorCard = SortedEastHandValue(SpadeEndAt)
            SecondHonorCard = SortedEastHandValue(SpadeEndAt - 1)
            EastGapCount("S", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
        End If
AfterSpadeGapCount:

        If Suit1 <> "H" And Suit2 <> "H" Then GoTo AfterHeartGapCount
        If EastTotalHeartCount = 0 Then
            ' Reaching here with spades in the pair means East holds at least one spade, since a
            ' spade void has already exited.
            If Suit1 = "S" Or Suit2 = "S" Then
                OtherFirstCard = -1 : OtherSecondCard = -1
                OtherSuit = "H"
                ' One more than the spade gap forces the compare block down its first branch, so
                ' the void hearts become Weaker. For example, a spade gap of 2 gives hearts 3.
                OtherSuitGapCount = LongSuitGapCount + 1
                If PlayHandDirection = "D" Then GoTo CompareSpadeHeartDown
                GoTo CompareSpadeHeart
            Else
                FirstHonorCard = -1
                SecondHonorCard = -1
                If Suit1 = "H" Then
                    Weaker = Suit1
                    Stronger = Suit2
                Else
                    Weaker = Suit2
                    Stronger = Suit1
                End If
                Exit Sub
            End If
        ElseIf EastTotalHeartCount = 1 Then
            If Suit1 = "S" Or Suit2 = "S" Then
                ' Spades already fill LongSuit, so the single heart is measured as OtherSuit and
                ' the comparison runs at once.
                OtherFirstCard = SortedEastHandValue(HeartStartAt)
                OtherSecondCard = -1
                OtherSuit = "H"
                EastGapCount("H", OtherFirstCard, OtherSecondCard)
                OtherSuitGapCount = GapCount
                If PlayHandDirection = "D" Then GoTo CompareSpadeHeartDown
                GoTo CompareSpadeHeart
            End If

            ' Reached only when spades are not in the pair. Hearts are then the first suit met and
            ' take the LongSuit role, and the club or diamond section later supplies OtherSuit.
            LongSuit = "H"
            FirstHonorCard = SortedEastHandValue(HeartStartAt)
            SecondHonorCard = -1
            EastGapCount("H", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
        Else
            If PlayHandDirection = "D" Then GoTo HeartDownGapCount
            ' A non-empty LongSuit here can only be spades, so hearts are measured as OtherSuit
            ' instead.
            If LongSuit <> "" Then GoTo HeartOtherGapCount
            LongSuit = "H"
            FirstHonorCard = SortedEastHandValue(HeartStartAt)
            SecondHonorCard = SortedEastHandValue(HeartStartAt + 1)
            EastGapCount("H", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
            GoTo AfterHeartGapCount
HeartOtherGapCount:
            OtherSuit = "H"
            OtherFirstCard = SortedEastHandValue(HeartStartAt)
            OtherSecondCard = SortedEastHandValue(HeartStartAt + 1)
            EastGapCount("H", OtherFirstCard, OtherSecondCard)
            OtherSuitGapCount = GapCount
            GoTo CompareSpadeHeart
HeartDownGapCount:
            ' Makes the same role choice as the up path, but reads the last two heart entries.
            If LongSuit <> "" Then GoTo HeartOtherDownGapCount
            LongSuit = "H"
            FirstHonorCard = SortedEastHandValue(HeartEndAt)
            SecondHonorCard = SortedEastHandValue(HeartEndAt - 1)
            EastGapCount("H", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
            GoTo AfterHeartGapCount
HeartOtherDownGapCount:
            OtherSuit = "H"
            OtherFirstCard = SortedEastHandValue(HeartEndAt)
            OtherSecondCard = SortedEastHandValue(HeartEndAt - 1)
            EastGapCount("H", OtherFirstCard, OtherSecondCard)
            OtherSuitGapCount = GapCount
            GoTo CompareSpadeHeartDown
        End If
AfterHeartGapCount:

        If Suit1 <> "C" And Suit2 <> "C" Then GoTo AfterClubGapCount
        If EastTotalClubCount = 0 Then
            ' A club void loses to whichever earlier suit is in the pair. Its gap is set one above
            ' LongSuitGapCount, and control jumps to the spade or heart compare block for the
            ' current direction.
            If Suit1 = "S" Or Suit2 = "S" Then
                OtherFirstCard = -1 : OtherSecondCard = -1
                OtherSuit = "C"
                OtherSuitGapCount = LongSuitGapCount + 1
                If PlayHandDirection = "D" Then GoTo CompareSpadeClubDown
                GoTo CompareSpadeClub
            ElseIf Suit1 = "H" Or Suit2 = "H" Then
                OtherFirstCard = -1 : OtherSecondCard = -1
                OtherSuit = "C"
                OtherSuitGapCount = LongSuitGapCount + 1
                If PlayHandDirection = "D" Then GoTo CompareHeartClubDown
                GoTo CompareHeartClub
            Else
                ' Neither spades nor hearts are in the pair, so clubs are the first suit met, and
                ' being void they are Weaker at once.
                FirstHonorCard = -1
                SecondHonorCard = -1
                If Suit1 = "C" Then
                    Weaker = Suit1
                    Stronger = Suit2
                Else
                    Weaker = Suit2
                    Stronger = Suit1
                End If
                Exit Sub
            End If
        ElseIf EastTotalClubCount = 1 Then
            ' As with hearts, a single club becomes OtherSuit whenever spades or hearts already
            ' hold LongSuit. Which of them is in the pair chooses the compare block.
            If Suit1 = "S" Or Suit2 = "S" Then
                OtherFirstCard = SortedEastHandValue(ClubStartAt)
                OtherSecondCard = -1
                OtherSuit = "C"
                EastGapCount("C", OtherFirstCard, OtherSecondCard)
                OtherSuitGapCount = GapCount
                If PlayHandDirection = "D" Then GoTo CompareSpadeClubDown
                GoTo CompareSpadeClub
            ElseIf Suit1 = "H" Or Suit2 = "H" Then
                OtherFirstCard = SortedEastHandValue(ClubStartAt)
                OtherSecondCard = -1
                OtherSuit = "C"
                EastGapCount("C", OtherFirstCard, OtherSecondCard)
                OtherSuitGapCount = GapCount
                If PlayHandDirection = "D" Then GoTo CompareHeartClubDown
                GoTo CompareHeartClub

            End If

            ' Reached only when neither spades nor hearts are in the pair, so the single club
            ' becomes LongSuit and diamonds are compared against it later.
            LongSuit = "C"
            FirstHonorCard = SortedEastHandValue(ClubStartAt)
            SecondHonorCard = -1
            EastGapCount("C", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
        Else
            If PlayHandDirection = "D" Then GoTo ClubDownGapCount
            ' LongSuit, if set, is spades or hearts. The ClubOtherGapCount path uses it to choose
            ' between the spade and heart compare blocks.
            If LongSuit <> "" Then GoTo ClubOtherGapCount
            LongSuit = "C"

            FirstHonorCard = SortedEastHandValue(ClubStartAt)
            SecondHonorCard = SortedEastHandValue(ClubStartAt + 1)
            EastGapCount("C", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
            GoTo AfterClubGapCount
ClubOtherGapCount:
            OtherSuit = "C"
            OtherFirstCard = SortedEastHandValue(ClubStartAt)
            OtherSecondCard = SortedEastHandValue(ClubStartAt + 1)
            EastGapCount("C", OtherFirstCard, OtherSecondCard)
            OtherSuitGapCount = GapCount
            If LongSuit = "H" Then GoTo CompareHeartClub
            GoTo CompareSpadeClub
ClubDownGapCount:
            If LongSuit <> "" Then GoTo ClubOtherDownGapCount
            LongSuit = "C"
            FirstHonorCard = SortedEastHandValue(ClubEndAt)
            SecondHonorCard = SortedEastHandValue(ClubEndAt - 1)
            EastGapCount("C", FirstHonorCard, SecondHonorCard)
            LongSuitGapCount = GapCount
            GoTo AfterClubGapCount
ClubOtherDownGapCount:
            OtherSuit = "C"
            OtherFirstCard = SortedEastHandValue(ClubEndAt)
            OtherSecondCard = SortedEastHandValue(ClubEndAt - 1)
            EastGapCount("S", OtherFirstCard, OtherSecondCard)
            OtherSuitGapCount = GapCount
            If LongSuit = "H" Then GoTo CompareHeartClubDown
            GoTo CompareSpadeClubDown
        End If
AfterClubGapCount:

        ' With two different suits from S, H, C and D, control falls through to here only when the
        ' pair includes diamonds, which always take the OtherSuit role.
        OtherSuit = "D"
        ' A diamond void is Weaker outright without entering a compare block, so
        ' TertiaryControlSuit is left untouched.
        If EastTotalDiamondCount = 0 Then
            If Suit1 = "D" Then
                Weaker = Suit1
                Stronger = Suit2
            Else
                Weaker = Suit2
                Stronger = Suit1
            End If
            Exit Sub
        ElseIf PlayHandDirection = "D" Then
            GoTo DiamondDownGapCount
        ElseIf EastTotalDiamondCount = 1 Then
            ' In the up direction a single diamond passes -1 as the second card, so its gap is its
            ' value minus 1.
            OtherFirstCard = SortedEastHandValue(DiamondStartAt)
            OtherSecondCard = -1
        Else
            OtherFirstCard = SortedEastHandValue(DiamondStartAt)
            OtherSecondCard = SortedEastHandValue(DiamondStartAt + 1)
        End If
        EastGapCount("D", OtherFirstCard, OtherSecondCard)
        OtherSuitGapCount = GapCount
        ' LongSuit names the other suit of the pair and picks the compare block, with the
        ' club-diamond block as the fallthrough.
        If LongSuit = "S" Then GoTo CompareSpadeDiamond
        If LongSuit = "H" Then GoTo CompareHeartDiamond
        GoTo CompareClubDiamond
DiamondDownGapCount:
        ' A single diamond is read from DiamondStartAt. Longer diamond holdings use the last two
        ' entries of the range.
        If EastTotalDiamondCount = 1 Then
            OtherFirstCard = SortedEastHandValue(DiamondStartAt)
            OtherSecondCard = -1
        Else
            OtherFirstCard = SortedEastHandValue(DiamondEndAt)
            OtherSecondCard = SortedEastHandValue(DiamondEndAt - 1)
        End If
        EastGapCount("D", OtherFirstCard, OtherSecondCard)
        OtherSuitGapCount = GapCount
        If LongSuit = "S" Then GoTo CompareSpadeDiamondDown
        If LongSuit = "H" Then GoTo CompareHeartDiamondDown
        GoTo CompareClubDiamondDown

' The smaller gap wins: a spade gap of 1 against a heart gap of 3 makes spades Stronger. The
' winner becomes TertiaryControlSuit only when its measured top card equals 3 and it has three or
' more cards. TertiaryControlSuit is never cleared here, so a value from an earlier call remains
' when no branch sets it.
CompareSpadeHeart:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf EastTotalSpadeCount >= EastTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            If EastSpadesQueen = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "H"
            If EastHeartsQueen = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        End If
        Exit Sub
' The down blocks decide Weaker and Stronger the same way, but the TertiaryControlSuit test checks
' for a top card of 12 and uses the Three flags.
CompareSpadeHeartDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf EastTotalSpadeCount >= EastTotalHeartCount Then
            Weaker = "H"
            Stronger = "S"
            If EastSpadesThree = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "H"
            If EastHeartsThree = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        End If
        Exit Sub

' Example: a spade gap of 4 against a club gap of 2 takes the second branch, so clubs are Stronger
' and spades Weaker.
CompareSpadeClub:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf EastTotalSpadeCount >= EastTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If EastSpadesQueen = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "C"
            If EastClubsQueen = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        End If
        Exit Sub
' Reached from the club section in direction "D", either for a club void given LongSuitGapCount +
' 1 or after measuring the last two clubs.
CompareSpadeClubDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf EastTotalSpadeCount >= EastTotalClubCount Then
            Weaker = "C"
            Stronger = "S"
            If EastSpadesThree = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "C"
            If EastClubsThree = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        End If
        Exit Sub
' Reached only from the diamond section with spades as LongSuit. A tie with five spades against
' four diamonds leaves diamonds Weaker.
CompareSpadeDiamond:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalSpadeCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If EastSpadesQueen = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "D"
            If EastDiamondsQueen = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
        Exit Sub
' Down counterpart of the spade-diamond comparison. With equal gaps and equal lengths, spades
' still win because of >=.
CompareSpadeDiamondDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalSpadeCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "S"
            If EastSpadesThree = "Y" And EastTotalSpadeCount >= 3 Then TertiaryControlSuit = "S"
        Else
            Weaker = "S"
            Stronger = "D"
            If EastDiamondsThree = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
        Exit Sub
' Reached from the club section when hearts hold LongSuit. The heart-side tertiary test reads
' FirstHonorCard, which the heart section filled.
CompareHeartClub:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf EastTotalHeartCount >= EastTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If EastHeartsQueen = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Else
            Weaker = "H"
            Stronger = "C"
            If EastClubsQueen = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        End If
        Exit Sub
' Example in direction "D": a heart gap of 3 against a club gap of 1 makes clubs Stronger, and
' clubs become TertiaryControlSuit only if their measured top card is 12 and East holds three or
' more.
CompareHeartClubDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf EastTotalHeartCount >= EastTotalClubCount Then
            Weaker = "C"
            Stronger = "H"
            If EastHeartsThree = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Else
            Weaker = "H"
            Stronger = "C"
            If EastClubsThree = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        End If
        Exit Sub
' Example: a heart gap of 2 and a diamond gap of 2, with three hearts against four diamonds. The
' lengths decide, so diamonds are Stronger.
CompareHeartDiamond:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalHeartCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If EastHeartsQueen = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Else
            Weaker = "H"
            Stronger = "D"
            If EastDiamondsQueen = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
        Exit Sub
' Down counterpart of the heart-diamond comparison. A single diamond here was measured from
' DiamondStartAt.
CompareHeartDiamondDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalHeartCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "H"
            If EastHeartsThree = "Y" And EastTotalHeartCount >= 3 Then TertiaryControlSuit = "H"
        Else
            Weaker = "H"
            Stronger = "D"
            If EastDiamondsThree = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
        Exit Sub
' Reached only when the pair is clubs and diamonds, since clubs then hold LongSuit.
CompareClubDiamond:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 3 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 3 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalClubCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If EastClubsQueen = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Else
            Weaker = "C"
            Stronger = "D"
            If EastDiamondsQueen = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
        Exit Sub
' Down counterpart of the club-diamond comparison and the last block, so it ends at End Sub
' without an Exit Sub.
CompareClubDiamondDown:
        If LongSuitGapCount < OtherSuitGapCount Then
            Weaker = OtherSuit
            Stronger = LongSuit
            If FirstHonorCard = 12 And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        ElseIf LongSuitGapCount > OtherSuitGapCount Then
            Stronger = OtherSuit
            Weaker = LongSuit
            If OtherFirstCard = 12 And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        ElseIf EastTotalClubCount >= EastTotalDiamondCount Then
            Weaker = "D"
            Stronger = "C"
            If EastClubsThree = "Y" And EastTotalClubCount >= 3 Then TertiaryControlSuit = "C"
        Else
            Weaker = "C"
            Stronger = "D"
            If EastDiamondsThree = "Y" And EastTotalDiamondCount >= 3 Then TertiaryControlSuit = "D"
        End If
    End Sub

    ''' <summary>
    ''' Measures the distance between two card values of one suit and stores it in the shared
    ''' GapCount field instead of returning it. A SecondCard of -1 means only one card is held.
    ''' </summary>
    Public Sub EastGapCount(ByRef Suit As String, ByRef FirstCard As Integer, ByRef SecondCard As Integer)
        Dim LowCard As Integer
        Dim HighCard As Integer

        ' GapCount is reset on every call, so callers copy it before measuring the next suit.
        GapCount = 0
        If PlayHandDirection = "U" Then
            ' In the "U" direction FirstCard is subtracted from SecondCard, so cards 2 and 5 give
            ' a gap of 3.
            LowCard = FirstCard : HighCard = SecondCard
            ' A single card in the "U" direction is measured from the value 1: a lone 4 gives 3,
            ' and a lone 1 gives 0.
            If SecondCard = -1 Then
                If PlayHandDirection = "U" Then
                    GapCount = FirstCard - 1
                    Exit Sub
                End If
            End If
            GapCount = HighCard - LowCard
        Else
            ' Any direction other than "U" lands here. Normally the result is FirstCard minus
            ' SecondCard, so 12 and 10 give 2. A FirstCard of 1 is measured against 13 instead, so
            ' 1 and 12 give 1. A single card passes -1 as SecondCard, so a lone 5 gives 6 and a
            ' lone 1 gives 14.
            If FirstCard = 1 Then GapCount = 13 - SecondCard Else GapCount = FirstCard - SecondCard
        End If
    End Sub

End Module
