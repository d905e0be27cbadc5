' Decides three things for East from the shared state in DataVariables: whether to lead a given
' suit, which suit to discard first and second, and how many cards East can count as certain
' winners against the declarer's remaining cards. Results come back through ByRef arguments.
' EastSelectFirstTwoDiscards also writes its pick into DataVariables, so its first call fills the
' first-discard slot and a later call fills the second and skips the suit already chosen. Each
' routine tests the suits in the fixed order spades, hearts, clubs, diamonds, using one copy of
' the same logic per suit.
Partial Module EastSharedCode

    ''' <summary>
    ''' Reply is "Y" to lead Suit and "" not to, and Suit is only read. Reply becomes "" in two
    ''' cases: North's out-of-trump flag is "Y", or North played an honor in the suit in a round not
    ''' won by "N". Either case is reached only after the South check falls through.
    ''' </summary>
    Public Sub EastCheckIfIShouldLeadTrump(ByRef Suit As String, ByRef Reply As String)
        ' This is the default answer, so every early Exit Sub below leaves it at "Y".
        Reply = "Y"
        ' When PlayTrumpSuit is "N" the reply is "Y" whatever Suit holds.
        If DataVariables.PlayTrumpSuit = "N" Then Exit Sub
        If Suit <> "S" Then GoTo STwo
        ' SouthOutOfTrump cannot be both "Y" and "", so this exits only when South's flag is "Y"
        ' and North's flag is empty.
        If DataVariables.SouthOutOfTrump = "Y" And (DataVariables.NorthOutOfTrump = "" Or DataVariables.SouthOutOfTrump = "") Then Exit Sub
        ' When South's flag isn't "Y", the reply stays "Y" unless South has played a spade honor
        ' and RoundWonBy for that round is something other than "S".
        If DataVariables.SouthOutOfTrump <> "Y" Then
            If DataVariables.SouthPlayedHonorCardSpade = "Y" Then
                If DataVariables.RoundWonBy(DataVariables.SouthPlayedHonorCardSpadeInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Reaching here means either South is out with North's flag set, or South's honor round
        ' was won by someone else; North being out then turns the reply off.
        If DataVariables.NorthOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        ' From here the reply becomes "" only when North's honor flag is set and the round
        ' recorded for it was not won by "N".
        If DataVariables.NorthPlayedHonorCardSpade = "" Then Exit Sub
        If DataVariables.RoundWonBy(DataVariables.NorthPlayedHonorCardSpadeInRound) = "N" Then Exit Sub
        ' For example, with Suit "S", South not out, South's spade honor played in a round not won
        ' by "S", North not out, and North's spade honor played in a round not won by "N", Reply
        ' ends as "".
        Reply = ""
        Exit Sub
' Hearts, clubs and diamonds repeat the spade logic, each with its own honor flags and recorded
' rounds.
STwo:
        If Suit <> "H" Then GoTo SThree
        If DataVariables.SouthOutOfTrump = "Y" And (DataVariables.NorthOutOfTrump = "" Or DataVariables.SouthOutOfTrump = "") Then Exit Sub
        If DataVariables.SouthOutOfTrump <> "Y" Then
            If DataVariables.SouthPlayedHonorCardHeart = "Y" Then
                If DataVariables.RoundWonBy(DataVariables.SouthPlayedHonorCardHeartInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        If DataVariables.NorthOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If DataVariables.NorthPlayedHonorCardHeart = "" Then Exit Sub
        If DataVariables.RoundWonBy(DataVariables.NorthPlayedHonorCardHeartInRound) = "N" Then Exit Sub
        Reply = ""
        Exit Sub
SThree:
        If Suit <> "C" Then GoTo SFour
        If DataVariables.SouthOutOfTrump = "Y" And (DataVariables.NorthOutOfTrump = "" Or DataVariables.SouthOutOfTrump = "") Then Exit Sub
        If DataVariables.SouthOutOfTrump <> "Y" Then
            If DataVariables.SouthPlayedHonorCardClub = "Y" Then
                If DataVariables.RoundWonBy(DataVariables.SouthPlayedHonorCardClubInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        If DataVariables.NorthOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If DataVariables.NorthPlayedHonorCardClub = "" Then Exit Sub
        If DataVariables.RoundWonBy(DataVariables.NorthPlayedHonorCardClubInRound) = "N" Then Exit Sub
        Reply = ""
        Exit Sub
SFour:
        ' Any Suit other than S, H, C or D ends here with Reply still "Y".
        If Suit <> "D" Then Exit Sub
        If DataVariables.SouthOutOfTrump = "Y" And (DataVariables.NorthOutOfTrump = "" Or DataVariables.SouthOutOfTrump = "") Then Exit Sub
        If DataVariables.SouthOutOfTrump <> "Y" Then
            If DataVariables.SouthPlayedHonorCardDiamond = "Y" Then
                If DataVariables.RoundWonBy(DataVariables.SouthPlayedHonorCardDiamondInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If
        End If
        If DataVariables.NorthOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If DataVariables.NorthPlayedHonorCardDiamond = "" Then Exit Sub
        If DataVariables.RoundWonBy(DataVariables.NorthPlayedHonorCardDiamondInRound) = "N" Then Exit Sub
        Reply = ""
    End Sub

    ''' <summary>
    ''' Chooses at most one suit per call, returns it in Suit, and records it as the first or second
    ''' discard suit. Suit stays "" when no suit qualifies.
    ''' </summary>
    Public Sub EastSelectFirstTwoDiscards(ByRef Suit As String)
        Suit = ""
        ' A suit is skipped when it is trump, when it was already taken as the first discard, or
        ' when East holds none of it.
        If DataVariables.PlayTrumpSuit = "S" Or DataVariables.EastFirstCardSuitDiscard = "S" Or DataVariables.EastTotalSpadeCount = 0 Then GoTo STwo
        ' Only suits where East's ace flag is "Y" and East holds at least two cards can qualify.
        If DataVariables.EastSpadesAce <> "Y" Then GoTo STwo
        If DataVariables.EastTotalSpadeCount = 1 Then GoTo STwo
        ' In direction "U", a two-card suit is passed over when East's second-highest remaining
        ' card equals the second-highest still in play for that suit.
        If DataVariables.EastTotalSpadeCount = 2 Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.PlaySecondHighestRemainingSpadeValue Then GoTo STwo
            End If
        End If
        Suit = "S"
STwo:
        If DataVariables.PlayTrumpSuit = "H" Or DataVariables.EastFirstCardSuitDiscard = "H" Or DataVariables.EastTotalHeartCount = 0 Then GoTo SThree
        If DataVariables.EastHeartsAce <> "Y" Then GoTo SThree
        If DataVariables.EastTotalHeartCount = 1 Then GoTo SThree
        If DataVariables.EastTotalHeartCount = 1 Then GoTo SThree
        If DataVariables.EastTotalHeartCount = 2 Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.PlaySecondHighestRemainingHeartValue Then GoTo SThree
            End If
        End If
        ' A later suit replaces the earlier pick only if East holds strictly more cards of it, so
        ' ties keep the earlier suit. For example, 3 spades and 4 hearts, both with the ace, give
        ' "H"; 4 and 4 give "S".
        If Suit = "S" Then
            If DataVariables.EastTotalSpadeCount >= DataVariables.EastTotalHeartCount Then GoTo SThree
        End If
        Suit = "H"
SThree:
        If DataVariables.PlayTrumpSuit = "C" Or DataVariables.EastFirstCardSuitDiscard = "C" Or DataVariables.EastTotalClubCount = 0 Then GoTo SFour
        If DataVariables.EastClubsAce <> "Y" Then GoTo SFour
        If DataVariables.EastTotalClubCount = 1 Then GoTo SFour
        If DataVariables.EastTotalClubCount = 2 Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastSecondHighestRemainingClubValue = DataVariables.PlaySecondHighestRemainingClubValue Then GoTo SFour
            End If
        End If
        ' Clubs is compared against whichever suit Suit currently holds, so at most one of these
        ' two tests applies.
        If Suit = "S" Then
            If DataVariables.EastTotalSpadeCount >= DataVariables.EastTotalClubCount Then GoTo SFour
        End If
        If Suit = "H" Then
            If DataVariables.EastTotalHeartCount >= DataVariables.EastTotalClubCount Then GoTo SFour
        End If
        Suit = "C"
SFour:
        If DataVariables.PlayTrumpSuit = "D" Or DataVariables.EastFirstCardSuitDiscard = "D" Or DataVariables.EastTotalDiamondCount = 0 Then GoTo SFive
        If DataVariables.EastDiamondsAce <> "Y" Then GoTo SFive
        If DataVariables.EastTotalDiamondCount = 1 Then GoTo SFive
        If DataVariables.EastTotalDiamondCount = 2 Then
            If DataVariables.PlayHandDirection = "U" Then
                If DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.PlaySecondHighestRemainingDiamondValue Then GoTo SFive
            End If
        End If
        ' Diamonds, checked last, must beat the current pick's count outright to be chosen.
        If Suit = "S" Then
            If DataVariables.EastTotalSpadeCount >= DataVariables.EastTotalDiamondCount Then GoTo SFive
        End If
        If Suit = "H" Then
            If DataVariables.EastTotalHeartCount >= DataVariables.EastTotalDiamondCount Then GoTo SFive
        End If
        If Suit = "C" Then
            If DataVariables.EastTotalClubCount >= DataVariables.EastTotalDiamondCount Then GoTo SFive
        End If
        Suit = "D"
SFive:
        ' The first call fills EastFirstCardSuitDiscard, and each later call overwrites
        ' EastSecondCardSuitDiscard. If the first call finds no suit, the empty Suit leaves the
        ' first slot empty, so the next call fills it instead.
        If DataVariables.EastFirstCardSuitDiscard = "" Then
            DataVariables.EastFirstCardSuitDiscard = Suit
        Else
            DataVariables.EastSecondCardSuitDiscard = Suit
        End If
    End Sub

    ''' <summary>
    ''' Cnt adds up joker credits and per-suit credits. Ans is "Y" only when Cnt equals exactly 12
    ''' minus PlayRound.
    ''' </summary>
    Public Sub EastCountDeclarerSureWinners(ByRef Cnt As Integer, ByRef Ans As String)
        Ans = ""
        Cnt = 0
        ' Joker credits apply only when Jokers is "Y" and at least one of the declarer's joker
        ' flags is set.
        If DataVariables.Jokers <> "Y" Then GoTo S1
        If DataVariables.DeclarerBigJoker = "" And DataVariables.DeclarerSmallJoker = "" Then GoTo S1
        ' The big joker credit needs both the declarer's and East's flags to be "Y". It sets Cnt
        ' to 1, or to 2 when SelectedEastTrumpSuit is S, H, C or D.
        If DataVariables.DeclarerBigJoker = "Y" Then
            If DataVariables.EastBigJoker = "Y" Then
                Cnt = 1
                If DataVariables.SelectedEastTrumpSuit = "S" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "H" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "C" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "D" Then Cnt = Cnt + 1
            End If
        End If
        ' The small joker credit adds on top of the big joker credit, so both jokers with a trump
        ' suit selected bring Cnt to 4.
        If DataVariables.DeclarerSmallJoker = "Y" Then
            If DataVariables.EastSmallJoker = "Y" Then
                Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "S" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "H" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "C" Then Cnt = Cnt + 1
                If DataVariables.SelectedEastTrumpSuit = "D" Then Cnt = Cnt + 1
            End If
        End If
S1:
        ' A suit where East holds no cards adds nothing.
        If DataVariables.EastTotalSpadeCount = 0 Then GoTo SHearts
        ' When East's count equals the declarer's remaining count in the suit, every East card
        ' counts; for example, 3 and 3 add 3.
        If DataVariables.EastTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount Then
            Cnt = Cnt + DataVariables.EastTotalSpadeCount
            GoTo SHearts
        End If
        ' Direction "D" compares lowest cards, and any other direction compares highest cards.
        If DataVariables.PlayHandDirection = "D" Then GoTo SLowS
        ' If East's top card does not match the declarer's, the suit adds nothing.
        If DataVariables.EastHighestRemainingSpadeValue <> DataVariables.DeclarerHighestRemainingSpadeValue Then GoTo SHearts
        ' With the top card matched and East holding one fewer card than the declarer, 2 is added
        ' regardless of East's count; for example, East 2 against 3 adds 2.
        If DataVariables.EastTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount - 1 Then
            Cnt = Cnt + 2
            GoTo SHearts
        End If
        ' If the top cards match but the second-highest cards differ, 1 is added. If both match, 3
        ' is added only when East holds exactly two fewer cards (for example, East 3 against 5);
        ' otherwise nothing is added.
        If DataVariables.EastSecondHighestRemainingSpadeValue = DataVariables.DeclarerSecondHighestRemainingSpadeValue Then GoTo S2N3
        Cnt = Cnt + 1
        GoTo SHearts
S2N3:
        If DataVariables.EastTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount - 2 Then Cnt = Cnt + 3
        GoTo SHearts
' This mirrors the top-card path using the lowest and second-lowest values, with the same credits
' of 2, 1 and 3.
SLowS:
        If DataVariables.EastLowestRemainingSpadeValue <> DataVariables.DeclarerLowestRemainingSpadeValue Then GoTo SHearts
        If DataVariables.EastTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount - 1 Then
            Cnt = Cnt + 2
            GoTo SHearts
        End If
        If DataVariables.EastSecondLowestRemainingSpadeValue = DataVariables.DeclarerSecondLowestRemainingSpadeValue Then GoTo SN2
        Cnt = Cnt + 1
        GoTo SHearts
SN2:
        If DataVariables.EastTotalSpadeCount = DataVariables.DeclarerRemainingSpadesCount - 2 Then Cnt = Cnt + 3
' Hearts, clubs and diamonds below repeat the spade test with their own counts and card values.
SHearts:
        If DataVariables.EastTotalHeartCount = 0 Then GoTo SClubs
        If DataVariables.EastTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount Then
            Cnt = Cnt + DataVariables.EastTotalHeartCount
            GoTo SClubs
        End If
        If DataVariables.PlayHandDirection = "D" Then GoTo SLowH
        If DataVariables.EastHighestRemainingHeartValue <> DataVariables.DeclarerHighestRemainingHeartValue Then GoTo SClubs
        If DataVariables.EastTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SClubs
        End If
        If DataVariables.EastSecondHighestRemainingHeartValue = DataVariables.DeclarerSecondHighestRemainingHeartValue Then GoTo H2N3
        Cnt = Cnt + 1
        GoTo SClubs
H2N3:
        If DataVariables.EastTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount - 2 Then Cnt = Cnt + 3
        GoTo SClubs
SLowH:
        If (DataVariables.EastLowestRemainingHeartValue <> DataVariables.DeclarerLowestRemainingHeartValue) Then GoTo SClubs
        If DataVariables.EastTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SClubs
        End If
        If DataVariables.EastSecondLowestRemainingHeartValue = DataVariables.DeclarerSecondLowestRemainingHeartValue Then GoTo HN2
        Cnt = Cnt + 1
        GoTo SClubs
HN2:
        If DataVariables.EastTotalHeartCount = DataVariables.DeclarerRemainingHeartsCount - 2 Then Cnt = Cnt + 3
SClubs:
        If DataVariables.EastTotalClubCount = 0 Then GoTo SDiamonds
        If DataVariables.EastTotalClubCount = DataVariables.DeclarerRemainingClubsCount Then
            Cnt = Cnt + DataVariables.EastTotalClubCount
            GoTo SDiamonds
        End If
        If DataVariables.PlayHandDirection = "D" Then GoTo SLowC
        If DataVariables.EastHighestRemainingClubValue <> DataVariables.DeclarerHighestRemainingClubValue Then GoTo SDiamonds
        If DataVariables.EastTotalClubCount = DataVariables.DeclarerRemainingClubsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SDiamonds
        End If
        If DataVariables.EastSecondHighestRemainingClubValue = DataVariables.DeclarerSecondHighestRemainingClubValue Then GoTo C2N3
        Cnt = Cnt + 1
        GoTo SDiamonds
C2N3:
        If DataVariables.EastTotalClubCount = DataVariables.DeclarerRemainingClubsCount - 2 Then Cnt = Cnt + 3
        GoTo SDiamonds
SLowC:
        If DataVariables.EastLowestRemainingClubValue <> DataVariables.DeclarerLowestRemainingClubValue Then GoTo SDiamonds
        If DataVariables.EastTotalClubCount = DataVariables.DeclarerRemainingClubsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SDiamonds
        End If
        If DataVariables.EastSecondLowestRemainingClubValue = DataVariables.DeclarerSecondLowestRemainingClubValue Then GoTo CN2
        Cnt = Cnt + 1
        GoTo SDiamonds
CN2:
        If DataVariables.EastTotalClubCount = DataVariables.DeclarerRemainingClubsCount - 2 Then Cnt = Cnt + 3
SDiamonds:
        If DataVariables.EastTotalDiamondCount = 0 Then GoTo SCheck
        If DataVariables.EastTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount Then
            Cnt = Cnt + DataVariables.EastTotalDiamondCount
            GoTo SCheck
        End If
        If DataVariables.PlayHandDirection = "D" Then GoTo SLowD
        If DataVariables.EastHighestRemainingDiamondValue <> DataVariables.DeclarerHighestRemainingDiamondValue Then GoTo SCheck
        If DataVariables.EastTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SCheck
        End If
        If DataVariables.EastSecondHighestRemainingDiamondValue = DataVariables.DeclarerSecondHighestRemainingDiamondValue Then GoTo D2N3
        Cnt = Cnt + 1
        GoTo SCheck
D2N3:
        If DataVariables.EastTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount - 2 Then Cnt = Cnt + 3
        GoTo SCheck
SLowD:
        If DataVariables.EastLowestRemainingDiamondValue <> DataVariables.DeclarerLowestRemainingDiamondValue Then GoTo SCheck
        If DataVariables.EastTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount - 1 Then
            Cnt = Cnt + 2
            GoTo SCheck
        End If
        If DataVariables.EastSecondLowestRemainingDiamondValue = DataVariables.DeclarerSecondLowestRemainingDiamondValue Then GoTo DN2
        Cnt = Cnt + 1
        GoTo SCheck
DN2:
        If DataVariables.EastTotalDiamondCount = DataVariables.DeclarerRemainingDiamondsCount - 2 Then Cnt = Cnt + 3
SCheck:
        ' The match must be exact. For example, PlayRound 9 needs Cnt of 3, and a Cnt of 4 leaves
        ' Ans as "".
        If Cnt = 12 - DataVariables.PlayRound Then
            Ans = "Y"
        Else
            Ans = ""
        End If
    End Sub


End Module
