Partial Module EastSharedCode

    ''' <summary>
    ''' Picks the card value East leads and returns it in PlayThisCard, or leaves -1 when no rule
    ''' applies. CheckSuit is only read here. "S", "H", "C" and "D" select a suit section, and any
    ''' other letter ends the routine after the short-suit checks at the top. Every suit section
    ''' ends in Exit Sub, so at most one runs, and the first rule that matches decides the lead.
    ''' Reordering the checks changes which card is led.
    ''' </summary>
    Public Sub EastFindMyLead(ByRef CheckSuit As String, ByRef PlayThisCard As Integer)

        Dim ef As Integer = 0
        Dim EastHiAceAt As Integer
        Dim EastLoAceAt As Integer
        Dim MyJoker As Integer
        Dim Rejoin As Integer
        Dim AceLoc As String
        Dim FromCard As String
        Dim DiscardCount As Integer
        Dim HiLo As String
        Dim SouthLoopAt As Integer

        ' -1 marks "no anchor card yet" for the search loops. They test for exactly this value to
        ' decide whether the slot under ef becomes the anchor or is compared against it.
        EastLoAceAt = -1
        EastHiAceAt = -1
        Rejoin = -1
        SouthLoopAt = 0

        ' -1 is the "no lead chosen" result. Many exits below return without touching
        ' PlayThisCard, so this value must be in place before the first of them.
        PlayThisCard = -1
        MyJoker = 0
        PlayThisCard = -1
        ' FromCard is a String, so this index and every later one is kept as text and converted
        ' back to Integer each time it indexes SortedEastHandValue.
        FromCard = -1
        DiscardCount = 0

        '**********************************************
        '**********************************************
        Dim NorthIsVoidNow As Boolean = NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" And CheckSuit = PlayTrumpSuit
        If NorthIsVoidNow = True Then
            Exit Sub
        End If

        '**********************************************
        '**********************************************
        Dim SouthIsVoid As Boolean = PlayTrumpSuit <> "N" Or WinningBidder <> "S"
        If SouthIsVoid = False Then

            '****************************************
            '****************************************
            Dim EastLeadSingeontonSpade As Boolean = WestFirstCardSuitDiscard = "S" And (EastTotalSpadeCount > 0 And EastTotalSpadeCount <= 2)
            If EastLeadSingeontonSpade = True Then
                Dim EastHasDoubleSpades As Boolean = EastTotalSpadeCount = 2
                ' With two spades under "D", East leads the lowest or second lowest spade still in
                ' play when it holds it, otherwise its top spade. Under "U" the same test runs on
                ' the highest cards and the fallback is its lowest spade. A direction other than
                ' "D" or "U" picks nothing and falls through.
                If EastHasDoubleSpades = True Then
                    '**** KING, QUEEN ****
                    Dim EastLead As Boolean = PlayHandDirection = "D"
                    If EastLead = True Then
                        ' Equal values mean East holds the lowest spade still unplayed, so the
                        ' value returned is East's own card.
                        Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue
                        If EastHasFirstLowLeft = True Then
                            PlayThisCard = PlayLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue
                        If EastHasSecondLowLeft = True Then
                            PlayThisCard = PlaySecondLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' East holds neither of the two lowest spades left, so it leads its higher
                        ' one.
                        PlayThisCard = EastHighestRemainingSpadeValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    Dim EastLead02 As Boolean = PlayHandDirection = "U"
                    If EastLead02 = True Then
                        ' Mirror of the "D" case: East leads the highest spade in play, or the
                        ' second highest, when it holds it.
                        Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue
                        If EastHasFirstHiLeft = True Then
                            PlayThisCard = PlayHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue
                        If EastHasSecondHiLeft = True Then
                            PlayThisCard = PlaySecondHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Neither of East's spades is among the two highest left, so it leads its
                        ' lower one.
                        PlayThisCard = EastLowestRemainingSpadeValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastHasSingletonSpade As Boolean = EastTotalSpadeCount = 1
                ' A singleton is both East's highest and lowest spade, so both branches lead the
                ' same card. Direction only decides whether a card is chosen at all.
                If EastHasSingletonSpade = True Then
                    '**** HI LEAD ****
                    Dim EastLead03 As Boolean = PlayHandDirection = "D"
                    If EastLead03 = True Then
                        PlayThisCard = EastHighestRemainingSpadeValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        Dim EastLead04 As Boolean = PlayHandDirection = "U"
                        If EastLead04 = True Then
                            PlayThisCard = EastLowestRemainingSpadeValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            Dim EastLeadSingeontonHeart As Boolean = WestFirstCardSuitDiscard = "H" And (EastTotalHeartCount > 0 And EastTotalHeartCount <= 2)
            ' Same rules as the spade block, applied to hearts when West's first discard was a
            ' heart.
            If EastLeadSingeontonHeart = True Then
                Dim EastHasDoubleHearts As Boolean = EastTotalHeartCount = 2
                If EastHasDoubleHearts = True Then
                    '**** KING, QUEEN ****
                    Dim EastLead As Boolean = PlayHandDirection = "D"
                    If EastLead = True Then
                        Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue
                        If EastHasFirstLowLeft = True Then
                            PlayThisCard = PlayLowestRemainingHeartValue
                            Exit Sub
                        End If
                        Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue
                        If EastHasSecondLowLeft = True Then
                            PlayThisCard = PlaySecondLowestRemainingHeartValue
                            Exit Sub
                        End If
                        PlayThisCard = EastHighestRemainingHeartValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    Dim EastLead02 As Boolean = PlayHandDirection = "U"
                    If EastLead02 = True Then
                        Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue
                        If EastHasFirstHiLeft = True Then
                            PlayThisCard = PlayHighestRemainingHeartValue
                            Exit Sub
                        End If
                        Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue
                        If EastHasSecondHiLeft = True Then
                            PlayThisCard = PlaySecondHighestRemainingHeartValue
                            Exit Sub
                        End If
                        PlayThisCard = EastLowestRemainingHeartValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastHasSingletonHeart As Boolean = EastTotalHeartCount = 1
                If EastHasSingletonHeart = True Then
                    '**** HI LEAD ****
                    Dim EastLead03 As Boolean = PlayHandDirection = "D"
                    If EastLead03 = True Then
                        PlayThisCard = EastHighestRemainingHeartValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        Dim EastLead04 As Boolean = PlayHandDirection = "U"
                        If EastLead04 = True Then
                            PlayThisCard = EastLowestRemainingHeartValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            Dim EastLeadSingeontonClub As Boolean = WestFirstCardSuitDiscard = "C" And (EastTotalClubCount > 0 And EastTotalClubCount <= 2)
            ' Same rules as the spade block, applied to clubs when West's first discard was a
            ' club.
            If EastLeadSingeontonClub = True Then
                Dim EastHasDoubleClubs As Boolean = EastTotalClubCount = 2
                If EastHasDoubleClubs = True Then
                    '**** KING, QUEEN ****
                    Dim EastLead As Boolean = PlayHandDirection = "D"
                    If EastLead = True Then
                        Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingClubValue = PlayLowestRemainingClubValue
                        If EastHasFirstLowLeft = True Then
                            PlayThisCard = PlayLowestRemainingClubValue
                            Exit Sub
                        End If
                        Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingClubValue = PlaySecondLowestRemainingClubValue
                        If EastHasSecondLowLeft = True Then
                            PlayThisCard = PlaySecondLowestRemainingClubValue
                            Exit Sub
                        End If
                        PlayThisCard = EastHighestRemainingClubValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    Dim EastLead02 As Boolean = PlayHandDirection = "U"
                    If EastLead02 = True Then
                        Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingClubValue = PlayHighestRemainingClubValue
                        If EastHasFirstHiLeft = True Then
                            PlayThisCard = PlayHighestRemainingClubValue
                            Exit Sub
                        End If
                        Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingClubValue = PlaySecondHighestRemainingClubValue
                        If EastHasSecondHiLeft = True Then
                            PlayThisCard = PlaySecondHighestRemainingClubValue
                            Exit Sub
                        End If
                        PlayThisCard = EastLowestRemainingClubValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastHasSingletonClub As Boolean = EastTotalClubCount = 1
                If EastHasSingletonClub = True Then
                    '**** HI LEAD ****
                    Dim EastLead03 As Boolean = PlayHandDirection = "D"
                    If EastLead03 = True Then
                        PlayThisCard = EastHighestRemainingClubValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        Dim EastLead04 As Boolean = PlayHandDirection = "U"
                        If EastLead04 = True Then
                            PlayThisCard = EastLowestRemainingClubValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            Dim EastLeadSingeontonDiamond As Boolean = WestFirstCardSuitDiscard = "D" And (EastTotalDiamondCount > 0 And EastTotalDiamondCount <= 2)
            ' Same rules as the spade block, applied to diamonds when West's first discard was a
            ' diamond.
            If EastLeadSingeontonDiamond = True Then
                Dim EastHasDoubleDiamonds As Boolean = EastTotalDiamondCount = 2
                If EastHasDoubleDiamonds = True Then
                    '**** KING, QUEEN ****
                    Dim EastLead As Boolean = PlayHandDirection = "D"
                    If EastLead = True Then
                        Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue
                        If EastHasFirstLowLeft = True Then
                            PlayThisCard = PlayLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue
                        If EastHasSecondLowLeft = True Then
                            PlayThisCard = PlaySecondLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        PlayThisCard = EastHighestRemainingDiamondValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    Dim EastLead02 As Boolean = PlayHandDirection = "U"
                    If EastLead02 = True Then
                        Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue
                        If EastHasFirstHiLeft = True Then
                            PlayThisCard = PlayHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue
                        If EastHasSecondHiLeft = True Then
                            PlayThisCard = PlaySecondHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        PlayThisCard = EastLowestRemainingDiamondValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastHasSingletonDiamond As Boolean = EastTotalDiamondCount = 1
                If EastHasSingletonDiamond = True Then
                    '**** HI LEAD ****
                    Dim EastLead03 As Boolean = PlayHandDirection = "D"
                    If EastLead03 = True Then
                        PlayThisCard = EastHighestRemainingDiamondValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        Dim EastLead04 As Boolean = PlayHandDirection = "U"
                        If EastLead04 = True Then
                            PlayThisCard = EastLowestRemainingDiamondValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            '*******************************************************************************************
            '*******************************************************************************************
            Dim EastIsNotDeclarer As Boolean = WinningBidder <> "E"
            ' False here means East is declarer. Each suit test below also requires that suit to
            ' be trump, so in a no-trump contract none of them can match and control falls through
            ' to the CheckSuit sections.
            If EastIsNotDeclarer = False Then

                '****************************************
                '****************************************
                Dim EastLeadSingeontonSpade2 As Boolean = PlayTrumpSuit = "S" And (EastTotalSpadeCount > 0 And EastTotalSpadeCount <= 2)
                ' East declares with spades as trump and holds one or two of them. The lead rules
                ' are the same as in the short-suit block above.
                If EastLeadSingeontonSpade2 = True Then
                    Dim EastHasDoubleSpades2 As Boolean = EastTotalSpadeCount = 2
                    If EastHasDoubleSpades2 = True Then
                        '**** KING, QUEEN ****
                        Dim EastLead As Boolean = PlayHandDirection = "D"
                        If EastLead = True Then
                            Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue
                            If EastHasFirstLowLeft = True Then
                                PlayThisCard = PlayLowestRemainingSpadeValue
                                Exit Sub
                            End If
                            Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue
                            If EastHasSecondLowLeft = True Then
                                PlayThisCard = PlaySecondLowestRemainingSpadeValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        Dim EastLead02 As Boolean = PlayHandDirection = "U"
                        If EastLead02 = True Then
                            Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue
                            If EastHasFirstHiLeft = True Then
                                PlayThisCard = PlayHighestRemainingSpadeValue
                                Exit Sub
                            End If
                            Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue
                            If EastHasSecondHiLeft = True Then
                                PlayThisCard = PlaySecondHighestRemainingSpadeValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingSpadeValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    Dim EastHasSingletonSpade2 As Boolean = EastTotalSpadeCount = 1
                    If EastHasSingletonSpade2 = True Then
                        '**** HI LEAD ****
                        Dim EastLead03 As Boolean = PlayHandDirection = "D"
                        If EastLead03 = True Then
                            PlayThisCard = EastHighestRemainingSpadeValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            Dim EastLead04 As Boolean = PlayHandDirection = "U"
                            If EastLead04 = True Then
                                PlayThisCard = EastLowestRemainingSpadeValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastLeadSingeontonHeart2 As Boolean = PlayTrumpSuit = "H" And (EastTotalHeartCount > 0 And EastTotalHeartCount <= 2)
                ' East declares with hearts as trump and holds one or two; same rules as the spade
                ' case.
                If EastLeadSingeontonHeart2 = True Then
                    Dim EastHasDoubleHearts2 As Boolean = EastTotalHeartCount = 2
                    If EastHasDoubleHearts2 = True Then
                        '**** KING, QUEEN ****
                        Dim EastLead As Boolean = PlayHandDirection = "D"
                        If EastLead = True Then
                            Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue
                            If EastHasFirstLowLeft = True Then
                                PlayThisCard = PlayLowestRemainingHeartValue
                                Exit Sub
                            End If
                            Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue
                            If EastHasSecondLowLeft = True Then
                                PlayThisCard = PlaySecondLowestRemainingHeartValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingHeartValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        Dim EastLead02 As Boolean = PlayHandDirection = "U"
                        If EastLead02 = True Then
                            Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue
                            If EastHasFirstHiLeft = True Then
                                PlayThisCard = PlayHighestRemainingHeartValue
                                Exit Sub
                            End If
                            Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue
                            If EastHasSecondHiLeft = True Then
                                PlayThisCard = PlaySecondHighestRemainingHeartValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingHeartValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    Dim EastHasSingletonHeart2 As Boolean = EastTotalHeartCount = 1
                    If EastHasSingletonHeart2 = True Then
                        '**** HI LEAD ****
                        Dim EastLead03 As Boolean = PlayHandDirection = "D"
                        If EastLead03 = True Then
                            PlayThisCard = EastHighestRemainingHeartValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            Dim EastLead04 As Boolean = PlayHandDirection = "U"
                            If EastLead04 = True Then
                                PlayThisCard = EastLowestRemainingHeartValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastLeadSingeontonClub2 As Boolean = PlayTrumpSuit = "C" And (EastTotalClubCount > 0 And EastTotalClubCount <= 2)
                ' East declares with clubs as trump and holds one or two; same rules as the spade
                ' case.
                If EastLeadSingeontonClub2 = True Then
                    Dim EastHasDoubleClubs2 As Boolean = EastTotalClubCount = 2
                    If EastHasDoubleClubs2 = True Then
                        '**** KING, QUEEN ****
                        Dim EastLead As Boolean = PlayHandDirection = "D"
                        If EastLead = True Then
                            Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingClubValue = PlayLowestRemainingClubValue
                            If EastHasFirstLowLeft = True Then
                                PlayThisCard = PlayLowestRemainingClubValue
                                Exit Sub
                            End If
                            Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingClubValue = PlaySecondLowestRemainingClubValue
                            If EastHasSecondLowLeft = True Then
                                PlayThisCard = PlaySecondLowestRemainingClubValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingClubValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        Dim EastLead02 As Boolean = PlayHandDirection = "U"
                        If EastLead02 = True Then
                            Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingClubValue = PlayHighestRemainingClubValue
                            If EastHasFirstHiLeft = True Then
                                PlayThisCard = PlayHighestRemainingClubValue
                                Exit Sub
                            End If
                            Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingClubValue = PlaySecondHighestRemainingClubValue
                            If EastHasSecondHiLeft = True Then
                                PlayThisCard = PlaySecondHighestRemainingClubValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingClubValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    Dim EastHasSingletonClub2 As Boolean = EastTotalClubCount = 1
                    If EastHasSingletonClub2 = True Then
                        '**** HI LEAD ****
                        Dim EastLead03 As Boolean = PlayHandDirection = "D"
                        If EastLead03 = True Then
                            PlayThisCard = EastHighestRemainingClubValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            Dim EastLead04 As Boolean = PlayHandDirection = "U"
                            If EastLead04 = True Then
                                PlayThisCard = EastLowestRemainingClubValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                Dim EastLeadSingeontonDiamond2 As Boolean = PlayTrumpSuit = "D" And (EastTotalDiamondCount > 0 And EastTotalDiamondCount <= 2)
                ' East declares with diamonds as trump and holds one or two; same rules as the
                ' spade case.
                If EastLeadSingeontonDiamond2 = True Then
                    Dim EastHasDoubleDiamonds2 As Boolean = EastTotalDiamondCount = 2
                    If EastHasDoubleDiamonds2 = True Then
                        '**** KING, QUEEN ****
                        Dim EastLead As Boolean = PlayHandDirection = "D"
                        If EastLead = True Then
                            Dim EastHasFirstLowLeft As Boolean = EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue
                            If EastHasFirstLowLeft = True Then
                                PlayThisCard = PlayLowestRemainingDiamondValue
                                Exit Sub
                            End If
                            Dim EastHasSecondLowLeft As Boolean = EastLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue
                            If EastHasSecondLowLeft = True Then
                                PlayThisCard = PlaySecondLowestRemainingDiamondValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        Dim EastLead02 As Boolean = PlayHandDirection = "U"
                        If EastLead02 = True Then
                            Dim EastHasFirstHiLeft As Boolean = EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue
                            If EastHasFirstHiLeft = True Then
                                PlayThisCard = PlayHighestRemainingDiamondValue
                                Exit Sub
                            End If
                            Dim EastHasSecondHiLeft As Boolean = EastHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue
                            If EastHasSecondHiLeft = True Then
                                PlayThisCard = PlaySecondHighestRemainingDiamondValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingDiamondValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    Dim EastHasSingletonDiamond2 As Boolean = EastTotalDiamondCount = 1
                    If EastHasSingletonDiamond2 = True Then
                        '**** HI LEAD ****
                        Dim EastLead03 As Boolean = PlayHandDirection = "D"
                        If EastLead03 = True Then
                            PlayThisCard = EastHighestRemainingDiamondValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            Dim EastLead04 As Boolean = PlayHandDirection = "U"
                            If EastLead04 = True Then
                                PlayThisCard = EastLowestRemainingDiamondValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '*******************************************************************************************
                '*******************************************************************************************
            End If
        End If

        '*******************************************************************************************
        '*******************************************************************************************
        Dim CheckSpades As Boolean = CheckSuit = "S"
        If CheckSpades = True Then

            ' True unless East is declarer with spades as trump. Only then do the trump-count
            ' checks below run; otherwise the routine goes straight to the lead search.
            Dim EastHasItAllSpades As Boolean = WinningBidder <> "E" Or PlayTrumpSuit <> "S"
            If EastHasItAllSpades = True Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Spade or Lo Spade

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED
                Dim EastHasLosingSpade As Boolean = (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnSpades = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnSpades = "Y")
                ' North and South have each either run out of trump or discarded on spades. East
                ' leads nothing here and the routine returns -1.
                If EastHasLosingSpade = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim EastIssuesALead As Boolean = EastTotalSpadeCount <= (PlayRemainingTrumpCount - EastTotalSpadeCount) And EastTotalSpadeCount = 1
                ' PlayRemainingTrumpCount minus East's count is the number of trumps outside
                ' East's hand. A singleton with at least one trump out returns -1; for example, 4
                ' left with East holding 1 leaves 3 outside.
                If EastIssuesALead = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim IssueCheck As Boolean = EastTotalSpadeCount = (PlayRemainingTrumpCount - EastTotalSpadeCount) And PlayRound > 2
                ' An even split after the second round, for example 6 trumps left with East
                ' holding 3 and the others 3.
                If IssueCheck = True Then

                    Dim EastIssuance As Boolean = (WestOutOfTrump = "Y" Or WestHasDiscardedOnSpades = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnSpades = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnSpades = "Y"))
                    ' The exit needs West, and at least one of North or South, to be out of trump
                    ' or to have discarded on spades.
                    If EastIssuance = True Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                Dim EastCanDropAnAceOrKingSpades As Boolean = EastTotalSpadeCount - 1 = (PlayRemainingTrumpCount - EastTotalSpadeCount)
                ' East holds exactly one more trump than everyone else combined, for example 5
                ' left with East holding 3 and the others 2. Only the 2-against-1 case (3 left) is
                ' handled inside; other splits fall through to the blocks below.
                If EastCanDropAnAceOrKingSpades = True Then
                    '****** KING GAMES SPADES *******
                    Dim TrumpsRemaining As Boolean = EastTotalSpadeCount - 1 = 1
                    If TrumpsRemaining = True Then
                        Dim PlaySpadesHigh As Boolean = PlayHandDirection = "D"
                        If PlaySpadesHigh = True Then

                            ' Under "D" East leads its lowest spade only if it is the lowest one
                            ' in play; under "U" it leads its highest only if that is the highest
                            ' in play.
                            Dim DropEastHighLeft As Boolean = EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue
                            If DropEastHighLeft = True Then
                                PlayThisCard = EastLowestRemainingSpadeValue
                                Exit Sub
                            End If

                        End If
                        Dim PlaySpadesLo As Boolean = PlayHandDirection = "U"
                        If PlaySpadesLo = True Then

                            Dim DropEastLowLeft As Boolean = EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue
                            If DropEastLowLeft = True Then
                                PlayThisCard = EastHighestRemainingSpadeValue
                                Exit Sub
                            End If

                        End If
                        ' Exits even when no card was chosen, so a 2-against-1 split never reaches
                        ' the blocks below.
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingGames As Boolean = PlayRemainingTrumpCount - EastTotalSpadeCount = 1 And PlayTrumpSuit = "S"
                ' One trump outside East's hand. Holdings of 1 or 2 have already exited above, so
                ' East reaches this block with 0 or at least 3 spades. The trump test repeats the
                ' one that opened this branch.
                If KingGames = True Then

                    '****** KING GAMES SPADES *******
                    Dim PlaySpadesHigh As Boolean = PlayHandDirection = "D"
                    If PlaySpadesHigh = True Then

                        ' The card is led only when East's lowest spade equals
                        ' DeclarerLowestRemainingSpadeValue. The two values are equal, so the card
                        ' returned is East's own.
                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Returns -1 when East's lowest spade does not match.
                        Exit Sub

                    End If

                    '****** KING GAMES SPADES *******
                    Dim PlaySpadesLo As Boolean = PlayHandDirection = "U"
                    If PlaySpadesLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Returns -1 likewise under "U" when East's highest spade does not match.
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim EastHasTwoSpadesLeft As Boolean = PlayRemainingTrumpCount - EastTotalSpadeCount = 2 And PlayTrumpSuit = "S" And EastTotalSpadeCount >= 3
                ' Two trumps outside East's hand and at least 3 in it, for example 5 left with
                ' East holding 3. That split passed the one-more check above without exiting,
                ' because East does not hold exactly 2.
                If EastHasTwoSpadesLeft = True Then

                    '****** KING GAMES SPADES *******
                    Dim PlaySpadesHigh As Boolean = PlayHandDirection = "D"
                    If PlaySpadesHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Returns -1 when East's lowest spade does not match.
                        Exit Sub

                    End If

                    '****** KING GAMES SPADES *******
                    Dim PlaySpadesLo As Boolean = PlayHandDirection = "U"
                    If PlaySpadesLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingAndAce As Boolean = PlayRemainingTrumpCount - EastTotalSpadeCount = 0 And PlayTrumpSuit = "S"
                ' East holds every trump left. No card is chosen here and the routine returns -1.
                If KingAndAce = True Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ' FIND MY LEAD IN SUIT OR EXIT ROUND IN ONE OR TWO PLAYS

            ef = EastSpadeStartAt
            ' The joker rules apply only when the suit searched is trump in a trump contract.
            ' Otherwise they are skipped with MyJoker still 0, and ef stays on the first spade
            ' slot; the search below stays within EastSpadeStartAt..EastSpadeEndAt.
            Dim MustTrump As Boolean = CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N"
            If MustTrump = True Then
            Else
                ' If the declarer holds neither joker, the joker rules are skipped.
                Dim NoJokersLeft As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                If NoJokersLeft = True Then
                Else
                    Dim BigJokerBoss As Boolean = DeclarerBigJoker = "Y"
                    If BigJokerBoss = True Then
                        Dim EastHas2Jokers As Boolean = EastBigJoker = "Y" And EastSmallJoker = "Y"
                        ' Each of these leads returns the first spade slot, with ef still at
                        ' EastSpadeStartAt and no discard skipped yet.
                        If EastHas2Jokers = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim EastHasHiJoker As Boolean = EastBigJoker = "Y" And EastSmallJoker = ""
                        If EastHasHiJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasHiJoker9 As Boolean = DeclarerBigJoker = "Y" And EastSmallJoker = "Y"
                        If DeclarerHasHiJoker9 = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' Setting MyJoker makes the gap test below always lead the second live
                        ' card instead of the anchor.
                        Dim DeclarerHasLoOrNoJoker As Boolean = DeclarerSmallJoker = "" And EastSpadesAce = ""
                        If DeclarerHasLoOrNoJoker = True Then
                            MyJoker = 1
                            GoTo FoundMyJoker
                        End If
                        Dim DeclarerHasLoAndNoJoker As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                        If DeclarerHasLoAndNoJoker = True Then
                            MyJoker = 2
                            GoTo FoundMyJoker
                        End If
                    End If
                    ' Reached when none of the big-joker tests exited.
                    Dim HiJokerBossGoes As Boolean = DeclarerBigJoker = ""
                    If HiJokerBossGoes = True Then
                        Dim EastHasLoJoker As Boolean = EastSmallJoker = "Y"
                        If EastHasLoJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasLoJoker As Boolean = DeclarerSmallJoker = "Y"
                        If DeclarerHasLoJoker = True Then
                            MyJoker = 1
                            GoTo FoundMyJoker
                        End If
                    End If
                End If
            End If
FoundMyJoker:
            ' Up to two discarded slots ("P") holding 0 at the start of the suit are stepped over
            ' and counted. Only two are checked, so a third stays under ef; the loops below step
            ' over any "P" slot in any case.
            Dim CheckingDiscard As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            Dim CheckingDiscard2 As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard2 = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' With the spade ace, East anchors the search on the slot right after the skipped
            ' zeros and compares later cards against it.
            Dim EastQualifiesToAnswerForSpadesANW As Boolean = EastSpadesAce = "Y"
            If EastQualifiesToAnswerForSpadesANW = True Then

                ' Both leading zero slots were skipped, so the card right after them is led with
                ' no gap test.
                Dim EastHasLoGapTop As Boolean = DiscardCount = 2
                If EastHasLoGapTop = True Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                Dim EastQuizCheckUP As Boolean = PlayHandDirection = "D"
                If EastQuizCheckUP = True Then
                    ' With a single spade slot there is nothing to compare, so the anchor is led.
                    Dim EastHasHiFirstLead As Boolean = EastSpadeStartAt = EastSpadeEndAt
                    If EastHasHiFirstLead = True Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ' Under "D" the down loop starts from the last spade slot while the anchor
                    ' stays at the first.
                    ef = EastSpadeEndAt
                    GoTo SeeIfPlayAbleSpade2NdLoop
                End If
                ' Enters the up loop after its anchor step, since the anchor is already set. If no
                ' slot is left above the anchor, the anchor is led.
                ef = ef + 1
                Dim EastCountLo As Boolean = ef <= EastSpadeEndAt
                If EastCountLo = False Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastSpade2stLoop
            End If

            ' Without the ace, "D" searches downward from the last spade slot and "U" upward from
            ' the first.
            Dim EastQuizCheckLo As Boolean = PlayHandDirection = "D"
            If EastQuizCheckLo = True Then
                ef = EastSpadeEndAt
                GoTo SeeIfPlayAbleSpade2NdLoop
            End If

            ' One leading discarded slot holding 1 is stepped over before the upward search.
            Dim EastCheckFiller As Boolean = EastHandDiscard(ef) = "P"
            If EastCheckFiller = True Then
                Dim EastThereIsSpaces As Boolean = SortedEastHandValue(ef) = 1
                If EastThereIsSpaces = True Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleSpade2stLoop:

            ' The first live slot becomes the anchor. In this loop the very next live slot settles
            ' the lead, so only the first two live spades are ever compared; the Else branch does
            ' not pick a card on its own.
            Dim EastSpadesNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastSpadesNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastSpade2stLoop:
            ef = ef + 1

            Dim NotDone2ndLoopUpAce As Boolean = ef <= EastSpadeEndAt
            ' Running past EastSpadeEndAt without a second live spade returns -1.
            If NotDone2ndLoopUpAce = False Then Exit Sub

CheckEastSpade2stLoop:
            Dim DiscardFound As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFound = True Then
                GoTo NextEastSpade2stLoop
            End If
            ' Until an anchor exists, control returns to set it from this slot.
            Dim MoveOnFound As Boolean = EastHiAceAt = -1
            If MoveOnFound = True Then
                GoTo SeeIfPlayAbleSpade2stLoop
            End If

            ' Every gap call in this routine passes "E" first and the suit letter second. The HiLo
            ' and AceLoc names swap roles between calls but the values passed do not, so keep that
            ' order if either variable changes.
            DataVariables.Answer = ""
            Dim WeJokers As Boolean = Jokers = "Y"
            If WeJokers = True Then
                HiLo = "E"
                AceLoc = "S"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                AceLoc = "E"
                HiLo = "S"
                Call SharedCode.CheckGapCount(AceLoc, HiLo, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' The choice reads GapCount after the call. A count above 1 between FromCard and this
            ' live card, or any MyJoker value set above, leads this card; otherwise the anchor is
            ' led. Setting MyJoker therefore overrides the gap test entirely.
            Dim GapBeforeBreakingSevenSet As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSet = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

            '**************************************************************************************
            '****                                 DOWN LOOP                                        ****
            '**************************************************************************************
SeeIfPlayAbleSpade2NdLoop:

            ' Scanning from the end, the first live slot becomes the anchor unless one is already
            ' set. After that, each live slot becomes FromCard, the card the next live one is
            ' compared with.
            Dim EastSpadeNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastSpadeNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' When the anchor holds 0 or 1, the values the skips above treat as filler,
                    ' and the scan is still on the last slot, control jumps to the check without
                    ' moving FromCard. The last card is then compared with the anchor itself
                    ' rather than with the slot below it.
                    Dim EastTopIsFiller As Boolean = (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastSpadeEndAt
                    If EastTopIsFiller = True Then
                        GoTo CheckEastSpade2NdLoopDOWN
                    End If
                    FromCard = ef
                End If
            End If

NextEastSpade2NdLoopDOWN:
            ef = ef - 1

            ' Passing EastSpadeStartAt without a second live spade returns -1.
            Dim NotDoneingfirstLoopUpJUS9 As Boolean = ef >= EastSpadeStartAt
            If NotDoneingfirstLoopUpJUS9 = False Then Exit Sub

CheckEastSpade2NdLoopDOWN:
            Dim DiscardFoundDown As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFoundDown = True Then
                GoTo NextEastSpade2NdLoopDOWN
            End If
            Dim MoveOnFoundDown As Boolean = EastHiAceAt = -1
            If MoveOnFoundDown = True Then
                GoTo SeeIfPlayAbleSpade2NdLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokersDown As Boolean = Jokers = "Y"
            If WeJokersDown = True Then
                AceLoc = "E"
                HiLo = "S"
                Call SharedCodewithJokers.CheckGapCountWithJokers(AceLoc, HiLo, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                AceLoc = "E"
                HiLo = "S"
                Call SharedCode.CheckGapCount(AceLoc, HiLo, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' In the ace case the anchor is still the first slot while FromCard is at or near the
            ' end, so the fallback lead is the ace-side anchor, not the card FromCard points at.
            Dim GapBeforeBreakingSevenSetDown As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSetDown = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        Dim CheckHearts As Boolean = CheckSuit = "H"
        If CheckHearts = True Then

            ' True unless East is declarer with hearts as trump; only then do the heart
            ' trump-count checks run.
            Dim EastHasItAllHearts As Boolean = WinningBidder <> "E" Or PlayTrumpSuit <> "H"
            If EastHasItAllHearts = True Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Heart or Lo Heart

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                Dim EastHasLosingHeart As Boolean = (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnHearts = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnHearts = "Y")
                If EastHasLosingHeart = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim EastIssuesALead As Boolean = EastTotalHeartCount <= (PlayRemainingTrumpCount - EastTotalHeartCount) And EastTotalHeartCount = 1
                ' Singleton heart with at least one trump outside East's hand returns -1; 4 left
                ' with East holding 1 leaves 3 outside.
                If EastIssuesALead = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim IssueCheck As Boolean = EastTotalHeartCount = (PlayRemainingTrumpCount - EastTotalHeartCount) And PlayRound > 2
                ' Even split after the second round, for example 6 left, 3 each; the exit inside
                ' also needs West and one of North or South out of trump or discarded on hearts.
                If IssueCheck = True Then

                    Dim EastIssuance As Boolean = (WestOutOfTrump = "Y" Or WestHasDiscardedOnHearts = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnHearts = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnHearts = "Y"))
                    If EastIssuance = True Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                Dim EastCanDropAnAceOrKingHearts As Boolean = EastTotalHeartCount - 1 = (PlayRemainingTrumpCount - EastTotalHeartCount)
                ' One more trump in East's hand than outside it. Only 2 against 1 (3 left) is
                ' handled here, and that case always exits, card or not; 3 against 2 falls
                ' through.
                If EastCanDropAnAceOrKingHearts = True Then

                    '****** KING GAMES HEARTS *******
                    Dim TrumpsRemaining As Boolean = EastTotalHeartCount - 1 = 1
                    If TrumpsRemaining = True Then
                        Dim PlayHeartsHigh As Boolean = PlayHandDirection = "D"
                        If PlayHeartsHigh = True Then

                            Dim DropEastHighLeft As Boolean = EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue
                            If DropEastHighLeft = True Then
                                PlayThisCard = EastLowestRemainingHeartValue
                                Exit Sub
                            End If

                        End If
                        Dim PlayUp As Boolean = PlayHandDirection = "U"
                        If PlayUp = True Then

                            Dim DropEastLowLeft As Boolean = EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue
                            If DropEastLowLeft = True Then
                                PlayThisCard = EastHighestRemainingHeartValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingGames As Boolean = PlayRemainingTrumpCount - EastTotalHeartCount = 1 And PlayTrumpSuit = "H"
                ' One heart trump outside East's hand. Holdings of 1 or 2 have already exited, so
                ' East holds 0 or at least 3 here, and the block returns -1 unless the matching
                ' card is East's.
                If KingGames = True Then

                    '****** KING GAMES HEARTS *******
                    Dim PlayHeartsHigh As Boolean = PlayHandDirection = "D"
                    If PlayHeartsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES HEARTS *******
                    Dim PlayHeartsLo As Boolean = PlayHandDirection = "U"
                    If PlayHeartsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim EastHasTwoHeartsLeft As Boolean = PlayRemainingTrumpCount - EastTotalHeartCount = 2 And PlayTrumpSuit = "H" And EastTotalHeartCount >= 3
                ' Two heart trumps outside and at least 3 in East's hand. This block returns
                ' whether or not a card was chosen.
                If EastHasTwoHeartsLeft = True Then

                    ' NOTE EAST ASSUMES WEST TO PUT UP HIS KING OR ACE AND THEN SEE HOW SOUTH FOLLOWS. IF SOUTH LOSES THEN EAST LEADS HIS LOW TOWARD NORTH AND SOUTH MUST PLAY HIGH, OR POSSIBLY DISCARD WORTHLESS HEARTS.
                    ' IF SOUTH WINS WITH THE LOW CARD AT TRICK ONE EAST WILL PASS THE LEAD BACK TO WEST TO WIN THE FIRST TWO TRICKS NEEDED TO SET THE DECLARER ON HEARTS.
                    ' IF EAST TAKES THE FIRST TRICK AND LEADS HIS HIGH CARD, HOPING TO SMOTHER SOUTH'S LOW CARD. EAST WON'T BE ABLE TO PASS THE CONTROL BACK TO WEST IN TIME TO WIN THE NECESSSARY TWO TRICKS TO SET SOUTH.

                    '****** KING GAMES HEARTS *******
                    Dim PlayHeartsHigh As Boolean = PlayHandDirection = "D"
                    If PlayHeartsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES HEARTS *******
                    Dim PlayHeartsLo As Boolean = PlayHandDirection = "U"
                    If PlayHeartsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingAndAce As Boolean = PlayRemainingTrumpCount - EastTotalHeartCount = 0 And PlayTrumpSuit = "H"
                ' East holds every heart left; the routine returns -1.
                If KingAndAce = True Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastHeartStartAt
            ' Joker rules apply only when hearts are trump in a trump contract. Otherwise MyJoker
            ' stays 0 and ef stays on the first heart slot.
            Dim MustTrump As Boolean = CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N"
            If MustTrump = True Then
            Else
                Dim NoJokersLeft As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                If NoJokersLeft = True Then
                Else
                    Dim BigJokerBoss As Boolean = DeclarerBigJoker = "Y"
                    If BigJokerBoss = True Then
                        Dim EastHas2Jokers As Boolean = EastBigJoker = "Y" And EastSmallJoker = "Y"
                        If EastHas2Jokers = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim EastHasHiJoker As Boolean = EastBigJoker = "Y" And EastSmallJoker = ""
                        If EastHasHiJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasHiJoker9 As Boolean = DeclarerBigJoker = "Y" And EastSmallJoker = "Y"
                        If DeclarerHasHiJoker9 = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' Setting MyJoker makes the gap test below always lead the second live
                        ' heart instead of the anchor.
                        Dim DeclarerHasLoOrNoJoker As Boolean = DeclarerSmallJoker = "" And EastHeartsAce = ""
                        If DeclarerHasLoOrNoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyLoJoker
                        End If
                        Dim DeclarerHasLoAndNoJoker As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                        If DeclarerHasLoAndNoJoker = True Then
                            MyJoker = 2
                            GoTo EastFoundMyLoJoker
                        End If
                    End If
                    Dim HiJokerBossGoes As Boolean = DeclarerBigJoker = ""
                    If HiJokerBossGoes = True Then
                        Dim EastHasLoJoker As Boolean = EastSmallJoker = "Y"
                        If EastHasLoJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasLoJoker As Boolean = DeclarerSmallJoker = "Y"
                        If DeclarerHasLoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyLoJoker
                        End If
                    End If
                End If
            End If
EastFoundMyLoJoker:
            ' Up to two leading "P" slots holding 0 are stepped over and counted; a third is left
            ' for the loops to skip.
            Dim CheckingDiscard As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            Dim CheckingDiscard2 As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard2 = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' With the heart ace the anchor is the slot after the skipped zeros, and two skipped
            ' zeros lead the next card at once.
            Dim EastQualifiesToAnswerForHeartsANW As Boolean = EastHeartsAce = "Y"
            If EastQualifiesToAnswerForHeartsANW = True Then

                Dim EastHasLoGapTop As Boolean = DiscardCount = 2
                If EastHasLoGapTop = True Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                Dim EastQuizCheckUP As Boolean = PlayHandDirection = "D"
                If EastQuizCheckUP = True Then
                    Dim EastHasHiFirstLead As Boolean = EastHeartStartAt = EastHeartEndAt
                    If EastHasHiFirstLead = True Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastHeartEndAt
                    GoTo SeeIfPlayAbleEastHearts2NdLoop
                End If
                ' Enters the up loop after its anchor step; with nothing above the anchor, the
                ' anchor is led.
                ef = ef + 1
                Dim EastCountLo As Boolean = ef <= EastHeartEndAt
                If EastCountLo = False Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastHearts2stLoop
            End If

            ' Without the ace, "D" searches downward from EastHeartEndAt and "U" upward from the
            ' first heart slot.
            Dim EastQuizCheckLo As Boolean = PlayHandDirection = "D"
            If EastQuizCheckLo = True Then
                ef = EastHeartEndAt
                GoTo SeeIfPlayAbleEastHearts2NdLoop
            End If

            ' One leading "P" slot holding 1 is stepped over before the upward search.
            Dim EastCheckFiller As Boolean = EastHandDiscard(ef) = "P"
            If EastCheckFiller = True Then
                Dim EastThereIsSpaces As Boolean = SortedEastHandValue(ef) = 1
                If EastThereIsSpaces = True Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleEastHearts2stLoop:

            ' The first live heart becomes the anchor, and the next live one settles the lead, so
            ' only the first two live hearts are compared.
            Dim EastHeartsNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastHeartsNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastHearts2stLoop:
            ef = ef + 1

            Dim NotDone2ndLoopUpAce As Boolean = ef <= EastHeartEndAt
            ' Running past EastHeartEndAt without a second live heart returns -1.
            If NotDone2ndLoopUpAce = False Then Exit Sub

CheckEastHearts2stLoop:
            Dim DiscardFound As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFound = True Then
                GoTo NextEastHearts2stLoop
            End If
            Dim MoveOnFound As Boolean = EastHiAceAt = -1
            If MoveOnFound = True Then
                GoTo SeeIfPlayAbleEastHearts2stLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokers As Boolean = Jokers = "Y"
            If WeJokers = True Then
                HiLo = "E"
                AceLoc = "H"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "H"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' A gap count above 1, or MyJoker set, leads the later heart; otherwise the anchor is
            ' led.
            Dim GapBeforeBreakingSevenSet As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSet = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

            '**************************************************************************************
            '****                                 DOWN LOOP                                        ****
            '**************************************************************************************
SeeIfPlayAbleEastHearts2NdLoop:

            ' From the end, the first live heart is the anchor; later live hearts become FromCard
            ' for the comparison.
            Dim EastHeartNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastHeartNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' A 0 or 1 anchor with the scan on the last slot compares the last heart with
                    ' the anchor directly.
                    Dim EastTopIsFiller As Boolean = (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastHeartEndAt
                    If EastTopIsFiller = True Then
                        GoTo CheckEastHeart2NdLoopDOWN
                    End If
                    FromCard = ef
                End If
            End If

NextEastHeart2NdLoopDOWN:
            ef = ef - 1

            Dim NotDoneingfirstLoopUpJUS9 As Boolean = ef >= EastHeartStartAt
            ' Passing EastHeartStartAt without a second live heart returns -1.
            If NotDoneingfirstLoopUpJUS9 = False Then Exit Sub

CheckEastHeart2NdLoopDOWN:
            Dim DiscardFoundDown As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFoundDown = True Then
                GoTo NextEastHeart2NdLoopDOWN
            End If
            Dim MoveOnFoundDown As Boolean = EastHiAceAt = -1
            If MoveOnFoundDown = True Then
                GoTo SeeIfPlayAbleEastHearts2NdLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokersDown As Boolean = Jokers = "Y"
            If WeJokersDown = True Then
                HiLo = "E"
                AceLoc = "H"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "H"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            Dim GapBeforeBreakingSevenSetDown As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSetDown = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        Dim CheckClubs As Boolean = CheckSuit = "C"
        If CheckClubs = True Then

            ' True unless East is declarer with clubs as trump; only then do the club trump-count
            ' checks run.
            Dim EastHasItAllClubs As Boolean = WinningBidder <> "E" Or PlayTrumpSuit <> "C"
            If EastHasItAllClubs = True Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Club or Lo Club

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                Dim EastHasLosingClub As Boolean = (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnClubs = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnClubs = "Y")
                If EastHasLosingClub = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim EastIssuesALead As Boolean = EastTotalClubCount <= (PlayRemainingTrumpCount - EastTotalClubCount) And EastTotalClubCount = 1
                ' Singleton club with at least one trump outside East's hand returns -1.
                If EastIssuesALead = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim IssueCheck As Boolean = EastTotalClubCount = (PlayRemainingTrumpCount - EastTotalClubCount) And PlayRound > 2
                ' Even split after the second round; the exit inside needs West and one of North
                ' or South to be out of trump or to have discarded on clubs.
                If IssueCheck = True Then

                    Dim EastIssuance As Boolean = (WestOutOfTrump = "Y" Or WestHasDiscardedOnClubs = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnClubs = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnClubs = "Y"))
                    If EastIssuance = True Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                Dim EastCanDropAnAceOrKingClub As Boolean = EastTotalClubCount - 1 = (PlayRemainingTrumpCount - EastTotalClubCount)
                ' One more trump in East's hand than outside it; only 2 against 1 is handled, and
                ' it always exits.
                If EastCanDropAnAceOrKingClub = True Then

                    '****** KING GAMES CLUBS *******
                    Dim TrumpsRemaining As Boolean = EastTotalClubCount - 1 = 1
                    If TrumpsRemaining = True Then
                        Dim PlayClubsHigh As Boolean = PlayHandDirection = "D"
                        If PlayClubsHigh = True Then

                            Dim DropEastHighLeft As Boolean = EastLowestRemainingClubValue = PlayLowestRemainingClubValue
                            If DropEastHighLeft = True Then
                                PlayThisCard = EastLowestRemainingClubValue
                                Exit Sub
                            End If

                        End If
                        Dim PlayUp As Boolean = PlayHandDirection = "U"
                        If PlayUp = True Then

                            Dim DropEastLowLeft As Boolean = EastHighestRemainingClubValue = PlayHighestRemainingClubValue
                            If DropEastLowLeft = True Then
                                PlayThisCard = EastHighestRemainingClubValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingGames As Boolean = PlayRemainingTrumpCount - EastTotalClubCount = 1 And PlayTrumpSuit = "C"
                ' One club trump outside East's hand; East holds 0 or at least 3 by now, and the
                ' block returns -1 unless the matching card is East's.
                If KingGames = True Then

                    '****** KING GAMES CLUBS *******
                    Dim PlayClubsHigh As Boolean = PlayHandDirection = "D"
                    If PlayClubsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingClubValue = DeclarerLowestRemainingClubValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES CLUBS *******
                    Dim PlayClubsLo As Boolean = PlayHandDirection = "U"
                    If PlayClubsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingClubValue = DeclarerHighestRemainingClubValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim EastHasTwoClubsLeft As Boolean = PlayRemainingTrumpCount - EastTotalClubCount = 2 And PlayTrumpSuit = "C" And EastTotalClubCount >= 3
                ' Two club trumps outside and at least 3 in East's hand; the block returns whether
                ' or not a card was chosen.
                If EastHasTwoClubsLeft = True Then

                    '****** KING GAMES CLUBS *******
                    Dim PlayClubsHigh As Boolean = PlayHandDirection = "D"
                    If PlayClubsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingClubValue = DeclarerLowestRemainingClubValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES CLUBS *******
                    Dim PlayClubsLo As Boolean = PlayHandDirection = "U"
                    If PlayClubsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingClubValue = DeclarerHighestRemainingClubValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingAndAce As Boolean = PlayRemainingTrumpCount - EastTotalClubCount = 0 And PlayTrumpSuit = "C"
                ' East holds every club left; the routine returns -1.
                If KingAndAce = True Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastClubStartAt
            ' Joker rules apply only when clubs are trump in a trump contract; otherwise MyJoker
            ' stays 0.
            Dim MustTrump As Boolean = CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N"
            If MustTrump = True Then
            Else
                Dim NoJokersLeft As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                If NoJokersLeft = True Then
                Else
                    Dim BigJokerBoss As Boolean = DeclarerBigJoker = "Y"
                    If BigJokerBoss = True Then
                        Dim EastHas2Jokers As Boolean = EastBigJoker = "Y" And EastSmallJoker = "Y"
                        If EastHas2Jokers = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim EastHasHiJoker As Boolean = EastBigJoker = "Y" And EastSmallJoker = ""
                        If EastHasHiJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasHiJoker9 As Boolean = DeclarerBigJoker = "Y" And EastSmallJoker = "Y"
                        If DeclarerHasHiJoker9 = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' Setting MyJoker makes the gap test always lead the second live club.
                        Dim DeclarerHasLoOrNoJoker As Boolean = DeclarerSmallJoker = "" And EastClubsAce = ""
                        If DeclarerHasLoOrNoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyClubsJoker
                        End If
                        Dim DeclarerHasLoAndNoJoker As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                        If DeclarerHasLoAndNoJoker = True Then
                            MyJoker = 2
                            GoTo EastFoundMyClubsJoker
                        End If
                    End If
                    Dim HiJokerBossGoes As Boolean = DeclarerBigJoker = ""
                    If HiJokerBossGoes = True Then
                        Dim EastHasLoJoker As Boolean = EastSmallJoker = "Y"
                        If EastHasLoJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasLoJoker As Boolean = DeclarerSmallJoker = "Y"
                        If DeclarerHasLoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyClubsJoker
                        End If
                    End If
                End If
            End If
EastFoundMyClubsJoker:
            ' Up to two leading "P" slots holding 0 are stepped over and counted.
            Dim CheckingDiscard As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            Dim CheckingDiscard2 As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard2 = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' With the club ace the anchor is the slot after the skipped zeros, and two skipped
            ' zeros lead the next card at once.
            Dim EastQualifiesToAnswerForClubsANW As Boolean = EastClubsAce = "Y"
            If EastQualifiesToAnswerForClubsANW = True Then
                Dim EastHasLoGapTop As Boolean = DiscardCount = 2
                If EastHasLoGapTop = True Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                Dim EastQuizCheckUP As Boolean = PlayHandDirection = "D"
                If EastQuizCheckUP = True Then
                    Dim EastHasHiFirstLead As Boolean = EastClubStartAt = EastClubEndAt
                    If EastHasHiFirstLead = True Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastClubEndAt
                    GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
                End If
                ' Enters the up loop after its anchor step; with nothing above the anchor, the
                ' anchor is led.
                ef = ef + 1
                Dim EastCountLo As Boolean = ef <= EastClubEndAt
                If EastCountLo = False Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastClubs2stLoop
            End If

            ' Without the ace, "D" searches downward from EastClubEndAt and "U" upward from the
            ' first club slot.
            Dim EastQuizCheckLo As Boolean = PlayHandDirection = "D"
            If EastQuizCheckLo = True Then
                ef = EastClubEndAt
                GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
            End If

            ' One leading "P" slot holding 1 is stepped over before the upward search.
            Dim EastCheckFiller As Boolean = EastHandDiscard(ef) = "P"
            If EastCheckFiller = True Then
                Dim EastThereIsSpaces As Boolean = SortedEastHandValue(ef) = 1
                If EastThereIsSpaces = True Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleClubs2stLoop:

            ' The first live club becomes the anchor, and the next live one settles the lead.
            Dim EastClubsNotDiscardedUp As Boolean = EastHandDiscard(ef) <> "P"
            If EastClubsNotDiscardedUp = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If
NextEastClubs2stLoop:
            ef = ef + 1

            Dim NotDoneingfirstLooInterval As Boolean = ef <= EastClubEndAt
            ' Running past EastClubEndAt without a second live club returns -1.
            If NotDoneingfirstLooInterval = False Then Exit Sub

CheckEastClubs2stLoop:
            Dim DiscardFound As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFound = True Then
                GoTo NextEastClubs2stLoop
            End If
            Dim MoveOnFound As Boolean = EastHiAceAt = -1
            If MoveOnFound = True Then
                GoTo SeeIfPlayAbleClubs2stLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokers As Boolean = Jokers = "Y"
            If WeJokers = True Then
                HiLo = "E"
                AceLoc = "C"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "C"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' A gap count above 1, or MyJoker set, leads the later club; otherwise the anchor is
            ' led.
            Dim GapBeforeBreakingSevenSet As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSet = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

            '**************************************************************************************
            '****                                 DOWN LOOP                                        ****
            '**************************************************************************************
SeeIfPlayAbleClubs2NDLoopDownLoop:

            ' From the end, the first live club is the anchor; later live clubs become FromCard.
            Dim EastClubsNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastClubsNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' A 0 or 1 anchor with the scan on the last slot compares the last club with
                    ' the anchor directly.
                    Dim EastTopIsFiller As Boolean = (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastClubEndAt
                    If EastTopIsFiller = True Then
                        GoTo CheckEastClubs2NDLoopDownLoop
                    End If
                    FromCard = ef
                End If
            End If
NextEastClubs2NDLoopDownLoop:
            ef = ef - 1
            Dim NotDoneingfirstLoop As Boolean = ef >= EastClubStartAt
            ' Passing EastClubStartAt without a second live club returns -1.
            If NotDoneingfirstLoop = False Then Exit Sub

CheckEastClubs2NDLoopDownLoop:
            Dim DiscardFoundDown As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFoundDown = True Then
                GoTo NextEastClubs2NDLoopDownLoop
            End If
            Dim EastMoveOnFound As Boolean = EastHiAceAt = -1
            If EastMoveOnFound = True Then
                GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokersDown As Boolean = Jokers = "Y"
            If WeJokersDown = True Then
                HiLo = "E"
                AceLoc = "C"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "C"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            Dim GapBeforeBreakingSevenSetDown As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSetDown = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        Dim CheckDiamonds As Boolean = CheckSuit = "D"
        ' Any CheckSuit other than "S", "H", "C" or "D" ends here with PlayThisCard still -1,
        ' since the short-suit block exits whenever it picks a card.
        If CheckDiamonds = False Then
            Exit Sub
        Else

            ' True unless East is declarer with diamonds as trump; only then do the diamond
            ' trump-count checks run.
            Dim EastHasItAllDiamonds As Boolean = WinningBidder <> "E" Or PlayTrumpSuit <> "D"
            If EastHasItAllDiamonds = True Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Diamond or Lo Diamond

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                Dim EastHasLosingDiamond As Boolean = (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnDiamonds = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnDiamonds = "Y")
                If EastHasLosingDiamond = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim EastIssuesALead As Boolean = EastTotalDiamondCount <= (PlayRemainingTrumpCount - EastTotalDiamondCount) And EastTotalDiamondCount = 1
                ' Singleton diamond with at least one trump outside East's hand returns -1.
                If EastIssuesALead = True Then Exit Sub

                '****************************************************
                '****************************************************
                Dim IssueCheck As Boolean = EastTotalDiamondCount = (PlayRemainingTrumpCount - EastTotalDiamondCount) And PlayRound > 2
                ' Even split after the second round; the exit inside needs West and one of North
                ' or South to be out of trump or to have discarded on diamonds.
                If IssueCheck = True Then

                    Dim EastIssuance As Boolean = (WestOutOfTrump = "Y" Or WestHasDiscardedOnDiamonds = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnDiamonds = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnDiamonds = "Y"))
                    If EastIssuance = True Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                Dim EastCanDropAnAceOrKingDiamonds As Boolean = EastTotalDiamondCount - 1 = (PlayRemainingTrumpCount - EastTotalDiamondCount)
                ' One more trump in East's hand than outside it; only 2 against 1 is handled, and
                ' it always exits.
                If EastCanDropAnAceOrKingDiamonds = True Then

                    '****** KING GAMES DIAMONDS *******
                    Dim TrumpsRemaining As Boolean = EastTotalDiamondCount - 1 = 1
                    If TrumpsRemaining = True Then
                        Dim PlayDiamondsHigh As Boolean = PlayHandDirection = "D"
                        If PlayDiamondsHigh = True Then

                            Dim DropEastHighLeft As Boolean = EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue
                            If DropEastHighLeft = True Then
                                PlayThisCard = EastLowestRemainingDiamondValue
                                Exit Sub
                            End If

                        End If
                        Dim PlayUp As Boolean = PlayHandDirection = "U"
                        If PlayUp = True Then

                            Dim DropEastLowLeft As Boolean = EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue
                            If DropEastLowLeft = True Then
                                PlayThisCard = EastHighestRemainingDiamondValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingGames As Boolean = PlayRemainingTrumpCount - EastTotalDiamondCount = 1 And PlayTrumpSuit = "D"
                ' One diamond trump outside East's hand; East holds 0 or at least 3 by now, and
                ' the block returns -1 unless the matching card is East's.
                If KingGames = True Then

                    '****** KING GAMES DIAMONDS *******
                    Dim PlayDiamondsHigh As Boolean = PlayHandDirection = "D"
                    If PlayDiamondsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES DIAMONDS *******
                    Dim PlayDiamondsLo As Boolean = PlayHandDirection = "U"
                    If PlayDiamondsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim EastHasTwoDiamondsLeft As Boolean = PlayRemainingTrumpCount - EastTotalDiamondCount = 2 And PlayTrumpSuit = "D" And EastTotalDiamondCount >= 3
                ' Two diamond trumps outside and at least 3 in East's hand; the block returns
                ' whether or not a card was chosen.
                If EastHasTwoDiamondsLeft = True Then

                    '****** KING GAMES DIAMONDS *******
                    Dim PlayDiamondsHigh As Boolean = PlayHandDirection = "D"
                    If PlayDiamondsHigh = True Then

                        Dim GameEastHasPlayLo As Boolean = EastLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue
                        If GameEastHasPlayLo = True Then
                            PlayThisCard = DeclarerLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES DIAMONDS *******
                    Dim PlayDiamondsLo As Boolean = PlayHandDirection = "U"
                    If PlayDiamondsLo = True Then

                        Dim GameEastHasPlayHi As Boolean = EastHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue
                        If GameEastHasPlayHi = True Then
                            PlayThisCard = DeclarerHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                Dim KingAndAce As Boolean = PlayRemainingTrumpCount - EastTotalDiamondCount = 0 And PlayTrumpSuit = "D"
                ' East holds every diamond left; the routine returns -1.
                If KingAndAce = True Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastDiamondStartAt
            ' Joker rules apply only when diamonds are trump in a trump contract; otherwise
            ' MyJoker stays 0.
            Dim MustTrump As Boolean = CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N"
            If MustTrump = True Then
            Else
                Dim NoJokersLeft As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                If NoJokersLeft = True Then
                Else
                    Dim BigJokerBoss As Boolean = DeclarerBigJoker = "Y"
                    If BigJokerBoss = True Then
                        Dim EastHas2Jokers As Boolean = EastBigJoker = "Y" And EastSmallJoker = "Y"
                        If EastHas2Jokers = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim EastHasHiJoker As Boolean = EastBigJoker = "Y" And EastSmallJoker = ""
                        If EastHasHiJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasHiJoker9 As Boolean = DeclarerBigJoker = "Y" And EastSmallJoker = "Y"
                        If DeclarerHasHiJoker9 = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' Setting MyJoker makes the gap test always lead the second live diamond.
                        Dim DeclarerHasLoOrNoJoker As Boolean = DeclarerSmallJoker = "" And EastDiamondsAce = ""
                        If DeclarerHasLoOrNoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyDiamondsJoker
                        End If
                        Dim DeclarerHasLoAndNoJoker As Boolean = DeclarerBigJoker = "" And DeclarerSmallJoker = ""
                        If DeclarerHasLoAndNoJoker = True Then
                            MyJoker = 2
                            GoTo EastFoundMyDiamondsJoker
                        End If
                    End If
                    Dim HiJokerBossGoes As Boolean = DeclarerBigJoker = ""
                    If HiJokerBossGoes = True Then
                        Dim EastHasLoJoker As Boolean = EastSmallJoker = "Y"
                        If EastHasLoJoker = True Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        Dim DeclarerHasLoJoker As Boolean = DeclarerSmallJoker = "Y"
                        If DeclarerHasLoJoker = True Then
                            MyJoker = 1
                            GoTo EastFoundMyDiamondsJoker
                        End If
                    End If
                End If
            End If

EastFoundMyDiamondsJoker:
            ' Up to two leading "P" slots holding 0 are stepped over and counted.
            Dim CheckingDiscard As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            Dim CheckingDiscard2 As Boolean = EastHandDiscard(ef) = "P"
            If CheckingDiscard2 = True Then
                Dim DiscardCount101 As Boolean = SortedEastHandValue(ef) = 0
                If DiscardCount101 = True Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            ' With the diamond ace the anchor is the slot after the skipped zeros, and two skipped
            ' zeros lead the next card at once.
            Dim EastQualifiesToAnswerForDiamondsANW As Boolean = EastDiamondsAce = "Y"
            If EastQualifiesToAnswerForDiamondsANW = True Then
                Dim EastHasLoGapTop As Boolean = DiscardCount = 2
                If EastHasLoGapTop = True Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                Dim EastQuizCheckUP As Boolean = PlayHandDirection = "D"
                If EastQuizCheckUP = True Then
                    Dim EastHasHiFirstLead As Boolean = EastDiamondStartAt = EastDiamondEndAt
                    If EastHasHiFirstLead = True Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastDiamondEndAt
                    GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
                End If
                ' Enters the up loop after its anchor step; with nothing above the anchor, the
                ' anchor is led.
                ef = ef + 1
                Dim EastCountLo As Boolean = ef <= EastDiamondEndAt
                If EastCountLo = False Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastDiamonds2stLoop
            End If

            ' Without the ace, "D" searches downward from EastDiamondEndAt and "U" upward from the
            ' first diamond slot.
            Dim EastQuizCheckLo As Boolean = PlayHandDirection = "D"
            If EastQuizCheckLo = True Then
                ef = EastDiamondEndAt
                GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
            End If

            '****************************************************
            '****************************************************
            Dim EastCheckFiller As Boolean = EastHandDiscard(ef) = "P"
            If EastCheckFiller = True Then
                Dim EastThereIsSpaces As Boolean = SortedEastHandValue(ef) = 1
                If EastThereIsSpaces = True Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleDiamonds2stLoop:
            ' The first live diamond becomes the anchor, and the next live one settles the lead.
            Dim EastDiamondsNotDiscardedUp As Boolean = EastHandDiscard(ef) <> "P"
            If EastDiamondsNotDiscardedUp = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastDiamonds2stLoop:
            ef = ef + 1
            Dim NotDoneingfirstLoop As Boolean = ef <= EastDiamondEndAt
            ' Running past EastDiamondEndAt without a second live diamond returns -1.
            If NotDoneingfirstLoop = False Then Exit Sub

CheckEastDiamonds2stLoop:
            Dim DiscardFound As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFound = True Then
                GoTo NextEastDiamonds2stLoop
            End If
            Dim EastMoveOnFound As Boolean = EastHiAceAt = -1
            If EastMoveOnFound = True Then
                GoTo SeeIfPlayAbleDiamonds2stLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokers As Boolean = Jokers = "Y"
            If WeJokers = True Then
                HiLo = "E"
                AceLoc = "D"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "D"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' A gap count above 1, or MyJoker set, leads the later diamond; otherwise the anchor
            ' is led.
            Dim GapBeforeBreakingSevenSet As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSet = True Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

            '**************************************************************************************
            '****                                 DOWN LOOP                                        ****
            '**************************************************************************************
SeeIfPlayAbleDiamondsDOWNLoop2ndLoop:

            ' From the end, the first live diamond is the anchor; later live diamonds become
            ' FromCard.
            Dim EastDiamondsNotDiscarded As Boolean = EastHandDiscard(ef) <> "P"
            If EastDiamondsNotDiscarded = True Then
                Dim CheckForFirstLoop As Boolean = EastHiAceAt = -1
                If CheckForFirstLoop = True Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' A 0 or 1 anchor with the scan on the last slot compares the last diamond
                    ' with the anchor directly.
                    Dim EastTopIsFiller As Boolean = (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastDiamondEndAt
                    If EastTopIsFiller = True Then
                        GoTo CheckEastDiamondsDOWNLoop2ndLoop
                    End If
                    FromCard = ef
                End If
            End If

NextEastDiamondsDOWNLoop2ndLoop:
            ef = ef - 1

            Dim NotDoneingfirstLoopUpJUS9 As Boolean = ef >= EastDiamondStartAt
            ' Passing EastDiamondStartAt without a second live diamond returns -1.
            If NotDoneingfirstLoopUpJUS9 = False Then Exit Sub

CheckEastDiamondsDOWNLoop2ndLoop:
            Dim DiscardFoundDown As Boolean = EastHandDiscard(ef) = "P"
            If DiscardFoundDown = True Then
                GoTo NextEastDiamondsDOWNLoop2ndLoop
            End If
            Dim EastMoveOnFoundDown As Boolean = EastHiAceAt = -1
            If EastMoveOnFoundDown = True Then
                GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
            End If

            DataVariables.Answer = ""
            Dim WeJokersDown As Boolean = Jokers = "Y"
            If WeJokersDown = True Then
                HiLo = "E"
                AceLoc = "D"
                Call SharedCodewithJokers.CheckGapCountWithJokers(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                HiLo = "E"
                AceLoc = "D"
                Call SharedCode.CheckGapCount(HiLo, AceLoc, SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' No Exit Sub is needed here, since both branches run straight to the end of the
            ' routine.
            Dim GapBeforeBreakingSevenSetDown As Boolean = GapCount > 1 Or MyJoker >= 1
            If GapBeforeBreakingSevenSetDown = True Then
                PlayThisCard = SortedEastHandValue(ef)
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
            End If
        End If

    End Sub 'EastFindMyLead
End Module
