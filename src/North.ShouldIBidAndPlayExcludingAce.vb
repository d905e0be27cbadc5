' Decides whether North should bid, and plays one North card from a chosen suit. The bidding
' routine reads shared module-level state: the dealer code, the winning bid level and suit, the
' name in frmPlayTable.WBB, both sides' board scores, the bump flag, and each seat's selected bid,
' trump and hand direction. It reports its answer through a ByRef string and may also change
' SelectedNorthBid. Each card routine scans North's sorted hand between the suit's start and end
' indexes. It marks the chosen card "P" in NorthHandDiscard, records it, shows its image on the
' table and decrements the suit counters.
Partial Module North
    ''' <summary>
    ''' Ans comes back as "" for no, "Y" for yes, or "M". The checks run top to bottom and use Exit
    ''' Sub, so an earlier rule takes precedence over later ones. Only the East/West block near the
    ''' top and the dealer-2 raise branch rewrite SelectedNorthBid.
    ''' </summary>
    Private Sub NorthShouldIBid(ByRef Ans As String)
        Dim TotalPoints, LevelPoints As Integer
        ' Cleared first so that every early Exit Sub without an explicit assignment reports "no".
        Ans = ""

        ' With dealer code 2 and no winning bid yet (level 0), North always answers yes and skips
        ' every scoring rule below.
        If CurrentDealer = 2 Then
            If WinningBidLevel = 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If

        If CurrentDealer = 2 Then
            If frmPlayTable.WBB.Text = "East" Or frmPlayTable.WBB.Text = "West" Then
                If EastWestBoard >= 0 Then
                    ' TotalPoints starts at 0 from Dim. So when South/North is behind or has a
                    ' bump, only the bid level counts toward the threshold of 7.
                    If SouthNorthBoard >= 0 And SouthNorthHasBump = "" Then
                        TotalPoints = EastWestBoard
                    End If
                    ' A "No" winning suit counts the level twice. For example, East/West board 3
                    ' plus level 2 in "No" gives 3 + 4 = 7, which reaches the threshold.
                    If WinningSuit = "No" Then
                        LevelPoints = WinningBidLevel * 2
                    Else
                        LevelPoints = WinningBidLevel
                    End If
                    TotalPoints = TotalPoints + LevelPoints
                    If TotalPoints >= 7 Then
                        If frmPlayTable.WBB.Text = "West" Then
                            ' North matches the winning bidder's level when a suited contract
                            ' meets that seat's "N" trump selection, and otherwise goes one level
                            ' higher.
                            If WinningSuit <> "No" And SelectedWestTrumpSuit = "N" Then
                                SelectedNorthBid = SelectedWestBid
                            Else
                                SelectedNorthBid = SelectedWestBid + 1
                            End If
                        End If
                        If frmPlayTable.WBB.Text = "East" Then
                            If WinningSuit <> "No" And SelectedEastTrumpSuit = "N" Then
                                SelectedNorthBid = SelectedEastBid
                            Else
                                SelectedNorthBid = SelectedEastBid + 1
                            End If
                        End If
                        ' The proposed bid is displayed before it is clamped or reset below, so
                        ' the shown value can differ from the stored one.
                        frmA.SBC.Text = SelectedNorthBid
                        ' A bid of 7 or more is not kept: it is reset to 0, yet the answer is
                        ' still yes.
                        If SelectedNorthBid >= 7 Then
                            SelectedNorthBid = 0
                            Ans = "Y"
                            Exit Sub
                        End If
                        ' Bids below 4 are raised to 4. For example, a winning East bid of 2 with
                        ' the +1 rule gives 3, which becomes 4.
                        If SelectedNorthBid < 4 Then
                            SelectedNorthBid = 4
                        End If
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Ans values set in this chain ("Y" here, at the raise branch, or at the North "N" trump
        ' check) fall through to the West-trump and points rules after the chain. Those rules only
        ' ever set "Y" or exit, so an answer already set to "Y" survives.
        If CurrentDealer = 2 And Trim(frmPlayTable.WBB.Text) = "" Then
            Ans = "Y"
        Else
            ' Reached only when the East/West block above did not exit. North's bid is pulled down
            ' to the winning level for an "N" trump, or to one above it.
            If CurrentDealer = 2 And SelectedNorthBid > WinningBidLevel Then
                If SelectedNorthTrumpSuit = "N" Then
                    SelectedNorthBid = WinningBidLevel
                    Ans = "Y"
                Else
                    SelectedNorthBid = WinningBidLevel + 1
                    Ans = "Y"
                End If
            Else
                ' Dealer code 0: with no North bid and a negative board, the answer is no. An
                ' existing North bid gives yes. A positive board gives no. A zero board with no
                ' bid falls through to the later rules.
                If CurrentDealer = 0 Then
                    If SouthNorthBoard < 0 And SelectedNorthBid = 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                    If SelectedNorthBid > 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                    If SouthNorthBoard > 0 Then
                        Ans = ""
                        Exit Sub
                    End If
                End If
                If CurrentDealer = 3 Then
                    ' Dealer code 3 adds 3 to the East/West board. For example, board 3 gives 6,
                    ' enough for yes when South/North is not behind, has no bump and South has not
                    ' bid.
                    TotalPoints = EastWestBoard + 3
                    If SouthNorthBoard >= 0 And SouthNorthHasBump = "" And TotalPoints >= 6 And SelectedSouthBid = 0 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                If SelectedNorthTrumpSuit = "N" Then
                    Ans = "Y"
                Else
                    ' When West holds the winning bid, the level is weighed as in the first block.
                    ' If this branch does not exit, control leaves the chain without reaching the
                    ' "M" answer.
                    If (CurrentDealer = 2 Or CurrentDealer = 3) And Trim(frmPlayTable.WBB.Text) = "West" Then
                        If WinningSuit = "No" Then
                            LevelPoints = WinningBidLevel * 2
                        Else
                            LevelPoints = WinningBidLevel
                        End If
                        ' TotalPoints is not reset here, so the level is added to whatever earlier
                        ' steps left in it. For dealer 3 that is EastWestBoard + 3; for dealer 2
                        ' with a non-negative East/West board, the first East/West block already
                        ' counted the level, so it is not added again.
                        If Not (CurrentDealer = 2 And EastWestBoard >= 0) Then
                            TotalPoints = TotalPoints + LevelPoints
                        End If
                        ' At 7 or more, a bump leaves Ans as "" and exits; otherwise the answer is
                        ' yes.
                        If TotalPoints >= 7 Then
                            If SouthNorthHasBump = "Y" Then
                                Exit Sub
                            Else
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                        ' When both South and North already hold bids, the answer is no.
                        If SelectedSouthBid > 0 And SelectedNorthBid > 0 Then
                            Ans = ""
                            Exit Sub
                        End If
                    Else : If (CurrentDealer = 2 Or CurrentDealer = 3) And Trim(frmPlayTable.WBB.Text) = "South" Then
                            ' A South winning bid of exactly 3 with South's "N" trump selection
                            ' gives yes.
                            If SelectedSouthTrumpSuit = "N" And SelectedSouthBid = 3 Then
                                Ans = "Y"
                                Exit Sub
                            End If
                        End If
                        ' The East branch always ends at the Exit Sub below, so an East winning
                        ' bidder never receives "M".
                        If CurrentDealer = 2 And Trim(frmPlayTable.WBB.Text) = "East" Then
                            If SelectedSouthBid > 0 And SelectedNorthBid > 0 Then
                                Ans = ""
                                Exit Sub
                            End If
                            ' With East on an "N" trump, North declines when East/West is far
                            ' behind, when East bid 3 while behind, or when a partner's bid of 3+
                            ' points the same hand direction as East. North also declines when its
                            ' own 3+ bid points that way and CardCount(0) is at least 2. Otherwise
                            ' the answer is yes only if South/North is not behind and has no bump.
                            If SelectedEastTrumpSuit = "N" Then
                                If EastWestBoard <= -5 Then
                                    Exit Sub
                                End If
                                If EastWestBoard <= -2 And SelectedEastBid = 3 Then
                                    Exit Sub
                                End If
                                If SelectedSouthBid >= 3 And SouthHandDirection = EastHandDirection Then
                                    Exit Sub
                                End If
                                If SelectedNorthBid >= 3 And NorthHandDirection = EastHandDirection Then
                                    If CardCount(0) >= 2 Then
                                        Exit Sub
                                    End If
                                End If
                                If SouthNorthBoard >= 0 And SouthNorthHasBump = "" Then
                                    Ans = "Y"
                                End If
                            Else
                                ' Points here are South/North's deficit plus the winning level.
                                ' For example, board -3 at level 4 gives 3 + 4 = 7.
                                TotalPoints = 0
                                If SouthNorthBoard < 0 Then
                                    TotalPoints = 0 - SouthNorthBoard
                                End If
                                TotalPoints = TotalPoints + WinningBidLevel
                                If TotalPoints >= 7 Then
                                    If SouthNorthHasBump = "Y" Then
                                        Exit Sub
                                    End If
                                    Ans = "Y"
                                Else
                                    ' While East/West is behind, any of these partnership
                                    ' conditions leaves the answer as no. Otherwise yes follows
                                    ' only if South/North is not behind.
                                    If EastWestBoard < 0 Then
                                        If SelectedSouthBid >= 3 Then
                                            Exit Sub
                                        End If
                                        If NorthHandDirection = EastHandDirection Then
                                            Exit Sub
                                        End If
                                        If (SelectedSouthBid > 0 And SouthHandDirection = EastHandDirection) Then
                                            Exit Sub
                                        End If
                                        If SouthNorthHasBump = "Y" Then
                                            Exit Sub
                                        End If
                                        If SouthNorthBoard >= 0 Then
                                            Ans = "Y"
                                            Exit Sub
                                        End If
                                    End If
                                    If SouthNorthBoard >= 0 And SouthNorthHasBump = "" And SelectedNorthBid > 0 And EastWestBoard > 2 Then
                                        Ans = "Y"
                                    Else
                                        ' Here a "No" suit counts the level three times in total.
                                        ' For example, level 2 in "No" with East/West board 1
                                        ' gives 4 + 1 + 2 = 7.
                                        TotalPoints = 0
                                        If WinningSuit = "No" Then
                                            TotalPoints = WinningBidLevel * 2
                                        End If
                                        TotalPoints = TotalPoints + EastWestBoard + WinningBidLevel
                                        If TotalPoints >= 7 Then
                                            If SouthNorthHasBump = "Y" Then
                                                Exit Sub
                                            End If
                                            Ans = "Y"
                                        End If
                                    End If
                                End If
                            End If
                            Exit Sub
                        Else
                            ' Entered only when South/North has no bump. The Points sum uses the
                            ' same three-way level weighting as the East branch.
                            If (CurrentDealer = 2 Or CurrentDealer = 3) And SouthNorthHasBump = "" Then
                                If EastWestBoard >= 0 Or (SelectedSouthBid > 0 And NorthHandDirection = SouthHandDirection) Then
                                    Dim Points As Integer
                                    Points = 0
                                    If WinningSuit = "No" Then Points = WinningBidLevel * 2
                                    Points = Points + EastWestBoard + WinningBidLevel
                                    If Points >= 7 Then
                                        If SouthNorthHasBump = "Y" Then
                                            Exit Sub
                                        End If
                                        Ans = "Y"
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' When both boards are non-negative, a "No" contract won by East or
                            ' West gives yes.
                            If EastWestBoard >= 0 And SouthNorthBoard >= 0 Then
                                If Trim(frmPlayTable.WBB.Text) = "East" Or Trim(frmPlayTable.WBB.Text) = "West" Then
                                    If WinningSuit = "No" Then
                                        Ans = "Y"
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If

                        ' "M" is the fallback for every non-West winner that none of the earlier
                        ' rules settled.
                        Ans = "M"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' West "N" trump rules mirror the East ones above, with West's direction and bid. This
        ' block always exits, so none of the point rules after it run in that case.
        If SelectedWestTrumpSuit = "N" Then
            If EastWestBoard <= -5 Then
                Exit Sub
            End If
            If EastWestBoard <= -2 And SelectedWestBid = 3 Then
                Exit Sub
            End If
            If SelectedSouthBid >= 3 And SouthHandDirection = WestHandDirection Then
                Exit Sub
            End If

            If SelectedNorthBid >= 3 And NorthHandDirection = WestHandDirection Then
                If CardCount(0) >= 2 Then
                    Exit Sub
                End If
            End If
            If SouthNorthBoard >= 0 And SouthNorthHasBump = "" Then
                Ans = "Y"
                Exit Sub
            End If
            Exit Sub
        End If

        ' The same deficit-plus-level rule as the East branch, applied for the remaining cases.
        Dim TotalPoints2 As Integer
        TotalPoints2 = 0
        If SouthNorthBoard < 0 Then
            TotalPoints2 = 0 - SouthNorthBoard
        End If
        TotalPoints2 = TotalPoints2 + WinningBidLevel
        If TotalPoints2 >= 7 Then
            If SouthNorthHasBump = "Y" Then
                Exit Sub
            End If
            Ans = "Y"
            Exit Sub
        End If

        ' The same partnership checks as the East branch, but compared against West's hand
        ' direction.
        If EastWestBoard < 0 Then
            If SelectedSouthBid >= 3 Then
                Exit Sub
            End If
            If NorthHandDirection = WestHandDirection Then
                Exit Sub
            End If
            If (SelectedSouthBid > 0 And SouthHandDirection = WestHandDirection) Then
                Exit Sub
            End If
            If SouthNorthHasBump = "Y" Then
                Exit Sub
            End If
            If SouthNorthBoard >= 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If
        ' An existing North bid while South/North is not behind is enough for yes.
        If SouthNorthBoard >= 0 And SelectedNorthBid > 0 Then
            Ans = "Y"
            Exit Sub
        End If
        ' Last rule: the three-way level weighting plus the East/West board. Below 7, Ans keeps
        ' whatever value it held on entry to this part.
        TotalPoints2 = 0
        If WinningSuit = "No" Then
            TotalPoints2 = WinningBidLevel * 2
        End If
        TotalPoints2 = TotalPoints2 + EastWestBoard + WinningBidLevel
        If TotalPoints2 >= 7 Then
            If SouthNorthHasBump = "Y" Then
                Exit Sub
            End If
            Ans = "Y"
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' The start-to-end order of the sorted club range decides which card counts as first. An ace
    ''' (value 1) is passed over unless it is North's only club, or no other unplayed club remains.
    ''' </summary>
    Sub NorthClubPlayHighestExcludingAce()
        Dim I, HoldCardValue, AceIndex As Integer
        Dim CardFound As Boolean
        I = 0
        AceIndex = -1
        CardFound = False

        ' Cards already marked "P" are skipped, so the scan finds the first unplayed card that is
        ' not an ace.
        For I = NorthClubStartAt To NorthClubEndAt
            If NorthHandDiscard(I) = "P" Then
                Continue For
            End If
            ' With a single club left, that card is played even if it is the ace.
            If NorthTotalClubCount = 1 Then
                CardFound = True
                Exit For
            Else
                ' The ace's index is remembered rather than played, so the scan can keep looking
                ' for another card.
                If SortedNorthHandValue(I) = 1 Then
                    AceIndex = I
                    Continue For
                End If
            End If
            CardFound = True
            Exit For
        Next

        ' The loop found no other card, so the remembered ace is played.
        If Not CardFound And AceIndex <> -1 Then
            I = AceIndex
            CardFound = True
        End If
        ' If nothing was found, no card is marked. NorthCardSuitPlayed and NorthCardValuePlayed
        ' keep their earlier values for the RecordNorthResults call below.
        If CardFound Then
            NorthHandDiscard(I) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(I)
            NorthCardValuePlayed = SortedNorthHandValue(I)
            HoldCardValue = SortedNorthHandValue(I)
            RecordPlayedCard("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
            frmPlayTable.NorthCard.Image = SortedNorthHand(I)
            PlayNorthRemainingClubsCount = PlayNorthRemainingClubsCount - 1
            NorthTotalClubCount = NorthTotalClubCount - 1
            ' VB evaluates And before Or. The trump range is reset when clubs are the play trump,
            ' or when North's "N" selection has clubs held as its trump.
            If PlayTrumpSuit = "C" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "C" Then
                ResetNorthTrumpRange()
            End If
        End If
        ' The club range is recomputed after the discard, whether or not a card was played.
        ResetNorthSuitRange("C")

        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Diamond version of the club routine. It uses the same ace-skipping scan, with the
    ''' single-card exception and the ace as fallback, over the diamond range and counters.
    ''' </summary>
    Sub NorthDiamondPlayHighestExcludingAce()
        Dim I, HoldCardValue, AceIndex As Integer
        Dim CardFound As Boolean
        I = 0
        AceIndex = -1
        CardFound = False

        For I = NorthDiamondStartAt To NorthDiamondEndAt
            If NorthHandDiscard(I) = "P" Then
                Continue For
            End If
            If NorthTotalDiamondCount = 1 Then
                CardFound = True
                Exit For
            Else
                If SortedNorthHandValue(I) = 1 Then
                    AceIndex = I
                    Continue For
                End If
            End If
            CardFound = True
            Exit For
        Next

        If Not CardFound And AceIndex <> -1 Then
            I = AceIndex
            CardFound = True
        End If
        If CardFound Then
            NorthHandDiscard(I) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(I)
            NorthCardValuePlayed = SortedNorthHandValue(I)
            HoldCardValue = SortedNorthHandValue(I)
            RecordPlayedCard("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
            frmPlayTable.NorthCard.Image = SortedNorthHand(I)
            PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1
            NorthTotalDiamondCount = NorthTotalDiamondCount - 1
            If PlayTrumpSuit = "D" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "D" Then
                ResetNorthTrumpRange()
            End If
        End If
        ResetNorthSuitRange("D")

        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Heart version of the club routine. It uses the same ace-skipping scan, with the single-card
    ''' exception and the ace as fallback, over the heart range and counters.
    ''' </summary>
    Sub NorthHeartPlayHighestExcludingAce()
        Dim I, HoldCardValue, AceIndex As Integer
        Dim CardFound As Boolean
        I = 0
        AceIndex = -1
        CardFound = False

        For I = NorthHeartStartAt To NorthHeartEndAt
            If NorthHandDiscard(I) = "P" Then
                Continue For
            End If
            If NorthTotalHeartCount = 1 Then
                CardFound = True
                Exit For
            Else
                If SortedNorthHandValue(I) = 1 Then
                    AceIndex = I
                    Continue For
                End If
            End If
            CardFound = True
            Exit For
        Next

        If Not CardFound And AceIndex <> -1 Then
            I = AceIndex
            CardFound = True
        End If
        If CardFound Then
            NorthHandDiscard(I) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(I)
            NorthCardValuePlayed = SortedNorthHandValue(I)
            HoldCardValue = SortedNorthHandValue(I)
            RecordPlayedCard("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
            frmPlayTable.NorthCard.Image = SortedNorthHand(I)
            PlayNorthRemainingHeartsCount = PlayNorthRemainingHeartsCount - 1
            NorthTotalHeartCount = NorthTotalHeartCount - 1
            If PlayTrumpSuit = "H" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "H" Then
                ResetNorthTrumpRange()
            End If
        End If
        ResetNorthSuitRange("H")

        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Spade version of the club routine. It uses the same ace-skipping scan, with the single-card
    ''' exception and the ace as fallback, over the spade range and counters.
    ''' </summary>
    Sub NorthSpadePlayHighestExcludingAce()
        Dim I, HoldCardValue, AceIndex As Integer
        Dim CardFound As Boolean
        I = 0
        AceIndex = -1
        CardFound = False

        For I = NorthSpadeStartAt To NorthSpadeEndAt
            If NorthHandDiscard(I) = "P" Then
                Continue For
            End If
            If NorthTotalSpadeCount = 1 Then
                CardFound = True
                Exit For
            Else
                If SortedNorthHandValue(I) = 1 Then
                    AceIndex = I
                    Continue For
                End If
            End If
            CardFound = True
            Exit For
        Next

        If Not CardFound And AceIndex <> -1 Then
            I = AceIndex
            CardFound = True
        End If
        If CardFound Then
            NorthHandDiscard(I) = "P"
            NorthCardSuitPlayed = SortedNorthHandSuit(I)
            NorthCardValuePlayed = SortedNorthHandValue(I)
            HoldCardValue = SortedNorthHandValue(I)
            RecordPlayedCard("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
            frmPlayTable.NorthCard.Image = SortedNorthHand(I)
            PlayNorthRemainingSpadesCount = PlayNorthRemainingSpadesCount - 1
            NorthTotalSpadeCount = NorthTotalSpadeCount - 1
            If PlayTrumpSuit = "S" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "S" Then
                ResetNorthTrumpRange()
            End If
        End If
        ResetNorthSuitRange("S")

        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Walks the club range backwards from its end index and plays the first unplayed card found
    ''' there. This loop has no ace test.
    ''' </summary>
    Sub NorthClubPlayLowestExcludingAce()
        Dim I As Integer
        I = NorthClubEndAt
        ' The body runs at least once, so NorthClubEndAt is read before the start bound is
        ' checked. If every club in the range is already "P", nothing is played.
        Do
            If NorthHandDiscard(I) = "P" Then
                I = I - 1
            Else
                NorthHandDiscard(I) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(I)
                NorthCardValuePlayed = SortedNorthHandValue(I)
                RecordPlayedCard("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
                frmPlayTable.NorthCard.Image = SortedNorthHand(I)
                NorthTotalClubCount = NorthTotalClubCount - 1
                PlayNorthRemainingClubsCount = PlayNorthRemainingClubsCount - 1
                ' Same precedence as in the highest-card routines: a club play trump, or North's
                ' "N" selection holding clubs.
                If PlayTrumpSuit = "C" Or SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "C" Then
                    ResetNorthTrumpRange()
                End If
                Exit Do
            End If
        Loop While I >= NorthClubStartAt

        ' Runs even when no card was played, in which case it records the previously played suit
        ' and value.
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)

    End Sub


End Module
