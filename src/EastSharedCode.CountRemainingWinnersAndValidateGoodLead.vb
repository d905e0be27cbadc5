' Decides two yes/no questions for East from shared play-state fields and returns the answer as
' "Y" or "" through a ByRef string. EastCountRemainingWinners first looks at West's card in the
' trick; it may settle the answer there or jump to a count of East's sure winners per suit. That
' count is compared with the rounds still to play. ValidateGoodLead checks only the block for the
' given suit letter, using per-player out-of-suit, has-trumped and out-of-trump flags, and
' otherwise defers to ValidateSuitSelection.
Partial Module EastSharedCode
    ''' <summary>
    ''' Ans is cleared first, so the caller only ever sees "" or "Y". Every rule reads module-level
    ''' state and changes none of it.
    ''' </summary>
    Public Sub EastCountRemainingWinners(ByRef Ans As String)
        Dim p As Integer
        Dim q As Integer
        Dim TotalRemainingWinners As Integer
        Dim TrumpCount As Integer
        Ans = ""
        TrumpCount = 0
        ' The empty first branch means that when WinningHand is not "W" the whole trick check is
        ' skipped and control drops to Continue_EastWinners. The same happens when the lead suit
        ' matches none of the four letters.
        If Not WinningHand = "W" Then
        ElseIf PlayLead = "S" Then
            ' When PlayLead is "S", or when WestPlayedTrump is "Y", the sub returns with Ans left
            ' as "".
            Exit Sub
        ElseIf WestPlayedTrump = "Y" Then
            Exit Sub
        ElseIf LeadCardSuitPlayed = "S" Then
            ' In "U" direction West's card is compared with the highest remaining card of the
            ' suit. With a West value of 10 and a highest remaining value of 12, the sub exits
            ' with ""; with a West value of 13 it exits with "Y". Either way no counting is done.
            If PlayHandDirection = "U" Then
                If WestCardValuePlayed <= PlayHighestRemainingSpadeValue Then
                    Exit Sub
                Else
                    Ans = "Y"
                    Exit Sub
                End If
            Else
                ' In the other direction, a West value above 1 against a highest remaining value
                ' below 2 skips to counting. Otherwise a West value at or below the highest
                ' remaining value gives "Y". A West value above it falls through to counting.
                If WestCardValuePlayed > 1 Then
                    If PlayHighestRemainingSpadeValue < 2 Then
                        GoTo Continue_EastWinners
                    End If
                End If
                If WestCardValuePlayed <= PlayHighestRemainingSpadeValue Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
        ElseIf LeadCardSuitPlayed = "H" Then
            If PlayHandDirection = "U" Then
                If WestCardValuePlayed <= PlayHighestRemainingHeartValue Then
                    Exit Sub
                Else
                    Ans = "Y"
                    Exit Sub
                End If
            Else
                If WestCardValuePlayed > 1 Then
                    If PlayHighestRemainingHeartValue < 2 Then
                        GoTo Continue_EastWinners
                    End If
                End If
                If WestCardValuePlayed <= PlayHighestRemainingHeartValue Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
        ElseIf LeadCardSuitPlayed = "C" Then
            If PlayHandDirection = "U" Then
                If WestCardValuePlayed <= PlayHighestRemainingClubValue Then
                    Exit Sub
                Else
                    Ans = "Y"
                    Exit Sub
                End If
            Else
                If WestCardValuePlayed > 1 Then
                    If PlayHighestRemainingClubValue < 2 Then
                        GoTo Continue_EastWinners
                    End If
                End If
                If WestCardValuePlayed <= PlayHighestRemainingClubValue Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
        ElseIf LeadCardSuitPlayed = "D" Then
            If PlayHandDirection = "U" Then
                If WestCardValuePlayed <= PlayHighestRemainingDiamondValue Then
                    Exit Sub
                Else
                    Ans = "Y"
                    Exit Sub
                End If
            Else
                If WestCardValuePlayed > 1 Then
                    If PlayHighestRemainingDiamondValue < 2 Then
                        GoTo Continue_EastWinners
                    End If
                End If
                If WestCardValuePlayed <= PlayHighestRemainingDiamondValue Then
                    Ans = "Y"
                    Exit Sub
                End If
            End If
        Else
            'they played a trump
        End If
' Every path that has not exited reaches this point. That covers the GoTo jumps, a WinningHand
' other than "W", a lead suit outside the four letters, and a non-"U" West value above the highest
' remaining card.
Continue_EastWinners:
        ' Each suit follows the same order of tests. A suit East lacks adds nothing, and the trump
        ' suit feeds TrumpCount instead of q. If East holds as many cards as remain in the suit,
        ' all of them count. Otherwise East's extreme cards are matched against the suit's.
        If EastTotalSpadeCount = 0 Or PlayTrumpSuit = "S" Then
            If PlayTrumpSuit = "S" Then TrumpCount = EastTotalSpadeCount
        ElseIf PlayRemainingSpadesCount = EastTotalSpadeCount Then
            ' Spades are handled first, so q is assigned here rather than added to. As an Integer
            ' local, q starts at 0 when this branch is not taken.
            q = PlayRemainingSpadesCount
        ElseIf PlayHandDirection <> "U" Then
            ' In non-"U" direction the lowest cards decide. If East holds the suit's lowest card
            ' and only one other card remains outside East, East's whole holding counts. If that
            ' fails, the same test is made with the two lowest cards and two outside cards.
            If PlayLowestRemainingSpadeValue <> EastLowestRemainingSpadeValue Then
                'do nothing
            ElseIf PlayRemainingSpadesCount - 1 = EastTotalSpadeCount Then
                q = EastTotalSpadeCount
            ElseIf PlaySecondLowestRemainingSpadeValue <> EastSecondLowestRemainingSpadeValue Then
                'do nothing
            ElseIf PlayRemainingSpadesCount - 2 = EastTotalSpadeCount Then
                q = EastTotalSpadeCount
            End If
        ElseIf PlayHighestRemainingSpadeValue <> EastHighestRemainingSpadeValue Then
            'do nothing
        ElseIf PlayRemainingSpadesCount - 1 = EastTotalSpadeCount Then
            ' In "U" direction the highest cards decide. Example: 5 spades remain, East holds 4
            ' and also holds the highest remaining spade; then 5 - 1 = 4, so 4 is added.
            q = EastTotalSpadeCount
        ElseIf PlaySecondHighestRemainingSpadeValue <> EastSecondHighestRemainingSpadeValue Then
            'do nothing
        ElseIf PlayRemainingSpadesCount - 2 = EastTotalSpadeCount Then
            q = EastTotalSpadeCount
        End If


        ' Hearts, clubs and diamonds follow the spade rules but add to q. Because only one suit
        ' can equal PlayTrumpSuit, TrumpCount is set at most once.
        If EastTotalHeartCount = 0 Or PlayTrumpSuit = "H" Then
            If PlayTrumpSuit = "H" Then TrumpCount = EastTotalHeartCount
        ElseIf PlayRemainingHeartsCount = EastTotalHeartCount Then
            q = q + PlayRemainingHeartsCount
        ElseIf PlayHandDirection <> "U" Then
            If PlayLowestRemainingHeartValue <> EastLowestRemainingHeartValue Then
                'do nothing
            ElseIf PlayRemainingHeartsCount - 1 = EastTotalHeartCount Then
                q = q + EastTotalHeartCount
            ElseIf PlaySecondLowestRemainingHeartValue <> EastSecondLowestRemainingHeartValue Then
                'do nothing
            ElseIf PlayRemainingHeartsCount - 2 = EastTotalHeartCount Then
                q = q + EastTotalHeartCount
            End If
        ElseIf PlayHighestRemainingHeartValue <> EastHighestRemainingHeartValue Then
            'do nothing
        ElseIf PlayRemainingHeartsCount - 1 = EastTotalHeartCount Then
            q = q + EastTotalHeartCount
        ElseIf PlaySecondHighestRemainingHeartValue <> EastSecondHighestRemainingHeartValue Then
            'do nothing
        ElseIf PlayRemainingHeartsCount - 2 = EastTotalHeartCount Then
            q = q + EastTotalHeartCount
        End If

        If EastTotalClubCount = 0 Or PlayTrumpSuit = "C" Then
            If PlayTrumpSuit = "C" Then TrumpCount = EastTotalClubCount
        ElseIf PlayRemainingClubsCount = EastTotalClubCount Then
            q = q + PlayRemainingClubsCount
        ElseIf PlayHandDirection <> "U" Then
            If PlayLowestRemainingClubValue <> EastLowestRemainingClubValue Then
                'do nothing
            ElseIf PlayRemainingClubsCount - 1 = EastTotalClubCount Then
                q = q + EastTotalClubCount
            ElseIf PlaySecondLowestRemainingClubValue <> EastSecondLowestRemainingClubValue Then
                'do nothing
            ElseIf PlayRemainingClubsCount - 2 = EastTotalClubCount Then
                q = q + EastTotalClubCount
            End If
        ElseIf PlayHighestRemainingClubValue <> EastHighestRemainingClubValue Then
            'do nothing
        ElseIf PlayRemainingClubsCount - 1 = EastTotalClubCount Then
            q = q + EastTotalClubCount
        ElseIf PlaySecondHighestRemainingClubValue <> EastSecondHighestRemainingClubValue Then
            'do nothing
        ElseIf PlayRemainingClubsCount - 2 = EastTotalClubCount Then
            q = q + EastTotalClubCount
        End If

        If EastTotalDiamondCount = 0 Or PlayTrumpSuit = "D" Then
            If PlayTrumpSuit = "D" Then TrumpCount = EastTotalDiamondCount
        ElseIf PlayRemainingDiamondsCount = EastTotalDiamondCount Then
            q = q + PlayRemainingDiamondsCount
        ElseIf PlayHandDirection <> "U" Then
            If PlayLowestRemainingDiamondValue <> EastLowestRemainingDiamondValue Then
                'do nothing
            ElseIf PlayRemainingDiamondsCount - 1 = EastTotalDiamondCount Then
                q = q + EastTotalDiamondCount
            ElseIf PlaySecondLowestRemainingDiamondValue <> EastSecondLowestRemainingDiamondValue Then
                'do nothing
            ElseIf PlayRemainingDiamondsCount - 2 = EastTotalDiamondCount Then
                q = q + EastTotalDiamondCount
            End If
        ElseIf PlayHighestRemainingDiamondValue <> EastHighestRemainingDiamondValue Then
            'do nothing
        ElseIf PlayRemainingDiamondsCount - 1 = EastTotalDiamondCount Then
            q = q + EastTotalDiamondCount
        ElseIf PlaySecondHighestRemainingDiamondValue <> EastSecondHighestRemainingDiamondValue Then
            'do nothing
        ElseIf PlayRemainingDiamondsCount - 2 = EastTotalDiamondCount Then
            q = q + EastTotalDiamondCount
        End If
        TotalRemainingWinners = q + TrumpCount
        ' The threshold is 11 - PlayRound. At PlayRound 3 that is 8, so 6 non-trump winners plus 2
        ' trumps give "Y", while 7 in total leaves "".
        p = 12 - PlayRound
        p = p - 1
        If TotalRemainingWinners >= p Then
            TotalRemainingWinners = 0
            p = 0
            q = 0
            TrumpCount = 0
            Ans = "Y"
        End If
        ' Only the local counters are cleared here; Ans keeps whatever value was set above.
        TotalRemainingWinners = 0
        p = 0
        q = 0
        TrumpCount = 0
    End Sub

    ''' <summary>
    ''' Reply is cleared first. Only the block whose letter equals Suit does any work, and every
    ''' branch in that block exits. Any Suit other than "S", "H", "C" or "D" therefore returns "".
    ''' </summary>
    Private Sub ValidateGoodLead(ByRef Suit As String, ByRef Reply As String)
        Reply = ""
        If Not Suit = "S" Then
        ElseIf PlayRemainingSpadesCount = 12 Then
            ' Only the spade block has this shortcut: with a remaining spade count of 12 the lead
            ' is accepted at once, before any player flags are read.
            Reply = "Y"
            Exit Sub
        ElseIf (NorthOutOfSpades = "Y" Or NorthHasTrumpedSpades = "Y") And NorthOutOfTrump = "" Then
            ' North or South being out of the suit, or having trumped it, while their out-of-trump
            ' flag is still "" rejects the lead with "". North is tested before South.
            Exit Sub
        ElseIf (SouthOutOfSpades = "Y" Or SouthHasTrumpedSpades = "Y") And SouthOutOfTrump = "" Then
            Exit Sub
        ElseIf (WestOutOfSpades = "Y" Or WestHasTrumpedSpades = "Y") And WestOutOfTrump = "" Then
            ' The same condition for West accepts the lead. It is reached only when neither North
            ' nor South triggered the rejection.
            Reply = "Y"
            Exit Sub
        Else
            Reply = ""
            ' When no flag decides the case, Reply is reset and handed to ValidateSuitSelection
            ' with the suit letter. This sub adds nothing after that call.
            Call ValidateSuitSelection("S", Reply)
            Exit Sub
        End If

        ' Hearts repeat the spade rules without the remaining-count-of-12 shortcut.
        If Not Suit = "H" Then
        ElseIf (NorthOutOfHearts = "Y" Or NorthHasTrumpedHearts = "Y") And NorthOutOfTrump = "" Then
            Exit Sub
        ElseIf (SouthOutOfHearts = "Y" Or SouthHasTrumpedHearts = "Y") And SouthOutOfTrump = "" Then
            Exit Sub
        ElseIf (WestOutOfHearts = "Y" Or WestHasTrumpedHearts = "Y") And WestOutOfTrump = "" Then
            Reply = "Y"
            Exit Sub
        Else
            Reply = ""
            Call ValidateSuitSelection("H", Reply)
            Exit Sub
        End If

        ' Clubs use the same North, South, West order and the same fallback.
        If Not Suit = "C" Then
        ElseIf (NorthOutOfClubs = "Y" Or NorthHasTrumpedClubs = "Y") And NorthOutOfTrump = "" Then
            Exit Sub
        ElseIf (SouthOutOfClubs = "Y" Or SouthHasTrumpedClubs = "Y") And SouthOutOfTrump = "" Then
            Exit Sub
        ElseIf (WestOutOfClubs = "Y" Or WestHasTrumpedClubs = "Y") And WestOutOfTrump = "" Then
            Reply = "Y"
            Exit Sub
        Else
            Reply = ""
            Call ValidateSuitSelection("C", Reply)
            Exit Sub
        End If

        ' Diamonds close the chain; with no match here Reply stays "".
        If Not Suit = "D" Then
        ElseIf (NorthOutOfDiamonds = "Y" Or NorthHasTrumpedDiamonds = "Y") And NorthOutOfTrump = "" Then
            Exit Sub
        ElseIf (SouthOutOfDiamonds = "Y" Or SouthHasTrumpedDiamonds = "Y") And SouthOutOfTrump = "" Then
            Exit Sub
        ElseIf (WestOutOfDiamonds = "Y" Or WestHasTrumpedDiamonds = "Y") And WestOutOfTrump = "" Then
            Reply = "Y"
            Exit Sub
        Else
            Reply = ""
            Call ValidateSuitSelection("D", Reply)
            Exit Sub
        End If

    End Sub


End Module
