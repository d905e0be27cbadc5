Partial Module Suits
    ''' <summary>
    ''' A computer declarer in a suit contract takes the kitty: ReAssessXHand judges the 16 cards
    ''' (18 with jokers) and the weakest side cards go back, never a trump. The hand is then twelve
    ''' sorted cards again with its flags, totals, suit positions and ranges reset.
    ''' </summary>
    Public Sub WestSuits()
        WestTakesKitty()
        WestKittyDone()
    End Sub

    Public Sub NorthSuits()
        NorthTakesKitty()
        NorthKittyDone()
    End Sub

    Public Sub EastSuits()
        EastTakesKitty()
        EastKittyDone()
    End Sub

    ''' <summary>
    ''' Merges the kitty into West's hand, judges it for the suit contract and lays away the extra
    ''' cards. The side suits go weakest first in the order ReAssessWestHand gives for West's
    ''' direction, each keeping the cards its keep count names.
    ''' </summary>
    Friend Sub WestTakesKitty()
        Dim WeakFirst As String
        PlayTrumpSuit = SelectedWestTrumpSuit
        PlayHandDirection = WestHandDirection
        TakeKitty(SortedWestHand, SortedWestHandSuit, SortedWestHandValue)
        MarkWestHand()
        ReAssessWestHand()
        If WestHandDirection = "D" Then
            WeakFirst = SelectedWestDowntownFourthSuit & SelectedWestDowntownThirdSuit & SelectedWestDowntownSecondSuit
        Else
            WeakFirst = SelectedWestUptownFourthSuit & SelectedWestUptownThirdSuit & SelectedWestUptownSecondSuit
        End If
        DropDiscards(SortedWestHand, SortedWestHandSuit, SortedWestHandValue, SortedWestHandJokerValue, WestHandDiscard,
                     KittyDiscards(SortedWestHandSuit, SortedWestHandValue, SelectedWestTrumpSuit, WestHandDirection, WeakFirst, SuitKeeps(WestHandDirection)))
    End Sub

    Friend Sub NorthTakesKitty()
        Dim WeakFirst As String
        PlayTrumpSuit = SelectedNorthTrumpSuit
        PlayHandDirection = NorthHandDirection
        TakeKitty(SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue)
        MarkNorthHand()
        ReAssessNorthHand()
        If NorthHandDirection = "D" Then
            WeakFirst = SelectedNorthDowntownFourthSuit & SelectedNorthDowntownThirdSuit & SelectedNorthDowntownSecondSuit
        Else
            WeakFirst = SelectedNorthUptownFourthSuit & SelectedNorthUptownThirdSuit & SelectedNorthUptownSecondSuit
        End If
        DropDiscards(SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue, SortedNorthHandJokerValue, NorthHandDiscard,
                     KittyDiscards(SortedNorthHandSuit, SortedNorthHandValue, SelectedNorthTrumpSuit, NorthHandDirection, WeakFirst, SuitKeeps(NorthHandDirection)))
    End Sub

    Friend Sub EastTakesKitty()
        Dim WeakFirst As String
        PlayTrumpSuit = SelectedEastTrumpSuit
        PlayHandDirection = EastHandDirection
        TakeKitty(SortedEastHand, SortedEastHandSuit, SortedEastHandValue)
        MarkEastHand()
        ReAssessEastHand()
        If EastHandDirection = "D" Then
            WeakFirst = SelectedEastDowntownFourthSuit & SelectedEastDowntownThirdSuit & SelectedEastDowntownSecondSuit
        Else
            WeakFirst = SelectedEastUptownFourthSuit & SelectedEastUptownThirdSuit & SelectedEastUptownSecondSuit
        End If
        DropDiscards(SortedEastHand, SortedEastHandSuit, SortedEastHandValue, SortedEastHandJokerValue, EastHandDiscard,
                     KittyDiscards(SortedEastHandSuit, SortedEastHandValue, SelectedEastTrumpSuit, EastHandDirection, WeakFirst, SuitKeeps(EastHandDirection)))
    End Sub

    ''' <summary>
    ''' After the kitty (suit or no trump, jokers gone): the suit positions, flags, totals and suit
    ''' ranges of the twelve cards. NextRound resets the trump range.
    ''' </summary>
    Friend Sub WestKittyDone()
        FindSuitRange(SortedWestHandSuit, "S", WestSpadeStartAt, WestSpadeEndAt)
        FindSuitRange(SortedWestHandSuit, "H", WestHeartStartAt, WestHeartEndAt)
        FindSuitRange(SortedWestHandSuit, "C", WestClubStartAt, WestClubEndAt)
        FindSuitRange(SortedWestHandSuit, "D", WestDiamondStartAt, WestDiamondEndAt)
        ResetWestHand()
        ResetWestSuitRange("S") : ResetWestSuitRange("H") : ResetWestSuitRange("C") : ResetWestSuitRange("D")
    End Sub

    Friend Sub NorthKittyDone()
        FindSuitRange(SortedNorthHandSuit, "S", NorthSpadeStartAt, NorthSpadeEndAt)
        FindSuitRange(SortedNorthHandSuit, "H", NorthHeartStartAt, NorthHeartEndAt)
        FindSuitRange(SortedNorthHandSuit, "C", NorthClubStartAt, NorthClubEndAt)
        FindSuitRange(SortedNorthHandSuit, "D", NorthDiamondStartAt, NorthDiamondEndAt)
        ResetNorthHand()
        ResetNorthSuitRange("S") : ResetNorthSuitRange("H") : ResetNorthSuitRange("C") : ResetNorthSuitRange("D")
    End Sub

    Friend Sub EastKittyDone()
        FindSuitRange(SortedEastHandSuit, "S", EastSpadeStartAt, EastSpadeEndAt)
        FindSuitRange(SortedEastHandSuit, "H", EastHeartStartAt, EastHeartEndAt)
        FindSuitRange(SortedEastHandSuit, "C", EastClubStartAt, EastClubEndAt)
        FindSuitRange(SortedEastHandSuit, "D", EastDiamondStartAt, EastDiamondEndAt)
        ResetEastHand()
        ResetEastSuitRange("S") : ResetEastSuitRange("H") : ResetEastSuitRange("C") : ResetEastSuitRange("D")
    End Sub

    ''' <summary>
    ''' Puts the kitty (SortedKitty, MaxKittySize cards) and the seat's 12 sorted cards into the
    ''' seat's sorted arrays: 16 cards, 18 with jokers, suits S, H, C, D by ascending value (Ace
    ''' first), the jokers last, big before small. The kitty itself is left as it is.
    ''' </summary>
    Friend Sub TakeKitty(ByRef Hand() As Image, ByRef HandSuit() As String, ByRef HandValue() As Integer)
        Dim Total As Integer = 12 + MaxKittySize
        Dim Pictures(Total - 1) As Image, CardSuits(Total - 1) As String, Values(Total - 1) As Integer
        Dim SortKeys(Total - 1) As Integer, Order(Total - 1) As Integer
        Dim Card As Integer
        For Card = 0 To Total - 1
            If Card < 12 Then
                Pictures(Card) = Hand(Card) : CardSuits(Card) = HandSuit(Card) : Values(Card) = HandValue(Card)
            Else
                Pictures(Card) = SortedKitty(Card - 12) : CardSuits(Card) = SortedKittySuit(Card - 12) : Values(Card) = SortedKittyPosition(Card - 12)
            End If
            SortKeys(Card) = "SHCDAB".IndexOf(CardSuits(Card)) * 20 + Values(Card)
            Order(Card) = Card
        Next
        Array.Sort(SortKeys, Order)
        ReDim Hand(Total - 1), HandSuit(Total - 1), HandValue(Total - 1)
        For Card = 0 To Total - 1
            Hand(Card) = Pictures(Order(Card)) : HandSuit(Card) = CardSuits(Order(Card)) : HandValue(Card) = Values(Order(Card))
        Next
    End Sub

    ''' <summary>
    ''' Chooses the cards a declarer lays away so that twelve stay and returns their positions.
    ''' Jokers go first in no trump; then the side cards below their suit's keep count (Keep holds
    ''' S, H, C, D), the weakest suit (first in WeakFirst) first and in a suit the lowest card for
    ''' Direction ("D" ranks Ace, Two, Three ... King); then the kept side cards, the lowest first;
    ''' a trump, or a joker in a suit contract, only when nothing else is left.
    ''' </summary>
    Friend Function KittyDiscards(ByVal HandSuit() As String, ByVal HandValue() As Integer, ByVal TrumpSuit As String, ByVal Direction As String, ByVal WeakFirst As String, ByVal Keep() As Integer) As Integer()
        Dim Total As Integer = HandSuit.Length
        Dim Rank(Total - 1) As Integer, SortKeys(Total - 1) As Integer, Order(Total - 1) As Integer
        Dim Card, Other, Better As Integer
        ' Rank 1 is the best card of a suit.
        For Card = 0 To Total - 1
            Rank(Card) = HandValue(Card)
            If Direction = "D" And HandValue(Card) <> 1 Then Rank(Card) = 15 - HandValue(Card)
        Next
        For Card = 0 To Total - 1
            Better = 0
            For Other = 0 To Total - 1
                If HandSuit(Other) = HandSuit(Card) And Rank(Other) < Rank(Card) Then Better += 1
            Next
            If HandSuit(Card) = "A" Or HandSuit(Card) = "B" Then
                SortKeys(Card) = If(TrumpSuit = "N", 0, 9000)
            ElseIf HandSuit(Card) = TrumpSuit Then
                SortKeys(Card) = 5000 - Rank(Card)
            ElseIf Better < Keep("SHCD".IndexOf(HandSuit(Card))) Then
                SortKeys(Card) = 3000 + (20 - Rank(Card)) * 5 + WeakFirst.IndexOf(HandSuit(Card))
            Else
                SortKeys(Card) = 1000 + WeakFirst.IndexOf(HandSuit(Card)) * 100 + 20 - Rank(Card)
            End If
            Order(Card) = Card
        Next
        Array.Sort(SortKeys, Order)
        ReDim Preserve Order(Total - 13)
        Return Order
    End Function

    ''' <summary>
    ''' Records each laid-away card with AdjustDeclarerSuits (AdjustDeclarerSuitsWithJokers on the
    ''' jokers table) and leaves the other twelve, in their sorted order, in the seat's arrays with
    ''' the discard marks cleared.
    ''' </summary>
    Friend Sub DropDiscards(ByRef Hand() As Image, ByRef HandSuit() As String, ByRef HandValue() As Integer, ByRef HandJokerValue() As Integer, ByRef HandDiscard() As String, ByVal Discards() As Integer)
        Dim Pictures() As Image = Hand, CardSuits() As String = HandSuit, Values() As Integer = HandValue
        Dim Card As Integer, Kept As Integer = 0
        For Each Card In Discards
            If Jokers = "Y" Then
                AdjustDeclarerSuitsWithJokers(CardSuits(Card), Values(Card))
            Else
                AdjustDeclarerSuits(CardSuits(Card), Values(Card))
            End If
        Next
        ReDim Hand(13), HandSuit(13), HandValue(13), HandJokerValue(13), HandDiscard(13)
        For Card = 0 To 13
            HandDiscard(Card) = ""
        Next
        For Card = 0 To Pictures.Length - 1
            If Array.IndexOf(Discards, Card) = -1 Then
                Hand(Kept) = Pictures(Card) : HandSuit(Kept) = CardSuits(Card) : HandValue(Kept) = Values(Card)
                HandJokerValue(Kept) = "AB".IndexOf(CardSuits(Card)) + 1
                Kept += 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' First and last position of Suit in a sorted hand; -1 and -1 when the suit is missing.
    ''' </summary>
    Friend Sub FindSuitRange(ByVal HandSuit() As String, ByVal Suit As String, ByRef StartAt As Integer, ByRef EndAt As Integer)
        Dim Card As Integer
        StartAt = -1
        EndAt = -1
        For Card = 0 To HandSuit.Length - 1
            If HandSuit(Card) = Suit Then
                If StartAt = -1 Then StartAt = Card
                EndAt = Card
            End If
        Next
    End Sub

    ''' <summary>
    ''' The keep counts of spades, hearts, clubs and diamonds that the last ReAssess left for the
    ''' direction.
    ''' </summary>
    Friend Function SuitKeeps(ByVal Direction As String) As Integer()
        If Direction = "D" Then Return {KeepSpadeDowntownCnt, KeepHeartDowntownCnt, KeepClubDowntownCnt, KeepDiamondDowntownCnt}
        Return {KeepSpadeUptownCnt, KeepHeartUptownCnt, KeepClubUptownCnt, KeepDiamondUptownCnt}
    End Function

    ''' <summary>A seat's XCheckCombo: which of two suits is the weaker.</summary>
    Friend Delegate Sub ComboCheck(ByRef Suit1 As String, ByRef Suit2 As String, ByRef Weaker As String, ByRef Stronger As String)

    ''' <summary>
    ''' The four suits, weakest first, for a no-trump declarer: fewer sure winners (Keep: S, H, C, D)
    ''' is weaker, and between equals the seat's CheckCombo decides.
    ''' </summary>
    Friend Function NTWeakFirst(ByVal Keep() As Integer, ByVal CheckCombo As ComboCheck) As String
        Dim Order() As String = {"S", "H", "C", "D"}
        Dim Suit1, Suit2, Weaker As String, Stronger As String = ""
        Dim Pass, Pair As Integer
        For Pass = 1 To 3
            For Pair = 0 To 2
                Suit1 = Order(Pair) : Suit2 = Order(Pair + 1)
                Weaker = Suit1
                If Keep("SHCD".IndexOf(Suit1)) > Keep("SHCD".IndexOf(Suit2)) Then
                    Weaker = Suit2
                ElseIf Keep("SHCD".IndexOf(Suit1)) = Keep("SHCD".IndexOf(Suit2)) Then
                    CheckCombo(Suit1, Suit2, Weaker, Stronger)
                End If
                If Weaker = Order(Pair + 1) Then
                    Order(Pair + 1) = Order(Pair) : Order(Pair) = Weaker
                End If
            Next
        Next
        Return String.Join("", Order)
    End Function

    ''' <summary>
    ''' Sets the rank flags and the total of one suit from a hand of any length (the seats' own
    ''' resets read 12 cards, West's "K" reset 16). Jokers match no suit.
    ''' </summary>
    Friend Sub MarkSuit(ByVal Suit As String, ByVal HandSuit() As String, ByVal HandValue() As Integer, ByRef Total As Integer,
                        ByRef Ace As String, ByRef King As String, ByRef Queen As String, ByRef Jack As String, ByRef Ten As String,
                        ByRef Nine As String, ByRef Eight As String, ByRef Seven As String, ByRef Six As String, ByRef Five As String,
                        ByRef Four As String, ByRef Three As String, ByRef Two As String)
        Dim Held() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        Dim Card As Integer
        Total = 0
        For Card = 0 To HandSuit.Length - 1
            If HandSuit(Card) = Suit Then
                Held(HandValue(Card)) = "Y"
                Total += 1
            End If
        Next
        Ace = Held(1) : King = Held(2) : Queen = Held(3) : Jack = Held(4) : Ten = Held(5) : Nine = Held(6) : Eight = Held(7)
        Seven = Held(8) : Six = Held(9) : Five = Held(10) : Four = Held(11) : Three = Held(12) : Two = Held(13)
    End Sub

    Friend Sub MarkWestHand()
        MarkSuit("S", SortedWestHandSuit, SortedWestHandValue, WestTotalSpadeCount, WestSpadesAce, WestSpadesKing, WestSpadesQueen, WestSpadesJack, WestSpadesTen, WestSpadesNine, WestSpadesEight, WestSpadesSeven, WestSpadesSix, WestSpadesFive, WestSpadesFour, WestSpadesThree, WestSpadesTwo)
        MarkSuit("H", SortedWestHandSuit, SortedWestHandValue, WestTotalHeartCount, WestHeartsAce, WestHeartsKing, WestHeartsQueen, WestHeartsJack, WestHeartsTen, WestHeartsNine, WestHeartsEight, WestHeartsSeven, WestHeartsSix, WestHeartsFive, WestHeartsFour, WestHeartsThree, WestHeartsTwo)
        MarkSuit("C", SortedWestHandSuit, SortedWestHandValue, WestTotalClubCount, WestClubsAce, WestClubsKing, WestClubsQueen, WestClubsJack, WestClubsTen, WestClubsNine, WestClubsEight, WestClubsSeven, WestClubsSix, WestClubsFive, WestClubsFour, WestClubsThree, WestClubsTwo)
        MarkSuit("D", SortedWestHandSuit, SortedWestHandValue, WestTotalDiamondCount, WestDiamondsAce, WestDiamondsKing, WestDiamondsQueen, WestDiamondsJack, WestDiamondsTen, WestDiamondsNine, WestDiamondsEight, WestDiamondsSeven, WestDiamondsSix, WestDiamondsFive, WestDiamondsFour, WestDiamondsThree, WestDiamondsTwo)
    End Sub

    Friend Sub MarkNorthHand()
        MarkSuit("S", SortedNorthHandSuit, SortedNorthHandValue, NorthTotalSpadeCount, NorthSpadesAce, NorthSpadesKing, NorthSpadesQueen, NorthSpadesJack, NorthSpadesTen, NorthSpadesNine, NorthSpadesEight, NorthSpadesSeven, NorthSpadesSix, NorthSpadesFive, NorthSpadesFour, NorthSpadesThree, NorthSpadesTwo)
        MarkSuit("H", SortedNorthHandSuit, SortedNorthHandValue, NorthTotalHeartCount, NorthHeartsAce, NorthHeartsKing, NorthHeartsQueen, NorthHeartsJack, NorthHeartsTen, NorthHeartsNine, NorthHeartsEight, NorthHeartsSeven, NorthHeartsSix, NorthHeartsFive, NorthHeartsFour, NorthHeartsThree, NorthHeartsTwo)
        MarkSuit("C", SortedNorthHandSuit, SortedNorthHandValue, NorthTotalClubCount, NorthClubsAce, NorthClubsKing, NorthClubsQueen, NorthClubsJack, NorthClubsTen, NorthClubsNine, NorthClubsEight, NorthClubsSeven, NorthClubsSix, NorthClubsFive, NorthClubsFour, NorthClubsThree, NorthClubsTwo)
        MarkSuit("D", SortedNorthHandSuit, SortedNorthHandValue, NorthTotalDiamondCount, NorthDiamondsAce, NorthDiamondsKing, NorthDiamondsQueen, NorthDiamondsJack, NorthDiamondsTen, NorthDiamondsNine, NorthDiamondsEight, NorthDiamondsSeven, NorthDiamondsSix, NorthDiamondsFive, NorthDiamondsFour, NorthDiamondsThree, NorthDiamondsTwo)
    End Sub

    Friend Sub MarkEastHand()
        MarkSuit("S", SortedEastHandSuit, SortedEastHandValue, EastTotalSpadeCount, EastSpadesAce, EastSpadesKing, EastSpadesQueen, EastSpadesJack, EastSpadesTen, EastSpadesNine, EastSpadesEight, EastSpadesSeven, EastSpadesSix, EastSpadesFive, EastSpadesFour, EastSpadesThree, EastSpadesTwo)
        MarkSuit("H", SortedEastHandSuit, SortedEastHandValue, EastTotalHeartCount, EastHeartsAce, EastHeartsKing, EastHeartsQueen, EastHeartsJack, EastHeartsTen, EastHeartsNine, EastHeartsEight, EastHeartsSeven, EastHeartsSix, EastHeartsFive, EastHeartsFour, EastHeartsThree, EastHeartsTwo)
        MarkSuit("C", SortedEastHandSuit, SortedEastHandValue, EastTotalClubCount, EastClubsAce, EastClubsKing, EastClubsQueen, EastClubsJack, EastClubsTen, EastClubsNine, EastClubsEight, EastClubsSeven, EastClubsSix, EastClubsFive, EastClubsFour, EastClubsThree, EastClubsTwo)
        MarkSuit("D", SortedEastHandSuit, SortedEastHandValue, EastTotalDiamondCount, EastDiamondsAce, EastDiamondsKing, EastDiamondsQueen, EastDiamondsJack, EastDiamondsTen, EastDiamondsNine, EastDiamondsEight, EastDiamondsSeven, EastDiamondsSix, EastDiamondsFive, EastDiamondsFour, EastDiamondsThree, EastDiamondsTwo)
    End Sub

End Module
