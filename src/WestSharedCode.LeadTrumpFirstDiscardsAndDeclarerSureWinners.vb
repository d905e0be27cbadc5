' Decides three things for West's card play: whether to lead trump, which suit to discard from,
' and whether the declarer's sure winners account for every trick left. Every routine reads and
' writes module-level state rather than taking it as arguments. That state includes per-suit card
' counts, remaining-card values, honor-card flags, out-of-trump flags, the RoundWonBy table and
' the current PlayRound. WestSelectFirstTwoDiscards also writes WestFirstCardSuitDiscard or
' WestSecondCardSuitDiscard. The first slot must be empty before the first call so that call fills
' it and the next call fills the second.
Partial Module WestSharedCode

    ''' <summary>
    ''' Reply starts as "Y" and is cleared to "" only when the partnership checks for Suit fall
    ''' through to the end; a Suit other than S, H, C or D leaves it "Y".
    ''' </summary>
    Public Sub WestCheckIfIShouldLeadTrump(ByRef Suit As String, ByRef Reply As String)

        Reply = "Y"

        ' With no trump suit in play the answer is always "Y".
        If PlayTrumpSuit = "N" Then Exit Sub

        ' The four suit branches are identical except for which honor-card flags and rounds they
        ' read; the out-of-trump flags are the same in every branch.
        If Suit = "S" Then

            ' Since SouthOutOfTrump must be "Y" here, the parenthesised test only passes when
            ' NorthOutOfTrump is "", so South out and North not flagged out leaves Reply "Y".
            If SouthOutOfTrump = "Y" And (NorthOutOfTrump = "" Or SouthOutOfTrump = "") Then Exit Sub

            ' South being out of trump continues to the North checks. If South played an honor in
            ' this suit and won that round, the reply stays "Y"; if the honor lost, checking
            ' continues. If South played no honor, the reply is "Y".
            If SouthOutOfTrump = "Y" Then
            ElseIf SouthPlayedHonorCardSpade = "Y" Then
                If RoundWonBy(SouthPlayedHonorCardSpadeInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If

            ' Reaching here with North out of trump clears the reply.
            If NorthOutOfTrump = "Y" Then Reply = "" : Exit Sub

            If NorthPlayedHonorCardSpade = "" Then Exit Sub

            ' Example: South's spade honor in round 3 was won by "E", and North's honor in round 5
            ' was won by "N"; the sub exits with "Y". Had round 5 gone to anyone else, Reply
            ' becomes "".
            If RoundWonBy(NorthPlayedHonorCardSpadeInRound) = "N" Then Exit Sub

            Reply = ""

            Exit Sub

        End If

        If Suit = "H" Then

            If SouthOutOfTrump = "Y" And (NorthOutOfTrump = "" Or SouthOutOfTrump = "") Then Exit Sub

            If SouthOutOfTrump = "Y" Then
            ElseIf SouthPlayedHonorCardHeart = "Y" Then
                If RoundWonBy(SouthPlayedHonorCardHeartInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If

            If NorthOutOfTrump = "Y" Then Reply = "" : Exit Sub

            If NorthPlayedHonorCardHeart = "" Then Exit Sub

            If RoundWonBy(NorthPlayedHonorCardHeartInRound) = "N" Then Exit Sub

            Reply = ""

            Exit Sub

        End If

        If Suit = "C" Then

            If SouthOutOfTrump = "Y" And (NorthOutOfTrump = "" Or SouthOutOfTrump = "") Then Exit Sub

            If SouthOutOfTrump = "Y" Then
            ElseIf SouthPlayedHonorCardClub = "Y" Then
                If RoundWonBy(SouthPlayedHonorCardClubInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If

            If NorthOutOfTrump = "Y" Then Reply = "" : Exit Sub

            If NorthPlayedHonorCardClub = "" Then Exit Sub

            If RoundWonBy(NorthPlayedHonorCardClubInRound) = "N" Then Exit Sub

            Reply = ""

            Exit Sub

        End If

        If Suit = "D" Then

            If SouthOutOfTrump = "Y" And (NorthOutOfTrump = "" Or SouthOutOfTrump = "") Then Exit Sub

            If SouthOutOfTrump = "Y" Then
            ElseIf SouthPlayedHonorCardDiamond = "Y" Then
                If RoundWonBy(SouthPlayedHonorCardDiamondInRound) = "S" Then Exit Sub
            Else
                Exit Sub
            End If

            If NorthOutOfTrump = "Y" Then Reply = "" : Exit Sub

            If NorthPlayedHonorCardDiamond = "" Then Exit Sub

            If RoundWonBy(NorthPlayedHonorCardDiamondInRound) = "N" Then Exit Sub

            Reply = ""

        End If

    End Sub

    ''' <summary>
    ''' Picks one suit with the ace, sets Suit to it (or "" when none qualifies) and stores it in
    ''' the first empty discard slot.
    ''' </summary>
    Public Sub WestSelectFirstTwoDiscards(ByRef Suit As String)

        Suit = ""

        ' A suit is ineligible if it is trump, was already the first discard, is void, lacks the
        ' ace, is a singleton, or is a doubleton when direction is "U" and West holds the
        ' play-wide second-highest remaining card.
        If PlayTrumpSuit = "S" Or WestFirstCardSuitDiscard = "S" Or WestTotalSpadeCount = 0 Then
        ElseIf WestSpadesAce <> "Y" Then
        ElseIf WestTotalSpadeCount = 1 Then
        ElseIf (WestTotalSpadeCount = 2) AndAlso (PlayHandDirection = "U" AndAlso WestSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue) Then
        Else
            Suit = "S"
        End If

        ' A later eligible suit replaces the current choice only when strictly longer. Example:
        ' spades 3 and hearts 4, both with ace, picks H; clubs 4 with ace then loses the tie to
        ' hearts.
        If PlayTrumpSuit = "H" Or WestFirstCardSuitDiscard = "H" Or WestTotalHeartCount = 0 Then
        ElseIf WestHeartsAce <> "Y" Then
        ElseIf WestTotalHeartCount = 1 Then
        ElseIf (WestTotalHeartCount = 2) AndAlso (PlayHandDirection = "U" AndAlso WestSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue) Then
        ElseIf Suit = "S" AndAlso WestTotalSpadeCount >= WestTotalHeartCount Then
        Else
            Suit = "H"
        End If

        If PlayTrumpSuit = "C" Or WestFirstCardSuitDiscard = "C" Or WestTotalClubCount = 0 Then
        ElseIf WestClubsAce <> "Y" Then
        ElseIf WestTotalClubCount = 1 Then
        ElseIf (WestTotalClubCount = 2) AndAlso (PlayHandDirection = "U" AndAlso WestSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue) Then
        ElseIf Suit = "S" AndAlso WestTotalSpadeCount >= WestTotalClubCount Then
        ElseIf Suit = "H" AndAlso WestTotalHeartCount >= WestTotalClubCount Then
        Else : Suit = "C"
        End If

        If PlayTrumpSuit = "D" Or WestFirstCardSuitDiscard = "D" Or WestTotalDiamondCount = 0 Then
        ElseIf WestDiamondsAce <> "Y" Then
        ElseIf WestTotalDiamondCount = 1 Then
        ElseIf (WestTotalDiamondCount = 2) AndAlso (PlayHandDirection = "U" AndAlso WestSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue) Then
        ElseIf Suit = "S" AndAlso WestTotalSpadeCount >= WestTotalDiamondCount Then
        ElseIf Suit = "H" AndAlso WestTotalHeartCount >= WestTotalDiamondCount Then
        ElseIf Suit = "C" AndAlso WestTotalClubCount >= WestTotalDiamondCount Then
        Else : Suit = "D"
        End If

        ' When Suit is "" and the first slot is still empty, it stays empty, so the next call
        ' again writes the first slot.
        If WestFirstCardSuitDiscard = "" Then
            WestFirstCardSuitDiscard = Suit
        Else
            WestSecondCardSuitDiscard = Suit
        End If

    End Sub

    ''' <summary>
    ''' Cnt sums sure winners from jokers and each suit; Ans is "Y" only when Cnt exactly matches
    ''' the tricks left.
    ''' </summary>
    Public Sub WestCountDeclarerSureWinners(ByRef Cnt As Integer, ByRef Ans As String)

        Ans = ""
        Cnt = 0

        ' Each joker counts only when both the declarer and West flags are "Y". It adds 1, plus 1
        ' more when SelectedWestTrumpSuit is one of the four suits, so both jokers with a suit
        ' trump give 4.
        If Jokers = "Y" Then
            If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
            ElseIf DeclarerBigJoker = "Y" Then
                If WestBigJoker = "Y" Then
                    Cnt = 1
                    If SelectedWestTrumpSuit = "S" Then Cnt += 1
                    If SelectedWestTrumpSuit = "H" Then Cnt += 1
                    If SelectedWestTrumpSuit = "C" Then Cnt += 1
                    If SelectedWestTrumpSuit = "D" Then Cnt += 1
                End If
            End If
            If DeclarerSmallJoker = "Y" Then
                If WestSmallJoker = "Y" Then
                    Cnt += 1
                    If SelectedWestTrumpSuit = "S" Then Cnt += 1
                    If SelectedWestTrumpSuit = "H" Then Cnt += 1
                    If SelectedWestTrumpSuit = "C" Then Cnt += 1
                    If SelectedWestTrumpSuit = "D" Then Cnt += 1
                End If
            End If
        End If

        ' Per suit: equal counts give all West's cards. Otherwise direction "D" compares lowest
        ' values and other directions compare highest values. A mismatch on the first card adds
        ' nothing.
        If WestTotalSpadeCount = 0 Then
        ElseIf WestTotalSpadeCount = DeclarerRemainingSpadesCount Then
            Cnt += WestTotalSpadeCount
        ElseIf PlayHandDirection = "D" Then
            ' Lowest match and West one card shorter adds 2. Lowest and second-lowest match adds 3
            ' only when West is exactly two shorter, otherwise nothing. Lowest match without
            ' second-lowest match adds 1.
            If Not WestLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
            ElseIf WestTotalSpadeCount = DeclarerRemainingSpadesCount - 1 Then
                Cnt += 2
            ElseIf WestSecondLowestRemainingSpadeValue = DeclarerSecondLowestRemainingSpadeValue Then
                If WestTotalSpadeCount = DeclarerRemainingSpadesCount - 2 Then Cnt += 3
            Else
                Cnt += 1
            End If
        ElseIf Not WestHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
        ElseIf WestTotalSpadeCount = DeclarerRemainingSpadesCount - 1 Then
            ' Example: West 3 spades, declarer 4 remaining, highest values equal, adds 2. West 2
            ' against 4 with top two equal adds 3, while only the top equal adds 1.
            Cnt += 2
        ElseIf WestSecondHighestRemainingSpadeValue = DeclarerSecondHighestRemainingSpadeValue Then
            If WestTotalSpadeCount = DeclarerRemainingSpadesCount - 2 Then Cnt += 3
        Else
            Cnt += 1
        End If

        ' Hearts repeat the spade rules with heart counts and values.
        If WestTotalHeartCount = 0 Then
        ElseIf WestTotalHeartCount = DeclarerRemainingHeartsCount Then
            Cnt += WestTotalHeartCount
        ElseIf PlayHandDirection = "D" Then
            If Not WestLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
            ElseIf WestTotalHeartCount = DeclarerRemainingHeartsCount - 1 Then
                Cnt += 2
            ElseIf WestSecondLowestRemainingHeartValue = DeclarerSecondLowestRemainingHeartValue Then
                If WestTotalHeartCount = DeclarerRemainingHeartsCount - 2 Then Cnt += 3
            Else
                Cnt += 1
            End If
        ElseIf Not WestHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
        ElseIf WestTotalHeartCount = DeclarerRemainingHeartsCount - 1 Then
            Cnt += 2
        ElseIf WestSecondHighestRemainingHeartValue = DeclarerSecondHighestRemainingHeartValue Then
            If WestTotalHeartCount = DeclarerRemainingHeartsCount - 2 Then Cnt += 3
        Else
            Cnt += 1
        End If

        ' Clubs repeat the spade rules with club counts and values.
        If WestTotalClubCount = 0 Then
        ElseIf WestTotalClubCount = DeclarerRemainingClubsCount Then
            Cnt += WestTotalClubCount
        ElseIf PlayHandDirection = "D" Then
            If Not WestLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
            ElseIf WestTotalClubCount = DeclarerRemainingClubsCount - 1 Then
                Cnt += 2
            ElseIf WestSecondLowestRemainingClubValue = DeclarerSecondLowestRemainingClubValue Then
                If WestTotalClubCount = DeclarerRemainingClubsCount - 2 Then Cnt += 3
            Else
                Cnt += 1
            End If
        ElseIf Not WestHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
        ElseIf WestTotalClubCount = DeclarerRemainingClubsCount - 1 Then
            Cnt += 2
        ElseIf WestSecondHighestRemainingClubValue = DeclarerSecondHighestRemainingClubValue Then
            If WestTotalClubCount = DeclarerRemainingClubsCount - 2 Then Cnt += 3
        Else
            Cnt += 1
        End If

        ' Diamonds repeat the spade rules with diamond counts and values; a void suit adds
        ' nothing.
        If WestTotalDiamondCount = 0 Then
        ElseIf WestTotalDiamondCount = DeclarerRemainingDiamondsCount Then
            Cnt += WestTotalDiamondCount
        ElseIf PlayHandDirection = "D" Then
            If Not WestLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
            ElseIf WestTotalDiamondCount = DeclarerRemainingDiamondsCount - 1 Then
                Cnt += 2
            ElseIf WestSecondLowestRemainingDiamondValue = DeclarerSecondLowestRemainingDiamondValue Then
                If WestTotalDiamondCount = DeclarerRemainingDiamondsCount - 2 Then Cnt += 3
            Else
                Cnt += 1
            End If
        ElseIf Not WestHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
        ElseIf WestTotalDiamondCount = DeclarerRemainingDiamondsCount - 1 Then
            Cnt += 2
        ElseIf WestSecondHighestRemainingDiamondValue = DeclarerSecondHighestRemainingDiamondValue Then
            If WestTotalDiamondCount = DeclarerRemainingDiamondsCount - 2 Then Cnt += 3
        Else
            Cnt += 1
        End If

        ' Example: PlayRound 4 requires Cnt of exactly 8; a count above or below leaves Ans "".
        If Cnt = 12 - PlayRound Then Ans = "Y" Else Ans = ""

    End Sub

End Module
