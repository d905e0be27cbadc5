Partial Module East
    ''' <summary>
    ''' Plays East's one card of the current trick and hands the turn on, as South's card clicks
    ''' do. Leading, the lead deciders name the suit and EastFindMyLead the card. Following, East
    ''' follows suit when able, otherwise trumps or discards. The play routines show, mark and
    ''' record the card.
    ''' </summary>
    Public Sub PlayEastCard()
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
            SharedCode.DetermineWhoIsWinnningTheHand()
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
                    Suit = ""
                    If EastSecondCardSuitDiscard = "" Then EastSelectFirstTwoDiscards(Suit)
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
        frmPlayTable.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' East's unplayed cards in Suit; 0 for anything but S, H, C or D.
    ''' </summary>
    Private Function EastSuitCount(ByVal Suit As String) As Integer
        Select Case Suit
            Case "S" : Return EastTotalSpadeCount
            Case "H" : Return EastTotalHeartCount
            Case "C" : Return EastTotalClubCount
            Case "D" : Return EastTotalDiamondCount
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Plays one East card of Suit, which East must hold. How: "C" the card of value Card, "T"
    ''' the top card, "B" against the trick's winning card, "L" the lowest card, which with
    ''' direction "D" is the highest one below the ace: East's second highest when it holds the
    ''' ace, else its first.
    ''' </summary>
    Private Sub EastPlayFrom(ByVal Suit As String, ByVal How As String, ByVal Card As Integer)
        Dim Found As String = ""
        Select Case Suit
            Case "S"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingSpadeValue, EastHighestRemainingSpadeValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisSpade(Card, Found)
                ElseIf How = "B" Then
                    EastSpadesBeatTheFallenCard()
                ElseIf PlayHandDirection = "D" Then
                    If EastHighestRemainingSpadeValue <> 1 Then PlayFirstOrSecond = "F"
                    EastSpadePlaySecondHighest()
                Else
                    EastSpadePlayLowestExcludingAce()
                End If
            Case "H"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingHeartValue, EastHighestRemainingHeartValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisHeart(Card, Found)
                ElseIf How = "B" Then
                    EastHeartsBeatTheFallenCard()
                ElseIf PlayHandDirection = "D" Then
                    If EastHighestRemainingHeartValue <> 1 Then PlayFirstOrSecond = "F"
                    EastHeartPlaySecondHighest()
                Else
                    EastHeartPlayLowestExcludingAce()
                End If
            Case "C"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingClubValue, EastHighestRemainingClubValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisClub(Card, Found)
                ElseIf How = "B" Then
                    EastClubsBeatTheFallenCard()
                ElseIf PlayHandDirection = "D" Then
                    If EastHighestRemainingClubValue <> 1 Then PlayFirstOrSecond = "F"
                    EastClubPlaySecondHighest()
                Else
                    EastClubPlayLowestExcludingAce()
                End If
            Case "D"
                If How = "T" Then Card = If(PlayHandDirection = "D", EastLowestRemainingDiamondValue, EastHighestRemainingDiamondValue)
                If How = "C" Or How = "T" Then
                    EastPlayThisDiamond(Card, Found)
                ElseIf How = "B" Then
                    EastDiamondsBeatTheFallenCard()
                ElseIf PlayHandDirection = "D" Then
                    If EastHighestRemainingDiamondValue <> 1 Then PlayFirstOrSecond = "F"
                    EastDiamondPlaySecondHighest()
                Else
                    EastDiamondPlayLowestExcludingAce()
                End If
        End Select
        ' A lone card is played before the "F" request is read, so it is cleared here.
        PlayFirstOrSecond = ""
    End Sub

End Module
