Partial Module EastWithJokers
    ''' <summary>
    ''' Plays East's one card of the current trick on the jokers table and hands the turn on, as
    ''' South's card clicks do. Leading, the lead deciders name the suit and EastFindMyLead the
    ''' card. Following, East follows suit when able, otherwise trumps or discards. The play
    ''' routines show, mark and record the card.
    ''' </summary>
    Public Sub PlayEastCardWithJokers()
        Dim Suit As String = ""
        Dim Ans As String = ""
        Dim Card As Integer = -1
        Dim Cnt As Integer = 0
        Dim How As String = "C"
        Dim Away As String = ""

        ' Cleared so the checks below can tell whether a card has gone down yet.
        EastCardSuitPlayed = ""
        If PlayLead = "E" Then
            If PlayTrumpSuit = "N" Then
                ' A lower-case suit asks for a low lead.
                EastNTFindBestLead(Suit)
                If Suit <> UCase(Suit) Then Suit = UCase(Suit) : How = "L"
            ElseIf WinningBidder = "E" Or WinningBidder = "W" Then
                ' The bidding side draws trump while North or South may still hold some.
                If EastSuitCount(PlayTrumpSuit) > 0 Then EastCheckIfIShouldLeadTrump(PlayTrumpSuit, Ans)
                If Ans = "Y" Then Suit = PlayTrumpSuit
            Else
                EastDoITryToSet(Ans, Suit)
                If Suit = "" Then EastDoIGivePartnerAChance(Ans, Suit)
            End If
            If Suit = "" Then EastPickALead(Suit)
            ' No rule named a suit East holds, so the longest suit is led.
            If EastSuitCount(Suit) = 0 Then
                Suit = "S"
                For Each X As String In New String() {"H", "C", "D"}
                    If EastSuitCount(X) > EastSuitCount(Suit) Then Suit = X
                Next
                How = "C"
            End If
            ' In no trump a hand left with jokers only leads one.
            If EastSuitCount(Suit) = 0 Then Suit = SortedEastHandSuit(EastFreeJoker())
            ' A defender who can take every remaining trick cashes its top cards.
            Ans = ""
            If WinningBidder = "N" Or WinningBidder = "S" Then EastCountDeclarerSureWinners(Cnt, Ans)
            If Ans = "Y" And How = "C" Then How = "T"
            If How = "C" Then EastFindMyLead(Suit, Card)
            If How = "C" And Card = -1 Then How = "L"
            ' RecordPlayedCard reads the lead suit, so it is set before the card goes down.
            LeadCardSuitPlayed = Suit
            If Suit = "S" Then EastHasLeadSpades = "Y"
            If Suit = "H" Then EastHasLeadHearts = "Y"
            If Suit = "C" Then EastHasLeadClubs = "Y"
            If Suit = "D" Then EastHasLeadDiamonds = "Y"
            EastPlayFrom(Suit, How, Card)
            ' The named card may not be in the hand; a low card of the suit is led instead.
            If EastCardSuitPlayed = "" Then EastPlayFrom(Suit, "L", Card)
            LeadCardValuePlayed = EastCardValuePlayed
        Else
            ' WinningHand, WinningCardValue and WasTrumped describe the trick so far.
            SharedCodewithJokers.DetermineWhoIsWinnningTheHandWithJokers()
            Suit = LeadCardSuitPlayed
            If EastSuitCount(Suit) > 0 Then
                ' Following suit. Over partner's card East plays to win only when West's card may
                ' not hold; over another card, when East still needs tricks and has no reason to
                ' get out of the way. A trumped trick cannot be won in the led suit.
                If WinningHand = "W" Then
                    EastCountRemainingWinners(Ans)
                Else
                    EastShouldIWin(Ans)
                    If Ans = "Y" Then EastCheckIfIShoudGetOutOfTheWay(Away)
                    If Away = "Y" Then Ans = ""
                End If
                If Ans = "Y" And Not (WasTrumped = "Y" And Suit <> PlayTrumpSuit) Then How = "B" Else How = "L"
                EastPlayFrom(Suit, How, Card)
            Else
                ' Void in the led suit: trump when the trick is worth taking, else discard.
                If PlayTrumpSuit <> "N" And EastSuitCount(PlayTrumpSuit) > 0 Then
                    If WinningHand = "W" Then EastCountRemainingWinners(Ans) Else EastShouldIWin(Ans)
                End If
                If Ans = "Y" Then
                    ' Over a trump already played East tries to beat it; otherwise its lowest trump
                    ' wins.
                    Suit = PlayTrumpSuit
                    If WasTrumped = "Y" Then How = "B" Else How = "L"
                Else
                    ' The first two discards signal a suit headed by its ace. Later ones come from
                    ' the longest side suit whose top two cards East does not hold.
                    ' In no trump the jokers are discarded first, as South must; after a joker lead
                    ' there is no suit yet, and this card sets it.
                    Suit = ""
                    If PlayTrumpSuit = "N" And LeadCardSuitPlayed <> "" And EastFreeJoker() <> -1 Then
                        Suit = SortedEastHandSuit(EastFreeJoker())
                    ElseIf EastSecondCardSuitDiscard = "" Then
                        EastSelectFirstTwoDiscards(Suit)
                    End If
                    If EastSuitCount(Suit) = 0 Then
                        Suit = ""
                        For Each X As String In New String() {"S", "H", "C", "D"}
                            EastCheckMyDiscards(X, Ans)
                            If X <> PlayTrumpSuit And EastSuitCount(X) > 0 And Ans <> "Y" Then
                                If Suit = "" OrElse EastSuitCount(X) > EastSuitCount(Suit) Then Suit = X
                            End If
                        Next
                    End If
                    ' Otherwise any side suit, and trump only when nothing else is left.
                    For Each X As String In New String() {"S", "H", "C", "D"}
                        If EastSuitCount(Suit) = 0 And X <> PlayTrumpSuit Then Suit = X
                    Next
                    If EastSuitCount(Suit) = 0 Then Suit = PlayTrumpSuit
                    How = "L"
                End If
                EastPlayFrom(Suit, How, Card)
            End If
            If EastCardSuitPlayed = "" Then EastPlayFrom(Suit, "L", Card)
        End If

        ' Play passes S, W, N, E, so East is the last of the trick when South led.
        If PlayLead = "S" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
        Else
            PlayTurn = "S"
        End If
        frmJ.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' East's unplayed cards in Suit. "A" or "B" stands for a joker kept outside the suits, as in
    ''' no trump.
    ''' </summary>
    Private Function EastSuitCount(ByVal Suit As String) As Integer
        Select Case Suit
            Case "S" : Return EastTotalSpadeCount
            Case "H" : Return EastTotalHeartCount
            Case "C" : Return EastTotalClubCount
            Case "D" : Return EastTotalDiamondCount
            Case "A", "B" : If EastFreeJoker() <> -1 Then Return 1
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Index of an unplayed joker of suit "A" or "B" in East's sorted hand, or -1.
    ''' </summary>
    Private Function EastFreeJoker() As Integer
        For I As Integer = 0 To 11
            If (SortedEastHandSuit(I) = "A" Or SortedEastHandSuit(I) = "B") And EastHandDiscard(I) <> "P" Then Return I
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Plays one East card of Suit, which East must hold. How: "C" the card of value Card, "T"
    ''' the top card, "B" against the trick's winning card, "L" the lowest card, which with
    ''' direction "D" is the highest one below the ace.
    ''' </summary>
    Private Sub EastPlayFrom(ByVal Suit As String, ByVal How As String, ByVal Card As Integer)
        Dim Found As String = ""
        Select Case Suit
            Case "S"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingSpadeValue, EastHighestRemainingSpadeValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisSpadeWithJokers(Card, Found)
                ElseIf How = "B" Then
                    EastSpadesBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    EastSpadePlayHighestExcludingJokers()
                Else
                    EastSpadePlayLowestExcludingJokers()
                End If
            Case "H"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingHeartValue, EastHighestRemainingHeartValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisHeartWithJokers(Card, Found)
                ElseIf How = "B" Then
                    EastHeartsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    EastHeartPlayHighestExcludingJokers()
                Else
                    EastHeartPlayLowestExcludingJokers()
                End If
            Case "C"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingClubValue, EastHighestRemainingClubValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisClubWithJokers(Card, Found)
                ElseIf How = "B" Then
                    EastClubsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    EastClubPlayHighestExcludingJokers()
                Else
                    EastClubPlayLowestExcludingJokers()
                End If
            Case "D"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingDiamondValue, EastHighestRemainingDiamondValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisDiamondWithJokers(Card, Found)
                ElseIf How = "B" Then
                    EastDiamondsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    EastDiamondPlayHighestExcludingJokers()
                Else
                    EastDiamondPlayLowestExcludingJokers()
                End If
            Case "A", "B"
                ' A joker outside the suits is marked, shown and recorded as the play routines do.
                ' Only in no trump is a joker outside the suits. As for South, the seat's
                ' played-joker flags then stay unset, so the trick is saved with suit A or B and
                ' value 0.
                Dim I As Integer = EastFreeJoker()
                If SortedEastHandJokerValue(I) = 1 Then BigJokerPlayed = "Y" : EastBigJoker = ""
                If SortedEastHandJokerValue(I) = 2 Then SmallJokerPlayed = "Y" : EastSmallJoker = ""
                EastHandDiscard(I) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(I)
                EastCardValuePlayed = SortedEastHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", SortedEastHandSuit(I), SortedEastHandValue(I))
                frmJ.EastCard.Image = SortedEastHand(I)
                RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
        End Select
    End Sub

End Module
