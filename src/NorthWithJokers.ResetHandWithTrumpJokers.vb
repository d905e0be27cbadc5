' Rebuilds North's sorted hand so that any jokers sit at the head of the trump suit's group. A
' first pass pulls the joker cards (suit codes "A" and "B") out of the first twelve sorted entries
' and packs every other card into a working hand in its existing order. A second pass copies that
' working hand back into freshly cleared sorted arrays. It inserts the jokers just before the
' first card of the trump suit, or at the point where that suit would begin when North holds none
' of it. While copying, it tracks each suit's first index, last index and count, publishes them to
' the North suit globals, and only then calls ResetNorthSuitRangeWithJokers for each suit.
Partial Module NorthWithJokers
    Public Sub ResetNorthHandWithTrumpJokers()
        ' ReDim without Preserve discards the old contents, so the working arrays come back with
        ' 13 default slots (0 to 12). Slots the first pass does not fill keep default values that
        ' match no suit letter.
        ReDim NorthHandDiscard(0)
        ReDim NorthHandDiscard(12)
        ReDim NorthHandSuit(12)
        ReDim NorthHandValue(12)
        ReDim NorthHand(0)
        ReDim NorthHand(12)

        Dim p As Integer, q As Integer, r As Integer, s As Integer, t As Integer, u As Integer
        Dim y As Integer, z As Integer, aa As Integer
        Dim A As Integer
        ' Joker flags: slot 0 receives 1 when the big joker is found and slot 1 receives 2 for the
        ' small joker, and the later tests compare against exactly those values. NorthJokerImage
        ' keeps the matching card images for reinsertion.
        Dim NorthJoker(0) As String
        ReDim NorthJoker(0 To 2)
        Dim NorthJokerImage(0) As System.Drawing.Image
        ReDim NorthJokerImage(0 To 2)

        ' Set to "Y" the first time the jokers' position is decided, so the jokers and the trump
        ' and suit value resets happen at most once per call, even though every suit branch tests
        ' for them.
        Dim SpadeOrTrumpIsEstablished As String
        SpadeOrTrumpIsEstablished = ""

        ' In the second pass, w, r and n hold the start index, end index and count for spades. u,
        ' t and y hold them for hearts, s, o and q for clubs, and v, p and z for diamonds. Starts
        ' and ends begin at -1 so an unused suit reports -1.
        Dim m As Integer, n As Integer, o As Integer, v As Integer, w As Integer
        w = -1
        o = -1
        v = -1
        t = -1
        u = -1
        r = -1
        s = -1
        n = 0
        y = 0
        q = 0
        z = 0
        aa = 0
        p = -1
        m = 0
        A = 0

        ' Only indices 0 to 11 are read, so a twelve-card hand is assumed. Non-joker cards are
        ' packed from index 0 in their original order, so m ends as the number of real cards, for
        ' example 10 when both jokers are held.
        Do While A < 12
            If SortedNorthHandSuit(A) = "A" Then
                NorthJoker(0) = 1
                NorthJokerImage(0) = SortedNorthHand(A)
                aa += 1
            ElseIf SortedNorthHandSuit(A) = "B" Then
                NorthJoker(1) = 2
                NorthJokerImage(1) = SortedNorthHand(A)
                aa += 1
            Else
                NorthHand(m) = SortedNorthHand(A)
                NorthHandSuit(m) = SortedNorthHandSuit(A)
                NorthHandValue(m) = SortedNorthHandValue(A)
                m += 1
            End If
            A += 1
        Loop

        n = 0
        y = 0
        q = 0
        z = 0

        'Resort the North hand
        ReDim SortedNorthHand(0)
        ' The sorted arrays are cleared and resized to 15 slots (0 to 14). At most twelve slots
        ' get filled, and SortedNorthHandJokerValue keeps its default for every non-joker card.
        ReDim SortedNorthHandSuit(0)
        ReDim SortedNorthHandValue(0)
        ReDim SortedNorthHandJokerValue(0)
        ReDim SortedNorthHand(14)
        ReDim SortedNorthHandSuit(14)
        ReDim SortedNorthHandValue(14)
        ReDim SortedNorthHandJokerValue(14)

        ReDim NorthHandDiscard(0)
        ' The discard array is also cleared here, so any discard marks made against the old layout
        ' are dropped.
        ReDim NorthHandDiscard(14)

        A = 0
        m = 0
        ' The globals are reset to -1 now and overwritten after the second pass from the local
        ' trackers.
        NorthSpadeStartAt = -1
        NorthSpadeEndAt = -1
        NorthHeartStartAt = -1
        NorthHeartEndAt = -1
        NorthClubStartAt = -1
        NorthClubEndAt = -1
        NorthDiamondStartAt = -1
        NorthDiamondEndAt = -1
        SpadeOrTrumpIsEstablished = ""

        ' The second pass visits all twelve working slots, including the empty ones past the real
        ' cards. Those empty slots match no suit and fall through every Else branch, so they still
        ' reach each empty-suit joker check.
        Do While A < 12

            ' The spade count tested here is the value from before this call, since it is only
            ' overwritten after the loop. With no spades held and spades as trumps, the jokers go
            ' at the current position m; on the first iteration m is 0, so they lead the hand and
            ' form the whole spade range.
            If NorthTotalSpadeCount = 0 Then
                If SpadeOrTrumpIsEstablished = "" Then
                    If PlayTrumpSuit = "S" Then
                        If w = -1 Then w = m
                        ' The trump and trump-suit highest and lowest remaining values are zeroed
                        ' whenever the jokers' place is decided, even if North holds neither
                        ' joker.
                        NorthHighestRemainingTrumpValue = 0
                        NorthLowestRemainingTrumpValue = 0
                        NorthHighestRemainingSpadeValue = 0
                        NorthLowestRemainingSpadeValue = 0
                        SpadeOrTrumpIsEstablished = "Y"
                        ' The big joker is always placed before the small one. Both take the trump
                        ' suit letter and value 0, with joker value 1 or 2, so they count toward
                        ' that suit's total and can become its end index.
                        If NorthJoker(0) = 1 Then
                            NorthBigJoker = "Y"
                            SortedNorthHandSuit(m) = "S"
                            SortedNorthHandValue(m) = 0
                            SortedNorthHandJokerValue(m) = 1
                            SortedNorthHand(m) = NorthJokerImage(0)
                            n += 1
                            r = m
                            m += 1
                        End If
                        If NorthJoker(1) = 2 Then
                            NorthSmallJoker = "Y"
                            SortedNorthHandSuit(m) = "S"
                            SortedNorthHandValue(m) = 0
                            SortedNorthHandJokerValue(m) = 2
                            SortedNorthHand(m) = NorthJokerImage(1)
                            n += 1
                            r = m
                            m += 1
                        End If
                    End If
                End If
            End If


            ' w is set before any jokers are inserted, so when spades are trumps the spade range
            ' starts at the big joker rather than at the first real spade.
            If NorthHandSuit(A) = "S" Then
                If w = -1 Then w = m
                If SpadeOrTrumpIsEstablished = "" Then
                    If PlayTrumpSuit = "S" Then
                        SpadeOrTrumpIsEstablished = "Y"
                        NorthHighestRemainingTrumpValue = 0
                        NorthLowestRemainingTrumpValue = 0
                        NorthHighestRemainingSpadeValue = 0
                        NorthLowestRemainingSpadeValue = 0
                        If NorthJoker(0) = 1 Then
                            NorthBigJoker = "Y"
                            SortedNorthHandSuit(m) = "S"
                            SortedNorthHandValue(m) = 0
                            SortedNorthHandJokerValue(m) = 1
                            SortedNorthHand(m) = NorthJokerImage(0)
                            n += 1
                            r = m
                            m += 1
                        End If
                        If NorthJoker(1) = 2 Then
                            NorthSmallJoker = "Y"
                            SortedNorthHandSuit(m) = "S"
                            SortedNorthHandValue(m) = 0
                            SortedNorthHandJokerValue(m) = 2
                            SortedNorthHand(m) = NorthJokerImage(1)
                            n += 1
                            r = m
                            m += 1
                        End If
                    End If
                End If
                ' r is taken before m advances, so it always holds the index of the last spade
                ' written.
                r = m
                SortedNorthHand(m) = NorthHand(A)
                SortedNorthHandSuit(m) = NorthHandSuit(A)
                SortedNorthHandValue(m) = NorthHandValue(A)
                n += 1
                m += 1
            Else
                ' This is reached for every non-spade slot, including the empty ones. With no
                ' hearts held and hearts as trumps, the jokers land at the current m, which is
                ' right after whatever spades have been placed so far.
                If NorthTotalHeartCount = 0 Then
                    If SpadeOrTrumpIsEstablished = "" Then
                        If PlayTrumpSuit = "H" Then
                            If u = -1 Then u = m
                            SpadeOrTrumpIsEstablished = "Y"
                            NorthHighestRemainingTrumpValue = 0
                            NorthLowestRemainingTrumpValue = 0
                            NorthHighestRemainingHeartValue = 0
                            NorthLowestRemainingHeartValue = 0
                            If NorthJoker(0) = 1 Then
                                NorthBigJoker = "Y"
                                SortedNorthHandSuit(m) = "H"
                                SortedNorthHandValue(m) = 0
                                SortedNorthHandJokerValue(m) = 1
                                SortedNorthHand(m) = NorthJokerImage(0)
                                y += 1
                                t = m
                                m += 1
                            End If
                            If NorthJoker(1) = 2 Then
                                NorthSmallJoker = "Y"
                                SortedNorthHandSuit(m) = "H"
                                SortedNorthHandValue(m) = 0
                                SortedNorthHandJokerValue(m) = 2
                                SortedNorthHand(m) = NorthJokerImage(1)
                                y += 1
                                t = m
                                m += 1
                            End If
                        End If
                    End If
                End If
                ' Worked example with hearts as trumps, working hand SSS HHHH CCC and both jokers:
                ' spades fill 0 to 2. At the first heart, u becomes 3, the big joker goes to 3,
                ' the small joker to 4, that heart to 5 and the rest to 6 to 8. Hearts therefore
                ' start at 3, end at 8 and count 6, and clubs then take 9 to 11.
                If NorthHandSuit(A) = "H" Then
                    If u = -1 Then u = m
                    If SpadeOrTrumpIsEstablished = "" Then
                        If PlayTrumpSuit = "H" Then
                            SpadeOrTrumpIsEstablished = "Y"
                            NorthHighestRemainingTrumpValue = 0
                            NorthLowestRemainingTrumpValue = 0
                            NorthHighestRemainingHeartValue = 0
                            NorthLowestRemainingHeartValue = 0
                            If NorthJoker(0) = 1 Then
                                NorthBigJoker = "Y"
                                SortedNorthHandSuit(m) = "H"
                                SortedNorthHandValue(m) = 0
                                SortedNorthHandJokerValue(m) = 1
                                SortedNorthHand(m) = NorthJokerImage(0)
                                y += 1
                                t = m
                                m += 1
                            End If
                            If NorthJoker(1) = 2 Then
                                NorthSmallJoker = "Y"
                                SortedNorthHandSuit(m) = "H"
                                SortedNorthHandValue(m) = 0
                                SortedNorthHandJokerValue(m) = 2
                                SortedNorthHand(m) = NorthJokerImage(1)
                                y += 1
                                t = m
                                m += 1
                            End If
                        End If
                    End If
                    ' t is reassigned to this card's index after any joker insertion, so the heart
                    ' end always ends on the last heart written.
                    t = m
                    SortedNorthHand(m) = NorthHand(A)
                    SortedNorthHandSuit(m) = NorthHandSuit(A)
                    SortedNorthHandValue(m) = NorthHandValue(A)
                    y += 1

                    m += 1
                Else
                    ' This follows the same rule for clubs as for hearts. The check runs only for
                    ' slots that are neither spade nor heart, so inserted jokers follow all spades
                    ' and hearts already placed.
                    If NorthTotalClubCount = 0 Then
                        If SpadeOrTrumpIsEstablished = "" Then
                            If PlayTrumpSuit = "C" Then
                                If s = -1 Then s = m
                                SpadeOrTrumpIsEstablished = "Y"
                                NorthHighestRemainingTrumpValue = 0
                                NorthLowestRemainingTrumpValue = 0
                                NorthHighestRemainingClubValue = 0
                                NorthLowestRemainingClubValue = 0
                                If NorthJoker(0) = 1 Then
                                    NorthBigJoker = "Y"
                                    SortedNorthHandSuit(m) = "C"
                                    SortedNorthHandValue(m) = 0
                                    SortedNorthHandJokerValue(m) = 1
                                    SortedNorthHand(m) = NorthJokerImage(0)
                                    q += 1
                                    o = m
                                    m += 1
                                End If
                                If NorthJoker(1) = 2 Then
                                    NorthSmallJoker = "Y"
                                    SortedNorthHandSuit(m) = "C"
                                    SortedNorthHandValue(m) = 0
                                    SortedNorthHandJokerValue(m) = 2
                                    SortedNorthHand(m) = NorthJokerImage(1)
                                    q += 1
                                    o = m
                                    m += 1
                                End If
                            End If
                        End If
                    End If
                    ' As with the other suits, s marks the first club slot before any jokers are
                    ' inserted, so a club trump range begins at the big joker.
                    If NorthHandSuit(A) = "C" Then
                        If s = -1 Then s = m
                        If SpadeOrTrumpIsEstablished = "" Then
                            If PlayTrumpSuit = "C" Then
                                SpadeOrTrumpIsEstablished = "Y"
                                NorthHighestRemainingTrumpValue = 0
                                NorthLowestRemainingTrumpValue = 0
                                NorthHighestRemainingClubValue = 0
                                NorthLowestRemainingClubValue = 0
                                If NorthJoker(0) = 1 Then
                                    NorthBigJoker = "Y"
                                    SortedNorthHandSuit(m) = "C"
                                    SortedNorthHandValue(m) = 0
                                    SortedNorthHandJokerValue(m) = 1
                                    SortedNorthHand(m) = NorthJokerImage(0)
                                    q += 1
                                    o = m
                                    m += 1
                                End If
                                If NorthJoker(1) = 2 Then
                                    NorthSmallJoker = "Y"
                                    SortedNorthHandSuit(m) = "C"
                                    SortedNorthHandValue(m) = 0
                                    SortedNorthHandJokerValue(m) = 2
                                    SortedNorthHand(m) = NorthJokerImage(1)
                                    q += 1
                                    o = m
                                    m += 1
                                End If
                            End If
                        End If
                        o = m
                        SortedNorthHand(m) = NorthHand(A)
                        SortedNorthHandSuit(m) = NorthHandSuit(A)
                        SortedNorthHandValue(m) = NorthHandValue(A)
                        q += 1
                        m += 1
                    Else
                        ' The trailing empty slots always reach this check. So when diamonds are
                        ' trumps but North holds none, the jokers are still appended after all the
                        ' real cards.
                        If NorthTotalDiamondCount = 0 Then
                            If SpadeOrTrumpIsEstablished = "" Then
                                If PlayTrumpSuit = "D" Then
                                    If v = -1 Then v = m
                                    SpadeOrTrumpIsEstablished = "Y"
                                    NorthHighestRemainingTrumpValue = 0
                                    NorthLowestRemainingTrumpValue = 0
                                    NorthHighestRemainingDiamondValue = 0
                                    NorthLowestRemainingDiamondValue = 0
                                    If NorthJoker(0) = 1 Then
                                        NorthBigJoker = "Y"
                                        SortedNorthHandSuit(m) = "D"
                                        SortedNorthHandValue(m) = 0
                                        SortedNorthHandJokerValue(m) = 1
                                        SortedNorthHand(m) = NorthJokerImage(0)
                                        z += 1
                                        p = m
                                        m += 1
                                    End If
                                    If NorthJoker(1) = 2 Then
                                        NorthSmallJoker = "Y"
                                        SortedNorthHandSuit(m) = "D"
                                        SortedNorthHandValue(m) = 0
                                        SortedNorthHandJokerValue(m) = 2
                                        SortedNorthHand(m) = NorthJokerImage(1)
                                        z += 1
                                        p = m
                                        m += 1
                                    End If
                                End If
                            End If
                        End If
                        ' A diamond card takes the same path as the other suits: start index
                        ' first, then jokers if diamonds are trumps and not yet established, then
                        ' the card itself.
                        If NorthHandSuit(A) = "D" Then
                            If v = -1 Then v = m
                            If SpadeOrTrumpIsEstablished = "" Then
                                If PlayTrumpSuit = "D" Then
                                    SpadeOrTrumpIsEstablished = "Y"
                                    NorthHighestRemainingTrumpValue = 0
                                    NorthLowestRemainingTrumpValue = 0
                                    NorthHighestRemainingDiamondValue = 0
                                    NorthLowestRemainingDiamondValue = 0
                                    If NorthJoker(0) = 1 Then
                                        NorthBigJoker = "Y"
                                        SortedNorthHandSuit(m) = "D"
                                        SortedNorthHandValue(m) = 0
                                        SortedNorthHandJokerValue(m) = 1
                                        SortedNorthHand(m) = NorthJokerImage(0)
                                        z += 1
                                        p = m
                                        m += 1
                                    End If
                                    If NorthJoker(1) = 2 Then
                                        NorthSmallJoker = "Y"
                                        SortedNorthHandSuit(m) = "D"
                                        SortedNorthHandValue(m) = 0
                                        SortedNorthHandJokerValue(m) = 2
                                        SortedNorthHand(m) = NorthJokerImage(1)
                                        z += 1
                                        p = m
                                        m += 1
                                    End If
                                End If
                            End If
                            ' p is taken before m advances, so it ends on the last diamond
                            ' written.
                            p = m
                            SortedNorthHand(m) = NorthHand(A)
                            SortedNorthHandSuit(m) = NorthHandSuit(A)
                            SortedNorthHandValue(m) = NorthHandValue(A)
                            z += 1
                            m += 1
                        End If
                    End If
                End If
            End If
            A += 1
        Loop

        ' A suit that received no cards and no jokers publishes start and end -1 with count 0. If
        ' PlayTrumpSuit is none of S, H, C or D, no branch writes the jokers, so they are absent
        ' from the sorted arrays and from every count.
        NorthSpadeStartAt = w
        NorthSpadeEndAt = r
        NorthTotalSpadeCount = n

        NorthHeartStartAt = u
        NorthHeartEndAt = t
        NorthTotalHeartCount = y

        NorthClubStartAt = s
        NorthClubEndAt = o
        NorthTotalClubCount = q

        NorthDiamondStartAt = v
        NorthDiamondEndAt = p
        NorthTotalDiamondCount = z

        ' These calls run only after all twelve start, end and count globals have been written
        ' from this pass, once per suit letter.
        ResetNorthSuitRangeWithJokers("S")
        ResetNorthSuitRangeWithJokers("H")
        ResetNorthSuitRangeWithJokers("C")
        ResetNorthSuitRangeWithJokers("D")

        ' When Testing is "Y", the first twelve sorted slots are shown in picture boxes N1 to N12.
        ' Each box is cleared first, and slots that this pass left empty show no image.
        If Testing = "Y" Then
            frmJ.N1.Image = Nothing
            frmJ.N2.Image = Nothing
            frmJ.N3.Image = Nothing
            frmJ.N4.Image = Nothing
            frmJ.N5.Image = Nothing
            frmJ.N6.Image = Nothing
            frmJ.N7.Image = Nothing
            frmJ.N8.Image = Nothing
            frmJ.N9.Image = Nothing
            frmJ.N10.Image = Nothing
            frmJ.N11.Image = Nothing
            frmJ.N12.Image = Nothing

            frmJ.N1.Image = SortedNorthHand(0)
            frmJ.N2.Image = SortedNorthHand(1)
            frmJ.N3.Image = SortedNorthHand(2)
            frmJ.N4.Image = SortedNorthHand(3)
            frmJ.N5.Image = SortedNorthHand(4)
            frmJ.N6.Image = SortedNorthHand(5)
            frmJ.N7.Image = SortedNorthHand(6)
            frmJ.N8.Image = SortedNorthHand(7)
            frmJ.N9.Image = SortedNorthHand(8)
            frmJ.N10.Image = SortedNorthHand(9)
            frmJ.N11.Image = SortedNorthHand(10)
            frmJ.N12.Image = SortedNorthHand(11)
            frmJ.Refresh()
        End If

    End Sub

End Module
