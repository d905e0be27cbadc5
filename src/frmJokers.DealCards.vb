Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one of five preset deals into the kitty and all four seats. Each call steps
    ''' EvaluationHand to the next preset, wrapping from 5 back to 1. HandRotation decides which
    ''' preset hand goes to which seat. All hand, suit and discard arrays are emptied before
    ''' dealing, and the dealer's name is highlighted last.
    ''' </summary>
    Private Sub DealCards()
        ' X is the slot index for every preset copy loop below and is reused from loop to loop,
        ' because each For statement assigns its start value before the first pass. Num carries
        ' the CardDeck index into and out of GetImage. Both are Integer, since "Dim X, Num As
        ' Integer" gives the type to every name in the list. Neither local is related to
        ' DataVariables.X, which only the cleanup loops use, so changing one never disturbs the
        ' other.
        Dim X, Num As Integer
        ' ReDim without Preserve discards the old contents, so every kitty slot starts from its
        ' default value. The arrays end with 8 slots, 0 to 7.
        ReDim DataVariables.Kitty(0), DataVariables.KittyDiscard(0), DataVariables.KittySuit(0), DataVariables.KittyPosition(0)
        ' After this line the four kitty arrays share the bounds 0 to 7 and are read as parallel
        ' arrays: slot X of KittySuit, KittyPosition and Kitty describes one card. KittyDiscard
        ' has the same range, so any index that is valid in one kitty array is valid in all four.
        ' If the size here is changed, all four names on this line must change together, or a loop
        ' over one array could read past the end of another.
        ReDim DataVariables.Kitty(7), DataVariables.KittyDiscard(7), DataVariables.KittySuit(7), DataVariables.KittyPosition(7)
        ' The North, East and West hands end with 19 slots, 0 to 18, all emptied. SouthHand is
        ' resized only on the combined line below, and that ReDim empties it as well.
        ReDim DataVariables.NorthHand(0), DataVariables.EastHand(0), DataVariables.WestHand(0)
        ' NorthHand, EastHand and WestHand get the same 0 to 18 bounds that the combined ReDim
        ' below gives SouthHand and every seat's Suit and Value arrays. For each seat, slot X of
        ' the Hand, HandSuit and HandValue arrays describes the same card, so their bounds have to
        ' stay equal. Resizing only one of them would let a loop written against another array's
        ' bounds throw an IndexOutOfRangeException.
        ReDim DataVariables.NorthHand(18), DataVariables.EastHand(18), DataVariables.WestHand(18)
        ' Each seat's discard array is emptied and sized to 19 slots, 0 to 18, before any card is
        ' dealt.
        ReDim DataVariables.SouthHandDiscard(0), DataVariables.SouthHandDiscard(18)
        ' The discard arrays end with the same 0 to 18 bounds as the hands, so any index that is
        ' valid for a seat's hand is also valid for that seat's discard array. The South, North,
        ' West and East statements differ only in the seat name. A new seat array added here would
        ' also need a matching blanking line in that seat's spades loop below.
        ReDim DataVariables.NorthHandDiscard(0), DataVariables.NorthHandDiscard(18)
        ReDim DataVariables.WestHandDiscard(0), DataVariables.WestHandDiscard(18)
        ReDim DataVariables.EastHandDiscard(0), DataVariables.EastHandDiscard(18)
        ' ReDim without Preserve also empties the suit and value arrays of all four seats. No card
        ' from the previous deal survives before the presets are copied in.
        ReDim DataVariables.SouthHand(18), DataVariables.SouthHandSuit(18), DataVariables.SouthHandValue(18), DataVariables.WestHandSuit(18), DataVariables.WestHandValue(18), DataVariables.EastHandSuit(18), DataVariables.EastHandValue(18), DataVariables.NorthHandSuit(18), DataVariables.NorthHandValue(18)
        ' South's four suit arrays are sized to 0 here and to 18 on the statement after the
        ' comment below. Within this method they receive nothing but -1, in slots 0 to 14. No
        ' dealt card is written into any per-suit array here, so when DealCards returns they hold
        ' no cards from the new deal, whatever they held before.
        ReDim DataVariables.SouthSpades(0), DataVariables.SouthHearts(0), DataVariables.SouthDiamonds(0), DataVariables.SouthClubs(0)
        ' The per-suit arrays for every seat get 19 slots each. Only slots 0 to 14 are set to -1
        ' further down.
        ReDim DataVariables.SouthSpades(18), DataVariables.SouthHearts(18), DataVariables.SouthDiamonds(18), DataVariables.SouthClubs(18)
        ' West, North and East repeat South's two-step sizing. All sixteen per-suit arrays, four
        ' seats by four suits, therefore end with bounds 0 to 18 before the cleanup loops start.
        ' The loops index only 0 to 14, which stays inside those bounds, so growing the loops up
        ' to 18 would still be in range. Going past 18 would need these ReDims to grow as well.
        ReDim DataVariables.WestSpades(0), DataVariables.WestHearts(0), DataVariables.WestDiamonds(0), DataVariables.WestClubs(0)
        ReDim DataVariables.WestSpades(18), DataVariables.WestHearts(18), DataVariables.WestDiamonds(18), DataVariables.WestClubs(18)
        ReDim DataVariables.NorthSpades(0), DataVariables.NorthHearts(0), DataVariables.NorthDiamonds(0), DataVariables.NorthClubs(0)
        ReDim DataVariables.NorthSpades(18), DataVariables.NorthHearts(18), DataVariables.NorthDiamonds(18), DataVariables.NorthClubs(18)
        ReDim DataVariables.EastSpades(0), DataVariables.EastHearts(0), DataVariables.EastDiamonds(0), DataVariables.EastClubs(0)
        ReDim DataVariables.EastSpades(18), DataVariables.EastHearts(18), DataVariables.EastDiamonds(18), DataVariables.EastClubs(18)
        'Clean up suits
        For DataVariables.X = 0 To 14
            ' These cleanup loops count with the shared DataVariables.X, not the local X. The last
            ' loop leaves it at 15, and anything reading it afterwards sees 15. Suit slots 0 to 14
            ' become -1 and discard slots 0 to 14 become empty strings. Slots 15 to 18 keep the
            ' default from the ReDim above.
            DataVariables.SouthSpades(DataVariables.X) = -1
            ' Only each seat's spades loop also blanks that seat's discard array. The hearts,
            ' diamonds and clubs loops touch their suit array alone. The same pairing repeats for
            ' West, East and North below, so each of the four discard arrays has slots 0 to 14
            ' blanked once per deal. If a seat's spades loop is split or removed, its discard
            ' blanking has to move with it.
            DataVariables.SouthHandDiscard(DataVariables.X) = ""
        Next

        ' Each For statement sets DataVariables.X to 0 before its first pass, so the 15 left by
        ' the loop before it is overwritten and every suit loop covers the full range 0 to 14. The
        ' loops write separate arrays and none reads an array written by another, so their order
        ' does not change the arrays they leave behind.
        For DataVariables.X = 0 To 14
            DataVariables.SouthHearts(DataVariables.X) = -1
        Next

        For DataVariables.X = 0 To 14
            DataVariables.SouthDiamonds(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.SouthClubs(DataVariables.X) = -1
        Next
        ' The West loops start here. The cleanup runs over the seats in the order South, West,
        ' East, North. The preset loops below fill them in the order South, North, East, West.
        ' Neither order affects the other, because the cleanup only writes -1 into suit slots and
        ' blank strings into discard slots, and the preset loops never read those arrays.
        For DataVariables.X = 0 To 14
            DataVariables.WestSpades(DataVariables.X) = -1
            DataVariables.WestHandDiscard(DataVariables.X) = ""
        Next
        For DataVariables.X = 0 To 14
            DataVariables.WestHearts(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.WestDiamonds(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.WestClubs(DataVariables.X) = -1
        Next
        ' East's cleanup has the same layout as South's and West's: spades and discard blanking
        ' share one loop, then hearts, diamonds and clubs each get a loop of their own over the
        ' same fifteen slots.
        For DataVariables.X = 0 To 14
            DataVariables.EastSpades(DataVariables.X) = -1
            DataVariables.EastHandDiscard(DataVariables.X) = ""
        Next
        For DataVariables.X = 0 To 14
            DataVariables.EastHearts(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.EastDiamonds(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.EastClubs(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.NorthSpades(DataVariables.X) = -1
            DataVariables.NorthHandDiscard(DataVariables.X) = ""
        Next
        For DataVariables.X = 0 To 14
            DataVariables.NorthHearts(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.NorthDiamonds(DataVariables.X) = -1
        Next
        For DataVariables.X = 0 To 14
            DataVariables.NorthClubs(DataVariables.X) = -1
        Next

        'Start Dealing
        If DataVariables.CurrentDealer > 10 Then DataVariables.CurrentDealer = 0
        ' The line above resets the dealer to 0 only when it is above 10. Values 4 to 10 pass
        ' through unchanged. Rotation 0, rotation 2, and rotation 3 on presets 2 to 5 never
        ' replace them, so no name gets the dealer highlight. Rotation 0 deals each preset hand to
        ' its own seat.
        If DataVariables.HandRotation = 0 Then
            ' EvaluationHand lives in DataVariables and keeps its value between calls, and all
            ' four rotation branches step that same counter. Changing HandRotation between calls
            ' therefore does not restart the preset sequence. Example: a call with rotation 0 that
            ' deals preset 3, followed by a call with rotation 2, deals preset 4 with the opposite
            ' seats swapped, not preset 1.
            Do
                ' EvaluationHand is stepped before it is tested, so a stored 0 deals preset 1 and
                ' a stored 4 deals preset 5. Any result outside 1 to 5 falls to the Else branch,
                ' which sets it to 0, and the loop runs once more to pick preset 1. This covers 6
                ' after preset 5 and any negative start. The loop therefore ends within two
                ' passes. Example: 5 becomes 6, then 0, then 1.
                DataVariables.EvaluationHand = DataVariables.EvaluationHand + 1
                ' Each preset branch reads only the arrays whose names carry its own number, Hand1
                ' here. It writes the kitty and then all four seats, in the order kitty, South,
                ' North, East, West. Under rotation 0 each preset hand is written to the seat of
                ' the same name, so the preset South arrays become SouthHandSuit, SouthHandValue
                ' and SouthHand.
                If DataVariables.EvaluationHand = 1 Then
                    ' Whatever the rotation, only kitty slots 0 to 5 are filled. Slots 6 and 7
                    ' keep the default left by the ReDim above.
                    For X = 0 To 5
                        ' The kitty loop reads slots 0 to 5 of JokersKittyHand1Suit and
                        ' JokersKittyHand1Value, so each of these preset arrays needs at least six
                        ' entries. A shorter one makes this line throw an IndexOutOfRangeException
                        ' in the middle of the deal, after the cleanup has already emptied the
                        ' hands. Preset entries past index 5 are never read by this method.
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand1Suit(X)
                        ' The kitty's card value is stored in KittyPosition. GetImage receives it
                        ' as the value argument, in the same place the hands pass their Value
                        ' arrays.
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand1Value(X)
                        ' Num is zeroed for every card. The card stored below is CardDeck at
                        ' whatever index Num holds after GetImage, which means CardDeck(0) if
                        ' GetImage leaves Num unchanged.
                        Num = 0
                        ' GetImage is handed the kitty slot's own suit and value, which the two
                        ' lines above have just copied from the preset, so those copies must stay
                        ' ahead of the call. The next line reads Num straight after the call
                        ' returns. Anything inserted between the call and that read that alters
                        ' Num would change which CardDeck element is stored.
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        ' After this line Kitty(X), KittySuit(X) and KittyPosition(X) describe one
                        ' card. Code that moves or removes a kitty card has to update all three at
                        ' the same index, or the stored image and the suit and value no longer
                        ' agree. CardDeck must also hold an element at whatever index Num carries,
                        ' or this assignment throws an IndexOutOfRangeException.
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    ' Each seat receives 12 cards, in slots 0 to 11. Slots 12 to 18 of the 19-slot
                    ' hand arrays keep their ReDim default.
                    For X = 0 To 11
                        ' Slot X of the seat takes slot X of the preset, so the card order of the
                        ' preset is the card order in the hand. The preset South arrays for this
                        ' preset need at least twelve entries, indexes 0 to 11. A shorter array
                        ' throws here, and entries beyond index 11 are never dealt by this method.
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersSouthHand1Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersSouthHand1Value(X)
                        Num = 0
                        ' The call reads SouthHandSuit(X) and SouthHandValue(X), which the two
                        ' lines above have just filled. If those assignments moved below the call,
                        ' GetImage would receive the values the ReDim left in the slot instead of
                        ' the preset card. The same order of copy, call and store holds in every
                        ' seat loop of every preset.
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        ' SouthHand(X) takes the CardDeck element picked through Num. As with the
                        ' kitty, SouthHand, SouthHandSuit and SouthHandValue stay aligned by
                        ' index. Any later sorting, discarding or moving of a card must change the
                        ' same slot in all three arrays, or the image shown for a slot stops
                        ' matching its suit and value.
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        ' Suit "A" sets the big joker flag and suit "B" sets the small one. This
                        ' method only ever sets these flags to "Y" and never clears them. A seat
                        ' that held a joker in an earlier deal therefore still reads "Y" after
                        ' this one.
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        ' The two joker tests are separate Ifs, but a suit can't equal both "A"
                        ' and "B", so each card raises at most one flag. A hand holding both
                        ' jokers raises both flags, on two different passes. Example: suit "A" in
                        ' slot 3 sets SouthBigJoker on pass 3, and suit "B" in slot 9 sets
                        ' SouthSmallJoker on pass 9. Neither test looks at the card's value.
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' North, East and West follow the same twelve-pass pattern as South. Only
                        ' the source preset arrays, the target arrays and the joker flag names
                        ' change from one seat loop to the next. Under rotation 0 each seat reads
                        ' the preset arrays of its own name, so North here reads the preset North
                        ' hand for preset 1.
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersNorthHand1Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersNorthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersEastHand1Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersEastHand1Value(X)
                        ' Num is set to 0 before every GetImage call, not once per loop. If
                        ' GetImage leaves Num alone for a card, that card falls back to
                        ' CardDeck(0) rather than taking the index found for the card dealt just
                        ' before it. Moving this reset out of the loop would make one card's image
                        ' depend on the previous card's.
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' West is filled last in every preset block. After it the block reaches
                        ' Exit Do, so on each call exactly one preset block runs from start to
                        ' finish, and the kitty and all four seats always come from the same
                        ' preset number.
                        DataVariables.WestHandSuit(X) = DataVariables.JokersWestHand1Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersWestHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    ' Each preset branch must leave through Exit Do. The Else branch only restarts
                    ' the count, so without these exits the loop would keep stepping through the
                    ' presets and never end.
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 2 Then
                    ' Preset 2 repeats preset 1 line for line, using the arrays named Hand2. There
                    ' are twenty such blocks, five presets in each of the four rotation branches.
                    ' A change to how a single card is copied, looked up or flagged has to be made
                    ' in all twenty blocks to keep the presets consistent, and the rotation
                    ' branches must keep the same seat mapping in each of their five blocks.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand2Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersSouthHand2Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersSouthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersNorthHand2Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersNorthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersEastHand2Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersEastHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersWestHand2Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersWestHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    ' Exit Do leaves only the Do loop, not the method. Execution continues after
                    ' End If at the name colouring, so the dealer highlight is redrawn on every
                    ' call, whichever preset and rotation were used.
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 3 Then
                    ' The kitty for preset 3 reads JokersKittyHand3Suit and JokersKittyHand3Value.
                    ' A rotation changes only which seat each preset hand lands on, never which
                    ' kitty preset is used, so the kitty for a given preset number is identical
                    ' under all four rotations.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand3Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersSouthHand3Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersSouthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersNorthHand3Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersNorthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersEastHand3Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersEastHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersWestHand3Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersWestHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 4 Then
                    ' Preset 4 is reached when EvaluationHand held 3 on entry. Example: starting
                    ' from 0, three calls leave the counter at 3, so the fourth call steps it to 4
                    ' and runs this block. In the same way a counter that held 3 when HandRotation
                    ' was changed still leads to preset 4 in the new branch.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand4Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersSouthHand4Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersSouthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersNorthHand4Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersNorthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersEastHand4Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersEastHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersWestHand4Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersWestHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 5 Then
                    ' Preset 5 is the highest preset with a block. EvaluationHand stays at 5 after
                    ' this block until the next call, so any code that reads it between calls sees
                    ' the number of the preset currently dealt, in every rotation branch.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand5Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersSouthHand5Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersSouthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersNorthHand5Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersNorthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersEastHand5Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersEastHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersWestHand5Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersWestHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                Else : DataVariables.EvaluationHand = 0
                End If
            Loop

        ElseIf DataVariables.HandRotation = 1 Then

            ' Rotation 1 moves every preset hand one seat along the dealer order South 0, West 1,
            ' North 2, East 3. Seat i takes the preset of seat (i + 3) Mod 4. Example: the preset
            ' South hand lands at West, and the preset East hand lands at South. The kitty always
            ' takes its preset unchanged.
            Do
                ' Rotation 1 uses the same counter rules as rotation 0: step, test 1 to 5, and
                ' reset through the Else. Only the seat each preset hand lands on and the dealer
                ' assignment differ from rotation 0.
                DataVariables.EvaluationHand = DataVariables.EvaluationHand + 1
                If DataVariables.EvaluationHand = 1 Then
                    ' CurrentDealer takes the preset's dealer number as it stands. The seat shift
                    ' applied to the hands below is not applied to it.
                    DataVariables.CurrentDealer = DataVariables.JokersHand1Dealer
                    ' CurrentDealer is set before any card is dealt, and nothing in the loops
                    ' below reads it. Example: with JokersHand1Dealer 0 the South name is
                    ' highlighted at the end, while South holds the preset East cards, because the
                    ' dealer number is not shifted together with the hands.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand1Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    ' The joker flags follow the cards, not the preset seat. Here South's flags
                    ' are raised by whatever jokers the preset East hand holds.
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersEastHand1Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersEastHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' North receives the preset West hand, since seat 2 takes seat (2 + 3) Mod
                        ' 4 = 1. The North joker flags therefore reflect whatever jokers the
                        ' preset West hand holds, not the preset North hand.
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersWestHand1Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersWestHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' East receives the preset North hand, since seat 3 takes seat (3 + 3) Mod
                        ' 4 = 6 Mod 4 = 2.
                        DataVariables.EastHandSuit(X) = DataVariables.JokersNorthHand1Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersNorthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' West receives the preset South hand, since seat 1 takes seat (1 + 3) Mod
                        ' 4 = 0. Together with the three loops above, every preset hand is dealt
                        ' once and no seat receives two, so a change to one seat's source must be
                        ' matched by a change to another to keep the mapping one to one.
                        DataVariables.WestHandSuit(X) = DataVariables.JokersSouthHand1Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersSouthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 2 Then
                    ' Every preset in rotation 1 assigns CurrentDealer, unlike rotations 0 and 2.
                    ' With this rotation the dealer value that entered the method, and the earlier
                    ' check against 10, have no effect on the highlight. If JokersHand2Dealer is
                    ' outside 0 to 3, none of the four names is highlighted.
                    DataVariables.CurrentDealer = DataVariables.JokersHand2Dealer
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand2Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        ' The mapping is the same in each preset block of this branch: South from
                        ' East, North from West, East from North and West from South. Only the
                        ' preset number in the source array names changes from block to block.
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersEastHand2Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersEastHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersWestHand2Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersWestHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersNorthHand2Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersNorthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersSouthHand2Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersSouthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 3 Then
                    ' Preset 3 takes its dealer from JokersHand3Dealer. The kitty loop and the
                    ' four seat loops that follow use the same rotation 1 mapping as presets 1 and
                    ' 2.
                    DataVariables.CurrentDealer = DataVariables.JokersHand3Dealer
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand3Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersEastHand3Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersEastHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersWestHand3Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersWestHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersNorthHand3Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersNorthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersSouthHand3Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersSouthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 4 Then
                    ' Preset 4 takes its dealer from JokersHand4Dealer. As in the other rotation 1
                    ' blocks, the dealer seat number is stored as it stands and is not moved along
                    ' with the hands.
                    DataVariables.CurrentDealer = DataVariables.JokersHand4Dealer
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand4Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersEastHand4Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersEastHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersWestHand4Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersWestHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersNorthHand4Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersNorthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersSouthHand4Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersSouthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 5 Then
                    ' The check that resets CurrentDealer above 10 runs before the rotation
                    ' branches, so it never sees this value. A JokersHand5Dealer of 12 would be
                    ' stored as 12 and leave every name in the plain colours. A following call
                    ' with rotation 0 would then reset that 12 to 0 and highlight South.
                    DataVariables.CurrentDealer = DataVariables.JokersHand5Dealer
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand5Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersEastHand5Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersEastHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersWestHand5Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersWestHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersNorthHand5Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersNorthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersSouthHand5Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersSouthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                Else : DataVariables.EvaluationHand = 0
                End If
            Loop

        ElseIf DataVariables.HandRotation = 2 Then

            ' Rotation 2 swaps opposite seats, South with North and East with West, so seat i
            ' takes the preset of seat (i + 2) Mod 4. No preset in this branch assigns
            ' CurrentDealer, so the dealer stays as it was when the method began.
            Do
                ' Rotation 2 pairs seats whose numbers differ by 2, South 0 with North 2 and West
                ' 1 with East 3, so the two seats in each pair simply trade hands. Applying the
                ' swap twice to the same preset returns every hand to its preset seat.
                DataVariables.EvaluationHand = DataVariables.EvaluationHand + 1
                If DataVariables.EvaluationHand = 1 Then
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand1Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        ' South receives the preset North hand, since seat 0 takes seat (0 + 2)
                        ' Mod 4 = 2.
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersNorthHand1Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersNorthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' North receives the preset South hand, the other half of the South and
                        ' North swap.
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersSouthHand1Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersSouthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' East receives the preset West hand, since seat 3 takes seat (3 + 2) Mod
                        ' 4 = 5 Mod 4 = 1.
                        DataVariables.EastHandSuit(X) = DataVariables.JokersWestHand1Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersWestHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' West receives the preset East hand, completing the East and West swap.
                        ' The joker flags for West now follow the preset East cards.
                        DataVariables.WestHandSuit(X) = DataVariables.JokersEastHand1Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersEastHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 2 Then
                    ' Presets 2 to 5 in this branch use the same swap as preset 1, and the kitty
                    ' is never swapped. The dealer highlight for every preset in this branch comes
                    ' from CurrentDealer as it stood after the check against 10.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand2Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersNorthHand2Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersNorthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersSouthHand2Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersSouthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersWestHand2Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersWestHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersEastHand2Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersEastHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 3 Then
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand3Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersNorthHand3Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersNorthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersSouthHand3Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersSouthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersWestHand3Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersWestHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersEastHand3Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersEastHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 4 Then
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand4Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersNorthHand4Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersNorthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersSouthHand4Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersSouthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersWestHand4Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersWestHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersEastHand4Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersEastHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 5 Then
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand5Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersNorthHand5Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersNorthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersSouthHand5Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersSouthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersWestHand5Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersWestHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersEastHand5Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersEastHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                Else : DataVariables.EvaluationHand = 0
                End If
            Loop

        Else
            ' Any HandRotation other than 0, 1 or 2 lands here. Each preset hand moves one seat
            ' back in the order South 0, West 1, North 2, East 3, so seat i takes the preset of
            ' seat (i + 1) Mod 4. Example: the preset South hand shows at East.
            Do
                ' Rotation 1 and this branch move hands in opposite directions along the order
                ' South, West, North, East. Under rotation 1 the preset South hand goes one seat
                ' forward to West, and here it goes one seat back to East. Dealing the same preset
                ' under both rotations therefore places every hand two seats apart.
                DataVariables.EvaluationHand = DataVariables.EvaluationHand + 1
                If DataVariables.EvaluationHand = 1 Then
                    ' In this branch only preset 1 assigns CurrentDealer. Presets 2 to 5 keep the
                    ' value CurrentDealer already holds.
                    DataVariables.CurrentDealer = DataVariables.JokersHand1Dealer
                    ' Example for the dealer in this branch: with JokersHand1Dealer 1 the West
                    ' name is highlighted, while West holds the preset North cards, because the
                    ' dealer number is stored without the seat shift applied to the hands.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand1Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        ' South receives the preset West hand, since seat 0 takes seat (0 + 1) Mod
                        ' 4 = 1.
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersWestHand1Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersWestHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' North receives the preset East hand, since seat 2 takes seat (2 + 1) Mod
                        ' 4 = 3.
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersEastHand1Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersEastHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' East receives the preset South hand, since seat 3 takes seat (3 + 1) Mod
                        ' 4 = 4 Mod 4 = 0. This is the wrap that closes the cycle of seats.
                        DataVariables.EastHandSuit(X) = DataVariables.JokersSouthHand1Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersSouthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        ' West receives the preset North hand, since seat 1 takes seat (1 + 1) Mod
                        ' 4 = 2.
                        DataVariables.WestHandSuit(X) = DataVariables.JokersNorthHand1Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersNorthHand1Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 2 Then
                    ' This branch sets no dealer for preset 2, so the highlight repeats whatever
                    ' CurrentDealer held on entry, after the check against 10. Example: if the
                    ' previous call dealt preset 1 in this branch with JokersHand1Dealer 2, and
                    ' nothing has changed CurrentDealer since, North stays highlighted for preset
                    ' 2.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand2Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersWestHand2Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersWestHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersEastHand2Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersEastHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersSouthHand2Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersSouthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersNorthHand2Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersNorthHand2Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 3 Then
                    ' Preset 3 here reads the same Hand3 arrays as preset 3 in the other branches.
                    ' Only the seat each preset hand lands on differs, following the one-seat-back
                    ' mapping of this branch.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand3Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersWestHand3Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersWestHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersEastHand3Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersEastHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersSouthHand3Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersSouthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersNorthHand3Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersNorthHand3Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 4 Then
                    ' Preset 4 in this branch also keeps the incoming CurrentDealer. Its four seat
                    ' loops use the same source order as presets 1 to 3: West, East, South and
                    ' North for South, North, East and West.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand4Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersWestHand4Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersWestHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersEastHand4Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersEastHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersSouthHand4Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersSouthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersNorthHand4Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersNorthHand4Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                ElseIf DataVariables.EvaluationHand = 5 Then
                    ' After preset 5 the next call steps the counter to 6, resets it through the
                    ' Else and deals preset 1. In this branch preset 1 is the only block that
                    ' refreshes CurrentDealer, so the dealer set there carries through presets 2
                    ' to 5.
                    For X = 0 To 5
                        DataVariables.KittySuit(X) = DataVariables.JokersKittyHand5Suit(X)
                        DataVariables.KittyPosition(X) = DataVariables.JokersKittyHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.KittySuit(X), DataVariables.KittyPosition(X), Num)
                        DataVariables.Kitty(X) = DataVariables.CardDeck(Num)
                    Next
                    For X = 0 To 11
                        DataVariables.SouthHandSuit(X) = DataVariables.JokersWestHand5Suit(X)
                        DataVariables.SouthHandValue(X) = DataVariables.JokersWestHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.SouthHandSuit(X), DataVariables.SouthHandValue(X), Num)
                        DataVariables.SouthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.SouthHandSuit(X) = "A" Then DataVariables.SouthBigJoker = "Y"
                        If DataVariables.SouthHandSuit(X) = "B" Then DataVariables.SouthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.NorthHandSuit(X) = DataVariables.JokersEastHand5Suit(X)
                        DataVariables.NorthHandValue(X) = DataVariables.JokersEastHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.NorthHandSuit(X), DataVariables.NorthHandValue(X), Num)
                        DataVariables.NorthHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.NorthHandSuit(X) = "A" Then DataVariables.NorthBigJoker = "Y"
                        If DataVariables.NorthHandSuit(X) = "B" Then DataVariables.NorthSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.EastHandSuit(X) = DataVariables.JokersSouthHand5Suit(X)
                        DataVariables.EastHandValue(X) = DataVariables.JokersSouthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.EastHandSuit(X), DataVariables.EastHandValue(X), Num)
                        DataVariables.EastHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.EastHandSuit(X) = "A" Then DataVariables.EastBigJoker = "Y"
                        If DataVariables.EastHandSuit(X) = "B" Then DataVariables.EastSmallJoker = "Y"
                    Next
                    For X = 0 To 11
                        DataVariables.WestHandSuit(X) = DataVariables.JokersNorthHand5Suit(X)
                        DataVariables.WestHandValue(X) = DataVariables.JokersNorthHand5Value(X)
                        Num = 0
                        GetImage(DataVariables.WestHandSuit(X), DataVariables.WestHandValue(X), Num)
                        DataVariables.WestHand(X) = DataVariables.CardDeck(Num)
                        If DataVariables.WestHandSuit(X) = "A" Then DataVariables.WestBigJoker = "Y"
                        If DataVariables.WestHandSuit(X) = "B" Then DataVariables.WestSmallJoker = "Y"
                    Next
                    Exit Do
                Else : DataVariables.EvaluationHand = 0
                End If
            Loop
        End If

        ' All four names are first reset to tan with black text, so the previous dealer's
        ' highlight does not remain. The dealer's name box is then drawn with the colours
        ' inverted.
        txtSouthName.BackColor = Color.Tan
        ' These colour changes are property sets on WinForms controls, so DealCards has to run on
        ' the thread that created the form, as any code that updates a control does.
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        ' ForeColor has to be reset along with BackColor. A former dealer's box has tan text, so
        ' resetting only its background to tan would leave tan text on a tan box, and the name
        ' could not be read.
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black
        ' The dealer seat numbers are 0 South, 1 West, 2 North and 3 East. Any other value leaves
        ' every name in the plain colours.
        If DataVariables.CurrentDealer = 0 Then
            ' Inverted here means a black background with tan text. Example: CurrentDealer 0 shows
            ' South's name as tan on black, while West, North and East stay black on tan.
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If
        ' The four dealer tests are separate Ifs rather than ElseIf. CurrentDealer holds one value
        ' at a time, so at most one box is inverted on any call.
        If DataVariables.CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If DataVariables.CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        ' Under rotation 0 CurrentDealer arrives unchanged unless it is above 10. Example: if an
        ' earlier call left it at 3, East stays highlighted after this deal as well.
        If DataVariables.CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If

    End Sub
End Class
