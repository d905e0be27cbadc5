' Rebuilds West's sorted hand so that the two jokers sit inside the trump suit. A first pass over
' twelve entries of SortedWestHandSuit lifts out the cards marked "A" (big joker) and "B" (small
' joker) into local slots, and packs every other card, in order, into WestHand, WestHandSuit and
' WestHandValue. A second pass copies those cards back into freshly cleared Sorted arrays. It
' inserts the jokers just ahead of the first card of the suit named by PlayTrumpSuit, or where
' that suit would begin when its earlier WestTotal count is zero, and tracks each suit's start
' index, end index and count. The new ranges and counts are published to the West globals before
' ResetWestSuitRangeWithJokers runs for each suit, and in testing mode the result is drawn on
' frmJ.
Partial Module WestWithJokers
    Public Sub ResetWestHandWithTrumpJokers()
        ' WestHandDiscard is sized to 13 slots here and resized again to 15 slots after the first
        ' pass; ReDim without Preserve discards all earlier contents each time.
        ReDim WestHandDiscard(0 To 0)
        ReDim WestHandDiscard(0 To 12)
        ReDim WestHandSuit(0 To 12)
        ReDim WestHandValue(0 To 12)
        ReDim WestHand(0 To 0)
        ' WestHand and its suit and value arrays start empty so the first pass can pack the
        ' non-joker cards from index 0 upward; trailing slots it does not fill keep the array
        ' default.
        ReDim WestHand(0 To 12)

        Dim SpadeCounter As Integer
        Dim HeartCounter As Integer
        Dim ClubCounter As Integer
        Dim DiamondCounter As Integer
        Dim WestCounter As Integer
        Dim WestPictureCounter As Integer
        Dim jokerCounter As Integer
        ' jokerValue(0) is set to 1 only when a big joker ("A") is found, and jokerValue(1) is set
        ' to 2 only when a small joker ("B") is found; the second pass tests these to decide which
        ' jokers to insert.
        Dim jokerValue(0 To 0) As String
        ReDim jokerValue(0 To 2)
        Dim JokersPlaced As String
        ' jokerPicture holds the joker images taken from SortedWestHand, at the same indexes as
        ' jokerValue.
        Dim jokerPicture(0 To 0) As Image
        ReDim jokerPicture(0 To 2)

        ' JokersPlaced becomes "Y" once the trump jokers have been placed, so they are inserted at most
        ' once per call.
        JokersPlaced = ""
        ' Local suit ranges: StartAt is the index in the rebuilt SortedWestHand of a suit's first
        ' entry and EndAt is the index of its last, inclusive; -1 means the suit has no entries.
        ' They reach the WestXStartAt and WestXEndAt globals only after the second pass.
        Dim SpadeStartAt As Integer
        Dim SpadeEndAt As Integer
        Dim HeartStartAt As Integer
        Dim HeartEndAt As Integer
        Dim ClubStartAt As Integer
        Dim ClubEndAt As Integer
        Dim DiamondStartAt As Integer
        Dim DiamondEndAt As Integer

        SpadeStartAt = -1
        HeartStartAt = -1
        ClubStartAt = -1
        DiamondStartAt = -1

        SpadeEndAt = -1
        HeartEndAt = -1
        ClubEndAt = -1
        DiamondEndAt = -1

        SpadeCounter = 0
        HeartCounter = 0
        ClubCounter = 0
        DiamondCounter = 0
        jokerCounter = 0
        WestCounter = 0
        WestPictureCounter = 0

' First pass: WestCounter walks SortedWestHand indexes 0 to 11, while WestPictureCounter counts
' the non-joker cards packed so far. Example: with jokers at indexes 0 and 1 and ten ordinary
' cards after them, WestHand(0..9) receive those ten cards and WestHand(10) and WestHand(11) stay
' empty.
Load_Suit:
        If SortedWestHandSuit(WestCounter) = "A" Then
            jokerValue(0) = 1
            jokerPicture(0) = SortedWestHand(WestCounter)
            jokerCounter = jokerCounter + 1
        Else
            If SortedWestHandSuit(WestCounter) = "B" Then
                jokerValue(1) = 2
                jokerPicture(1) = SortedWestHand(WestCounter)
                jokerCounter = jokerCounter + 1
            Else

                WestHand(WestPictureCounter) = SortedWestHand(WestCounter)
                WestHandSuit(WestPictureCounter) = SortedWestHandSuit(WestCounter)
                WestHandValue(WestPictureCounter) = SortedWestHandValue(WestCounter)
                WestPictureCounter = WestPictureCounter + 1
            End If
        End If

        WestCounter = WestCounter + 1
        ' Twelve entries are examined, indexes 0 through 11.
        If WestCounter < 12 Then
            GoTo Load_Suit
        End If

        SpadeCounter = 0
        HeartCounter = 0
        ClubCounter = 0
        DiamondCounter = 0

        ' ReDim without Preserve wipes SortedWestHand and its parallel arrays, which is done only
        ' after the first pass has copied everything still needed into WestHand and the joker
        ' locals. SortedWestHandJokerValue is written only for joker entries, so ordinary cards
        ' keep the array default there.
        ReDim SortedWestHand(0 To 0)
        ReDim SortedWestHandSuit(0 To 0)
        ReDim SortedWestHandValue(0 To 0)
        ReDim SortedWestHandJokerValue(0 To 0)
        ReDim SortedWestHand(0 To 14)
        ReDim SortedWestHandSuit(0 To 14)
        ReDim SortedWestHandValue(0 To 14)
        ReDim SortedWestHandJokerValue(0 To 14)
        ReDim WestHandDiscard(0 To 0)
        ReDim WestHandDiscard(0 To 14)

        ' Second pass: WestCounter now walks WestHand 0 to 11, and WestPictureCounter is the next
        ' free slot in the Sorted arrays, so it runs ahead of WestCounter by the number of jokers
        ' inserted so far.
        WestCounter = 0
        WestPictureCounter = 0
        ' The global ranges read -1 while the pass runs; their real values are assigned from the
        ' locals after the loop.
        WestSpadeStartAt = -1
        WestSpadeEndAt = -1
        WestHeartStartAt = -1
        WestHeartEndAt = -1
        WestClubStartAt = -1
        WestClubEndAt = -1
        WestDiamondStartAt = -1
        WestDiamondEndAt = -1
        ' JokersPlaced is cleared so the jokers can be inserted exactly once during this pass.
        JokersPlaced = ""
Load_Spades:
        ' WestTotalSpadeCount here is the count left from before this call, not one being built
        ' now. When it is zero and spades are trump, the jokers become the whole spade group, and
        ' because this check runs before any card is copied on the first iteration, they land at
        ' index 0.
        If WestTotalSpadeCount = 0 Then
            If JokersPlaced = "" Then
                If PlayTrumpSuit = "S" Then
                    ' With no spades, StartAt and EndAt cover only the jokers, for example 0 and 1
                    ' when both jokers are present.
                    If SpadeStartAt = -1 Then
                        SpadeStartAt = WestPictureCounter
                    End If
                    JokersPlaced = "Y"
                    ' Placing the jokers sets the remaining-trump and remaining-suit high and low
                    ' values to 0; this routine does not recompute them.
                    WestHighestRemainingTrumpValue = 0
                    WestLowestRemainingTrumpValue = 0
                    WestHighestRemainingSpadeValue = 0
                    WestLowestRemainingSpadeValue = 0
                    ' The big joker goes in first, then the small joker. Each joker entry takes
                    ' the trump suit letter, card value 0 and joker value 1 (big) or 2 (small), so
                    ' later code can tell it apart from an ordinary card of that suit.
                    If jokerValue(0) = 1 Then
                        WestBigJoker = "Y"
                        SortedWestHandSuit(WestPictureCounter) = "S"
                        SortedWestHandValue(WestPictureCounter) = 0
                        SortedWestHandJokerValue(WestPictureCounter) = 1
                        SortedWestHand(WestPictureCounter) = jokerPicture(0)
                        SpadeCounter = SpadeCounter + 1
                        SpadeEndAt = WestPictureCounter
                        WestPictureCounter = WestPictureCounter + 1
                    End If
                    If jokerValue(1) = 2 Then
                        WestSmallJoker = "Y"
                        SortedWestHandSuit(WestPictureCounter) = "S"
                        SortedWestHandValue(WestPictureCounter) = 0
                        SortedWestHandJokerValue(WestPictureCounter) = 2
                        SortedWestHand(WestPictureCounter) = jokerPicture(1)
                        SpadeCounter = SpadeCounter + 1
                        SpadeEndAt = WestPictureCounter
                        WestPictureCounter = WestPictureCounter + 1
                    End If
                End If
            End If
        End If
        'Now load spades
        If WestHandSuit(WestCounter) = "S" Then
            If SpadeStartAt = -1 Then
                SpadeStartAt = WestPictureCounter
            End If
            ' When spades are trump and the jokers are not placed yet, they go in before the first
            ' spade, so SpadeStartAt, set just above, points at the big joker when one is present.
            If JokersPlaced = "" Then
                If PlayTrumpSuit = "S" Then
                    JokersPlaced = "Y"
                    WestHighestRemainingTrumpValue = 0
                    WestLowestRemainingTrumpValue = 0
                    WestHighestRemainingSpadeValue = 0
                    WestLowestRemainingSpadeValue = 0
                    If jokerValue(0) = 1 Then
                        WestBigJoker = "Y"
                        SortedWestHandSuit(WestPictureCounter) = "S"
                        SortedWestHandValue(WestPictureCounter) = 0
                        SortedWestHandJokerValue(WestPictureCounter) = 1
                        SortedWestHand(WestPictureCounter) = jokerPicture(0)
                        SpadeCounter = SpadeCounter + 1
                        SpadeEndAt = WestPictureCounter
                        WestPictureCounter = WestPictureCounter + 1
                    End If
                    If jokerValue(1) = 2 Then
                        WestSmallJoker = "Y"
                        SortedWestHandSuit(WestPictureCounter) = "S"
                        SortedWestHandValue(WestPictureCounter) = 0
                        SortedWestHandJokerValue(WestPictureCounter) = 2
                        SortedWestHand(WestPictureCounter) = jokerPicture(1)
                        SpadeCounter = SpadeCounter + 1
                        SpadeEndAt = WestPictureCounter
                        WestPictureCounter = WestPictureCounter + 1
                    End If
                End If
            End If
            ' EndAt is set before the increment, so it holds the index of the card being written,
            ' which is the last index of the suit so far.
            SpadeEndAt = WestPictureCounter
            SortedWestHand(WestPictureCounter) = WestHand(WestCounter)
            SortedWestHandSuit(WestPictureCounter) = WestHandSuit(WestCounter)
            SortedWestHandValue(WestPictureCounter) = WestHandValue(WestCounter)
            SpadeCounter = SpadeCounter + 1
            WestPictureCounter = WestPictureCounter + 1
        Else
            ' The heart, club and diamond zero-count checks sit inside Else branches, so each
            ' fires only on an entry that belongs to no earlier suit. For example, with hearts
            ' trump and no hearts, the jokers go in at the first non-spade entry, right after the
            ' spades.
            If WestTotalHeartCount = 0 Then
                If JokersPlaced = "" Then
                    If PlayTrumpSuit = "H" Then
                        If HeartStartAt = -1 Then
                            HeartStartAt = WestPictureCounter
                        End If
                        JokersPlaced = "Y"
                        WestHighestRemainingTrumpValue = 0
                        WestLowestRemainingTrumpValue = 0
                        WestHighestRemainingHeartValue = 0
                        WestLowestRemainingHeartValue = 0
                        If jokerValue(0) = 1 Then
                            WestBigJoker = "Y"
                            SortedWestHandSuit(WestPictureCounter) = "H"
                            SortedWestHandValue(WestPictureCounter) = 0
                            SortedWestHandJokerValue(WestPictureCounter) = 1
                            SortedWestHand(WestPictureCounter) = jokerPicture(0)
                            HeartCounter = HeartCounter + 1
                            HeartEndAt = WestPictureCounter
                            WestPictureCounter = WestPictureCounter + 1
                        End If
                        If jokerValue(1) = 2 Then
                            WestSmallJoker = "Y"
                            SortedWestHandSuit(WestPictureCounter) = "H"
                            SortedWestHandValue(WestPictureCounter) = 0
                            SortedWestHandJokerValue(WestPictureCounter) = 2
                            SortedWestHand(WestPictureCounter) = jokerPicture(1)
                            HeartCounter = HeartCounter + 1
                            HeartEndAt = WestPictureCounter
                            WestPictureCounter = WestPictureCounter + 1
                        End If
                    End If
                End If
            End If
            ' Example with hearts trump, both jokers, and WestHand S S S S H H H C C D: spades
            ' fill 0..3. At WestCounter 4 the first heart sets HeartStartAt to 4, the big joker
            ' goes to 4, the small joker to 5 and that heart to 6. Hearts end at 8 with
            ' HeartCounter 5, clubs take 9..10 and the diamond takes 11.
            If WestHandSuit(WestCounter) = "H" Then
                If HeartStartAt = -1 Then
                    HeartStartAt = WestPictureCounter
                End If
                If JokersPlaced = "" Then
                    If PlayTrumpSuit = "H" Then
                        JokersPlaced = "Y"
                        WestHighestRemainingTrumpValue = 0
                        WestLowestRemainingTrumpValue = 0
                        WestHighestRemainingHeartValue = 0
                        WestLowestRemainingHeartValue = 0
                        If jokerValue(0) = 1 Then
                            WestBigJoker = "Y"
                            SortedWestHandSuit(WestPictureCounter) = "H"
                            SortedWestHandValue(WestPictureCounter) = 0
                            SortedWestHandJokerValue(WestPictureCounter) = 1
                            SortedWestHand(WestPictureCounter) = jokerPicture(0)
                            HeartCounter = HeartCounter + 1
                            HeartEndAt = WestPictureCounter
                            WestPictureCounter = WestPictureCounter + 1
                        End If
                        If jokerValue(1) = 2 Then
                            WestSmallJoker = "Y"
                            SortedWestHandSuit(WestPictureCounter) = "H"
                            SortedWestHandValue(WestPictureCounter) = 0
                            SortedWestHandJokerValue(WestPictureCounter) = 2
                            SortedWestHand(WestPictureCounter) = jokerPicture(1)
                            HeartCounter = HeartCounter + 1
                            HeartEndAt = WestPictureCounter
                            WestPictureCounter = WestPictureCounter + 1
                        End If
                    End If
                End If
                HeartEndAt = WestPictureCounter
                SortedWestHand(WestPictureCounter) = WestHand(WestCounter)
                SortedWestHandSuit(WestPictureCounter) = WestHandSuit(WestCounter)
                SortedWestHandValue(WestPictureCounter) = WestHandValue(WestCounter)
                HeartCounter = HeartCounter + 1
                WestPictureCounter = WestPictureCounter + 1

            Else
                ' A slot left empty by the first pass matches none of the suit letters, so it
                ' reaches this branch too. This lets the club and diamond zero-count checks place
                ' the jokers at the end of the hand when no later card of those suits exists.
                If WestTotalClubCount = 0 Then
                    If JokersPlaced = "" Then
                        If PlayTrumpSuit = "C" Then
                            If ClubStartAt = -1 Then
                                ClubStartAt = WestPictureCounter
                            End If
                            JokersPlaced = "Y"
                            WestHighestRemainingTrumpValue = 0
                            WestLowestRemainingTrumpValue = 0
                            WestHighestRemainingClubValue = 0
                            WestLowestRemainingClubValue = 0
                            If jokerValue(0) = 1 Then
                                WestBigJoker = "Y"
                                SortedWestHandSuit(WestPictureCounter) = "C"
                                SortedWestHandValue(WestPictureCounter) = 0
                                SortedWestHandJokerValue(WestPictureCounter) = 1
                                SortedWestHand(WestPictureCounter) = jokerPicture(0)
                                ClubCounter = ClubCounter + 1
                                ClubEndAt = WestPictureCounter
                                WestPictureCounter = WestPictureCounter + 1
                            End If
                            If jokerValue(1) = 2 Then
                                WestSmallJoker = "Y"
                                SortedWestHandSuit(WestPictureCounter) = "C"
                                SortedWestHandValue(WestPictureCounter) = 0
                                SortedWestHandJokerValue(WestPictureCounter) = 2
                                SortedWestHand(WestPictureCounter) = jokerPicture(1)
                                ClubCounter = ClubCounter + 1
                                ClubEndAt = WestPictureCounter
                                WestPictureCounter = WestPictureCounter + 1
                            End If

                        End If
                    End If
                End If
                If WestHandSuit(WestCounter) = "C" Then
                    If ClubStartAt = -1 Then
                        ClubStartAt = WestPictureCounter
                    End If
                    If JokersPlaced = "" Then
                        If PlayTrumpSuit = "C" Then
                            JokersPlaced = "Y"
                            WestHighestRemainingTrumpValue = 0
                            WestLowestRemainingTrumpValue = 0
                            WestHighestRemainingClubValue = 0
                            WestLowestRemainingClubValue = 0
                            If jokerValue(0) = 1 Then
                                WestBigJoker = "Y"
                                SortedWestHandSuit(WestPictureCounter) = "C"
                                SortedWestHandValue(WestPictureCounter) = 0
                                SortedWestHandJokerValue(WestPictureCounter) = 1
                                SortedWestHand(WestPictureCounter) = jokerPicture(0)
                                ClubCounter = ClubCounter + 1
                                ClubEndAt = WestPictureCounter
                                WestPictureCounter = WestPictureCounter + 1
                            End If
                            If jokerValue(1) = 2 Then
                                WestSmallJoker = "Y"
                                SortedWestHandSuit(WestPictureCounter) = "C"
                                SortedWestHandValue(WestPictureCounter) = 0
                                SortedWestHandJokerValue(WestPictureCounter) = 2
                                SortedWestHand(WestPictureCounter) = jokerPicture(1)
                                ClubCounter = ClubCounter + 1
                                ClubEndAt = WestPictureCounter
                                WestPictureCounter = WestPictureCounter + 1
                            End If
                        End If
                    End If
                    ClubEndAt = WestPictureCounter
                    SortedWestHand(WestPictureCounter) = WestHand(WestCounter)
                    SortedWestHandSuit(WestPictureCounter) = WestHandSuit(WestCounter)
                    SortedWestHandValue(WestPictureCounter) = WestHandValue(WestCounter)
                    ClubCounter = ClubCounter + 1
                    WestPictureCounter = WestPictureCounter + 1
                Else
                    ' The diamond zero-count check is the last chance in each iteration. If
                    ' diamonds are trump and absent, the jokers go in at the first entry that is
                    ' not a spade, heart or club, and that includes an empty trailing slot, which
                    ' exists whenever a joker was lifted out.
                    If WestTotalDiamondCount = 0 Then
                        If JokersPlaced = "" Then
                            If PlayTrumpSuit = "D" Then
                                If DiamondStartAt = -1 Then
                                    DiamondStartAt = WestPictureCounter
                                End If
                                JokersPlaced = "Y"
                                WestHighestRemainingTrumpValue = 0
                                WestLowestRemainingTrumpValue = 0
                                WestHighestRemainingDiamondValue = 0
                                WestLowestRemainingDiamondValue = 0
                                If jokerValue(0) = 1 Then
                                    WestBigJoker = "Y"
                                    SortedWestHandSuit(WestPictureCounter) = "D"
                                    SortedWestHandValue(WestPictureCounter) = 0
                                    SortedWestHandJokerValue(WestPictureCounter) = 1
                                    SortedWestHand(WestPictureCounter) = jokerPicture(0)
                                    DiamondCounter = DiamondCounter + 1
                                    DiamondEndAt = WestPictureCounter
                                    WestPictureCounter = WestPictureCounter + 1
                                End If
                                If jokerValue(1) = 2 Then
                                    WestSmallJoker = "Y"
                                    SortedWestHandSuit(WestPictureCounter) = "D"
                                    SortedWestHandValue(WestPictureCounter) = 0
                                    SortedWestHandJokerValue(WestPictureCounter) = 2
                                    SortedWestHand(WestPictureCounter) = jokerPicture(1)
                                    DiamondCounter = DiamondCounter + 1
                                    DiamondEndAt = WestPictureCounter
                                    WestPictureCounter = WestPictureCounter + 1
                                End If

                            End If
                        End If
                    End If
                    ' Entries matching none of S, H, C or D are not copied, so unfilled trailing
                    ' slots never reach the Sorted arrays.
                    If WestHandSuit(WestCounter) = "D" Then
                        If DiamondStartAt = -1 Then
                            DiamondStartAt = WestPictureCounter
                        End If
                        If JokersPlaced = "" Then
                            If PlayTrumpSuit = "D" Then
                                JokersPlaced = "Y"
                                WestHighestRemainingTrumpValue = 0
                                WestLowestRemainingTrumpValue = 0
                                WestHighestRemainingDiamondValue = 0
                                WestLowestRemainingDiamondValue = 0
                                If jokerValue(0) = 1 Then
                                    WestBigJoker = "Y"
                                    SortedWestHandSuit(WestPictureCounter) = "D"
                                    SortedWestHandValue(WestPictureCounter) = 0
                                    SortedWestHandJokerValue(WestPictureCounter) = 1
                                    SortedWestHand(WestPictureCounter) = jokerPicture(0)
                                    DiamondCounter = DiamondCounter + 1
                                    DiamondEndAt = WestPictureCounter
                                    WestPictureCounter = WestPictureCounter + 1
                                End If
                                If jokerValue(1) = 2 Then
                                    WestSmallJoker = "Y"
                                    SortedWestHandSuit(WestPictureCounter) = "D"
                                    SortedWestHandValue(WestPictureCounter) = 0
                                    SortedWestHandJokerValue(WestPictureCounter) = 2
                                    SortedWestHand(WestPictureCounter) = jokerPicture(1)
                                    DiamondCounter = DiamondCounter + 1
                                    DiamondEndAt = WestPictureCounter
                                    WestPictureCounter = WestPictureCounter + 1
                                End If
                            End If
                        End If
                        ' As in the other suits, DiamondEndAt is the index of the diamond being
                        ' written.
                        DiamondEndAt = WestPictureCounter
                        SortedWestHand(WestPictureCounter) = WestHand(WestCounter)
                        SortedWestHandSuit(WestPictureCounter) = WestHandSuit(WestCounter)
                        SortedWestHandValue(WestPictureCounter) = WestHandValue(WestCounter)
                        DiamondCounter = DiamondCounter + 1
                        WestPictureCounter = WestPictureCounter + 1
                    End If

                End If
            End If
        End If
        ' Twelve WestHand entries are visited. At most twelve Sorted entries get written, since
        ' any jokers placed were taken from those same twelve input cards.
        WestCounter = WestCounter + 1
        If WestCounter < 12 Then
            GoTo Load_Spades
        End If
        ' The counts now include the jokers placed in the trump suit. They replace the earlier
        ' WestTotal counts that the zero-count checks read during the loop, so the next call sees
        ' these new counts.
        WestSpadeStartAt = SpadeStartAt
        WestSpadeEndAt = SpadeEndAt
        WestTotalSpadeCount = SpadeCounter
        WestHeartStartAt = HeartStartAt
        WestHeartEndAt = HeartEndAt
        WestTotalHeartCount = HeartCounter
        WestClubStartAt = ClubStartAt
        WestClubEndAt = ClubEndAt
        WestTotalClubCount = ClubCounter
        WestDiamondStartAt = DiamondStartAt
        WestDiamondEndAt = DiamondEndAt
        WestTotalDiamondCount = DiamondCounter

        ' Runs only after the globals above are updated, once for each suit letter.
        ResetWestSuitRangeWithJokers("S")
        ResetWestSuitRangeWithJokers("H")
        ResetWestSuitRangeWithJokers("C")
        ResetWestSuitRangeWithJokers("D")

        ' When Testing is "Y", the first twelve Sorted entries are drawn into picture boxes W1 to
        ' W12 on frmJ; each box is cleared first, and the form is refreshed at the end.
        If Testing = "Y" Then
            frmJ.W1.Image = Nothing
            frmJ.W2.Image = Nothing
            frmJ.W3.Image = Nothing
            frmJ.W4.Image = Nothing
            frmJ.W5.Image = Nothing
            frmJ.W6.Image = Nothing
            frmJ.W7.Image = Nothing
            frmJ.W8.Image = Nothing
            frmJ.W9.Image = Nothing
            frmJ.W10.Image = Nothing
            frmJ.W11.Image = Nothing
            frmJ.W12.Image = Nothing
            frmJ.W1.Image = SortedWestHand(0)
            frmJ.W2.Image = SortedWestHand(1)
            frmJ.W3.Image = SortedWestHand(2)
            frmJ.W4.Image = SortedWestHand(3)
            frmJ.W5.Image = SortedWestHand(4)
            frmJ.W6.Image = SortedWestHand(5)
            frmJ.W7.Image = SortedWestHand(6)
            frmJ.W8.Image = SortedWestHand(7)
            frmJ.W9.Image = SortedWestHand(8)
            frmJ.W10.Image = SortedWestHand(9)
            frmJ.W11.Image = SortedWestHand(10)
            frmJ.W12.Image = SortedWestHand(11)
            frmJ.Refresh()
        End If
    End Sub


End Module
