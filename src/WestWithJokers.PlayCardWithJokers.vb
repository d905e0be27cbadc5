Partial Module WestWithJokers
    ''' <summary>
    ''' Plays West's one card of the current trick on the jokers table and hands the turn on, as
    ''' South's card clicks do. Leading, the lead deciders name the suit and WestFindMyLead the
    ''' card. Following, West follows suit when able, otherwise trumps or discards. The play
    ''' routines show, mark and record the card.
    ''' </summary>
    Public Sub PlayWestCardWithJokers()
        Dim Suit As String = ""
        Dim Ans As String = ""
        Dim Card As Integer = -1
        Dim Cnt As Integer = 0
        Dim How As String = "C"
        Dim Away As String = ""

        ' Cleared so the checks below can tell whether a card has gone down yet.
        WestCardSuitPlayed = ""
        If PlayLead = "W" Then
            If PlayTrumpSuit = "N" Then
                ' A lower-case suit asks for a low lead.
                WestNTFindBestLead(Suit)
                If Suit <> UCase(Suit) Then Suit = UCase(Suit) : How = "L"
            ElseIf WinningBidder = "W" Or WinningBidder = "E" Then
                ' The bidding side draws trump while North or South may still hold some.
                If WestSuitCount(PlayTrumpSuit) > 0 Then WestCheckIfIShouldLeadTrump(PlayTrumpSuit, Ans)
                If Ans = "Y" Then Suit = PlayTrumpSuit
            Else
                WestDoITryToSet(Ans, Suit)
                If Suit = "" Then WestDoIGivePartnerAChance(Ans, Suit)
            End If
            If Suit = "" Then WestPickALead(Suit)
            ' No rule named a suit West holds, so the longest suit is led.
            If WestSuitCount(Suit) = 0 Then
                Suit = "S"
                For Each X As String In New String() {"H", "C", "D"}
                    If WestSuitCount(X) > WestSuitCount(Suit) Then Suit = X
                Next
                How = "C"
            End If
            ' In no trump a hand left with jokers only leads one.
            If WestSuitCount(Suit) = 0 Then Suit = SortedWestHandSuit(WestFreeJoker())
            ' A defender who can take every remaining trick cashes its top cards.
            Ans = ""
            If WinningBidder = "N" Or WinningBidder = "S" Then WestCountDeclarerSureWinners(Cnt, Ans)
            If Ans = "Y" And How = "C" Then How = "T"
            If How = "C" Then WestFindMyLead(Suit, Card)
            If How = "C" And Card = -1 Then How = "L"
            ' RecordPlayedCard reads the lead suit, so it is set before the card goes down.
            LeadCardSuitPlayed = Suit
            If Suit = "S" Then WestHasLeadSpades = "Y"
            If Suit = "H" Then WestHasLeadHearts = "Y"
            If Suit = "C" Then WestHasLeadClubs = "Y"
            If Suit = "D" Then WestHasLeadDiamonds = "Y"
            WestPlayFrom(Suit, How, Card)
            ' The named card may not be in the hand; a low card of the suit is led instead.
            If WestCardSuitPlayed = "" Then WestPlayFrom(Suit, "L", Card)
            LeadCardValuePlayed = WestCardValuePlayed
        Else
            ' WinningHand, WinningCardValue and WasTrumped describe the trick so far.
            SharedCodewithJokers.DetermineWhoIsWinnningTheHandWithJokers()
            Suit = LeadCardSuitPlayed
            If WestSuitCount(Suit) > 0 Then
                ' Following suit. Over partner's card West plays to win only when East's card may
                ' not hold; over another card, when West still needs tricks and has no reason to
                ' get out of the way. A trumped trick cannot be won in the led suit.
                If WinningHand = "E" Then
                    WestCountRemainingWinners(Ans)
                Else
                    WestShouldIWin(Ans)
                    If Ans = "Y" Then WestCheckIfIShoudGetOutOfTheWay(Away)
                    If Away = "Y" Then Ans = ""
                End If
                If Ans = "Y" And Not (WasTrumped = "Y" And Suit <> PlayTrumpSuit) Then How = "B" Else How = "L"
                WestPlayFrom(Suit, How, Card)
            Else
                ' Void in the led suit: trump when the trick is worth taking, else discard.
                If PlayTrumpSuit <> "N" And WestSuitCount(PlayTrumpSuit) > 0 Then
                    If WinningHand = "E" Then WestCountRemainingWinners(Ans) Else WestShouldIWin(Ans)
                End If
                If Ans = "Y" Then
                    ' Over a trump already played West tries to beat it; otherwise its lowest trump
                    ' wins.
                    Suit = PlayTrumpSuit
                    If WasTrumped = "Y" Then How = "B" Else How = "L"
                Else
                    ' The first two discards signal a suit headed by its ace. Later ones come from
                    ' the longest side suit whose top two cards West does not hold.
                    ' In no trump the jokers are discarded first, as South must; after a joker lead
                    ' there is no suit yet, and this card sets it.
                    Suit = ""
                    If PlayTrumpSuit = "N" And LeadCardSuitPlayed <> "" And WestFreeJoker() <> -1 Then
                        Suit = SortedWestHandSuit(WestFreeJoker())
                    ElseIf WestSecondCardSuitDiscard = "" Then
                        WestSelectFirstTwoDiscards(Suit)
                    End If
                    If WestSuitCount(Suit) = 0 Then
                        Suit = ""
                        For Each X As String In New String() {"S", "H", "C", "D"}
                            WestCheckMyDiscards(X, Ans)
                            If X <> PlayTrumpSuit And WestSuitCount(X) > 0 And Ans <> "Y" Then
                                If Suit = "" OrElse WestSuitCount(X) > WestSuitCount(Suit) Then Suit = X
                            End If
                        Next
                    End If
                    ' Otherwise any side suit, and trump only when nothing else is left.
                    For Each X As String In New String() {"S", "H", "C", "D"}
                        If WestSuitCount(Suit) = 0 And X <> PlayTrumpSuit Then Suit = X
                    Next
                    If WestSuitCount(Suit) = 0 Then Suit = PlayTrumpSuit
                    How = "L"
                End If
                WestPlayFrom(Suit, How, Card)
            End If
            If WestCardSuitPlayed = "" Then WestPlayFrom(Suit, "L", Card)
        End If

        ' Play passes S, W, N, E, so West is the last of the trick when North led.
        If PlayLead = "N" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
        Else
            PlayTurn = "N"
        End If
        frmJ.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' West's unplayed cards in Suit. "A" or "B" stands for a joker kept outside the suits, as in
    ''' no trump.
    ''' </summary>
    Private Function WestSuitCount(ByVal Suit As String) As Integer
        Select Case Suit
            Case "S" : Return WestTotalSpadeCount
            Case "H" : Return WestTotalHeartCount
            Case "C" : Return WestTotalClubCount
            Case "D" : Return WestTotalDiamondCount
            Case "A", "B" : If WestFreeJoker() <> -1 Then Return 1
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Index of an unplayed joker of suit "A" or "B" in West's sorted hand, or -1.
    ''' </summary>
    Private Function WestFreeJoker() As Integer
        For I As Integer = 0 To 11
            If (SortedWestHandSuit(I) = "A" Or SortedWestHandSuit(I) = "B") And WestHandDiscard(I) <> "P" Then Return I
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Plays one West card of Suit, which West must hold. How: "C" the card of value Card, "T"
    ''' the top card, "B" against the trick's winning card, "L" the lowest card, which with
    ''' direction "D" is the highest one below the ace.
    ''' </summary>
    Private Sub WestPlayFrom(ByVal Suit As String, ByVal How As String, ByVal Card As Integer)
        Dim Found As String = ""
        Select Case Suit
            Case "S"
                If How = "T" Then Card = If(PlayHandDirection = "D", WestLowestRemainingSpadeValue, WestHighestRemainingSpadeValue)
                If How = "C" Or How = "T" Then
                    WestPlayThisSpadeWithJokers(Card, Found)
                ElseIf How = "B" Then
                    WestSpadesBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    WestSpadePlayHighestExcludingJokers()
                Else
                    WestSpadePlayLowestExcludingJokers()
                End If
            Case "H"
                If How = "T" Then Card = If(PlayHandDirection = "D", WestLowestRemainingHeartValue, WestHighestRemainingHeartValue)
                If How = "C" Or How = "T" Then
                    WestPlayThisHeartWithJokers(Card, Found)
                ElseIf How = "B" Then
                    WestHeartsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    WestHeartPlayHighestExcludingJokers()
                Else
                    WestHeartPlayLowestExcludingJokers()
                End If
            Case "C"
                If How = "T" Then Card = If(PlayHandDirection = "D", WestLowestRemainingClubValue, WestHighestRemainingClubValue)
                If How = "C" Or How = "T" Then
                    WestPlayThisClubWithJokers(Card, Found)
                ElseIf How = "B" Then
                    WestClubsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    WestClubPlayHighestExcludingJokers()
                Else
                    WestClubPlayLowestExcludingJokers()
                End If
            Case "D"
                If How = "T" Then Card = If(PlayHandDirection = "D", WestLowestRemainingDiamondValue, WestHighestRemainingDiamondValue)
                If How = "C" Or How = "T" Then
                    WestPlayThisDiamondWithJokers(Card, Found)
                ElseIf How = "B" Then
                    WestDiamondsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    WestDiamondPlayHighestExcludingJokers()
                Else
                    WestDiamondPlayLowestExcludingJokers()
                End If
            Case "A", "B"
                ' A joker outside the suits is marked, shown and recorded as the play routines do.
                ' Only in no trump is a joker outside the suits. As for South, the seat's
                ' played-joker flags then stay unset, so the trick is saved with suit A or B and
                ' value 0.
                Dim I As Integer = WestFreeJoker()
                If SortedWestHandJokerValue(I) = 1 Then BigJokerPlayed = "Y" : WestBigJoker = ""
                If SortedWestHandJokerValue(I) = 2 Then SmallJokerPlayed = "Y" : WestSmallJoker = ""
                WestHandDiscard(I) = "P"
                WestCardSuitPlayed = SortedWestHandSuit(I)
                WestCardValuePlayed = SortedWestHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("W", SortedWestHandSuit(I), SortedWestHandValue(I))
                frmJ.WestCard.Image = SortedWestHand(I)
                RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
        End Select
    End Sub

End Module
