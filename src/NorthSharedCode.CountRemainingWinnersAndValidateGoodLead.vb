' Two checks for North's side of a card-play routine, each reporting through a ByRef string that
' ends as "Y" or empty. NorthCountRemainingWinners may answer at once from South's card when South
' is the winning hand. Otherwise it counts North's cards that the shared remaining-card figures
' show as sure winners, adds North's trump length, and answers "Y" when that total covers the
' rounds still to play. ValidateGoodLead judges a suit as a lead from the void, trumped and
' out-of-trump flags of East, West and South, and passes the final say to ValidateSuitSelection
' when no flag settles it. Both read module-level state only, so the remaining counts, rank values
' and flags must be current before either is called.
Partial Module NorthSharedCode

    ''' <summary>
    ''' Ans is cleared first, so every early Exit Sub returns an empty answer unless a "Y" was set
    ''' just before it. When PlayHandDirection is "U" the tests use the highest and second-highest
    ''' remaining values; any other direction uses the lowest and second-lowest.
    ''' </summary>
    Public Sub NorthCountRemainingWinners(ByRef Ans As String)
        Dim TotalRemainingWinners As Integer
        Dim TrumpCount As Integer
        TotalRemainingWinners = 0
        Ans = ""
        TrumpCount = 0

        ' The checks on South's card run only when South is the winning hand; any other winning
        ' hand goes straight to the suit-by-suit count at PutInAceHearts.
        If WinningHand <> "S" Then
        Else
            ' A lead from East, or a trump played by South, ends the routine with Ans still empty
            ' and skips the count as well.
            If PlayLead = "E" Then
                Exit Sub
            End If
            If SouthPlayedTrump = "Y" Then
                Exit Sub
            End If
            If LeadCardSuitPlayed = "S" Then
                ' In direction "U", South's card must be above the highest spade still out to get
                ' "Y". For example, South playing 10 with 9 as the highest remaining gives "Y",
                ' while 12 remaining gives an empty answer; no count follows either way.
                If PlayHandDirection = "U" Then
                    If SouthCardValuePlayed <= PlayHighestRemainingSpadeValue Then Exit Sub
                    Ans = "Y"
                    Exit Sub
                Else
                    ' In other directions, a South card above 1 while the highest remaining value
                    ' is below 2 jumps to the count. Otherwise a card at or below the highest
                    ' remaining value gives "Y", and a higher card falls through the later suit
                    ' tests, which cannot match, into the count.
                    If SouthCardValuePlayed > 1 And PlayHighestRemainingSpadeValue < 2 Then GoTo PutInAceHearts
                    If SouthCardValuePlayed <= PlayHighestRemainingSpadeValue Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
            ' Hearts, clubs and diamonds repeat the spade tests against their own highest
            ' remaining value and jump to the same PutInAceHearts label.
            If LeadCardSuitPlayed = "H" Then
                If PlayHandDirection = "U" Then
                    If SouthCardValuePlayed <= PlayHighestRemainingHeartValue Then Exit Sub
                    Ans = "Y"
                    Exit Sub
                Else
                    If SouthCardValuePlayed > 1 And PlayHighestRemainingHeartValue < 2 Then GoTo PutInAceHearts
                    If SouthCardValuePlayed <= PlayHighestRemainingHeartValue Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "C" Then
                If PlayHandDirection = "U" Then
                    If SouthCardValuePlayed <= PlayHighestRemainingClubValue Then Exit Sub
                    Ans = "Y"
                    Exit Sub
                Else
                    If SouthCardValuePlayed > 1 And PlayHighestRemainingClubValue < 2 Then GoTo PutInAceHearts
                    If SouthCardValuePlayed <= PlayHighestRemainingClubValue Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "D" Then
                If PlayHandDirection = "U" Then
                    If SouthCardValuePlayed <= PlayHighestRemainingDiamondValue Then Exit Sub
                    Ans = "Y"
                    Exit Sub
                Else
                    If SouthCardValuePlayed > 1 And PlayHighestRemainingDiamondValue < 2 Then GoTo PutInAceHearts
                    If SouthCardValuePlayed <= PlayHighestRemainingDiamondValue Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If


PutInAceHearts:
        ' Every suit block follows one pattern: a trump suit records North's full length in
        ' TrumpCount and adds no winners, a suit North lacks adds nothing, and otherwise North's
        ' cards count only in the cases tested below. Spades assigns rather than adds because
        ' TotalRemainingWinners is still 0 here.
        If NorthTotalSpadeCount = 0 Or PlayTrumpSuit = "S" Then
            If PlayTrumpSuit = "S" Then
                TrumpCount = NorthTotalSpadeCount
            End If
        Else
            ' When North holds every remaining spade, all of them are counted, whatever their
            ' rank.
            If PlayRemainingSpadesCount = NorthTotalSpadeCount Then
                TotalRemainingWinners = PlayRemainingSpadesCount
            Else
                If PlayHandDirection = "U" Then
                    ' In direction "U", North must hold the highest remaining spade, and if
                    ' exactly one spade is outside North, all North's spades count. For example,
                    ' with 5 spades left and North holding 4 including the top one, 5 - 1 = 4, so
                    ' 4 are added.
                    If PlayHighestRemainingSpadeValue <> NorthHighestRemainingSpadeValue Then GoTo CheckHearts
                    If (PlayRemainingSpadesCount - 1) = NorthTotalSpadeCount Then
                        TotalRemainingWinners = NorthTotalSpadeCount
                        GoTo CheckHearts
                    End If
                    ' With two spades outside North, North must also hold the second-highest. For
                    ' example, with 6 left and North holding 4 including the top two, 6 - 2 = 4,
                    ' so 4 are added; three or more outside cards add nothing.
                    If PlaySecondHighestRemainingSpadeValue <> NorthSecondHighestRemainingSpadeValue Then GoTo CheckHearts
                    If (PlayRemainingSpadesCount - 2) = NorthTotalSpadeCount Then
                        TotalRemainingWinners = NorthTotalSpadeCount
                        GoTo CheckHearts
                    End If
                    GoTo CheckHearts
                End If
                ' Other directions apply the same one-outside and two-outside tests, using the
                ' lowest and second-lowest remaining spade instead of the highest.
                If PlayLowestRemainingSpadeValue <> NorthLowestRemainingSpadeValue Then GoTo CheckHearts
                If (PlayRemainingSpadesCount - 1) = NorthTotalSpadeCount Then
                    TotalRemainingWinners = NorthTotalSpadeCount
                    GoTo CheckHearts
                End If
                If PlaySecondLowestRemainingSpadeValue <> NorthSecondLowestRemainingSpadeValue Then GoTo CheckHearts
                If (PlayRemainingSpadesCount - 2) = NorthTotalSpadeCount Then
                    TotalRemainingWinners = NorthTotalSpadeCount
                    GoTo CheckHearts
                End If
            End If
        End If
CheckHearts:
        ' Hearts, clubs and diamonds repeat the spade block but add to the running total. Each
        ' block ends by jumping to the next suit's label, and the last one jumps to CountWinners.
        If NorthTotalHeartCount = 0 Or PlayTrumpSuit = "H" Then
            If PlayTrumpSuit = "H" Then
                TrumpCount = NorthTotalHeartCount
            End If
        Else
            If PlayRemainingHeartsCount = NorthTotalHeartCount Then
                TotalRemainingWinners = TotalRemainingWinners + PlayRemainingHeartsCount
            Else
                If PlayHandDirection = "U" Then
                    If PlayHighestRemainingHeartValue <> NorthHighestRemainingHeartValue Then GoTo CheckClubs
                    If (PlayRemainingHeartsCount - 1) = NorthTotalHeartCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalHeartCount
                        GoTo CheckClubs
                    End If
                    If PlaySecondHighestRemainingHeartValue <> NorthSecondHighestRemainingHeartValue Then GoTo CheckClubs
                    If (PlayRemainingHeartsCount - 2) = NorthTotalHeartCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalHeartCount
                        GoTo CheckClubs
                    End If
                    GoTo CheckClubs
                End If
                If PlayLowestRemainingHeartValue <> NorthLowestRemainingHeartValue Then GoTo CheckClubs
                If (PlayRemainingHeartsCount - 1) = NorthTotalHeartCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalHeartCount
                    GoTo CheckClubs
                End If
                If PlaySecondLowestRemainingHeartValue <> NorthSecondLowestRemainingHeartValue Then GoTo CheckClubs
                If (PlayRemainingHeartsCount - 2) = NorthTotalHeartCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalHeartCount
                    GoTo CheckClubs
                End If
            End If
        End If

CheckClubs:
        If NorthTotalClubCount = 0 Or PlayTrumpSuit = "C" Then
            If PlayTrumpSuit = "C" Then
                TrumpCount = NorthTotalClubCount
            End If
        Else
            If PlayRemainingClubsCount = NorthTotalClubCount Then
                TotalRemainingWinners = TotalRemainingWinners + PlayRemainingClubsCount
            Else
                If PlayHandDirection = "U" Then
                    If PlayHighestRemainingClubValue <> NorthHighestRemainingClubValue Then GoTo CheckDiamonds
                    If (PlayRemainingClubsCount - 1) = NorthTotalClubCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalClubCount
                        GoTo CheckDiamonds
                    End If
                    If PlaySecondHighestRemainingClubValue <> NorthSecondHighestRemainingClubValue Then GoTo CheckDiamonds
                    If (PlayRemainingClubsCount - 2) = NorthTotalClubCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalClubCount
                        GoTo CheckDiamonds
                    End If
                    GoTo CheckDiamonds
                End If
                If PlayLowestRemainingClubValue <> NorthLowestRemainingClubValue Then GoTo CheckDiamonds
                If (PlayRemainingClubsCount - 1) = NorthTotalClubCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalClubCount
                    GoTo CheckDiamonds
                End If
                If PlaySecondLowestRemainingClubValue <> NorthSecondLowestRemainingClubValue Then GoTo CheckDiamonds
                If (PlayRemainingClubsCount - 2) = NorthTotalClubCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalClubCount
                    GoTo CheckDiamonds
                End If
            End If
        End If
CheckDiamonds:
        ' Diamonds come last, so every exit from this block, a rank mismatch included, reaches
        ' CountWinners with the total complete.
        If NorthTotalDiamondCount = 0 Or PlayTrumpSuit = "D" Then
            If PlayTrumpSuit = "D" Then
                TrumpCount = NorthTotalDiamondCount
            End If
        Else
            If PlayRemainingDiamondsCount = NorthTotalDiamondCount Then
                TotalRemainingWinners = TotalRemainingWinners + PlayRemainingDiamondsCount
            Else
                If PlayHandDirection = "U" Then
                    If PlayHighestRemainingDiamondValue <> NorthHighestRemainingDiamondValue Then GoTo CountWinners
                    If (PlayRemainingDiamondsCount - 1) = NorthTotalDiamondCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalDiamondCount
                        GoTo CountWinners
                    End If
                    If PlaySecondHighestRemainingDiamondValue <> NorthSecondHighestRemainingDiamondValue Then GoTo CountWinners
                    If (PlayRemainingDiamondsCount - 2) = NorthTotalDiamondCount Then
                        TotalRemainingWinners = TotalRemainingWinners + NorthTotalDiamondCount
                        GoTo CountWinners
                    End If
                    GoTo CountWinners
                End If
                If PlayLowestRemainingDiamondValue <> NorthLowestRemainingDiamondValue Then GoTo CountWinners
                If (PlayRemainingDiamondsCount - 1) = NorthTotalDiamondCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalDiamondCount
                    GoTo CountWinners
                End If
                If PlaySecondLowestRemainingDiamondValue <> NorthSecondLowestRemainingDiamondValue Then GoTo CountWinners
                If (PlayRemainingDiamondsCount - 2) = NorthTotalDiamondCount Then
                    TotalRemainingWinners = TotalRemainingWinners + NorthTotalDiamondCount
                    GoTo CountWinners
                End If
            End If
        End If

CountWinners:
        Dim TotalCardsLeft As Integer
        Dim CardsLeftToPlay As Integer
        ' TotalRemainingWinners holds the sure winners summed over every non-trump suit.
        ' TrumpCount is North's full trump length, and at most one suit writes to it.
        TotalCardsLeft = TotalRemainingWinners + TrumpCount
        ' These lines give the rounds still to come after this one: 12 minus PlayRound, less 1.
        ' For example, PlayRound 8 gives 3, so North with 2 counted club winners and 1 trump
        ' (total 3) answers "Y".
        CardsLeftToPlay = 12 - PlayRound
        CardsLeftToPlay = CardsLeftToPlay - 1
        ' Only this comparison can set "Y" after the count, because every earlier "Y" exits before
        ' reaching it.
        If TotalCardsLeft >= CardsLeftToPlay Then
            TotalCardsLeft = 0 : CardsLeftToPlay = 0 : TotalRemainingWinners = 0 : TrumpCount = 0
            Ans = "Y"
        End If
        ' The locals are cleared on both paths; Ans is the only result that leaves the routine.
        TotalCardsLeft = 0 : CardsLeftToPlay = 0 : TotalRemainingWinners = 0 : TrumpCount = 0
    End Sub

    ''' <summary>
    ''' Reply starts empty, and each suit branch returns on its own; a Suit letter other than S, H,
    ''' C or D returns empty. Within a branch East is tested first, then West, then South, so a flag
    ''' on East or West ends the check with an empty Reply before South's flags are read.
    ''' </summary>
    Private Sub ValidateGoodLead(ByRef Suit As String, ByRef Reply As String)
        Reply = ""
        If Suit <> "S" Then
        Else
            ' Only the spade branch has this shortcut: a remaining spade count of exactly 12 gives
            ' "Y" before any flag is read.
            If PlayRemainingSpadesCount = 12 Then
                Reply = "Y"
                Exit Sub
            End If
            ' If East is void in spades or has trumped them, and its out-of-trump flag is still
            ' empty, the lead is rejected with an empty Reply; West is tested the same way next.
            If (EastOutOfSpades = "Y" Or EastHasTrumpedSpades = "Y") And EastOutOfTrump = "" Then
                Exit Sub
            End If
            If (WestOutOfSpades = "Y" Or WestHasTrumpedSpades = "Y") And WestOutOfTrump = "" Then
                Exit Sub
            End If
            ' If South is void in the suit or has trumped it, and is not marked out of trump, the
            ' answer is "Y" directly; otherwise ValidateSuitSelection decides.
            If (SouthOutOfSpades = "Y" Or SouthHasTrumpedSpades = "Y") And SouthOutOfTrump = "" Then
                Reply = "Y"
            Else
                Reply = ""
                ' The suit letter is passed as a literal, so the caller's Suit variable is not
                ' handed to ValidateSuitSelection. Reply is cleared first so that only its answer
                ' is returned.
                ValidateSuitSelection("S", Reply)
            End If
            Exit Sub
        End If
        If Suit <> "H" Then
        Else
            ' Hearts, clubs and diamonds follow the spade branch without the remaining-count
            ' shortcut.
            If (EastOutOfHearts = "Y" Or EastHasTrumpedHearts = "Y") And EastOutOfTrump = "" Then
                Exit Sub
            End If
            If (WestOutOfHearts = "Y" Or WestHasTrumpedHearts = "Y") And WestOutOfTrump = "" Then
                Exit Sub
            End If
            If (SouthOutOfHearts = "Y" Or SouthHasTrumpedHearts = "Y") And SouthOutOfTrump = "" Then
                Reply = "Y"
            Else
                Reply = ""
                ValidateSuitSelection("H", Reply)
            End If
            Exit Sub
        End If
        If Suit <> "C" Then
        Else
            If (EastOutOfClubs = "Y" Or EastHasTrumpedClubs = "Y") And EastOutOfTrump = "" Then
                Exit Sub
            End If
            If (WestOutOfClubs = "Y" Or WestHasTrumpedClubs = "Y") And WestOutOfTrump = "" Then
                Exit Sub
            End If
            If (SouthOutOfClubs = "Y" Or SouthHasTrumpedClubs = "Y") And SouthOutOfTrump = "" Then
                Reply = "Y"
            Else
                Reply = ""
                ValidateSuitSelection("C", Reply)
            End If
            Exit Sub
        End If
        ' Diamonds is the last accepted letter, so any other Suit leaves Reply empty here.
        If Suit <> "D" Then Exit Sub
        If (EastOutOfDiamonds = "Y" Or EastHasTrumpedDiamonds = "Y") And EastOutOfTrump = "" Then
            Exit Sub
        End If
        If (WestOutOfDiamonds = "Y" Or WestHasTrumpedDiamonds = "Y") And WestOutOfTrump = "" Then
            Exit Sub
        End If
        If (SouthOutOfDiamonds = "Y" Or SouthHasTrumpedDiamonds = "Y") And SouthOutOfTrump = "" Then
            Reply = "Y"
        Else
            Reply = ""
            ValidateSuitSelection("D", Reply)
        End If
    End Sub

End Module
