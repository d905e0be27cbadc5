' Works out, from shared game state, whether North should lead a given suit and which suit North
' should discard from on its first two discards. The lead check reads the opponents' out-of-trump
' flags and the per-suit honor flags, and calls RoundWonBy to see who took the round each honor
' fell in. The discard picker stores its pick in NorthFirstCardSuitDiscard on the first call and
' in NorthSecondCardSuitDiscard on later calls, so call order matters.
Partial Module NorthSharedCode
    ''' <summary>
    ''' Reply stays "Y" unless West is out of trump or lost the round its honor fell in, and East
    ''' then is out of trump or lost its own honor round; in those cases Reply is cleared to "".
    ''' </summary>
    Public Sub NorthCheckIfIShouldLeadTrump(ByRef Suit As String, ByRef Reply As String)

        Reply = "Y"

        If PlayTrumpSuit = "N" Then Exit Sub
        If Suit <> "S" Then GoTo HeartsCheck
        ' If South is out of trump while either opponent is not marked out, the answer stays "Y".
        If SouthOutOfTrump = "Y" And (EastOutOfTrump = "" Or WestOutOfTrump = "") Then Exit Sub
        If WestOutOfTrump = "Y" Then GoTo SkipOutOfTrumpSpades
        ' Example: if West's honor fell in round 4 and RoundWonBy(4) is "N", control goes on to
        ' East. If West won that round, or played no honor, the answer is "Y".
        If WestPlayedHonorCardSpade = "Y" Then
            If RoundWonBy(WestPlayedHonorCardSpadeInRound) = "W" Then Exit Sub
        Else
            Exit Sub
        End If
SkipOutOfTrumpSpades:
        If EastOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        ' If East played no honor in this suit, or won the round it fell in, the answer stays "Y".
        If EastPlayedHonorCardSpade = "" Then Exit Sub
        If RoundWonBy(EastPlayedHonorCardSpadeInRound) = "E" Then Exit Sub
        Reply = ""
        Exit Sub

HeartsCheck:
        ' The heart, club and diamond blocks repeat the spade rules with that suit's flags.
        If Suit <> "H" Then GoTo ClubsCheck

        If SouthOutOfTrump = "Y" And (EastOutOfTrump = "" Or WestOutOfTrump = "") Then Exit Sub
        If WestOutOfTrump = "Y" Then GoTo SkipOutOfTrumpHearts
        If WestPlayedHonorCardHeart = "Y" Then
            If RoundWonBy(WestPlayedHonorCardHeartInRound) = "W" Then Exit Sub
        Else
            Exit Sub
        End If
SkipOutOfTrumpHearts:
        If EastOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If EastPlayedHonorCardHeart = "" Then Exit Sub
        If RoundWonBy(EastPlayedHonorCardHeartInRound) = "E" Then Exit Sub
        Reply = ""
        Exit Sub

ClubsCheck:
        If Suit <> "C" Then GoTo DiamondsCheck

        If SouthOutOfTrump = "Y" And (EastOutOfTrump = "" Or WestOutOfTrump = "") Then Exit Sub
        If WestOutOfTrump = "Y" Then GoTo SkipOutOfTrumpClubs
        If WestPlayedHonorCardClub = "Y" Then
            If RoundWonBy(WestPlayedHonorCardClubInRound) = "W" Then Exit Sub
        Else
            Exit Sub
        End If
SkipOutOfTrumpClubs:
        If EastOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If EastPlayedHonorCardClub = "" Then Exit Sub
        If RoundWonBy(EastPlayedHonorCardClubInRound) = "E" Then Exit Sub
        Reply = ""
        Exit Sub

DiamondsCheck:
        ' A Suit that is not one of the four letters leaves Reply at "Y".
        If Suit <> "D" Then Exit Sub

        If SouthOutOfTrump = "Y" And (EastOutOfTrump = "" Or WestOutOfTrump = "") Then Exit Sub
        If WestOutOfTrump = "Y" Then GoTo SkipOutOfTrumpDiamonds
        If WestPlayedHonorCardDiamond = "Y" Then
            If RoundWonBy(WestPlayedHonorCardDiamondInRound) = "W" Then Exit Sub
        Else
            Exit Sub
        End If
SkipOutOfTrumpDiamonds:
        If EastOutOfTrump = "Y" Then
            Reply = ""
            Exit Sub
        End If
        If EastPlayedHonorCardDiamond = "" Then Exit Sub
        If RoundWonBy(EastPlayedHonorCardDiamondInRound) = "E" Then Exit Sub
        Reply = ""
        Exit Sub

    End Sub
    ''' <summary>
    ''' A suit qualifies only if it is not trump, is not already the first discard, and holds the
    ''' ace with at least two cards. A doubleton is also rejected when PlayHandDirection is "U" and
    ''' North's second-highest remaining card equals the play's second-highest remaining card in
    ''' that suit.
    ''' </summary>
    Public Sub NorthSelectFirstTwoDiscards(ByRef Suit As String)

        Suit = ""

        If PlayTrumpSuit = "S" Or NorthFirstCardSuitDiscard = "S" Or NorthTotalSpadeCount = 0 Then GoTo HeartsCheck
        If NorthSpadesAce <> "Y" Then GoTo HeartsCheck
        If NorthTotalSpadeCount = 1 Then GoTo HeartsCheck
        If NorthTotalSpadeCount = 2 Then
            If PlayHandDirection = "U" Then
                If NorthSecondHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then GoTo HeartsCheck
            End If
        End If
        Suit = "S"

HeartsCheck:
        If PlayTrumpSuit = "H" Or NorthFirstCardSuitDiscard = "H" Or NorthTotalHeartCount = 0 Then GoTo ClubsCheck
        If NorthHeartsAce <> "Y" Then GoTo ClubsCheck
        If NorthTotalHeartCount = 1 Then GoTo ClubsCheck
        If NorthTotalHeartCount = 2 Then
            If PlayHandDirection = "U" Then
                If NorthSecondHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then GoTo ClubsCheck
            End If
        End If

        ' A later suit replaces the earlier pick only if it is strictly longer, so ties go to the
        ' suit checked first. Example: a pick of five spades beats two hearts, but loses to six
        ' diamonds.
        If Suit = "S" Then
            If NorthTotalSpadeCount >= NorthTotalHeartCount Then GoTo ClubsCheck
        End If
        Suit = "H"

ClubsCheck:
        If PlayTrumpSuit = "C" Or NorthFirstCardSuitDiscard = "C" Or NorthTotalClubCount = 0 Then GoTo DiamondsCheck
        If NorthClubsAce <> "Y" Then GoTo DiamondsCheck
        If NorthTotalClubCount = 1 Then GoTo DiamondsCheck
        If NorthTotalClubCount = 2 Then
            If PlayHandDirection = "U" Then
                If NorthSecondHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then GoTo DiamondsCheck
            End If
        End If

        If Suit = "S" Then
            If NorthTotalSpadeCount >= NorthTotalClubCount Then GoTo DiamondsCheck
        End If
        If Suit = "H" Then
            If NorthTotalHeartCount >= NorthTotalClubCount Then GoTo DiamondsCheck
        End If
        Suit = "C"

DiamondsCheck:
        If PlayTrumpSuit = "D" Or NorthFirstCardSuitDiscard = "D" Or NorthTotalDiamondCount = 0 Then GoTo DiscardSuitFound
        If NorthDiamondsAce <> "Y" Then GoTo DiscardSuitFound
        If NorthTotalDiamondCount = 1 Then GoTo DiscardSuitFound
        If NorthTotalDiamondCount = 2 Then
            If PlayHandDirection = "U" Then
                If NorthSecondHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then GoTo DiscardSuitFound
            End If
        End If

        If Suit = "S" Then
            If NorthTotalSpadeCount >= NorthTotalDiamondCount Then GoTo DiscardSuitFound
        End If
        If Suit = "H" Then
            If NorthTotalHeartCount >= NorthTotalDiamondCount Then GoTo DiscardSuitFound
        End If
        If Suit = "C" Then
            If NorthTotalClubCount >= NorthTotalDiamondCount Then GoTo DiscardSuitFound
        End If
        Suit = "D"

DiscardSuitFound:
        ' If no suit qualifies, "" is stored; on a first call this leaves the first slot empty, so
        ' the next call fills it again.
        If NorthFirstCardSuitDiscard = "" Then
            NorthFirstCardSuitDiscard = Suit
        Else
            NorthSecondCardSuitDiscard = Suit
        End If

    End Sub
End Module
