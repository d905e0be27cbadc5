' Chooses the card East leads and returns its value through PlayThisCard, or -1 when no lead is
' chosen, working from shared game state: the trump suit, the winning bidder, PlayHandDirection,
' per-suit counts, and East's sorted hand with its played markers. It first tries a short-suit
' lead from one or two cards, which may come from a suit other than CheckSuit, and exits as soon
' as that picks a card. It then enters the section for CheckSuit, where, if East declared in that
' trump suit, a run of trump-count tests may exit early with or without a card. Otherwise it walks
' East's slots for the suit upward from the start slot or downward from the end slot, and leads
' either the first unplayed card found or the next one, depending on GapCount as it stands after a
' call to CheckGapCount or CheckGapCountWithJokers. Every path through a CheckSuit section ends
' the routine, so at most one suit section runs per call.
Partial Module EastSharedCode

    Public Sub EastFindMyLead(ByRef CheckSuit As String, ByRef PlayThisCard As Integer)

        ' Slot index into SortedEastHandValue and EastHandDiscard. Each suit section sets it to
        ' that suit's start slot, and the walks move it one slot at a time until they pass the
        ' suit's end slot or start slot.
        Dim ef As Integer = 0
        ' Anchor slot for the lead search. It stays -1 until the first unplayed card is recorded,
        ' or it is preset to the current slot after the skips when East holds the ace of
        ' CheckSuit. It is the card led whenever the gap test does not favour the second card
        ' found.
        Dim EastHiAceAt As Integer
        Dim EastLoAceAt As Integer
        ' Joker flag for the gap decision. Only the trump joker tests set it, to 1 or 2, and any
        ' value of 1 or more makes the walks lead the second card found whatever GapCount holds.
        Dim MyJoker As Integer
        Dim Rejoin As Integer
        ' Slot whose value is passed as the first card of each gap call. It equals the anchor in
        ' the upward walk, and in the downward walk it may move off the anchor when the ace path
        ' preset one.
        Dim FromCard As String
        ' Number of leading slots skipped because they are marked P with value 0, from 0 to 2. In
        ' the ace path a count of 2 leads the slot after them without any gap check.
        Dim DiscardCount As Integer
        Dim SouthLoopAt As Integer

        EastLoAceAt = -1
        EastHiAceAt = -1
        Rejoin = -1
        SouthLoopAt = 0

        ' -1 is the no-lead result, and every Exit Sub that does not assign a card leaves this
        ' value for the caller.
        PlayThisCard = -1
        MyJoker = 0
        PlayThisCard = -1
        FromCard = -1
        DiscardCount = 0

        '**********************************************
        '**********************************************
        If NorthOutOfTrump = "Y" And SouthOutOfTrump = "Y" And CheckSuit = PlayTrumpSuit Then
            ' A trump CheckSuit returns -1 here whenever North and South are both out of trump,
            ' before the short-suit leads below get a chance to choose a card.
            Exit Sub
        End If

        '**********************************************
        '**********************************************
        If PlayTrumpSuit = "N" And WinningBidder = "S" Then

            '****************************************
            '****************************************
            If WestFirstCardSuitDiscard = "S" And (EastTotalSpadeCount > 0 And EastTotalSpadeCount <= 2) Then
                ' In a no-trump contract won by South, East leads from the suit West first
                ' discarded whenever East holds one or two cards of it, whatever CheckSuit is.
                ' Only one of the four suit blocks can match, because each one tests a different
                ' WestFirstCardSuitDiscard letter.
                If EastTotalSpadeCount = 2 Then
                    '**** KING, QUEEN ****
                    If PlayHandDirection = "D" Then
                        ' With a doubleton and direction D, East leads its lower card if it equals
                        ' PlayLowestRemainingSpadeValue or PlaySecondLowestRemainingSpadeValue,
                        ' and otherwise its higher card. Example: with those values at 2 and 3 and
                        ' East holding 3 and 9, the first test fails, the second matches and 3 is
                        ' led. Holding 5 and 9 instead, East leads 9.
                        If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                            ' The Play value is assigned here, and the test has just shown it
                            ' equals East's lowest spade, so the card led is East's own.
                            PlayThisCard = PlayLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        If EastLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                            PlayThisCard = PlaySecondLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Neither low test matched, so the higher card goes. Under direction D a
                        ' doubleton always leaves this block with a card.
                        PlayThisCard = EastHighestRemainingSpadeValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    If PlayHandDirection = "U" Then
                        ' Direction U mirrors the D rule from the top. East's higher card is led
                        ' if it equals the highest or second-highest value in play, and otherwise
                        ' East's lower card. Example: with PlayHighestRemainingSpadeValue 12 and
                        ' the second highest 11, East holding 11 and 4 leads 11, while East
                        ' holding 10 and 4 leads 4.
                        If EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                            PlayThisCard = PlayHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        If EastHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                            PlayThisCard = PlaySecondHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        PlayThisCard = EastLowestRemainingSpadeValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                ' A singleton is both East's highest and lowest spade, so both branches lead the
                ' same card. Direction only decides whether a card is chosen at all.
                If EastTotalSpadeCount = 1 Then
                    '**** HI LEAD ****
                    If PlayHandDirection = "D" Then
                        PlayThisCard = EastHighestRemainingSpadeValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        ' A direction other than D or U selects nothing here. Control falls
                        ' through to the later suit tests and the CheckSuit sections with
                        ' PlayThisCard still -1.
                        If PlayHandDirection = "U" Then
                            PlayThisCard = EastLowestRemainingSpadeValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            ' Same rules as the spade block, applied to hearts when West's first discard was a
            ' heart.
            If WestFirstCardSuitDiscard = "H" And (EastTotalHeartCount > 0 And EastTotalHeartCount <= 2) Then
                ' For a heart doubleton under D with PlayLowestRemainingHeartValue 4, East holding
                ' 4 and 10 leads 4 at the first test. If the lowest in play were 2 and the second
                ' lowest 3, neither test would match and East would lead 10.
                If EastTotalHeartCount = 2 Then
                    '**** KING, QUEEN ****
                    If PlayHandDirection = "D" Then
                        If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                            PlayThisCard = PlayLowestRemainingHeartValue
                            Exit Sub
                        End If
                        If EastLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                            PlayThisCard = PlaySecondLowestRemainingHeartValue
                            Exit Sub
                        End If
                        PlayThisCard = EastHighestRemainingHeartValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    If PlayHandDirection = "U" Then
                        ' Under U with PlayHighestRemainingHeartValue 12 and
                        ' PlaySecondHighestRemainingHeartValue 10, East holding 10 and 4 fails the
                        ' first test and leads 10 from the second.
                        If EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                            PlayThisCard = PlayHighestRemainingHeartValue
                            Exit Sub
                        End If
                        If EastHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                            PlayThisCard = PlaySecondHighestRemainingHeartValue
                            Exit Sub
                        End If
                        ' Reached only under U when neither top test matched, so East's lower
                        ' heart is led and the routine ends.
                        PlayThisCard = EastLowestRemainingHeartValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                If EastTotalHeartCount = 1 Then
                    '**** HI LEAD ****
                    If PlayHandDirection = "D" Then
                        ' A single heart is led outright under D. It is the same value the U
                        ' branch would give, because one card is both East's highest and lowest
                        ' heart.
                        PlayThisCard = EastHighestRemainingHeartValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        If PlayHandDirection = "U" Then
                            PlayThisCard = EastLowestRemainingHeartValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            ' Same rules as the spade block, applied to clubs when West's first discard was a
            ' club.
            If WestFirstCardSuitDiscard = "C" And (EastTotalClubCount > 0 And EastTotalClubCount <= 2) Then
                ' A club doubleton under a direction other than D or U matches neither branch, and
                ' the count-of-one test below cannot match either. Control therefore leaves this
                ' block without a card and moves on to the diamond test and the CheckSuit
                ' sections.
                If EastTotalClubCount = 2 Then
                    '**** KING, QUEEN ****
                    If PlayHandDirection = "D" Then
                        ' For example, PlayLowestRemainingClubValue 5 with East holding 5 and 8
                        ' under D leads 5 from this first test.
                        If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                            PlayThisCard = PlayLowestRemainingClubValue
                            Exit Sub
                        End If
                        If EastLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                            PlayThisCard = PlaySecondLowestRemainingClubValue
                            Exit Sub
                        End If
                        ' Reached only under D. East's higher club is the fallback when its lower
                        ' one is neither the lowest nor the second lowest value in play.
                        PlayThisCard = EastHighestRemainingClubValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    If PlayHandDirection = "U" Then
                        ' Under U the comparison uses the top of the suit. East holding 11 when
                        ' PlaySecondHighestRemainingClubValue is 11 leads it from the test after
                        ' this one.
                        If EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                            PlayThisCard = PlayHighestRemainingClubValue
                            Exit Sub
                        End If
                        If EastHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                            PlayThisCard = PlaySecondHighestRemainingClubValue
                            Exit Sub
                        End If
                        PlayThisCard = EastLowestRemainingClubValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                If EastTotalClubCount = 1 Then
                    '**** HI LEAD ****
                    If PlayHandDirection = "D" Then
                        PlayThisCard = EastHighestRemainingClubValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        ' Any direction other than D or U leaves a singleton club unled here, and
                        ' control moves on.
                        If PlayHandDirection = "U" Then
                            PlayThisCard = EastLowestRemainingClubValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
            '****************************************
            '****************************************
            ' Same rules as the spade block, applied to diamonds when West's first discard was a
            ' diamond.
            If WestFirstCardSuitDiscard = "D" And (EastTotalDiamondCount > 0 And EastTotalDiamondCount <= 2) Then
                ' This is a diamond doubleton from West's first-discarded suit. As in the other
                ' three blocks, direction D or U always ends the routine with one card from the
                ' pair.
                If EastTotalDiamondCount = 2 Then
                    '**** KING, QUEEN ****
                    If PlayHandDirection = "D" Then
                        ' Example: with PlayLowestRemainingDiamondValue 3, the second lowest 6,
                        ' and East holding 6 and 13 under D, the first test fails, the second
                        ' matches and 6 is led.
                        If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                            PlayThisCard = PlayLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        If EastLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                            PlayThisCard = PlaySecondLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        PlayThisCard = EastHighestRemainingDiamondValue
                        Exit Sub
                    End If
                    '**** 5, 4 ****
                    If PlayHandDirection = "U" Then
                        ' Example under U: with PlayHighestRemainingDiamondValue 13 and East
                        ' holding 13 and 2, East leads 13 from this first test.
                        If EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                            PlayThisCard = PlayHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        If EastHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                            PlayThisCard = PlaySecondHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        ' East's lower diamond is led when its higher one matches neither of the
                        ' top two values in play.
                        PlayThisCard = EastLowestRemainingDiamondValue
                        Exit Sub
                    End If
                End If
                '****************************************
                '****************************************
                If EastTotalDiamondCount = 1 Then
                    '**** HI LEAD ****
                    If PlayHandDirection = "D" Then
                        PlayThisCard = EastHighestRemainingDiamondValue
                        Exit Sub
                        '**** LO LEAD ****
                    Else
                        ' A singleton diamond under a direction other than D or U falls through to
                        ' the CheckSuit sections.
                        If PlayHandDirection = "U" Then
                            PlayThisCard = EastLowestRemainingDiamondValue
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Else
            '*******************************************************************************************
            '*******************************************************************************************
            ' This branch runs when East is declarer. Each suit test below also requires that suit to
            ' be trump, so in a no-trump contract none of them can match and control falls through
            ' to the CheckSuit sections.
            If WinningBidder = "E" Then

                '****************************************
                '****************************************
                ' East declares with spades as trump and holds one or two of them. The lead rules
                ' are the same as in the short-suit block above.
                If PlayTrumpSuit = "S" And (EastTotalSpadeCount > 0 And EastTotalSpadeCount <= 2) Then
                    ' With East declaring and spades trump, this block looks at East's trump
                    ' length instead of West's first discard. With one or two trumps, East leads
                    ' one of them even when CheckSuit names another suit.
                    If EastTotalSpadeCount = 2 Then
                        '**** KING, QUEEN ****
                        If PlayHandDirection = "D" Then
                            ' Example: with PlayLowestRemainingSpadeValue 2 and
                            ' PlaySecondLowestRemainingSpadeValue 6, East holding 6 and 9 under D
                            ' leads 6 from the second test. Holding 7 and 9, East leads 9.
                            If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                                PlayThisCard = PlayLowestRemainingSpadeValue
                                Exit Sub
                            End If
                            If EastLowestRemainingSpadeValue = PlaySecondLowestRemainingSpadeValue Then
                                PlayThisCard = PlaySecondLowestRemainingSpadeValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        If PlayHandDirection = "U" Then
                            ' Under U, East leads its higher spade when it equals the highest
                            ' value in play, for instance 12 against 12. Holding 10 and 3 with the
                            ' top two values at 12 and 11, East leads 3.
                            If EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                                PlayThisCard = PlayHighestRemainingSpadeValue
                                Exit Sub
                            End If
                            If EastHighestRemainingSpadeValue = PlaySecondHighestRemainingSpadeValue Then
                                PlayThisCard = PlaySecondHighestRemainingSpadeValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingSpadeValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    If EastTotalSpadeCount = 1 Then
                        '**** HI LEAD ****
                        If PlayHandDirection = "D" Then
                            PlayThisCard = EastHighestRemainingSpadeValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            ' With a singleton trump and a direction other than D or U, nothing is
                            ' chosen, and the CheckSuit section runs next.
                            If PlayHandDirection = "U" Then
                                PlayThisCard = EastLowestRemainingSpadeValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                ' East declares with hearts as trump and holds one or two; same rules as the spade
                ' case.
                If PlayTrumpSuit = "H" And (EastTotalHeartCount > 0 And EastTotalHeartCount <= 2) Then
                    ' The same short-trump rule applies to hearts. The match is on PlayTrumpSuit,
                    ' so at most one of these four blocks can apply to a given contract.
                    If EastTotalHeartCount = 2 Then
                        '**** KING, QUEEN ****
                        If PlayHandDirection = "D" Then
                            ' Example under D: with PlayLowestRemainingHeartValue 3 and East
                            ' holding 3 and 7, East leads 3 immediately.
                            If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                                PlayThisCard = PlayLowestRemainingHeartValue
                                Exit Sub
                            End If
                            If EastLowestRemainingHeartValue = PlaySecondLowestRemainingHeartValue Then
                                PlayThisCard = PlaySecondLowestRemainingHeartValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingHeartValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        If PlayHandDirection = "U" Then
                            ' Example under U: with PlayHighestRemainingHeartValue 12,
                            ' PlaySecondHighestRemainingHeartValue 9, and East holding 9 and 5,
                            ' the first test fails and the next one leads 9.
                            If EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                                PlayThisCard = PlayHighestRemainingHeartValue
                                Exit Sub
                            End If
                            If EastHighestRemainingHeartValue = PlaySecondHighestRemainingHeartValue Then
                                PlayThisCard = PlaySecondHighestRemainingHeartValue
                                Exit Sub
                            End If
                            PlayThisCard = EastLowestRemainingHeartValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    If EastTotalHeartCount = 1 Then
                        '**** HI LEAD ****
                        If PlayHandDirection = "D" Then
                            PlayThisCard = EastHighestRemainingHeartValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            If PlayHandDirection = "U" Then
                                PlayThisCard = EastLowestRemainingHeartValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                ' East declares with clubs as trump and holds one or two; same rules as the spade
                ' case.
                If PlayTrumpSuit = "C" And (EastTotalClubCount > 0 And EastTotalClubCount <= 2) Then
                    ' With clubs trump and East holding one or two clubs, East leads a club here
                    ' under D or U and ignores CheckSuit.
                    If EastTotalClubCount = 2 Then
                        '**** KING, QUEEN ****
                        If PlayHandDirection = "D" Then
                            If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                                PlayThisCard = PlayLowestRemainingClubValue
                                Exit Sub
                            End If
                            If EastLowestRemainingClubValue = PlaySecondLowestRemainingClubValue Then
                                PlayThisCard = PlaySecondLowestRemainingClubValue
                                Exit Sub
                            End If
                            ' Under D, East's higher club is the fallback lead once its lower club
                            ' has matched neither low value in play.
                            PlayThisCard = EastHighestRemainingClubValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        If PlayHandDirection = "U" Then
                            If EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                                PlayThisCard = PlayHighestRemainingClubValue
                                Exit Sub
                            End If
                            If EastHighestRemainingClubValue = PlaySecondHighestRemainingClubValue Then
                                PlayThisCard = PlaySecondHighestRemainingClubValue
                                Exit Sub
                            End If
                            ' Under U, the lower club goes when the higher one is not among the
                            ' top two values in play.
                            PlayThisCard = EastLowestRemainingClubValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    If EastTotalClubCount = 1 Then
                        '**** HI LEAD ****
                        If PlayHandDirection = "D" Then
                            PlayThisCard = EastHighestRemainingClubValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            If PlayHandDirection = "U" Then
                                PlayThisCard = EastLowestRemainingClubValue
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                '****************************************
                '****************************************
                ' East declares with diamonds as trump and holds one or two; same rules as the
                ' spade case.
                If PlayTrumpSuit = "D" And (EastTotalDiamondCount > 0 And EastTotalDiamondCount <= 2) Then
                    ' With diamonds trump and East holding one or two, a pair under D or U always
                    ' ends the routine here with one of the two cards.
                    If EastTotalDiamondCount = 2 Then
                        '**** KING, QUEEN ****
                        If PlayHandDirection = "D" Then
                            If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                                PlayThisCard = PlayLowestRemainingDiamondValue
                                Exit Sub
                            End If
                            If EastLowestRemainingDiamondValue = PlaySecondLowestRemainingDiamondValue Then
                                PlayThisCard = PlaySecondLowestRemainingDiamondValue
                                Exit Sub
                            End If
                            PlayThisCard = EastHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        '**** 5, 4 ****
                        If PlayHandDirection = "U" Then
                            If EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                                PlayThisCard = PlayHighestRemainingDiamondValue
                                Exit Sub
                            End If
                            If EastHighestRemainingDiamondValue = PlaySecondHighestRemainingDiamondValue Then
                                PlayThisCard = PlaySecondHighestRemainingDiamondValue
                                Exit Sub
                            End If
                            ' Under U, the lower diamond is led when the higher one matches
                            ' neither of the top two values in play.
                            PlayThisCard = EastLowestRemainingDiamondValue
                            Exit Sub
                        End If
                    End If
                    '****************************************
                    '****************************************
                    If EastTotalDiamondCount = 1 Then
                        '**** HI LEAD ****
                        If PlayHandDirection = "D" Then
                            PlayThisCard = EastHighestRemainingDiamondValue
                            Exit Sub
                            '**** LO LEAD ****
                        Else
                            If PlayHandDirection = "U" Then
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
        If CheckSuit = "S" Then

            ' The trump-count tests below apply only when East declared and spades are trump. In
            ' every other case the empty Then sends control straight to the lead search.
            If WinningBidder <> "E" Or PlayTrumpSuit <> "S" Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Spade or Lo Spade

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED
                ' North and South have each either run out of trump or discarded on spades. East
                ' leads nothing here and the routine returns -1.
                If (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnSpades = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnSpades = "Y") Then Exit Sub

                '****************************************************
                '****************************************************
                ' PlayRemainingTrumpCount minus East's count is the number of trumps outside
                ' East's hand. A singleton with at least one trump out returns -1; for example, 4
                ' left with East holding 1 leaves 3 outside.
                If EastTotalSpadeCount <= (PlayRemainingTrumpCount - EastTotalSpadeCount) And EastTotalSpadeCount = 1 Then Exit Sub

                '****************************************************
                '****************************************************
                ' An even split after the second round, for example 6 trumps left with East
                ' holding 3 and the others 3.
                If EastTotalSpadeCount = (PlayRemainingTrumpCount - EastTotalSpadeCount) And PlayRound > 2 Then

                    ' The exit needs West out of trump or discarded on spades, together with at
                    ' least one of North or South; otherwise the later tests still run. Example:
                    ' with 6 left, East holding 3, PlayRound 3, West discarded on spades and North
                    ' out of trump, the routine returns -1.
                    If (WestOutOfTrump = "Y" Or WestHasDiscardedOnSpades = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnSpades = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnSpades = "Y")) Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                ' East holds exactly one more trump than everyone else combined, for example 5
                ' left with East holding 3 and the others 2. Only the 2-against-1 case (3 left) is
                ' handled inside; other splits fall through to the blocks below.
                If EastTotalSpadeCount - 1 = (PlayRemainingTrumpCount - EastTotalSpadeCount) Then
                    '****** KING GAMES SPADES *******
                    If EastTotalSpadeCount - 1 = 1 Then
                        ' With three trumps left and East holding two (2 - 1 = 1 = 3 - 2),
                        ' direction D leads East's lowest spade only when it equals
                        ' PlayLowestRemainingSpadeValue. Direction U makes the same check on the
                        ' highest spade.
                        If PlayHandDirection = "D" Then

                            If EastLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue Then
                                PlayThisCard = EastLowestRemainingSpadeValue
                                Exit Sub
                            End If

                        End If
                        If PlayHandDirection = "U" Then

                            If EastHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue Then
                                PlayThisCard = EastHighestRemainingSpadeValue
                                Exit Sub
                            End If

                        End If
                        ' This exit returns -1 when neither test led a card, so the 2-against-1
                        ' split never reaches the lead search below.
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                ' One trump outside East's hand. Holdings of 1 or 2 have already exited above, so
                ' East reaches this block with 0 or at least 3 spades. The trump test repeats the
                ' one that opened this branch.
                If PlayRemainingTrumpCount - EastTotalSpadeCount = 1 And PlayTrumpSuit = "S" Then

                    '****** KING GAMES SPADES *******
                    If PlayHandDirection = "D" Then

                        ' The comparison is with DeclarerLowestRemainingSpadeValue rather than the
                        ' Play value, and on a match that value is led. Example: 4 left with East
                        ' holding 3 gives 4 - 3 = 1, so this block runs.
                        If EastLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                            PlayThisCard = DeclarerLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        ' Direction D ends the routine here with or without a card. Only a
                        ' direction other than D or U lets control reach the next test.
                        Exit Sub

                    End If

                    '****** KING GAMES SPADES *******
                    If PlayHandDirection = "U" Then

                        ' Under U, the declarer's highest spade is compared instead, and a
                        ' mismatch again returns -1.
                        If EastHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                            PlayThisCard = DeclarerHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' Two trumps outside East's hand and at least 3 in it, for example 5 left with
                ' East holding 3. That split passed the one-more check above without exiting,
                ' because East does not hold exactly 2.
                If PlayRemainingTrumpCount - EastTotalSpadeCount = 2 And PlayTrumpSuit = "S" And EastTotalSpadeCount >= 3 Then

                    '****** KING GAMES SPADES *******
                    If PlayHandDirection = "D" Then

                        ' Example: 6 left with East holding 4 also satisfies 6 - 4 = 2 and 4 >= 3.
                        ' Both directions exit from this block, with a card or without one.
                        If EastLowestRemainingSpadeValue = DeclarerLowestRemainingSpadeValue Then
                            PlayThisCard = DeclarerLowestRemainingSpadeValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES SPADES *******
                    If PlayHandDirection = "U" Then

                        If EastHighestRemainingSpadeValue = DeclarerHighestRemainingSpadeValue Then
                            PlayThisCard = DeclarerHighestRemainingSpadeValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' East holds every trump left. No card is chosen here and the routine returns -1.
                If PlayRemainingTrumpCount - EastTotalSpadeCount = 0 And PlayTrumpSuit = "S" Then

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
            ' The joker tests run only when CheckSuit is trump in a suit contract. Otherwise the
            ' empty Then sends control to FoundMyJoker with MyJoker at 0.
            If CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N" Then
            Else
                ' With neither DeclarerBigJoker nor DeclarerSmallJoker set, the jokers decide
                ' nothing and the search starts at FoundMyJoker.
                If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                Else
                    ' With DeclarerBigJoker at Y, the next three tests between them lead the first
                    ' spade slot at once in two cases: when EastSmallJoker is Y, or when
                    ' EastBigJoker is Y with EastSmallJoker empty. No search is made in either
                    ' case.
                    If DeclarerBigJoker = "Y" Then
                        If EastBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If EastBigJoker = "Y" And EastSmallJoker = "" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' If none of those leads was taken, DeclarerSmallJoker is empty and East
                        ' lacks the spade ace, MyJoker becomes 1. The search will then lead the
                        ' second card it finds.
                        If DeclarerSmallJoker = "" And EastSpadesAce = "" Then
                            MyJoker = 1
                            GoTo FoundMyJoker
                        End If
                        If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                            MyJoker = 2
                            GoTo FoundMyJoker
                        End If
                    End If
                    ' This block acts when DeclarerBigJoker is empty, which after the first test
                    ' means DeclarerSmallJoker is not. A DeclarerBigJoker of Y that matched none
                    ' of the tests above skips this block and reaches FoundMyJoker with MyJoker
                    ' still 0.
                    If DeclarerBigJoker = "" Then
                        ' East holding the small joker leads the first spade slot. Failing that, a
                        ' DeclarerSmallJoker of Y sets MyJoker to 1.
                        If EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerSmallJoker = "Y" Then
                            MyJoker = 1
                            GoTo FoundMyJoker
                        End If
                    End If
                End If
            End If
FoundMyJoker:
            ' Steps past up to two leading slots marked P with value 0 and counts each one in
            ' DiscardCount. The second test sees a new slot only if the first one matched, because
            ' ef moves only on a match. Example: two such slots leave ef at the start slot plus 2
            ' and DiscardCount at 2.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' When East holds the spade ace, the recording step is skipped and the current slot
            ' becomes both the anchor and FromCard before either walk starts.
            If EastSpadesAce = "Y" Then

                ' Both leading slots were skipped, so the slot after them is led straight away
                ' without a gap check.
                If DiscardCount = 2 Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                ' Under direction D, a suit of one slot leads that slot. Otherwise the downward
                ' walk starts at the end slot and compares against the preset anchor.
                If PlayHandDirection = "D" Then
                    If EastSpadeStartAt = EastSpadeEndAt Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastSpadeEndAt
                    GoTo SeeIfPlayAbleSpade2NdLoop
                End If
                ' Other directions move one slot up and jump past the recording step, so the next
                ' unplayed spade is compared with the ace slot. When no slot follows the anchor,
                ' the anchor itself is led.
                ef = ef + 1
                If ef > EastSpadeEndAt Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastSpade2stLoop
            End If

            ' Without the ace, direction D searches down from the end slot, so the anchor becomes
            ' the first unplayed card found from the top of the suit's slots.
            If PlayHandDirection = "D" Then
                ef = EastSpadeEndAt
                GoTo SeeIfPlayAbleSpade2NdLoop
            End If

            ' For the upward walk, a first slot marked P with value 1 is stepped over once before
            ' recording starts.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 1 Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleSpade2stLoop:

            ' Marks the first unplayed slot as the anchor and FromCard. A played slot is passed
            ' over and the walk moves on.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastSpade2stLoop:
            ef = ef + 1

            ' Passing the suit's end slot before a second unplayed card turns up returns -1. A
            ' suit with only one unplayed card therefore leads nothing from this walk.
            If ef > EastSpadeEndAt Then Exit Sub

CheckEastSpade2stLoop:
            ' Played slots are skipped. Once an anchor exists, the next unplayed slot goes
            ' straight to the gap check, so the walk compares at most two cards.
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastSpade2stLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleSpade2stLoop
            End If

            ' Every gap call in this routine passes "E" first and the suit letter second.
            DataVariables.Answer = ""
            ' Answer is cleared before the call, and the decision below reads the shared GapCount
            ' once the call returns. The joker-aware version is used when Jokers is Y.
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "S", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "S", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' A gap above 1, or any MyJoker, leads the second card; otherwise the anchor is led.
            ' Example: with anchor value 12 and next unplayed value 9, a GapCount of 2 leads 9,
            ' while a GapCount of 1 leads 12.
            If GapCount > 1 Or MyJoker >= 1 Then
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

            ' This is the downward counterpart of the recording step. Without a preset anchor, the
            ' first unplayed slot from the top becomes the anchor and FromCard.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' When the preset anchor's value is 0 or 1 and the walk is still at the end
                    ' slot, FromCard stays on the anchor and control jumps to the gap check for
                    ' the end slot. The end card is then compared with the anchor rather than with
                    ' the next card down.
                    If (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastSpadeEndAt Then
                        GoTo CheckEastSpade2NdLoopDOWN
                    End If
                    FromCard = ef
                End If
            End If

NextEastSpade2NdLoopDOWN:
            ef = ef - 1

            ' Walking below the suit's start slot without finding a second unplayed card returns
            ' -1.
            If ef < EastSpadeStartAt Then Exit Sub

CheckEastSpade2NdLoopDOWN:
            ' Played slots are passed over on the way down, exactly as in the upward walk.
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastSpade2NdLoopDOWN
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleSpade2NdLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "S", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "S", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' This is the same choice as in the upward walk: the next unplayed slot below is led
            ' when the gap exceeds 1 or MyJoker is set, and otherwise the anchor.
            If GapCount > 1 Or MyJoker >= 1 Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        If CheckSuit = "H" Then

            ' Only East declaring with hearts as trump runs the checks below. Every other case
            ' goes straight to the heart lead search.
            If WinningBidder <> "E" Or PlayTrumpSuit <> "H" Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Heart or Lo Heart

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                If (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnHearts = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnHearts = "Y") Then Exit Sub

                '****************************************************
                '****************************************************
                ' Singleton heart with at least one trump outside East's hand returns -1; 4 left
                ' with East holding 1 leaves 3 outside.
                If EastTotalHeartCount <= (PlayRemainingTrumpCount - EastTotalHeartCount) And EastTotalHeartCount = 1 Then Exit Sub

                '****************************************************
                '****************************************************
                ' Even split after the second round, for example 6 left, 3 each; the exit inside
                ' also needs West and one of North or South out of trump or discarded on hearts.
                If EastTotalHeartCount = (PlayRemainingTrumpCount - EastTotalHeartCount) And PlayRound > 2 Then

                    ' Example: with 6 left, East holding 3, PlayRound 4, West out of trump and
                    ' South discarded on hearts, the routine returns -1. With neither West flag
                    ' set, the tests go on.
                    If (WestOutOfTrump = "Y" Or WestHasDiscardedOnHearts = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnHearts = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnHearts = "Y")) Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                ' One more trump in East's hand than outside it. Only 2 against 1 (3 left) is
                ' handled here, and that case always exits, card or not; 3 against 2 falls
                ' through.
                If EastTotalHeartCount - 1 = (PlayRemainingTrumpCount - EastTotalHeartCount) Then

                    '****** KING GAMES HEARTS *******
                    If EastTotalHeartCount - 1 = 1 Then
                        ' Example: 3 hearts left with East holding 2. Under D the lead is East's
                        ' lowest heart, and only if it equals PlayLowestRemainingHeartValue.
                        If PlayHandDirection = "D" Then

                            If EastLowestRemainingHeartValue = PlayLowestRemainingHeartValue Then
                                PlayThisCard = EastLowestRemainingHeartValue
                                Exit Sub
                            End If

                        End If
                        If PlayHandDirection = "U" Then

                            If EastHighestRemainingHeartValue = PlayHighestRemainingHeartValue Then
                                PlayThisCard = EastHighestRemainingHeartValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                ' One heart trump outside East's hand. Holdings of 1 or 2 have already exited, so
                ' East holds 0 or at least 3 here, and the block returns -1 unless the matching
                ' card is East's.
                If PlayRemainingTrumpCount - EastTotalHeartCount = 1 And PlayTrumpSuit = "H" Then

                    '****** KING GAMES HEARTS *******
                    If PlayHandDirection = "D" Then

                        ' Example: 5 left with East holding 4 gives 5 - 4 = 1. Under D, East's
                        ' lowest heart is led only if it equals DeclarerLowestRemainingHeartValue.
                        If EastLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                            PlayThisCard = DeclarerLowestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES HEARTS *******
                    If PlayHandDirection = "U" Then

                        ' Under U, a mismatch with DeclarerHighestRemainingHeartValue returns -1,
                        ' as a mismatch does in the D branch above.
                        If EastHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                            PlayThisCard = DeclarerHighestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' Two heart trumps outside and at least 3 in East's hand. This block returns
                ' whether or not a card was chosen.
                If PlayRemainingTrumpCount - EastTotalHeartCount = 2 And PlayTrumpSuit = "H" And EastTotalHeartCount >= 3 Then

                    ' NOTE EAST ASSUMES WEST TO PUT UP HIS KING OR ACE AND THEN SEE HOW SOUTH FOLLOWS. IF SOUTH LOSES THEN EAST LEADS HIS LOW TOWARD NORTH AND SOUTH MUST PLAY HIGH, OR POSSIBLY DISCARD WORTHLESS HEARTS.
                    ' IF SOUTH WINS WITH THE LOW CARD AT TRICK ONE EAST WILL PASS THE LEAD BACK TO WEST TO WIN THE FIRST TWO TRICKS NEEDED TO SET THE DECLARER ON HEARTS.
                    ' IF EAST TAKES THE FIRST TRICK AND LEADS HIS HIGH CARD, HOPING TO SMOTHER SOUTH'S LOW CARD. EAST WON'T BE ABLE TO PASS THE CONTROL BACK TO WEST IN TIME TO WIN THE NECESSSARY TWO TRICKS TO SET SOUTH.

                    '****** KING GAMES HEARTS *******
                    If PlayHandDirection = "D" Then

                        ' Example: 7 left with East holding 5 gives 7 - 5 = 2. Under D, the
                        ' declarer's lowest heart is led only if East's lowest heart equals it.
                        If EastLowestRemainingHeartValue = DeclarerLowestRemainingHeartValue Then
                            PlayThisCard = DeclarerLowestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES HEARTS *******
                    If PlayHandDirection = "U" Then

                        If EastHighestRemainingHeartValue = DeclarerHighestRemainingHeartValue Then
                            PlayThisCard = DeclarerHighestRemainingHeartValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' East holds every heart left; the routine returns -1.
                If PlayRemainingTrumpCount - EastTotalHeartCount = 0 And PlayTrumpSuit = "H" Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastHeartStartAt
            ' The heart search applies the same joker and ace handling as the spade section, keyed
            ' on EastHeartsAce and the heart slot range.
            If CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N" Then
            Else
                If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                Else
                    ' When DeclarerBigJoker is Y, East's small joker, or its big joker with no
                    ' small one, leads the first heart slot at once.
                    If DeclarerBigJoker = "Y" Then
                        If EastBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If EastBigJoker = "Y" And EastSmallJoker = "" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' If no joker lead was taken, DeclarerSmallJoker is empty and East has no
                        ' heart ace, MyJoker becomes 1. The walk will then lead the second card it
                        ' finds.
                        If DeclarerSmallJoker = "" And EastHeartsAce = "" Then
                            MyJoker = 1
                            GoTo EastFoundMyLoJoker
                        End If
                        If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                            MyJoker = 2
                            GoTo EastFoundMyLoJoker
                        End If
                    End If
                    ' Covers an empty DeclarerBigJoker alongside a set DeclarerSmallJoker. East's
                    ' small joker leads the first slot; otherwise a DeclarerSmallJoker of Y sets
                    ' MyJoker to 1.
                    If DeclarerBigJoker = "" Then
                        If EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerSmallJoker = "Y" Then
                            MyJoker = 1
                            GoTo EastFoundMyLoJoker
                        End If
                    End If
                End If
            End If
EastFoundMyLoJoker:
            ' Example: if only the first heart slot is marked P with value 0, ef moves one slot,
            ' the second test fails on the new slot, and DiscardCount ends at 1.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' With the heart ace, the first remaining slot is preset as both anchor and FromCard.
            If EastHeartsAce = "Y" Then

                ' A DiscardCount of 2 means both leading slots were skipped, and the slot after
                ' them is led at once.
                If DiscardCount = 2 Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                ' Under D, a single-slot suit leads the anchor. Otherwise the downward walk starts
                ' at EastHeartEndAt.
                If PlayHandDirection = "D" Then
                    If EastHeartStartAt = EastHeartEndAt Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastHeartEndAt
                    GoTo SeeIfPlayAbleEastHearts2NdLoop
                End If
                ' Other directions check the slot just above the anchor first. If the anchor was
                ' the last heart slot, the anchor is led.
                ef = ef + 1
                If ef > EastHeartEndAt Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastHearts2stLoop
            End If

            ' With no heart ace and direction D, the downward walk chooses its own anchor from the
            ' top.
            If PlayHandDirection = "D" Then
                ef = EastHeartEndAt
                GoTo SeeIfPlayAbleEastHearts2NdLoop
            End If

            ' Before the upward walk, a first slot marked P with value 1 is passed over.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 1 Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleEastHearts2stLoop:

            ' Records the first unplayed heart as the anchor and FromCard.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastHearts2stLoop:
            ef = ef + 1

            ' Running off the end of the heart slots before a second unplayed heart returns -1.
            If ef > EastHeartEndAt Then Exit Sub

CheckEastHearts2stLoop:
            ' Played hearts are skipped, and the first unplayed one after the anchor goes to the
            ' gap check.
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastHearts2stLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleEastHearts2stLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "H", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "H", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' A GapCount of 3 or a set MyJoker leads the second heart, while a GapCount of 1 leads
            ' the anchor.
            If GapCount > 1 Or MyJoker >= 1 Then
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

            ' The downward heart walk records its own anchor only if the ace path has not preset
            ' one.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' In the 0-or-1 anchor case at EastHeartEndAt, the end slot is compared
                    ' straight against the anchor and FromCard is left unchanged.
                    If (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastHeartEndAt Then
                        GoTo CheckEastHeart2NdLoopDOWN
                    End If
                    FromCard = ef
                End If
            End If

NextEastHeart2NdLoopDOWN:
            ef = ef - 1

            ' Dropping below EastHeartStartAt without a second unplayed heart returns -1.
            If ef < EastHeartStartAt Then Exit Sub

CheckEastHeart2NdLoopDOWN:
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastHeart2NdLoopDOWN
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleEastHearts2NdLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "H", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "H", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' As in the upward walk, the second card found wins on a GapCount above 1 or a set
            ' MyJoker, and otherwise the anchor is led.
            If GapCount > 1 Or MyJoker >= 1 Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        If CheckSuit = "C" Then

            ' Only East declaring with clubs as trump runs the checks below. Otherwise the club
            ' search starts at once.
            If WinningBidder <> "E" Or PlayTrumpSuit <> "C" Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Club or Lo Club

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                If (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnClubs = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnClubs = "Y") Then Exit Sub

                '****************************************************
                '****************************************************
                ' Singleton club with at least one trump outside East's hand returns -1.
                If EastTotalClubCount <= (PlayRemainingTrumpCount - EastTotalClubCount) And EastTotalClubCount = 1 Then Exit Sub

                '****************************************************
                '****************************************************
                ' Even split after the second round; the exit inside needs West and one of North
                ' or South to be out of trump or to have discarded on clubs.
                If EastTotalClubCount = (PlayRemainingTrumpCount - EastTotalClubCount) And PlayRound > 2 Then

                    ' Example: 4 left with East holding 2 in round 3, West out of trump and North
                    ' discarded on clubs returns -1.
                    If (WestOutOfTrump = "Y" Or WestHasDiscardedOnClubs = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnClubs = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnClubs = "Y")) Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                ' One more trump in East's hand than outside it; only 2 against 1 is handled, and
                ' it always exits.
                If EastTotalClubCount - 1 = (PlayRemainingTrumpCount - EastTotalClubCount) Then

                    '****** KING GAMES CLUBS *******
                    If EastTotalClubCount - 1 = 1 Then
                        ' Three clubs left with East holding 2 is the only split handled here.
                        ' Under D, East's lowest club must equal PlayLowestRemainingClubValue to
                        ' be led.
                        If PlayHandDirection = "D" Then

                            If EastLowestRemainingClubValue = PlayLowestRemainingClubValue Then
                                PlayThisCard = EastLowestRemainingClubValue
                                Exit Sub
                            End If

                        End If
                        If PlayHandDirection = "U" Then

                            ' Under U, East's highest club is led only when it equals
                            ' PlayHighestRemainingClubValue.
                            If EastHighestRemainingClubValue = PlayHighestRemainingClubValue Then
                                PlayThisCard = EastHighestRemainingClubValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                ' One club trump outside East's hand; East holds 0 or at least 3 by now, and the
                ' block returns -1 unless the matching card is East's.
                If PlayRemainingTrumpCount - EastTotalClubCount = 1 And PlayTrumpSuit = "C" Then

                    '****** KING GAMES CLUBS *******
                    If PlayHandDirection = "D" Then

                        ' Example: with 4 left and East holding 3 under D, a match with
                        ' DeclarerLowestRemainingClubValue is led, and a mismatch returns -1.
                        If EastLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                            PlayThisCard = DeclarerLowestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES CLUBS *******
                    If PlayHandDirection = "U" Then

                        ' Under U, East's highest club is compared with
                        ' DeclarerHighestRemainingClubValue instead.
                        If EastHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                            PlayThisCard = DeclarerHighestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' Two club trumps outside and at least 3 in East's hand; the block returns whether
                ' or not a card was chosen.
                If PlayRemainingTrumpCount - EastTotalClubCount = 2 And PlayTrumpSuit = "C" And EastTotalClubCount >= 3 Then

                    '****** KING GAMES CLUBS *******
                    If PlayHandDirection = "D" Then

                        ' Example: with 5 left and East holding 3 under D, East's lowest club must
                        ' equal DeclarerLowestRemainingClubValue to be led.
                        If EastLowestRemainingClubValue = DeclarerLowestRemainingClubValue Then
                            PlayThisCard = DeclarerLowestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES CLUBS *******
                    If PlayHandDirection = "U" Then

                        If EastHighestRemainingClubValue = DeclarerHighestRemainingClubValue Then
                            PlayThisCard = DeclarerHighestRemainingClubValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' East holds every club left; the routine returns -1.
                If PlayRemainingTrumpCount - EastTotalClubCount = 0 And PlayTrumpSuit = "C" Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastClubStartAt
            ' In the club search, the jokers matter only when clubs are trump in a suit contract.
            If CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N" Then
            Else
                If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                Else
                    ' With DeclarerBigJoker at Y, East's small joker, or its big joker with no
                    ' small one, leads the first club slot.
                    If DeclarerBigJoker = "Y" Then
                        If EastBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If EastBigJoker = "Y" And EastSmallJoker = "" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' If no joker lead was taken, DeclarerSmallJoker is empty and East lacks
                        ' the club ace, MyJoker becomes 1.
                        If DeclarerSmallJoker = "" And EastClubsAce = "" Then
                            MyJoker = 1
                            GoTo EastFoundMyClubsJoker
                        End If
                        If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                            MyJoker = 2
                            GoTo EastFoundMyClubsJoker
                        End If
                    End If
                    ' With DeclarerBigJoker empty, East's small joker leads at once; otherwise a
                    ' DeclarerSmallJoker of Y sets MyJoker to 1.
                    If DeclarerBigJoker = "" Then
                        If EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerSmallJoker = "Y" Then
                            MyJoker = 1
                            GoTo EastFoundMyClubsJoker
                        End If
                    End If
                End If
            End If
EastFoundMyClubsJoker:
            ' Up to two leading club slots marked P with value 0 are stepped over and counted in
            ' DiscardCount.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If

            ' The club ace path leads the current slot directly when DiscardCount is 2, and
            ' otherwise presets it as the anchor.
            If EastClubsAce = "Y" Then
                If DiscardCount = 2 Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                ' Under D, the walk jumps to EastClubEndAt unless the clubs occupy one slot, in
                ' which case the anchor is led.
                If PlayHandDirection = "D" Then
                    If EastClubStartAt = EastClubEndAt Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastClubEndAt
                    GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
                End If
                ' Other directions try the slot above the anchor. Past EastClubEndAt, the anchor
                ' is led.
                ef = ef + 1
                If ef > EastClubEndAt Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastClubs2stLoop
            End If

            ' With no club ace and direction D, the search runs downward from the end slot.
            If PlayHandDirection = "D" Then
                ef = EastClubEndAt
                GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
            End If

            ' A first club slot marked P with value 1 is stepped over before the upward walk.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 1 Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleClubs2stLoop:

            ' The first unplayed club becomes the anchor and FromCard.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If
NextEastClubs2stLoop:
            ef = ef + 1

            ' Passing EastClubEndAt with no second unplayed club returns -1.
            If ef > EastClubEndAt Then Exit Sub

CheckEastClubs2stLoop:
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastClubs2stLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleClubs2stLoop
            End If

            DataVariables.Answer = ""
            ' This is the gap call for the anchor and the next unplayed club, joker-aware when
            ' Jokers is Y.
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "C", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "C", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' The second club is led on a gap above 1 or a set MyJoker, and otherwise the anchor.
            If GapCount > 1 Or MyJoker >= 1 Then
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

            ' In the downward club walk, the anchor is taken from the top unless the ace path
            ' preset it.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' When the anchor's value is 0 or 1 and the walk is at the end slot, the end
                    ' club is compared straight against the anchor.
                    If (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastClubEndAt Then
                        GoTo CheckEastClubs2NDLoopDownLoop
                    End If
                    FromCard = ef
                End If
            End If
NextEastClubs2NDLoopDownLoop:
            ef = ef - 1
            ' Going below EastClubStartAt without a second card returns -1.
            If ef < EastClubStartAt Then Exit Sub

CheckEastClubs2NDLoopDownLoop:
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastClubs2NDLoopDownLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleClubs2NDLoopDownLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "C", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "C", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' This is the same choice between the second card and the anchor as in the upward
            ' walk.
            If GapCount > 1 Or MyJoker >= 1 Then
                PlayThisCard = SortedEastHandValue(ef)
                Exit Sub
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
                Exit Sub
            End If

        End If

        '*******************************************************************************************
        '*******************************************************************************************
        ' Any CheckSuit other than "S", "H", "C" or "D" ends here with PlayThisCard still -1,
        ' since the short-suit block exits whenever it picks a card.
        If CheckSuit <> "D" Then
            Exit Sub
        Else

            ' Only East declaring with diamonds as trump runs the checks below. Otherwise the
            ' diamond search starts at once.
            If WinningBidder <> "E" Or PlayTrumpSuit <> "D" Then
            Else

                '*******************************************************************************************
                '*******************************************************************************************
                ' "If" TO "If" statements that check either the Hi Diamond or Lo Diamond

                '****************************************************
                '****************************************************
                ' 7 Set CARDS BEGINS HERE. ESTABLISHING A POSSIBLE SET TO BE PLAYED. IF THE CONDITION IS MET THE SUB EXITS. WE WANT TO CONTINUE THROUGH MORE IF'S IF FALSE AND EXIT IF TRUE
                If (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnDiamonds = "Y") And (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnDiamonds = "Y") Then Exit Sub

                '****************************************************
                '****************************************************
                ' Singleton diamond with at least one trump outside East's hand returns -1.
                If EastTotalDiamondCount <= (PlayRemainingTrumpCount - EastTotalDiamondCount) And EastTotalDiamondCount = 1 Then Exit Sub

                '****************************************************
                '****************************************************
                ' Even split after the second round; the exit inside needs West and one of North
                ' or South to be out of trump or to have discarded on diamonds.
                If EastTotalDiamondCount = (PlayRemainingTrumpCount - EastTotalDiamondCount) And PlayRound > 2 Then

                    ' Example: 8 left with East holding 4 in round 3, West discarded on diamonds
                    ' and South out of trump returns -1.
                    If (WestOutOfTrump = "Y" Or WestHasDiscardedOnDiamonds = "Y") And (NorthOutOfTrump = "Y" Or NorthHasDiscardedOnDiamonds = "Y" Or (SouthOutOfTrump = "Y" Or SouthHasDiscardedOnDiamonds = "Y")) Then Exit Sub

                End If

                '****************************************************
                '****************************************************
                ' One more trump in East's hand than outside it; only 2 against 1 is handled, and
                ' it always exits.
                If EastTotalDiamondCount - 1 = (PlayRemainingTrumpCount - EastTotalDiamondCount) Then

                    '****** KING GAMES DIAMONDS *******
                    If EastTotalDiamondCount - 1 = 1 Then
                        ' Only 3 left with East holding 2 reaches this test. Under D, East's
                        ' lowest diamond is led if it equals PlayLowestRemainingDiamondValue.
                        If PlayHandDirection = "D" Then

                            If EastLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue Then
                                PlayThisCard = EastLowestRemainingDiamondValue
                                Exit Sub
                            End If

                        End If
                        ' Under U, the check moves to East's highest diamond against
                        ' PlayHighestRemainingDiamondValue.
                        If PlayHandDirection = "U" Then

                            If EastHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue Then
                                PlayThisCard = EastHighestRemainingDiamondValue
                                Exit Sub
                            End If

                        End If
                        Exit Sub
                    End If

                End If

                '****************************************************
                '****************************************************
                ' One diamond trump outside East's hand; East holds 0 or at least 3 by now, and
                ' the block returns -1 unless the matching card is East's.
                If PlayRemainingTrumpCount - EastTotalDiamondCount = 1 And PlayTrumpSuit = "D" Then

                    '****** KING GAMES DIAMONDS *******
                    If PlayHandDirection = "D" Then

                        ' Example: 1 left with East holding none also gives 1 - 0 = 1, so this
                        ' block can run even when East has no diamonds.
                        If EastLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                            PlayThisCard = DeclarerLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES DIAMONDS *******
                    If PlayHandDirection = "U" Then

                        ' Under U, East's highest diamond is led only if it equals
                        ' DeclarerHighestRemainingDiamondValue.
                        If EastHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                            PlayThisCard = DeclarerHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' Two diamond trumps outside and at least 3 in East's hand; the block returns
                ' whether or not a card was chosen.
                If PlayRemainingTrumpCount - EastTotalDiamondCount = 2 And PlayTrumpSuit = "D" And EastTotalDiamondCount >= 3 Then

                    '****** KING GAMES DIAMONDS *******
                    If PlayHandDirection = "D" Then

                        ' Example: 6 left with East holding 4 gives 6 - 4 = 2 and 4 >= 3. Under D,
                        ' a match with the declarer's lowest diamond is led.
                        If EastLowestRemainingDiamondValue = DeclarerLowestRemainingDiamondValue Then
                            PlayThisCard = DeclarerLowestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                    '****** KING GAMES DIAMONDS *******
                    If PlayHandDirection = "U" Then

                        If EastHighestRemainingDiamondValue = DeclarerHighestRemainingDiamondValue Then
                            PlayThisCard = DeclarerHighestRemainingDiamondValue
                            Exit Sub
                        End If
                        Exit Sub

                    End If

                End If

                '****************************************************
                '****************************************************
                ' East holds every diamond left; the routine returns -1.
                If PlayRemainingTrumpCount - EastTotalDiamondCount = 0 And PlayTrumpSuit = "D" Then

                    '*******************************************************************************************
                    '************************WHEN LAST TRUMP IS PLAYED******************************************
                    '*******************************************************************************************

                    Exit Sub

                End If
            End If

            '*******************************************************************************************
            '*******************************************************************************************
            ef = EastDiamondStartAt
            ' In the diamond search, the jokers are weighed only when diamonds are trump in a suit
            ' contract.
            If CheckSuit <> PlayTrumpSuit Or PlayTrumpSuit = "N" Then
            Else
                If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                Else
                    ' With DeclarerBigJoker at Y, East's small joker, or its big joker with no
                    ' small one, leads the first diamond slot.
                    If DeclarerBigJoker = "Y" Then
                        If EastBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If EastBigJoker = "Y" And EastSmallJoker = "" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerBigJoker = "Y" And EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        ' If no joker lead was taken, DeclarerSmallJoker is empty and East lacks
                        ' the diamond ace, MyJoker becomes 1.
                        If DeclarerSmallJoker = "" And EastDiamondsAce = "" Then
                            MyJoker = 1
                            GoTo EastFoundMyDiamondsJoker
                        End If
                        If DeclarerBigJoker = "" And DeclarerSmallJoker = "" Then
                            MyJoker = 2
                            GoTo EastFoundMyDiamondsJoker
                        End If
                    End If
                    ' With DeclarerBigJoker empty, East's small joker leads at once; otherwise a
                    ' DeclarerSmallJoker of Y sets MyJoker to 1.
                    If DeclarerBigJoker = "" Then
                        If EastSmallJoker = "Y" Then
                            PlayThisCard = SortedEastHandValue(ef)
                            Exit Sub
                        End If
                        If DeclarerSmallJoker = "Y" Then
                            MyJoker = 1
                            GoTo EastFoundMyDiamondsJoker
                        End If
                    End If
                End If
            End If

EastFoundMyDiamondsJoker:
            ' Up to two leading diamond slots marked P with value 0 are stepped over and counted.
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            If EastHandDiscard(ef) = "P" Then
                If SortedEastHandValue(ef) = 0 Then
                    DiscardCount = DiscardCount + 1
                    ef = ef + 1
                End If
            End If
            ' On the diamond ace path, a DiscardCount of 2 leads the current slot; otherwise that
            ' slot becomes the preset anchor.
            If EastDiamondsAce = "Y" Then
                If DiscardCount = 2 Then
                    PlayThisCard = SortedEastHandValue(ef)
                    Exit Sub
                End If
                EastHiAceAt = ef
                FromCard = ef
                ' Under D, a one-slot suit leads the anchor; otherwise the walk restarts at
                ' EastDiamondEndAt.
                If PlayHandDirection = "D" Then
                    If EastDiamondStartAt = EastDiamondEndAt Then
                        PlayThisCard = SortedEastHandValue(EastHiAceAt)
                        Exit Sub
                    End If
                    ef = EastDiamondEndAt
                    GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
                End If
                ' Other directions try the slot above the anchor. If it lies past
                ' EastDiamondEndAt, the anchor is led.
                ef = ef + 1
                If ef > EastDiamondEndAt Then
                    PlayThisCard = SortedEastHandValue(EastHiAceAt)
                    Exit Sub
                End If
                GoTo CheckEastDiamonds2stLoop
            End If

            ' With no diamond ace and direction D, the search runs downward from the end slot.
            If PlayHandDirection = "D" Then
                ef = EastDiamondEndAt
                GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
            End If

            '****************************************************
            '****************************************************
            If EastHandDiscard(ef) = "P" Then
                ' When the first slot is marked P with value 1, it is stepped over before the
                ' upward walk.
                If SortedEastHandValue(ef) = 1 Then
                    ef = ef + 1
                End If
            End If

            '**************************************************************************************
            '****                                 UP LOOP                                          ****
            '**************************************************************************************
SeeIfPlayAbleDiamonds2stLoop:
            ' The first unplayed diamond becomes the anchor and FromCard.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    FromCard = ef
                End If
            End If

NextEastDiamonds2stLoop:
            ef = ef + 1
            ' Passing EastDiamondEndAt with no second unplayed diamond returns -1.
            If ef > EastDiamondEndAt Then Exit Sub

CheckEastDiamonds2stLoop:
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastDiamonds2stLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleDiamonds2stLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "D", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "D", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' The second diamond is led on a gap above 1 or a set MyJoker, and otherwise the
            ' anchor.
            If GapCount > 1 Or MyJoker >= 1 Then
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

            ' In the downward diamond walk, the anchor is taken from the top unless the ace path
            ' preset it.
            If EastHandDiscard(ef) <> "P" Then
                If EastHiAceAt = -1 Then
                    EastHiAceAt = ef
                    FromCard = ef
                Else
                    ' When the anchor's value is 0 or 1 and the walk is at the end slot, the end
                    ' diamond is compared straight against the anchor.
                    If (SortedEastHandValue(EastHiAceAt) = 0 Or SortedEastHandValue(EastHiAceAt) = 1) And ef = EastDiamondEndAt Then
                        GoTo CheckEastDiamondsDOWNLoop2ndLoop
                    End If
                    FromCard = ef
                End If
            End If

NextEastDiamondsDOWNLoop2ndLoop:
            ef = ef - 1

            ' Going below EastDiamondStartAt without a second unplayed diamond returns -1.
            If ef < EastDiamondStartAt Then Exit Sub

CheckEastDiamondsDOWNLoop2ndLoop:
            If EastHandDiscard(ef) = "P" Then
                GoTo NextEastDiamondsDOWNLoop2ndLoop
            End If
            If EastHiAceAt = -1 Then
                GoTo SeeIfPlayAbleDiamondsDOWNLoop2ndLoop
            End If

            DataVariables.Answer = ""
            If Jokers = "Y" Then
                Call SharedCodewithJokers.CheckGapCountWithJokers("E", "D", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            Else
                Call SharedCode.CheckGapCount("E", "D", SortedEastHandValue(FromCard), SortedEastHandValue(ef), Answer)
            End If

            ' This is the last decision of the routine. No Exit Sub follows it, and control
            ' reaches End Sub with the chosen card.
            If GapCount > 1 Or MyJoker >= 1 Then
                PlayThisCard = SortedEastHandValue(ef)
            Else
                PlayThisCard = SortedEastHandValue(EastHiAceAt)
            End If
        End If

    End Sub 'EastFindMyLead
End Module
