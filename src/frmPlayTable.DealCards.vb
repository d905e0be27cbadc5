' Loads one of five stored deals into the four seats and the kitty, then marks the current
' dealer's name box; there is no shuffling or random draw. DealCards first clears and resizes the
' shared seat, suit, discard and kitty arrays. HandRotation picks one of four seat mappings, and
' EvaluationHand, which persists between calls, moves through the stored deals 1 to 5 in turn.
' Each labelled block copies the suit and value arrays for one deal into the seats, turns each
' card into a CardDeck entry through GetImage, and then jumps to PaintDealerFrame. With Option
' Strict Off, implicit narrowing conversions and late binding compile in this file.
Option Strict Off
Option Explicit On
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Works through GoTo labels instead of calls. The Select Case below jumps to exactly one of
    ''' twenty deal blocks. Every block ends by reaching PaintDealerFrame, by an explicit GoTo or,
    ''' for the last block, by running straight into it. The form-level arrays it fills are read
    ''' elsewhere in the class, so it must run before anything that reads the hands or the kitty for
    ''' a new deal.
    ''' </summary>
    Private Sub DealCards()
        ' ReDim without Preserve throws away the old contents, so nothing from the previous deal
        ' survives in the kitty arrays. The second ReDim of each array below sets the size that
        ' actually applies.
        ReDim Kitty(0)
        ReDim KittyDiscard(0)
        ReDim KittySuit(0), KittyPosition(0)
        ' Upper bound 7 gives eight slots (0 to 7). Every deal block fills only slots 0 to 4, so
        ' slots 5 to 7 keep the default values ReDim gives them.
        ReDim Kitty(7)
        ReDim KittyDiscard(7)
        ReDim KittySuit(7), KittyPosition(7)
        ' Upper bound 13 gives fourteen slots per hand. The deal blocks write only indexes 0 to
        ' 11, which is twelve cards, so indexes 12 and 13 keep their defaults. SouthHand is sized
        ' with the other South arrays on the following line.
        ReDim NorthHand(13), EastHand(13), WestHand(13)
        ' When one ReDim statement lists the same array twice, the later bound is the one that
        ' stays. Each discard array therefore ends with upper bound 13, and its old contents are
        ' dropped.
        ReDim SouthHandDiscard(0), SouthHandDiscard(13), NorthHandDiscard(0), NorthHandDiscard(13), WestHandDiscard(0), WestHandDiscard(13), EastHandDiscard(0), EastHandDiscard(13)
        ' Sizes the per-seat suit and value arrays that the deal blocks fill at indexes 0 to 11.
        ' GetImage later reads each pair to choose a CardDeck entry.
        ReDim SouthHand(13), SouthHandSuit(13), SouthHandValue(13), WestHandSuit(13), WestHandValue(13), EastHandSuit(13), EastHandValue(13), NorthHandSuit(13), NorthHandValue(13)
        ' Each suit array is resized twice and ends at bound 13. The loops below set indexes 0 to
        ' 12 to -1, and index 13 keeps the ReDim default.
        ReDim SouthSpades(0), SouthHearts(0), SouthDiamonds(0), SouthClubs(0), SouthSpades(13), SouthHearts(13), SouthDiamonds(13), SouthClubs(13)
        ReDim WestSpades(0), WestHearts(0), WestDiamonds(0), WestClubs(0), WestSpades(13), WestHearts(13), WestDiamonds(13), WestClubs(13)
        ReDim NorthSpades(0), NorthHearts(0), NorthDiamonds(0), NorthClubs(0), NorthSpades(13), NorthHearts(13), NorthDiamonds(13), NorthClubs(13)
        ReDim EastSpades(0), EastHearts(0), EastDiamonds(0), EastClubs(0), EastSpades(13), EastHearts(13), EastDiamonds(13), EastClubs(13)
        ' X is not declared in this method. With Option Explicit On it must therefore be a
        ' variable outside the method, and after this loop ends it holds 13. The discard strings
        ' for indexes 0 to 12 are cleared here inside the spades loop. Index 13 of each discard
        ' array is left at its ReDim default.
        For X = 0 To 12
            SouthSpades(X) = -1 : SouthHandDiscard(X) = ""
        Next X
        ' The per-suit loops each touch separate arrays, so their order does not change the
        ' result. Each one writes the same thirteen slots, 0 to 12.
        For X = 0 To 12
            SouthHearts(X) = -1
        Next X
        For X = 0 To 12
            SouthDiamonds(X) = -1
        Next X
        For X = 0 To 12
            SouthClubs(X) = -1
        Next X
        ' West gets the same seeding as South: -1 in suit slots 0 to 12 and empty strings in
        ' discard slots 0 to 12.
        For X = 0 To 12
            WestSpades(X) = -1 : WestHandDiscard(X) = ""
        Next X
        For X = 0 To 12
            WestHearts(X) = -1
        Next X
        For X = 0 To 12
            WestDiamonds(X) = -1
        Next X
        For X = 0 To 12
            WestClubs(X) = -1
        Next X
        ' East follows the same pattern. Its discard strings are cleared inside the spades loop,
        ' as for the other seats.
        For X = 0 To 12
            EastSpades(X) = -1 : EastHandDiscard(X) = ""
        Next X
        For X = 0 To 12
            EastHearts(X) = -1
        Next X
        For X = 0 To 12
            EastDiamonds(X) = -1
        Next X
        For X = 0 To 12
            EastClubs(X) = -1
        Next X
        ' North is the last seat seeded. After this group of loops every seat's four suit arrays
        ' hold -1 at indexes 0 to 12.
        For X = 0 To 12
            NorthSpades(X) = -1 : NorthHandDiscard(X) = ""
        Next X
        For X = 0 To 12
            NorthHearts(X) = -1
        Next X
        For X = 0 To 12
            NorthDiamonds(X) = -1
        Next X
        For X = 0 To 12
            NorthClubs(X) = -1
        Next X
        ' Only values above 10 are reset. A CurrentDealer from 4 to 10 passes through unchanged
        ' and matches none of the four highlight tests at PaintDealerFrame. A deal block may
        ' overwrite CurrentDealer before that point.
        If CurrentDealer > 10 Then
            CurrentDealer = 0
        End If
        ' HandRotation chooses the seat mapping. Use the seat numbers from PaintDealerFrame: South
        ' 0, West 1, North 2, East 3. Case 0 gives each seat its own stored hand. Case 1 gives
        ' seat i the stored hand of seat i-1 mod 4. Case 2 gives it seat i+2. Any other value
        ' gives it seat i+1.
        Select Case HandRotation
            Case 0
1:              EvaluationHand = EvaluationHand + 1
                Select Case EvaluationHand
                    Case 1
                        GoTo Hand1
                    Case 2
                        GoTo Hand2
                    Case 3
                        GoTo Hand3
                    Case 4
                        GoTo Hand4
                    Case 5
                        GoTo Hand5
                    ' Catches any result outside 1 to 5. For example, 5 on entry becomes 6, is set
                    ' to 0, jumps back to label 1, and becomes 1, so the cycle wraps to Hand1. A
                    ' negative value such as -4 becomes -3, hits this branch and is likewise sent
                    ' to 1. The loop therefore always ends after one retry.
                    Case Else
                        EvaluationHand = 0
                        GoTo 1
                End Select
            ' HandRotation 1 uses the Alternate blocks. Each one also copies the stored dealer for
            ' its deal into CurrentDealer. Label 2 is the retry target for the same wrap-around
            ' rule used in case 0.
            Case 1
2:              EvaluationHand = EvaluationHand + 1
                Select Case EvaluationHand
                    Case 1
                        GoTo Hand1Alternate
                    Case 2
                        GoTo Hand2Alternate
                    Case 3
                        GoTo Hand3Alternate
                    Case 4
                        GoTo Hand4Alternate
                    Case 5
                        GoTo Hand5Alternate
                    ' Same wrap as in case 0: 6 or any out-of-range result is reset to 0 and
                    ' incremented to 1, so Hand1Alternate is chosen next.
                    Case Else
                        EvaluationHand = 0
                        GoTo 2
                End Select
            ' HandRotation 2 uses the EastNorthWest blocks. These swap South with North and East
            ' with West. None of them changes CurrentDealer.
            Case 2
3:              EvaluationHand = EvaluationHand + 1
                Select Case EvaluationHand
                    Case 1
                        GoTo Hand1EastNorthWest
                    Case 2
                        GoTo Hand2EastNorthWest
                    Case 3
                        GoTo Hand3EastNorthWest
                    Case 4
                        GoTo Hand4EastNorthWest
                    Case 5
                        GoTo Hand5EastNorthWest
                    ' Same wrap-around through label 3. Any result outside 1 to 5 restarts at
                    ' Hand1EastNorthWest.
                    Case Else
                        EvaluationHand = 0
                        GoTo 3
                End Select
            ' Case Else handles HandRotation 3 and any other value, including negatives and values
            ' above 3. All of them lead to the Reverse blocks.
            Case Else
4:              EvaluationHand = EvaluationHand + 1
                Select Case EvaluationHand
                    Case 1
                        GoTo Hand1Reverse
                    Case 2
                        GoTo Hand2Reverse
                    Case 3
                        GoTo Hand3Reverse
                    Case 4
                        GoTo Hand4Reverse
                    Case 5
                        GoTo Hand5Reverse
                    ' Same wrap-around through label 4. Any result outside 1 to 5 restarts at
                    ' Hand1Reverse.
                    Case Else
                        EvaluationHand = 0
                        GoTo 4
                End Select
        End Select
' Hand1 with the direct mapping: each seat gets its own stored Hand1 arrays. CurrentDealer keeps
' whatever value it had after the reset check above.
Hand1:
        ' The kitty takes five cards from slots 0 to 4 of the stored Hand1 kitty suit and value
        ' arrays. KittyPosition holds the value half of each pair.
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand1Suit(X)
            KittyPosition(X) = KittyHand1Value(X)
            ' In VB a local declared with an initializer inside a loop body is set again on every
            ' pass. C therefore starts at 0 for each card before GetImage receives it together
            ' with the suit and value. CardDeck(C) is then read into the kitty slot.
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        ' Twelve cards per seat, indexes 0 to 11. South's suit and value are stored before the
        ' image lookup because GetImage is passed those same array elements.
        For X As Integer = 0 To 11
            SouthHandSuit(X) = SouthHand1Suit(X)
            SouthHandValue(X) = SouthHand1Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = NorthHand1Suit(X)
            NorthHandValue(X) = NorthHand1Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = EastHand1Suit(X)
            EastHandValue(X) = EastHand1Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = WestHand1Suit(X)
            WestHandValue(X) = WestHand1Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        ' Without this jump, execution would run into the next label's block and overwrite every
        ' seat with a different deal and mapping.
        GoTo PaintDealerFrame
' Alternate mapping: South takes East's stored cards, North takes West's, East takes North's and
' West takes South's. Hand1Dealer replaces CurrentDealer before any cards are copied.
Hand1Alternate:
        CurrentDealer = Hand1Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand1Suit(X)
            KittyPosition(X) = KittyHand1Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        ' Example of the i-1 rule: South is seat 0, so it receives seat 3's stored hand, which is
        ' East.
        For X As Integer = 0 To 11
            SouthHandSuit(X) = EastHand1Suit(X)
            SouthHandValue(X) = EastHand1Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = WestHand1Suit(X)
            NorthHandValue(X) = WestHand1Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = NorthHand1Suit(X)
            EastHandValue(X) = NorthHand1Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        ' West is seat 1, so it receives seat 0's stored hand, South's, under the same rule.
        For X As Integer = 0 To 11
            WestHandSuit(X) = SouthHand1Suit(X)
            WestHandValue(X) = SouthHand1Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        ' Goes to the dealer highlight. The remaining Alternate blocks use this same exit.
        GoTo PaintDealerFrame
' Same direct mapping as Hand1, but it reads the stored Hand2 arrays and leaves CurrentDealer
' untouched.
Hand2:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand2Suit(X)
            KittyPosition(X) = KittyHand2Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = SouthHand2Suit(X)
            SouthHandValue(X) = SouthHand2Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = NorthHand2Suit(X)
            NorthHandValue(X) = NorthHand2Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = EastHand2Suit(X)
            EastHandValue(X) = EastHand2Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = WestHand2Suit(X)
            WestHandValue(X) = WestHand2Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Alternate mapping applied to the stored Hand2 arrays. CurrentDealer takes Hand2Dealer.
Hand2Alternate:
        CurrentDealer = Hand2Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand2Suit(X)
            KittyPosition(X) = KittyHand2Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = EastHand2Suit(X)
            SouthHandValue(X) = EastHand2Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = WestHand2Suit(X)
            NorthHandValue(X) = WestHand2Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = NorthHand2Suit(X)
            EastHandValue(X) = NorthHand2Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = SouthHand2Suit(X)
            WestHandValue(X) = SouthHand2Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Direct mapping from the stored Hand3 arrays. The dealer is not changed here.
Hand3:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand3Suit(X)
            KittyPosition(X) = KittyHand3Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = SouthHand3Suit(X)
            SouthHandValue(X) = SouthHand3Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = NorthHand3Suit(X)
            NorthHandValue(X) = NorthHand3Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = EastHand3Suit(X)
            EastHandValue(X) = EastHand3Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = WestHand3Suit(X)
            WestHandValue(X) = WestHand3Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Alternate mapping from the stored Hand3 arrays. Hand3Dealer becomes the highlighted dealer,
' provided it is 0 to 3.
Hand3Alternate:
        CurrentDealer = Hand3Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand3Suit(X)
            KittyPosition(X) = KittyHand3Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = EastHand3Suit(X)
            SouthHandValue(X) = EastHand3Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = WestHand3Suit(X)
            NorthHandValue(X) = WestHand3Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = NorthHand3Suit(X)
            EastHandValue(X) = NorthHand3Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = SouthHand3Suit(X)
            WestHandValue(X) = SouthHand3Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Direct mapping from the stored Hand4 arrays. CurrentDealer carries over unchanged.
Hand4:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand4Suit(X)
            KittyPosition(X) = KittyHand4Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = SouthHand4Suit(X)
            SouthHandValue(X) = SouthHand4Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = NorthHand4Suit(X)
            NorthHandValue(X) = NorthHand4Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = EastHand4Suit(X)
            EastHandValue(X) = EastHand4Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = WestHand4Suit(X)
            WestHandValue(X) = WestHand4Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Alternate mapping from the stored Hand4 arrays, with Hand4Dealer copied into CurrentDealer.
Hand4Alternate:
        CurrentDealer = Hand4Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand4Suit(X)
            KittyPosition(X) = KittyHand4Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = EastHand4Suit(X)
            SouthHandValue(X) = EastHand4Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = WestHand4Suit(X)
            NorthHandValue(X) = WestHand4Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = NorthHand4Suit(X)
            EastHandValue(X) = NorthHand4Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = SouthHand4Suit(X)
            WestHandValue(X) = SouthHand4Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Direct mapping from the stored Hand5 arrays. This is the last deal in the five-step cycle, so
' the next call with HandRotation 0 wraps to Hand1.
Hand5:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand5Suit(X)
            KittyPosition(X) = KittyHand5Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = SouthHand5Suit(X)
            SouthHandValue(X) = SouthHand5Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = NorthHand5Suit(X)
            NorthHandValue(X) = NorthHand5Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = EastHand5Suit(X)
            EastHandValue(X) = EastHand5Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = WestHand5Suit(X)
            WestHandValue(X) = WestHand5Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Alternate mapping from the stored Hand5 arrays, with Hand5Dealer as the dealer.
Hand5Alternate:
        CurrentDealer = Hand5Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand5Suit(X)
            KittyPosition(X) = KittyHand5Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = EastHand5Suit(X)
            SouthHandValue(X) = EastHand5Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = WestHand5Suit(X)
            NorthHandValue(X) = WestHand5Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = NorthHand5Suit(X)
            EastHandValue(X) = NorthHand5Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = SouthHand5Suit(X)
            WestHandValue(X) = SouthHand5Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame


' EastNorthWest mapping: South and North exchange their stored Hand1 hands, and East and West
' exchange theirs. The kitty is the same as in the direct mapping.
Hand1EastNorthWest:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand1Suit(X)
            KittyPosition(X) = KittyHand1Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        ' Example of the i+2 rule: South, seat 0, receives seat 2's stored hand, North's.
        For X As Integer = 0 To 11
            SouthHandSuit(X) = NorthHand1Suit(X)
            SouthHandValue(X) = NorthHand1Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = SouthHand1Suit(X)
            NorthHandValue(X) = SouthHand1Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        ' East, seat 3, receives seat 1's stored hand under the i+2 rule, which is West's.
        For X As Integer = 0 To 11
            EastHandSuit(X) = WestHand1Suit(X)
            EastHandValue(X) = WestHand1Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = EastHand1Suit(X)
            WestHandValue(X) = EastHand1Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Same swap applied to the stored Hand2 arrays. CurrentDealer is left as it was.
Hand2EastNorthWest:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand2Suit(X)
            KittyPosition(X) = KittyHand2Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = NorthHand2Suit(X)
            SouthHandValue(X) = NorthHand2Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = SouthHand2Suit(X)
            NorthHandValue(X) = SouthHand2Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = WestHand2Suit(X)
            EastHandValue(X) = WestHand2Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = EastHand2Suit(X)
            WestHandValue(X) = EastHand2Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Same swap applied to the stored Hand3 arrays.
Hand3EastNorthWest:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand3Suit(X)
            KittyPosition(X) = KittyHand3Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = NorthHand3Suit(X)
            SouthHandValue(X) = NorthHand3Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = SouthHand3Suit(X)
            NorthHandValue(X) = SouthHand3Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = WestHand3Suit(X)
            EastHandValue(X) = WestHand3Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = EastHand3Suit(X)
            WestHandValue(X) = EastHand3Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Same swap applied to the stored Hand4 arrays.
Hand4EastNorthWest:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand4Suit(X)
            KittyPosition(X) = KittyHand4Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = NorthHand4Suit(X)
            SouthHandValue(X) = NorthHand4Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = SouthHand4Suit(X)
            NorthHandValue(X) = SouthHand4Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = WestHand4Suit(X)
            EastHandValue(X) = WestHand4Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = EastHand4Suit(X)
            WestHandValue(X) = EastHand4Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Same swap applied to the stored Hand5 arrays. The next EastNorthWest call wraps back to
' Hand1EastNorthWest.
Hand5EastNorthWest:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand5Suit(X)
            KittyPosition(X) = KittyHand5Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = NorthHand5Suit(X)
            SouthHandValue(X) = NorthHand5Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = SouthHand5Suit(X)
            NorthHandValue(X) = SouthHand5Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = WestHand5Suit(X)
            EastHandValue(X) = WestHand5Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = EastHand5Suit(X)
            WestHandValue(X) = EastHand5Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Reverse mapping: South takes West's stored cards, North takes East's, East takes South's and
' West takes North's. Of the five Reverse blocks, only this one assigns CurrentDealer, here from
' Hand1Dealer.
Hand1Reverse:
        CurrentDealer = Hand1Dealer
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand1Suit(X)
            KittyPosition(X) = KittyHand1Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        ' Example of the i+1 rule: South, seat 0, receives seat 1's stored hand, West's.
        For X As Integer = 0 To 11
            SouthHandSuit(X) = WestHand1Suit(X)
            SouthHandValue(X) = WestHand1Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = EastHand1Suit(X)
            NorthHandValue(X) = EastHand1Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        ' East, seat 3, wraps round to seat 0 under the i+1 rule and gets South's stored hand.
        For X As Integer = 0 To 11
            EastHandSuit(X) = SouthHand1Suit(X)
            EastHandValue(X) = SouthHand1Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = NorthHand1Suit(X)
            WestHandValue(X) = NorthHand1Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Reverse mapping from the stored Hand2 arrays. It has no dealer assignment, so CurrentDealer
' keeps its earlier value.
Hand2Reverse:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand2Suit(X)
            KittyPosition(X) = KittyHand2Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = WestHand2Suit(X)
            SouthHandValue(X) = WestHand2Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = EastHand2Suit(X)
            NorthHandValue(X) = EastHand2Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = SouthHand2Suit(X)
            EastHandValue(X) = SouthHand2Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = NorthHand2Suit(X)
            WestHandValue(X) = NorthHand2Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Reverse mapping from the stored Hand3 arrays. CurrentDealer is unchanged.
Hand3Reverse:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand3Suit(X)
            KittyPosition(X) = KittyHand3Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = WestHand3Suit(X)
            SouthHandValue(X) = WestHand3Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = EastHand3Suit(X)
            NorthHandValue(X) = EastHand3Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = SouthHand3Suit(X)
            EastHandValue(X) = SouthHand3Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = NorthHand3Suit(X)
            WestHandValue(X) = NorthHand3Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Reverse mapping from the stored Hand4 arrays. CurrentDealer is unchanged.
Hand4Reverse:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand4Suit(X)
            KittyPosition(X) = KittyHand4Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = WestHand4Suit(X)
            SouthHandValue(X) = WestHand4Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = EastHand4Suit(X)
            NorthHandValue(X) = EastHand4Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = SouthHand4Suit(X)
            EastHandValue(X) = SouthHand4Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = NorthHand4Suit(X)
            WestHandValue(X) = NorthHand4Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
        GoTo PaintDealerFrame
' Reverse mapping from the stored Hand5 arrays. There is no GoTo at the end because
' PaintDealerFrame directly follows this block.
Hand5Reverse:
        For X As Integer = 0 To 4
            KittySuit(X) = KittyHand5Suit(X)
            KittyPosition(X) = KittyHand5Value(X)
            Dim C As Integer = 0
            GetImage(KittySuit(X), KittyPosition(X), C)
            Kitty(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            SouthHandSuit(X) = WestHand5Suit(X)
            SouthHandValue(X) = WestHand5Value(X)
            Dim C As Integer = 0
            GetImage(SouthHandSuit(X), SouthHandValue(X), C)
            SouthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            NorthHandSuit(X) = EastHand5Suit(X)
            NorthHandValue(X) = EastHand5Value(X)
            Dim C As Integer = 0
            GetImage(NorthHandSuit(X), NorthHandValue(X), C)
            NorthHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            EastHandSuit(X) = SouthHand5Suit(X)
            EastHandValue(X) = SouthHand5Value(X)
            Dim C As Integer = 0
            GetImage(EastHandSuit(X), EastHandValue(X), C)
            EastHand(X) = CardDeck(C)
        Next X
        For X As Integer = 0 To 11
            WestHandSuit(X) = NorthHand5Suit(X)
            WestHandValue(X) = NorthHand5Value(X)
            Dim C As Integer = 0
            GetImage(WestHandSuit(X), WestHandValue(X), C)
            WestHand(X) = CardDeck(C)
        Next X
' Every block reaches this point, so the dealer highlight is refreshed after every deal, whichever
' mapping was used.
PaintDealerFrame:
        ' All four name boxes first go back to tan background with black text. Without this step,
        ' the box of the previous dealer would keep its highlight.
        txtSouthName.BackColor = Color.Tan
        txtWestName.BackColor = Color.Tan
        txtNorthName.BackColor = Color.Tan
        txtEastName.BackColor = Color.Tan
        txtSouthName.ForeColor = Color.Black
        txtWestName.ForeColor = Color.Black
        txtNorthName.ForeColor = Color.Black
        txtEastName.ForeColor = Color.Black
        ' Seat numbers are South 0, West 1, North 2, East 3. The matching box gets inverted
        ' colours, black background with tan text. Any value outside 0 to 3 leaves all four boxes
        ' plain.
        If CurrentDealer = 0 Then
            txtSouthName.BackColor = Color.Black
            txtSouthName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 1 Then
            txtWestName.BackColor = Color.Black
            txtWestName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 2 Then
            txtNorthName.BackColor = Color.Black
            txtNorthName.ForeColor = Color.Tan
        End If
        If CurrentDealer = 3 Then
            txtEastName.BackColor = Color.Black
            txtEastName.ForeColor = Color.Tan
        End If
    End Sub
End Class
