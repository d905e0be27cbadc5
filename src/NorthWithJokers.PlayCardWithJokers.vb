Partial Module NorthWithJokers
    ''' <summary>
    ''' Plays North's one card of the current trick on the jokers table and hands the turn on, as
    ''' South's card clicks do. Leading, the lead deciders name the suit and NorthFindMyLead the
    ''' card. Following, North follows suit when able, otherwise trumps or discards. The play
    ''' routines show, mark and record the card.
    ''' </summary>
    Public Sub PlayNorthCardWithJokers()
        Dim Suit As String = ""
        Dim Ans As String = ""
        Dim Card As Integer = -1
        Dim Cnt As Integer = 0
        Dim How As String = "C"
        Dim Away As String = ""

        ' Cleared so the checks below can tell whether a card has gone down yet.
        NorthCardSuitPlayed = ""
        If PlayLead = "N" Then
            If PlayTrumpSuit = "N" Then
                ' A lower-case suit asks for a low lead.
                NorthNTFindBestLead(Suit)
                If Suit <> UCase(Suit) Then Suit = UCase(Suit) : How = "L"
            ElseIf WinningBidder = "N" Or WinningBidder = "S" Then
                ' The bidding side draws trump while East or West may still hold some.
                If NorthSuitCount(PlayTrumpSuit) > 0 Then NorthCheckIfIShouldLeadTrump(PlayTrumpSuit, Ans)
                If Ans = "Y" Then Suit = PlayTrumpSuit
            Else
                NorthDoITryToSet(Ans, Suit)
                If Suit = "" Then NorthDoIGivePartnerAChance(Ans, Suit)
            End If
            If Suit = "" Then NorthPickALead(Suit)
            ' No rule named a suit North holds, so the longest suit is led.
            If NorthSuitCount(Suit) = 0 Then
                Suit = "S"
                For Each X As String In New String() {"H", "C", "D"}
                    If NorthSuitCount(X) > NorthSuitCount(Suit) Then Suit = X
                Next
                How = "C"
            End If
            ' In no trump a hand left with jokers only leads one.
            If NorthSuitCount(Suit) = 0 Then Suit = SortedNorthHandSuit(NorthFreeJoker())
            ' A defender who can take every remaining trick cashes its top cards.
            Ans = ""
            If WinningBidder = "E" Or WinningBidder = "W" Then NorthCountDeclarerSureWinners(Cnt, Ans)
            If Ans = "Y" And How = "C" Then How = "T"
            If How = "C" Then NorthFindMyLead(Suit, Card)
            If How = "C" And Card = -1 Then How = "L"
            ' RecordPlayedCard reads the lead suit, so it is set before the card goes down.
            LeadCardSuitPlayed = Suit
            If Suit = "S" Then NorthHasLeadSpades = "Y"
            If Suit = "H" Then NorthHasLeadHearts = "Y"
            If Suit = "C" Then NorthHasLeadClubs = "Y"
            If Suit = "D" Then NorthHasLeadDiamonds = "Y"
            NorthPlayFrom(Suit, How, Card)
            ' The named card may not be in the hand; a low card of the suit is led instead.
            If NorthCardSuitPlayed = "" Then NorthPlayFrom(Suit, "L", Card)
            LeadCardValuePlayed = NorthCardValuePlayed
        Else
            ' WinningHand, WinningCardValue and WasTrumped describe the trick so far.
            SharedCodewithJokers.DetermineWhoIsWinnningTheHandWithJokers()
            Suit = LeadCardSuitPlayed
            If NorthSuitCount(Suit) > 0 Then
                ' Following suit. Over partner's card North plays to win only when South's card may
                ' not hold; over another card, when North still needs tricks and has no reason to
                ' get out of the way. A trumped trick cannot be won in the led suit.
                If WinningHand = "S" Then
                    NorthCountRemainingWinners(Ans)
                Else
                    NorthShouldIWin(Ans)
                    If Ans = "Y" Then NorthCheckIfIShoudGetOutOfTheWay(Away)
                    If Away = "Y" Then Ans = ""
                End If
                If Ans = "Y" And Not (WasTrumped = "Y" And Suit <> PlayTrumpSuit) Then How = "B" Else How = "L"
                NorthPlayFrom(Suit, How, Card)
            Else
                ' Void in the led suit: trump when the trick is worth taking, else discard.
                If PlayTrumpSuit <> "N" And NorthSuitCount(PlayTrumpSuit) > 0 Then
                    If WinningHand = "S" Then NorthCountRemainingWinners(Ans) Else NorthShouldIWin(Ans)
                End If
                If Ans = "Y" Then
                    ' Over a trump already played North tries to beat it; otherwise its lowest trump
                    ' wins.
                    Suit = PlayTrumpSuit
                    If WasTrumped = "Y" Then How = "B" Else How = "L"
                Else
                    ' The first two discards signal a suit headed by its ace. Later ones come from
                    ' the longest side suit whose top two cards North does not hold.
                    ' In no trump the jokers are discarded first, as South must; after a joker lead
                    ' there is no suit yet, and this card sets it.
                    Suit = ""
                    If PlayTrumpSuit = "N" And LeadCardSuitPlayed <> "" And NorthFreeJoker() <> -1 Then
                        Suit = SortedNorthHandSuit(NorthFreeJoker())
                    ElseIf NorthSecondCardSuitDiscard = "" Then
                        NorthSelectFirstTwoDiscards(Suit)
                    End If
                    If NorthSuitCount(Suit) = 0 Then
                        Suit = ""
                        For Each X As String In New String() {"S", "H", "C", "D"}
                            NorthCheckMyDiscards(X, Ans)
                            If X <> PlayTrumpSuit And NorthSuitCount(X) > 0 And Ans <> "Y" Then
                                If Suit = "" OrElse NorthSuitCount(X) > NorthSuitCount(Suit) Then Suit = X
                            End If
                        Next
                    End If
                    ' Otherwise any side suit, and trump only when nothing else is left.
                    For Each X As String In New String() {"S", "H", "C", "D"}
                        If NorthSuitCount(Suit) = 0 And X <> PlayTrumpSuit Then Suit = X
                    Next
                    If NorthSuitCount(Suit) = 0 Then Suit = PlayTrumpSuit
                    How = "L"
                End If
                NorthPlayFrom(Suit, How, Card)
            End If
            If NorthCardSuitPlayed = "" Then NorthPlayFrom(Suit, "L", Card)
        End If

        ' Play passes S, W, N, E, so North is the last of the trick when East led.
        If PlayLead = "E" Then
            PlayFirstLoop = ""
            PlayNextRound = "Y"
        Else
            PlayTurn = "E"
        End If
        frmJ.Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' North's unplayed cards in Suit. "A" or "B" stands for a joker kept outside the suits, as in
    ''' no trump.
    ''' </summary>
    Private Function NorthSuitCount(ByVal Suit As String) As Integer
        Select Case Suit
            Case "S" : Return NorthTotalSpadeCount
            Case "H" : Return NorthTotalHeartCount
            Case "C" : Return NorthTotalClubCount
            Case "D" : Return NorthTotalDiamondCount
            Case "A", "B" : If NorthFreeJoker() <> -1 Then Return 1
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' Index of an unplayed joker of suit "A" or "B" in North's sorted hand, or -1.
    ''' </summary>
    Private Function NorthFreeJoker() As Integer
        For I As Integer = 0 To 11
            If (SortedNorthHandSuit(I) = "A" Or SortedNorthHandSuit(I) = "B") And NorthHandDiscard(I) <> "P" Then Return I
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Plays one North card of Suit, which North must hold. How: "C" the card of value Card, "T"
    ''' the top card, "B" against the trick's winning card, "L" the lowest card, which with
    ''' direction "D" is the highest one below the ace.
    ''' </summary>
    Private Sub NorthPlayFrom(ByVal Suit As String, ByVal How As String, ByVal Card As Integer)
        Dim Found As String = ""
        Select Case Suit
            Case "S"
                If How = "T" Then Card = If(PlayHandDirection = "D", NorthLowestRemainingSpadeValue, NorthHighestRemainingSpadeValue)
                If How = "C" Or How = "T" Then
                    NorthPlayThisSpadeWithJokers(Card, Found)
                ElseIf How = "B" Then
                    NorthSpadesBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    NorthSpadePlayHighestExcludingJokers()
                Else
                    NorthSpadePlayLowestExcludingJokers()
                End If
            Case "H"
                If How = "T" Then Card = If(PlayHandDirection = "D", NorthLowestRemainingHeartValue, NorthHighestRemainingHeartValue)
                If How = "C" Or How = "T" Then
                    NorthPlayThisHeartWithJokers(Card, Found)
                ElseIf How = "B" Then
                    NorthHeartsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    NorthHeartPlayHighestExcludingJokers()
                Else
                    NorthHeartPlayLowestExcludingJokers()
                End If
            Case "C"
                If How = "T" Then Card = If(PlayHandDirection = "D", NorthLowestRemainingClubValue, NorthHighestRemainingClubValue)
                If How = "C" Or How = "T" Then
                    NorthPlayThisClubWithJokers(Card, Found)
                ElseIf How = "B" Then
                    NorthClubsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    NorthClubPlayHighestExcludingJokers()
                Else
                    NorthClubPlayLowestExcludingJokers()
                End If
            Case "D"
                If How = "T" Then Card = If(PlayHandDirection = "D", NorthLowestRemainingDiamondValue, NorthHighestRemainingDiamondValue)
                If How = "C" Or How = "T" Then
                    NorthPlayThisDiamondWithJokers(Card, Found)
                ElseIf How = "B" Then
                    NorthDiamondsBeatTheFallenCardWithJokers()
                ElseIf PlayHandDirection = "D" Then
                    NorthDiamondPlayHighestExcludingJokers()
                Else
                    NorthDiamondPlayLowestExcludingJokers()
                End If
            Case "A", "B"
                ' A joker outside the suits is marked, shown and recorded as the play routines do.
                ' Only in no trump is a joker outside the suits. As for South, the seat's
                ' played-joker flags then stay unset, so the trick is saved with suit A or B and
                ' value 0.
                Dim I As Integer = NorthFreeJoker()
                If SortedNorthHandJokerValue(I) = 1 Then BigJokerPlayed = "Y" : NorthBigJoker = ""
                If SortedNorthHandJokerValue(I) = 2 Then SmallJokerPlayed = "Y" : NorthSmallJoker = ""
                NorthHandDiscard(I) = "P"
                NorthCardSuitPlayed = SortedNorthHandSuit(I)
                NorthCardValuePlayed = SortedNorthHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("N", SortedNorthHandSuit(I), SortedNorthHandValue(I))
                frmJ.NorthCard.Image = SortedNorthHand(I)
                RecordNorthResultsWithJokers(NorthCardSuitPlayed, NorthCardValuePlayed)
        End Select
    End Sub

End Module
