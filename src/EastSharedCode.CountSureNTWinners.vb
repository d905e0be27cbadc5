Partial Module EastSharedCode
    ''' <summary>
    ''' HandDirection must be "U" or "D" for any run beyond a lone ace to be counted; any other
    ''' value leaves each Keep count at 1 for a held ace or 0, and every SR count at 0. All nine
    ''' ByRef parameters are outputs and are cleared on entry, so nothing the caller passes in is
    ''' read. The method also reads and rewrites many module-level globals, including the sorted
    ''' hand arrays, the suit-rank strings, the MustKeep/Keep direction counts and the
    ''' NTKeep/NTSRKeep counts, so their values at call time shape the result. UseThis always comes
    ''' back as "Y" or "Z".
    ''' </summary>
    Public Sub EastCountSureNTWinners(ByRef HandDirection As String, ByRef KeepSpades As Integer, ByRef KeepHearts As Integer, ByRef KeepClubs As Integer, ByRef KeepDiamonds As Integer, ByRef SRKeepSpades As Integer, ByRef SRKeepHearts As Integer, ByRef SRKeepClubs As Integer, ByRef SRKeepDiamonds As Integer, ByRef UseThis As String)
        ' Reused for two unrelated numbers. First it holds the difference in length between the
        ' held suit and a candidate second suit during the swap tests. Later it holds the sum of
        ' the first two suits' must-keep counts in the tertiary trimming pass at the end.
        Dim NTFillCardCount As Integer
        ' Cleared on every call. It is set to "Y" only on the sorting route, when StrongestSuit's
        ' NTKeep global is above zero, so the two "Y" routes always return it empty.
        StrongestWouldHaveExited = ""
        ' Zeroed here and then overwritten with a snapshot of the NTKeep globals once the run
        ' counts are done. No route can return before that snapshot is taken, because the first
        ' Exit Sub comes later.
        OriginalNTKeepSpades = 0
        OriginalNTKeepHearts = 0
        OriginalNTKeepClubs = 0
        OriginalNTKeepDiamonds = 0
        Dim MyString As String
        Dim RepeatCount, MyTotal, KeepCount As Integer
        Dim SpadesInHand, HeartsInHand, ClubsInHand, DiamondsInHand As Integer
        Dim FirstGap, SecondGap As Integer
        Dim SortTotalSpadeCount As Integer = 0
        Dim SortTotalHeartCount As Integer = 0
        Dim SortTotalClubCount As Integer = 0
        Dim SortTotalDiamondCount As Integer = 0
        Dim CardSuit As String
        Dim CardAbbreviation As Integer
        Dim Counter As Integer
        ' Four rank slots per suit, where -1 means empty and ranks run from 1 (ace) to 13 (two).
        ' Slots 1 and 2 receive the first two ranks met while scanning, slot 3 the first rank and
        ' slot 4 the last. An ace forces slots 1 and 3 to 1 whenever it is met. Slots 1 and 2 are
        ' what EastGapCount later receives, and a downtown play direction replaces slot 2 with
        ' slot 4.
        Dim MySpade1 As Integer = -1
        Dim MySpade2 As Integer = -1
        Dim MySpade3 As Integer = -1
        Dim MySpade4 As Integer = -1
        Dim MyHeart1 As Integer = -1
        Dim MyHeart2 As Integer = -1
        Dim MyHeart3 As Integer = -1
        Dim MyHeart4 As Integer = -1
        Dim MyClub1 As Integer = -1
        Dim MyClub2 As Integer = -1
        Dim MyClub3 As Integer = -1
        Dim MyClub4 As Integer = -1
        Dim MyDiamond1 As Integer = -1
        Dim MyDiamond2 As Integer = -1
        Dim MyDiamond3 As Integer = -1
        Dim MyDiamond4 As Integer = -1
        ' Receivers for the two values EastCheckCombo is handed. The values are copied into the
        ' order slots right after each call, so stale contents from an earlier call never survive
        ' into the ranking.
        Dim GetThis As String = ""
        Dim GetThis2 As String
        GetThis2 = ""
        RepeatCount = 0
        UseThis = ""
        Dim FirstSuit, SecondSuit, ThirdSuit, FourthSuit As String
        Dim SwapSuit, SwapSuit2 As String

        ' Sets how many sorted-hand slots are scanned: 18 when Jokers is "Y", otherwise 16. The
        ' loop below visits indexes 0 through MyTotal - 1.
        If Jokers = "Y" Then MyTotal = 18 Else MyTotal = 16

        ' The eight outputs start at zero because every count below is built only by increments. A
        ' missing reset would carry values over from the caller's variables.
        KeepSpades = 0
        KeepHearts = 0
        KeepClubs = 0
        KeepDiamonds = 0
        SRKeepSpades = 0
        SRKeepHearts = 0
        SRKeepClubs = 0
        SRKeepDiamonds = 0

        ' Per-card presence flags, "Y" when East holds the card and "" otherwise. They are
        ' globals, so they must be cleared before the scan, or cards from a previous hand would
        ' still count in the runs below.
        EastSpadesAce = ""
        EastSpadesKing = ""
        EastSpadesQueen = ""
        EastSpadesJack = ""
        EastSpadesFour = ""
        EastSpadesThree = ""
        EastSpadesTwo = ""
        EastHeartsAce = ""
        EastHeartsKing = ""
        EastHeartsQueen = ""
        EastHeartsJack = ""
        EastHeartsFour = ""
        EastHeartsThree = ""
        EastHeartsTwo = ""
        EastClubsAce = ""
        EastClubsKing = ""
        EastClubsQueen = ""
        EastClubsJack = ""
        EastClubsFour = ""
        EastClubsThree = ""
        EastClubsTwo = ""
        EastDiamondsAce = ""
        EastDiamondsKing = ""
        EastDiamondsQueen = ""
        EastDiamondsJack = ""
        EastDiamondsFour = ""
        EastDiamondsThree = ""
        EastDiamondsTwo = ""
        EastSpadesTen = ""
        EastSpadesNine = ""
        EastSpadesEight = ""
        EastSpadesSeven = ""
        EastSpadesSix = ""
        EastSpadesFive = ""
        EastHeartsTen = ""
        EastHeartsNine = ""
        EastHeartsEight = ""
        EastHeartsSeven = ""
        EastHeartsSix = ""
        EastHeartsFive = ""
        EastClubsTen = ""
        EastClubsNine = ""
        EastClubsEight = ""
        EastClubsSeven = ""
        EastClubsSix = ""
        EastClubsFive = ""
        EastDiamondsTen = ""
        EastDiamondsNine = ""
        EastDiamondsEight = ""
        EastDiamondsSeven = ""
        EastDiamondsSix = ""
        EastDiamondsFive = ""
        ' Cards actually scanned per suit. Only the length-promotion tests and the sureness
        ' adjustments use these; the swap and recheck rules use the separate EastTotal…Count
        ' globals instead.
        SpadesInHand = 0
        HeartsInHand = 0
        ClubsInHand = 0
        DiamondsInHand = 0
        '
        '  Sort EAST cards by suit
        '
        Counter = 0
        CardAbbreviation = 0
        Do
            ' The suit letter is read before the empty-slot test, so an empty slot still yields a
            ' suit letter, which is then ignored.
            CardSuit = SortedEastHandSuit(Counter)
            ' A value of 0 marks an empty slot and is skipped. Otherwise value - 1 gives the rank
            ' index, 0 for the ace through 12 for the two, which indexes CardCount and the
            ' per-suit arrays. A suit letter other than S, H, C or D still bumps CardCount but
            ' sets no flag.
            If SortedEastHandValue(Counter) = 0 Then
            Else
                CardAbbreviation = SortedEastHandValue(Counter) - 1
                If CardAbbreviation = -1 Then GoTo NextEastCard
                ' This method only adds to CardCount and never clears it, so its contents depend
                ' on what the caller reset beforehand.
                CardCount(CardAbbreviation) += 1
                If CardSuit = "S" Then
                    ' The rank-indexed suit array is set to 1 rather than incremented, so a card
                    ' listed twice still leaves 1 there, while SpadesInHand would count it twice.
                    EastSpadeCount(CardAbbreviation) = 1
                    SpadesInHand += 1
                    ' The ace is handled apart from the other ranks: it overwrites slots 1 and 3
                    ' with 1 whether or not they were already filled, so the ace always appears as
                    ' the leading rank for the gap tests.
                    If CardAbbreviation = 0 Then
                        EastSpadesAce = "Y"
                        MySpade1 = 1
                        MySpade3 = 1
                    ElseIf CardAbbreviation = 1 Then
                        EastSpadesKing = "Y"
                        ' Worked example: scanning K, 9 and 4 of spades in that order leaves
                        ' MySpade1 = 2, MySpade2 = 6, MySpade3 = 2 and MySpade4 = 11. Slot 2 fills
                        ' only once, while slot 4 is overwritten by every card after the first.
                        If MySpade1 = -1 Then MySpade1 = 2 Else If MySpade2 = -1 Then MySpade2 = 2
                        If MySpade3 = -1 Then MySpade3 = 2 Else MySpade4 = 2
                    ElseIf CardAbbreviation = 2 Then
                        EastSpadesQueen = "Y"
                        If MySpade1 = -1 Then MySpade1 = 3 Else If MySpade2 = -1 Then MySpade2 = 3
                        If MySpade3 = -1 Then MySpade3 = 3 Else MySpade4 = 3
                    ElseIf CardAbbreviation = 3 Then
                        EastSpadesJack = "Y"
                        If MySpade1 = -1 Then MySpade1 = 4 Else If MySpade2 = -1 Then MySpade2 = 4
                        If MySpade3 = -1 Then MySpade3 = 4 Else MySpade4 = 4
                    ElseIf CardAbbreviation = 4 Then
                        EastSpadesTen = "Y"
                        If MySpade1 = -1 Then MySpade1 = 5 Else If MySpade2 = -1 Then MySpade2 = 5
                        If MySpade3 = -1 Then MySpade3 = 5 Else MySpade4 = 5
                    ElseIf CardAbbreviation = 5 Then
                        EastSpadesNine = "Y"
                        If MySpade1 = -1 Then MySpade1 = 6 Else If MySpade2 = -1 Then MySpade2 = 6
                        If MySpade3 = -1 Then MySpade3 = 6 Else MySpade4 = 6
                    ElseIf CardAbbreviation = 6 Then
                        EastSpadesEight = "Y"
                        If MySpade1 = -1 Then MySpade1 = 7 Else If MySpade2 = -1 Then MySpade2 = 7
                        If MySpade3 = -1 Then MySpade3 = 7 Else MySpade4 = 7
                    ElseIf CardAbbreviation = 7 Then
                        EastSpadesSeven = "Y"
                        If MySpade1 = -1 Then MySpade1 = 8 Else If MySpade2 = -1 Then MySpade2 = 8
                        If MySpade3 = -1 Then MySpade3 = 8 Else MySpade4 = 8
                    ElseIf CardAbbreviation = 8 Then
                        EastSpadesSix = "Y"
                        If MySpade1 = -1 Then MySpade1 = 9 Else If MySpade2 = -1 Then MySpade2 = 9
                        If MySpade3 = -1 Then MySpade3 = 9 Else MySpade4 = 9
                    ElseIf CardAbbreviation = 9 Then
                        EastSpadesFive = "Y"
                        If MySpade1 = -1 Then MySpade1 = 10 Else If MySpade2 = -1 Then MySpade2 = 10
                        If MySpade3 = -1 Then MySpade3 = 10 Else MySpade4 = 10
                    ElseIf CardAbbreviation = 10 Then
                        EastSpadesFour = "Y"
                        If MySpade1 = -1 Then MySpade1 = 11 Else If MySpade2 = -1 Then MySpade2 = 11
                        If MySpade3 = -1 Then MySpade3 = 11 Else MySpade4 = 11
                    ElseIf CardAbbreviation = 11 Then
                        EastSpadesThree = "Y"
                        If MySpade1 = -1 Then MySpade1 = 12 Else If MySpade2 = -1 Then MySpade2 = 12
                        If MySpade3 = -1 Then MySpade3 = 12 Else MySpade4 = 12
                    ElseIf CardAbbreviation = 12 Then
                        EastSpadesTwo = "Y"
                        If MySpade1 = -1 Then MySpade1 = 13 Else If MySpade2 = -1 Then MySpade2 = 13
                        If MySpade3 = -1 Then MySpade3 = 13 Else MySpade4 = 13
                    End If
                ElseIf CardSuit = "H" Then
                    ' Hearts follow exactly the spade pattern: presence flag, suit count, and the
                    ' same four-slot rank capture with the ace forcing slots 1 and 3.
                    EastHeartCount(CardAbbreviation) = 1
                    HeartsInHand += 1
                    If CardAbbreviation = 0 Then
                        EastHeartsAce = "Y"
                        MyHeart1 = 1
                        MyHeart3 = 1
                    ElseIf CardAbbreviation = 1 Then
                        EastHeartsKing = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 2 Else If MyHeart2 = -1 Then MyHeart2 = 2
                        If MyHeart3 = -1 Then MyHeart3 = 2 Else MyHeart4 = 2
                    ElseIf CardAbbreviation = 2 Then
                        EastHeartsQueen = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 3 Else If MyHeart2 = -1 Then MyHeart2 = 3
                        If MyHeart3 = -1 Then MyHeart3 = 3 Else MyHeart4 = 3
                    ElseIf CardAbbreviation = 3 Then
                        EastHeartsJack = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 4 Else If MyHeart2 = -1 Then MyHeart2 = 4
                        If MyHeart3 = -1 Then MyHeart3 = 4 Else MyHeart4 = 4
                    ElseIf CardAbbreviation = 4 Then
                        EastHeartsTen = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 5 Else If MyHeart2 = -1 Then MyHeart2 = 5
                        If MyHeart3 = -1 Then MyHeart3 = 5 Else MyHeart4 = 5
                    ElseIf CardAbbreviation = 5 Then
                        EastHeartsNine = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 6 Else If MyHeart2 = -1 Then MyHeart2 = 6
                        If MyHeart3 = -1 Then MyHeart3 = 6 Else MyHeart4 = 6
                    ElseIf CardAbbreviation = 6 Then
                        EastHeartsEight = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 7 Else If MyHeart2 = -1 Then MyHeart2 = 7
                        If MyHeart3 = -1 Then MyHeart3 = 7 Else MyHeart4 = 7
                    ElseIf CardAbbreviation = 7 Then
                        EastHeartsSeven = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 8 Else If MyHeart2 = -1 Then MyHeart2 = 8
                        If MyHeart3 = -1 Then MyHeart3 = 8 Else MyHeart4 = 8
                    ElseIf CardAbbreviation = 8 Then
                        EastHeartsSix = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 9 Else If MyHeart2 = -1 Then MyHeart2 = 9
                        If MyHeart3 = -1 Then MyHeart3 = 9 Else MyHeart4 = 9
                    ElseIf CardAbbreviation = 9 Then
                        EastHeartsFive = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 10 Else If MyHeart2 = -1 Then MyHeart2 = 10
                        If MyHeart3 = -1 Then MyHeart3 = 10 Else MyHeart4 = 10
                    ElseIf CardAbbreviation = 10 Then
                        EastHeartsFour = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 11 Else If MyHeart2 = -1 Then MyHeart2 = 11
                        If MyHeart3 = -1 Then MyHeart3 = 11 Else MyHeart4 = 11
                    ElseIf CardAbbreviation = 11 Then
                        EastHeartsThree = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 12 Else If MyHeart2 = -1 Then MyHeart2 = 12
                        If MyHeart3 = -1 Then MyHeart3 = 12 Else MyHeart4 = 12
                    ElseIf CardAbbreviation = 12 Then
                        EastHeartsTwo = "Y"
                        If MyHeart1 = -1 Then MyHeart1 = 13 Else If MyHeart2 = -1 Then MyHeart2 = 13
                        If MyHeart3 = -1 Then MyHeart3 = 13 Else MyHeart4 = 13
                    End If
                ElseIf CardSuit = "C" Then
                    ' Club handling, identical in shape to spades and hearts.
                    EastClubCount(CardAbbreviation) = 1
                    ClubsInHand += 1
                    If CardAbbreviation = 0 Then
                        EastClubsAce = "Y"
                        MyClub1 = 1
                        MyClub3 = 1
                    ElseIf CardAbbreviation = 1 Then
                        EastClubsKing = "Y"
                        If MyClub1 = -1 Then MyClub1 = 2 Else If MyClub2 = -1 Then MyClub2 = 2
                        If MyClub3 = -1 Then MyClub3 = 2 Else MyClub4 = 2
                    ElseIf CardAbbreviation = 2 Then
                        EastClubsQueen = "Y"
                        If MyClub1 = -1 Then MyClub1 = 3 Else If MyClub2 = -1 Then MyClub2 = 3
                        If MyClub3 = -1 Then MyClub3 = 3 Else MyClub4 = 3
                    ElseIf CardAbbreviation = 3 Then
                        EastClubsJack = "Y"
                        If MyClub1 = -1 Then MyClub1 = 4 Else If MyClub2 = -1 Then MyClub2 = 4
                        If MyClub3 = -1 Then MyClub3 = 4 Else MyClub4 = 4
                    ElseIf CardAbbreviation = 4 Then
                        EastClubsTen = "Y"
                        If MyClub1 = -1 Then MyClub1 = 5 Else If MyClub2 = -1 Then MyClub2 = 5
                        If MyClub3 = -1 Then MyClub3 = 5 Else MyClub4 = 5
                    ElseIf CardAbbreviation = 5 Then
                        EastClubsNine = "Y"
                        If MyClub1 = -1 Then MyClub1 = 6 Else If MyClub2 = -1 Then MyClub2 = 6
                        If MyClub3 = -1 Then MyClub3 = 6 Else MyClub4 = 6
                    ElseIf CardAbbreviation = 6 Then
                        EastClubsEight = "Y"
                        If MyClub1 = -1 Then MyClub1 = 7 Else If MyClub2 = -1 Then MyClub2 = 7
                        If MyClub3 = -1 Then MyClub3 = 7 Else MyClub4 = 7
                    ElseIf CardAbbreviation = 7 Then
                        EastClubsSeven = "Y"
                        If MyClub1 = -1 Then MyClub1 = 8 Else If MyClub2 = -1 Then MyClub2 = 8
                        If MyClub3 = -1 Then MyClub3 = 8 Else MyClub4 = 8
                    ElseIf CardAbbreviation = 8 Then
                        EastClubsSix = "Y"
                        If MyClub1 = -1 Then MyClub1 = 9 Else If MyClub2 = -1 Then MyClub2 = 9
                        If MyClub3 = -1 Then MyClub3 = 9 Else MyClub4 = 9
                    ElseIf CardAbbreviation = 9 Then
                        EastClubsFive = "Y"
                        If MyClub1 = -1 Then MyClub1 = 10 Else If MyClub2 = -1 Then MyClub2 = 10
                        If MyClub3 = -1 Then MyClub3 = 10 Else MyClub4 = 10
                    ElseIf CardAbbreviation = 10 Then
                        EastClubsFour = "Y"
                        If MyClub1 = -1 Then MyClub1 = 11 Else If MyClub2 = -1 Then MyClub2 = 11
                        If MyClub3 = -1 Then MyClub3 = 11 Else MyClub4 = 11
                    ElseIf CardAbbreviation = 11 Then
                        EastClubsThree = "Y"
                        If MyClub1 = -1 Then MyClub1 = 12 Else If MyClub2 = -1 Then MyClub2 = 12
                        If MyClub3 = -1 Then MyClub3 = 12 Else MyClub4 = 12
                    ElseIf CardAbbreviation = 12 Then
                        EastClubsTwo = "Y"
                        If MyClub1 = -1 Then MyClub1 = 13 Else If MyClub2 = -1 Then MyClub2 = 13
                        If MyClub3 = -1 Then MyClub3 = 13 Else MyClub4 = 13
                    End If
                ElseIf CardSuit = "D" Then
                    ' Diamond handling, the last suit letter accepted; any other letter is
                    ' silently ignored by the empty Else below.
                    EastDiamondCount(CardAbbreviation) = 1
                    DiamondsInHand += 1
                    If CardAbbreviation = 0 Then
                        EastDiamondsAce = "Y"
                        MyDiamond1 = 1
                        MyDiamond3 = 1
                    ElseIf CardAbbreviation = 1 Then
                        EastDiamondsKing = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 2 Else If MyDiamond2 = -1 Then MyDiamond2 = 2
                        If MyDiamond3 = -1 Then MyDiamond3 = 2 Else MyDiamond4 = 2
                    ElseIf CardAbbreviation = 2 Then
                        EastDiamondsQueen = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 3 Else If MyDiamond2 = -1 Then MyDiamond2 = 3
                        If MyDiamond3 = -1 Then MyDiamond3 = 3 Else MyDiamond4 = 3
                    ElseIf CardAbbreviation = 3 Then
                        EastDiamondsJack = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 4 Else If MyDiamond2 = -1 Then MyDiamond2 = 4
                        If MyDiamond3 = -1 Then MyDiamond3 = 4 Else MyDiamond4 = 4
                    ElseIf CardAbbreviation = 4 Then
                        EastDiamondsTen = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 5 Else If MyDiamond2 = -1 Then MyDiamond2 = 5
                        If MyDiamond3 = -1 Then MyDiamond3 = 5 Else MyDiamond4 = 5
                    ElseIf CardAbbreviation = 5 Then
                        EastDiamondsNine = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 6 Else If MyDiamond2 = -1 Then MyDiamond2 = 6
                        If MyDiamond3 = -1 Then MyDiamond3 = 6 Else MyDiamond4 = 6
                    ElseIf CardAbbreviation = 6 Then
                        EastDiamondsEight = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 7 Else If MyDiamond2 = -1 Then MyDiamond2 = 7
                        If MyDiamond3 = -1 Then MyDiamond3 = 7 Else MyDiamond4 = 7
                    ElseIf CardAbbreviation = 7 Then
                        EastDiamondsSeven = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 8 Else If MyDiamond2 = -1 Then MyDiamond2 = 8
                        If MyDiamond3 = -1 Then MyDiamond3 = 8 Else MyDiamond4 = 8
                    ElseIf CardAbbreviation = 8 Then
                        EastDiamondsSix = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 9 Else If MyDiamond2 = -1 Then MyDiamond2 = 9
                        If MyDiamond3 = -1 Then MyDiamond3 = 9 Else MyDiamond4 = 9
                    ElseIf CardAbbreviation = 9 Then
                        EastDiamondsFive = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 10 Else If MyDiamond2 = -1 Then MyDiamond2 = 10
                        If MyDiamond3 = -1 Then MyDiamond3 = 10 Else MyDiamond4 = 10
                    ElseIf CardAbbreviation = 10 Then
                        EastDiamondsFour = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 11 Else If MyDiamond2 = -1 Then MyDiamond2 = 11
                        If MyDiamond3 = -1 Then MyDiamond3 = 11 Else MyDiamond4 = 11
                    ElseIf CardAbbreviation = 11 Then
                        EastDiamondsThree = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 12 Else If MyDiamond2 = -1 Then MyDiamond2 = 12
                        If MyDiamond3 = -1 Then MyDiamond3 = 12 Else MyDiamond4 = 12
                    ElseIf CardAbbreviation = 12 Then
                        EastDiamondsTwo = "Y"
                        If MyDiamond1 = -1 Then MyDiamond1 = 13 Else If MyDiamond2 = -1 Then MyDiamond2 = 13
                        If MyDiamond3 = -1 Then MyDiamond3 = 13 Else MyDiamond4 = 13
                    End If
                Else
                End If
            End If
' Both empty and filled slots reach this label, so the counter always advances. The loop runs at
' least once because its test sits at the bottom.
NextEastCard:
            Counter += 1
        Loop While Counter < MyTotal
        '
        '  keep
        '
        If EastSpadesAce = "Y" Then
            KeepSpades += 1
            If HandDirection = "U" Then
                ' If every spade is held, the uptown chain reaches 13. The downtown If is then
                ' skipped because HandDirection is "U", so the ace is never counted twice.
                If EastSpadesKing = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesQueen = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesJack = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesTen = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesNine = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesEight = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesSeven = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesSix = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesFive = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesFour = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesThree = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesTwo = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
            End If
            ' The downtown chain climbs from the two, so here the ace acts as the top of a low
            ' run.
            If HandDirection = "D" Then
                If EastSpadesTwo = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesThree = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesFour = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesFive = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesSix = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesSeven = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesEight = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesNine = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesTen = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesJack = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesQueen = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
                If EastSpadesKing = "Y" Then KeepSpades += 1 Else GoTo KeepSpadesAlready
            End If
        End If
KeepSpadesAlready:
        ' The heart run uses the same rule, and its first gap jumps to KeepHeartsAlready so clubs
        ' are still examined.
        If EastHeartsAce = "Y" Then
            KeepHearts += 1
            If HandDirection = "U" Then
                If EastHeartsKing = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsQueen = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsJack = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsTen = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsNine = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsEight = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsSeven = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsSix = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsFive = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsFour = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsThree = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsTwo = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
            End If
            If HandDirection = "D" Then
                If EastHeartsTwo = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsThree = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsFour = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsFive = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsSix = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsSeven = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsEight = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsNine = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsTen = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsJack = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsQueen = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
                If EastHeartsKing = "Y" Then KeepHearts += 1 Else GoTo KeepHeartsAlready
            End If
        End If
KeepHeartsAlready:
        ' The club run uses the same rule as spades and hearts.
        If EastClubsAce = "Y" Then
            KeepClubs += 1
            If HandDirection = "U" Then
                If EastClubsKing = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsQueen = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsJack = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsTen = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsNine = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsEight = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsSeven = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsSix = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsFive = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsFour = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsThree = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsTwo = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
            End If
            If HandDirection = "D" Then
                If EastClubsTwo = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsThree = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsFour = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsFive = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsSix = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsSeven = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsEight = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsNine = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsTen = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsJack = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsQueen = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
                If EastClubsKing = "Y" Then KeepClubs += 1 Else GoTo KeepClubsAlready
            End If
        End If
KeepClubsAlready:
        ' The diamond run uses the same rule. Its gaps land on KeepDiamondsAlready, which is also
        ' where every hand arrives when diamonds have no ace.
        If EastDiamondsAce = "Y" Then
            KeepDiamonds += 1
            If HandDirection = "U" Then
                If EastDiamondsKing = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsQueen = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsJack = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsTen = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsNine = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsEight = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsSeven = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsSix = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsFive = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsFour = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsThree = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsTwo = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
            End If
            If HandDirection = "D" Then
                If EastDiamondsTwo = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsThree = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsFour = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsFive = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsSix = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsSeven = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsEight = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsNine = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsTen = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsJack = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsQueen = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
                If EastDiamondsKing = "Y" Then KeepDiamonds += 1 Else GoTo KeepDiamondsAlready
            End If
        End If
KeepDiamondsAlready:
        ' This test uses the global PlayHandDirection, not the HandDirection parameter. Downtown,
        ' the second gap slot becomes the last card scanned, so EastGapCount sees the first and
        ' last ranks of each suit. With a single card, slots 2 and 4 are both still -1, so nothing
        ' changes.
        If PlayHandDirection = "D" Then
            MySpade2 = MySpade4
            MyHeart2 = MyHeart4
            MyClub2 = MyClub4
            MyDiamond2 = MyDiamond4
        End If
        ' SR counts use the same runs as the Keep counts but do not need the ace: uptown they
        ' start at the king and go down, downtown they start at the two and go up, stopping at the
        ' first gap. Example: uptown K, Q, 9 gives SRKeepSpades = 2. Holding the ace as well does
        ' not change it, because the ace is not part of this chain.
        If HandDirection = "U" Then
            If EastSpadesKing = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesQueen = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesJack = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesTen = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesNine = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesEight = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesSeven = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesSix = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesFive = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesFour = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesThree = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesTwo = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
        End If
        If HandDirection = "D" Then
            If EastSpadesTwo = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesThree = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesFour = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesFive = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesSix = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesSeven = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesEight = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesNine = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesTen = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesJack = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesQueen = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
            If EastSpadesKing = "Y" Then SRKeepSpades += 1 Else GoTo SRKeepSpadesAlready
        End If
' Reached after the spade run ends at a gap, completes, or is skipped because the direction is
' neither "U" nor "D".
SRKeepSpadesAlready:
        If HandDirection = "U" Then
            If EastHeartsKing = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsQueen = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsJack = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsTen = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsNine = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsEight = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsSeven = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsSix = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsFive = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsFour = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsThree = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsTwo = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
        End If
        If HandDirection = "D" Then
            If EastHeartsTwo = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsThree = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsFour = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsFive = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsSix = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsSeven = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsEight = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsNine = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsTen = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsJack = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsQueen = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
            If EastHeartsKing = "Y" Then SRKeepHearts += 1 Else GoTo SRKeepHeartsAlready
        End If
' The heart SR run starts here and uses the same two direction chains.
SRKeepHeartsAlready:
        If HandDirection = "U" Then
            If EastClubsKing = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsQueen = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsJack = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsTen = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsNine = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsEight = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsSeven = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsSix = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsFive = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsFour = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsThree = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsTwo = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
        End If
        If HandDirection = "D" Then
            If EastClubsTwo = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsThree = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsFour = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsFive = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsSix = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsSeven = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsEight = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsNine = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsTen = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsJack = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsQueen = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
            If EastClubsKing = "Y" Then SRKeepClubs += 1 Else GoTo SRKeepClubsAlready
        End If
' The club SR run starts here. After the diamond run, all eight outputs are final unless a
' promotion below raises them.
SRKeepClubsAlready:
        If HandDirection = "U" Then
            If EastDiamondsKing = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsQueen = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsJack = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsTen = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsNine = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsEight = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsSeven = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsSix = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsFive = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsFour = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsThree = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsTwo = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
        End If
        If HandDirection = "D" Then
            If EastDiamondsTwo = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsThree = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsFour = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsFive = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsSix = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsSeven = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsEight = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsNine = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsTen = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsJack = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsQueen = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
            If EastDiamondsKing = "Y" Then SRKeepDiamonds += 1 Else GoTo SRKeepDiamondsAlready
        End If
SRKeepDiamondsAlready:
        ' Snapshot of the NTKeep globals as they stood before this call changes anything. Later
        ' steps may rewrite the related NTSR and MustKeep globals, but this copy keeps the entry
        ' values.
        OriginalNTKeepSpades = NTKeepSpades
        OriginalNTKeepHearts = NTKeepHearts
        OriginalNTKeepClubs = NTKeepClubs
        OriginalNTKeepDiamonds = NTKeepDiamonds
        ' A run of at least 3 in a suit of 7 or more cards, or a run of at least 4 in a suit of 6
        ' or more, promotes the whole suit: its keep count becomes the number of cards held and
        ' UseThis flips to "Y". Example: uptown A, K, Q plus four small spades gives KeepSpades 3
        ' with SpadesInHand 7, so KeepSpades becomes 7.
        If KeepSpades >= 3 And SpadesInHand >= 7 Then
            KeepSpades = SpadesInHand
            UseThis = "Y"
        End If
        ' This runs after the first spade test, so a suit already promoted to its full length
        ' passes again and simply receives the same value.
        If KeepSpades >= 4 And SpadesInHand >= 6 Then
            KeepSpades = SpadesInHand
            UseThis = "Y"
        End If
        ' Hearts get the same two promotion thresholds. Several suits can be promoted in one call,
        ' and each one sets UseThis again.
        If KeepHearts >= 3 And HeartsInHand >= 7 Then
            KeepHearts = HeartsInHand
            UseThis = "Y"
        End If
        If KeepHearts >= 4 And HeartsInHand >= 6 Then
            KeepHearts = HeartsInHand
            UseThis = "Y"
        End If
        ' The club promotion uses the same 3-with-7 and 4-with-6 thresholds.
        If KeepClubs >= 3 And ClubsInHand >= 7 Then
            KeepClubs = ClubsInHand
            UseThis = "Y"
        End If
        If KeepClubs >= 4 And ClubsInHand >= 6 Then
            KeepClubs = ClubsInHand
            UseThis = "Y"
        End If
        ' The diamond promotion comes last; after it, UseThis shows whether any suit was promoted.
        If KeepDiamonds >= 3 And DiamondsInHand >= 7 Then
            KeepDiamonds = DiamondsInHand
            UseThis = "Y"
        End If
        If KeepDiamonds >= 4 And DiamondsInHand >= 6 Then
            KeepDiamonds = DiamondsInHand
            UseThis = "Y"
        End If
        ' Without a promoted suit, control jumps to the looser recheck. With one, the held and
        ' second suits may swap, then the third and weakest are reconsidered, and the method
        ' returns without rebuilding the full suit order.
        If UseThis <> "Y" Then GoTo FirstNTRecheck
        ' When the second suit has more keepers than the held suit, the two trade places if the
        ' second suit has at least 4 cards (by the EastTotal…Count globals) or the held suit is
        ' less than two cards longer. Example: spades held with 6 cards and diamonds second with 3
        ' cards do not swap even if KeepDiamonds is larger, because 3 < 4 and 6 - 3 = 3 is not
        ' below 2.
        If HoldSelectedEastTrumpSuit = "S" Then
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "S"
                        ' After a swap, the remaining second-suit tests for this held suit are
                        ' skipped, so at most one swap happens per call.
                        GoTo FirstSet
                    End If
                End If
            End If
            ' Hearts are the candidate here. With 7 hearts and KeepHearts 7 against KeepSpades 1,
            ' 7 >= 4 allows the swap whatever the spade length.
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "S"
                        GoTo FirstSet
                    End If
                End If
            End If
            ' Clubs are the last candidate, so no jump is needed: when the If chain ends, control
            ' falls into FirstSet either way.
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "S"
                    Else
                    End If
                End If
            End If
        ElseIf HoldSelectedEastTrumpSuit = "H" Then
            ' Hearts are held here and each other suit is tried as second. The length difference
            ' is measured from hearts, so a negative result, where the second suit is longer,
            ' always allows the swap.
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "H"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "H"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "H"
                    Else
                    End If
                End If
            End If
        ElseIf HoldSelectedEastTrumpSuit = "C" Then
            ' With clubs held the same rule applies. A swap writes both globals, so the old held
            ' suit becomes the second suit rather than being dropped.
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "C"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "C"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "C"
                    Else
                    End If
                End If
            End If
        ElseIf HoldSelectedEastTrumpSuit = "D" Then
            ' With diamonds held the same rule applies. If the held suit is none of the four
            ' letters, nothing is swapped and control still reaches FirstSet.
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "D"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "D"
                        GoTo FirstSet
                    End If
                End If
            End If
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "D"
                    Else
                    End If
                End If
            End If
        Else
        End If
' This step reorders only ThirdStrongestSuit and WeakestSuit: the one with more keepers goes
' third. On a tie, two zero counts go to EastCheckCombo with the two globals as its last
' arguments. Otherwise the larger MustKeep…Cnt for PlayHandDirection wins, and failing that the
' suit whose GapCount is smaller or equal. Every branch exits the method, so the sorting passes
' further down never run on this route.
FirstSet:
        If WeakestSuit = "D" Then
            If ThirdStrongestSuit = "S" Then
                ' Example: KeepSpades 3 against KeepDiamonds 0 leaves spades third. KeepSpades 0
                ' against KeepDiamonds 2 swaps them, so diamonds become third and spades weakest.
                If KeepSpades > KeepDiamonds Then
                    'STAY
                    Exit Sub
                ElseIf KeepSpades < KeepDiamonds Then
                    'SWITCH
                    WeakestSuit = "S"
                    ThirdStrongestSuit = "D"
                    Exit Sub
                End If
                ' Reached only when the two keep counts are equal. Both at zero means neither suit
                ' has an ace run, so the choice is handed off instead of compared here.
                If KeepDiamonds = 0 And KeepSpades = 0 Then
                    EastCheckCombo("D", "S", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                ' A PlayHandDirection that is neither "U" nor "D", or equal MustKeep counts, falls
                ' through to the gap comparison.
                If PlayHandDirection = "U" Then
                    If MustKeepSpadeUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepSpadeUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepSpadeDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepSpadeDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                End If
                ' EastGapCount reports through the shared GapCount global, so each result is
                ' copied out before the next call overwrites it. Spades, the current third suit,
                ' stay third on equal gaps, so a tie never reorders.
                EastGapCount("S", MySpade1, MySpade2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "D"
                Else
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "S"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "H" Then
                ' Same decision with hearts as the third-suit candidate against diamonds as
                ' weakest. Example: KeepHearts 1 against KeepDiamonds 1 is a tie, so the MustKeep
                ' counts decide.
                If KeepHearts > KeepDiamonds Then
                    'STAY
                    Exit Sub
                ElseIf KeepHearts < KeepDiamonds Then
                    'SWITCH
                    WeakestSuit = "H"
                    ThirdStrongestSuit = "D"
                    Exit Sub
                End If
                ' The diamond slot is passed first and the heart slot second to EastCheckCombo,
                ' matching the order of WeakestSuit then ThirdStrongestSuit in the call.
                If KeepDiamonds = 0 And KeepHearts = 0 Then
                    EastCheckCombo("D", "H", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepHeartUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepHeartDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                End If
                ' The gap comparison is the last resort. Hearts stay third when their gap count is
                ' less than or equal to the diamonds' count.
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "D"
                Else
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "H"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "C" Then
                ' Clubs are the candidate against diamonds as weakest; the rule is unchanged, the
                ' higher keep count goes third.
                If KeepClubs > KeepDiamonds Then
                    'STAY
                    Exit Sub
                ElseIf KeepClubs < KeepDiamonds Then
                    WeakestSuit = "C"
                    ThirdStrongestSuit = "D"
                    Exit Sub
                End If
                If KeepDiamonds = 0 And KeepClubs = 0 Then
                    EastCheckCombo("D", "C", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                ' The MustKeep comparison picks the uptown or downtown pair of globals according
                ' to PlayHandDirection, never both.
                If PlayHandDirection = "U" Then
                    If MustKeepClubUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepClubUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepClubDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "D"
                        Exit Sub
                    ElseIf MustKeepClubDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                End If
                ' Clubs keep third place on equal gap counts.
                EastGapCount("C", MyClub1, MyClub2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "D"
                Else
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "C"
                End If
                Exit Sub
            End If
        ElseIf WeakestSuit = "C" Then
            ' Clubs are now the weakest suit, and spades, hearts or diamonds may be third.
            ' Example: KeepSpades 2 against KeepClubs 4 swaps them, so clubs go third.
            If ThirdStrongestSuit = "S" Then
                If KeepSpades > KeepClubs Then
                    'STAY
                    Exit Sub
                ElseIf KeepSpades < KeepClubs Then
                    'SWITCH
                    WeakestSuit = "S"
                    ThirdStrongestSuit = "C"
                    Exit Sub
                End If
                ' Two zero keep counts go to EastCheckCombo with clubs first, because clubs are
                ' the current weakest suit.
                If KeepClubs = 0 And KeepSpades = 0 Then
                    EastCheckCombo("C", "S", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepSpadeUptownCnt > MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepSpadeUptownCnt < MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepSpadeDowntownCnt > MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepSpadeDowntownCnt < MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                End If
                ' The suit currently third is measured first, so it wins the gap tie.
                EastGapCount("S", MySpade1, MySpade2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "C"
                Else
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "S"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "H" Then
                ' This is the hearts-third, clubs-weakest pairing. It exits as soon as one keep
                ' count is larger, and no further tie-break runs.
                If KeepHearts > KeepClubs Then
                    'STAY
                    Exit Sub
                ElseIf KeepHearts < KeepClubs Then
                    WeakestSuit = "H"
                    ThirdStrongestSuit = "C"
                    Exit Sub
                End If
                If KeepClubs = 0 And KeepHearts = 0 Then
                    EastCheckCombo("C", "H", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepHeartUptownCnt < MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepHeartDowntownCnt < MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                End If
                ' The gap tie-break for hearts against clubs; hearts stay third when the gaps are
                ' equal.
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "C"
                Else
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "H"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "D" Then
                ' Diamonds third against clubs weakest. A larger KeepDiamonds leaves both globals
                ' untouched and returns.
                If KeepDiamonds > KeepClubs Then
                    'STAY
                    Exit Sub
                ElseIf KeepDiamonds < KeepClubs Then
                    WeakestSuit = "D"
                    ThirdStrongestSuit = "C"
                    Exit Sub
                End If
                If KeepClubs = 0 And KeepDiamonds = 0 Then
                    EastCheckCombo("C", "D", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepDiamondUptownCnt < MustKeepClubUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "C"
                        Exit Sub
                    ElseIf MustKeepDiamondDowntownCnt < MustKeepClubDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                End If
                ' The diamond gap is measured first, so diamonds keep third on a tie.
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "C"
                Else
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "D"
                End If
                Exit Sub
            End If
        ElseIf WeakestSuit = "H" Then
            ' Hearts are weakest here, and spades, diamonds or clubs may be third. The same
            ' three-level tie-break follows an equal keep count.
            If ThirdStrongestSuit = "S" Then
                If KeepSpades > KeepHearts Then
                    'STAY
                    Exit Sub
                ElseIf KeepSpades < KeepHearts Then
                    'SWITCH
                    WeakestSuit = "S"
                    ThirdStrongestSuit = "H"
                    Exit Sub
                End If
                ' Two zero keep counts go to EastCheckCombo with hearts first.
                If KeepHearts = 0 And KeepSpades = 0 Then
                    EastCheckCombo("H", "S", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepSpadeUptownCnt > MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepSpadeUptownCnt < MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepSpadeDowntownCnt > MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepSpadeDowntownCnt < MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "S"
                        Exit Sub
                    End If
                End If
                ' Spades stay third on a gap tie against hearts.
                EastGapCount("S", MySpade1, MySpade2)
                FirstGap = GapCount
                EastGapCount("H", MyHeart1, MyHeart2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "H"
                Else
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "S"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "D" Then
                ' Diamonds third against hearts weakest. Example: KeepDiamonds 0 against
                ' KeepHearts 3 makes hearts third and diamonds weakest.
                If KeepDiamonds > KeepHearts Then
                    'STAY
                    Exit Sub
                ElseIf KeepDiamonds < KeepHearts Then
                    WeakestSuit = "D"
                    ThirdStrongestSuit = "H"
                    Exit Sub
                End If
                If KeepHearts = 0 And KeepDiamonds = 0 Then
                    EastCheckCombo("H", "D", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepDiamondUptownCnt < MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepDiamondDowntownCnt < MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                End If
                ' The gap comparison for diamonds against hearts; the current third suit wins a
                ' tie.
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("H", MyHeart1, MyHeart2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "H"
                Else
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "D"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "C" Then
                ' Clubs third against hearts weakest. On equal nonzero keeps the MustKeep counts
                ' decide before the gaps do.
                If KeepClubs > KeepHearts Then
                    'STAY
                    Exit Sub
                ElseIf KeepClubs < KeepHearts Then
                    WeakestSuit = "C"
                    ThirdStrongestSuit = "H"
                    Exit Sub
                End If
                If KeepHearts = 0 And KeepClubs = 0 Then
                    EastCheckCombo("H", "C", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepClubUptownCnt > MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepClubUptownCnt < MustKeepHeartUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepClubDowntownCnt > MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "H"
                        Exit Sub
                    ElseIf MustKeepClubDowntownCnt < MustKeepHeartDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                End If
                ' The club gap is measured first, so clubs keep third on a tie.
                EastGapCount("C", MyClub1, MyClub2)
                FirstGap = GapCount
                EastGapCount("H", MyHeart1, MyHeart2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "H"
                Else
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "C"
                End If
                Exit Sub
            End If
        ElseIf WeakestSuit = "S" Then
            ' Spades are weakest here, and diamonds, hearts or clubs may be third. As in every
            ' branch above, each outcome returns at once.
            If ThirdStrongestSuit = "D" Then
                If KeepDiamonds > KeepSpades Then
                    'STAY
                    Exit Sub
                ElseIf KeepDiamonds < KeepSpades Then
                    'SWITCH
                    WeakestSuit = "D"
                    ThirdStrongestSuit = "S"
                    Exit Sub
                End If
                ' Two zero keep counts go to EastCheckCombo with spades first, as the current
                ' weakest suit.
                If KeepSpades = 0 And KeepDiamonds = 0 Then
                    EastCheckCombo("S", "D", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepDiamondUptownCnt < MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "D"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepDiamondDowntownCnt < MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "D"
                        Exit Sub
                    End If
                End If
                ' Diamonds keep third on a gap tie against spades.
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("S", MySpade1, MySpade2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "D"
                    WeakestSuit = "S"
                Else
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "D"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "H" Then
                ' Hearts third against spades weakest; a larger KeepSpades swaps them.
                If KeepHearts > KeepSpades Then
                    'STAY
                    Exit Sub
                ElseIf KeepHearts < KeepSpades Then
                    WeakestSuit = "H"
                    ThirdStrongestSuit = "S"
                    Exit Sub
                End If
                If KeepSpades = 0 And KeepHearts = 0 Then
                    EastCheckCombo("S", "H", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepHeartUptownCnt < MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "H"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepHeartDowntownCnt < MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "H"
                        Exit Sub
                    End If
                End If
                ' The heart gap is measured first, so hearts keep third when the gaps are equal.
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("S", MySpade1, MySpade2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "H"
                    WeakestSuit = "S"
                Else
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "H"
                End If
                Exit Sub
            ElseIf ThirdStrongestSuit = "C" Then
                ' Clubs third against spades weakest, the last pairing. A WeakestSuit or
                ' ThirdStrongestSuit outside these twelve pairs reaches the Exit Sub below
                ' untouched.
                If KeepClubs > KeepSpades Then
                    'STAY
                    Exit Sub
                ElseIf KeepClubs < KeepSpades Then
                    WeakestSuit = "C"
                    ThirdStrongestSuit = "S"
                    Exit Sub
                End If
                If KeepSpades = 0 And KeepClubs = 0 Then
                    EastCheckCombo("S", "C", WeakestSuit, ThirdStrongestSuit)
                    Exit Sub
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepClubUptownCnt > MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepClubUptownCnt < MustKeepSpadeUptownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                ElseIf PlayHandDirection = "D" Then
                    If MustKeepClubDowntownCnt > MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "C"
                        WeakestSuit = "S"
                        Exit Sub
                    ElseIf MustKeepClubDowntownCnt < MustKeepSpadeDowntownCnt Then
                        ThirdStrongestSuit = "S"
                        WeakestSuit = "C"
                        Exit Sub
                    End If
                End If
                ' The gap tie-break for clubs against spades, after which this route always ends.
                EastGapCount("C", MyClub1, MyClub2)
                FirstGap = GapCount
                EastGapCount("S", MySpade1, MySpade2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdStrongestSuit = "C"
                    WeakestSuit = "S"
                Else
                    ThirdStrongestSuit = "S"
                    WeakestSuit = "C"
                End If
                Exit Sub
            End If
        End If
        ' Reached when WeakestSuit and ThirdStrongestSuit match none of the pairs above, for
        ' example when they are equal or empty. The globals are left as the swap step set them.
        Exit Sub
' This looser test runs when no suit was promoted. A suit qualifies when its keep count is at most
' one short of its total length (EastTotal…Count). Each qualifying block can also promote any
' other suit that is itself within one card of complete, setting both to their in-hand counts. The
' blocks run in spade, heart, club, diamond order and see each other's changes, so a suit raised
' by an earlier block meets its own outer test with the larger count.
FirstNTRecheck:
        ' Example: 5 spades with KeepSpades 4 gives 4 >= 4 and a length of at least 5, so
        ' KeepSpades becomes SpadesInHand. A void suit also passes this outer test, since 0 >= -1.
        ' Its own promotions then cannot fire because its length is below 4, but the pairing tests
        ' below still can.
        If KeepSpades >= EastTotalSpadeCount - 1 Then
            If EastTotalSpadeCount >= 5 Then
                'SPADES
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            ' A complete run of exactly 4 cards also qualifies; with 5 or more cards the test
            ' above has already fired.
            If KeepSpades = EastTotalSpadeCount And EastTotalSpadeCount >= 4 Then
                'SPADES
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            ' In this pairing test, hearts within one card of complete, with at least one keeper,
            ' pull spades up with them. Example: 3 hearts with KeepHearts 2 gives 2 >= 2, so both
            ' suits are set to their in-hand counts and UseThis becomes "Y".
            If KeepHearts >= (EastTotalHeartCount - 1) And KeepHearts > 0 Then
                'SPADES
                'HEARTS
                KeepSpades = SpadesInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            ' A complete heart run of three or more cards also pairs the two suits.
            If KeepHearts = EastTotalHeartCount And EastTotalHeartCount >= 3 Then
                'SPADES
                'HEARTS
                KeepSpades = SpadesInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            ' Clubs pair with spades under the same two conditions. The KeepClubs > 0 guard stops
            ' a void club suit, where 0 >= -1, from pairing.
            If KeepClubs >= (EastTotalClubCount - 1) And KeepClubs > 0 Then
                'SPADES
                'CLUBS
                KeepSpades = SpadesInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            If KeepClubs = EastTotalClubCount And EastTotalClubCount >= 3 Then
                'SPADES
                'CLUBS
                KeepSpades = SpadesInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            ' Diamonds pair with spades the same way. This is the last spade pairing, so a spade
            ' block can promote up to four suits at once.
            If KeepDiamonds >= (EastTotalDiamondCount - 1) And KeepDiamonds > 0 Then
                'SPADES
                'DIAMONDS
                KeepSpades = SpadesInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds = EastTotalDiamondCount And EastTotalDiamondCount >= 3 Then
                'SPADES
                'DIAMONDS
                KeepSpades = SpadesInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
        End If
        ' Hearts within one card of complete, the outer test for the hearts block. A value already
        ' raised by the spade block above is what is compared here.
        If KeepHearts >= EastTotalHeartCount - 1 Then
            ' A heart suit of five or more cards needs only this outer condition to be promoted on
            ' its own.
            If EastTotalHeartCount >= 5 Then
                'HEARTS
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            If KeepHearts = EastTotalHeartCount And EastTotalHeartCount >= 4 Then
                'HEARTS
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            ' Spades pair with hearts here. If the spade block already promoted spades, KeepSpades
            ' now equals SpadesInHand, which usually still meets the total-minus-one test.
            If KeepSpades >= (EastTotalSpadeCount - 1) And KeepSpades > 0 Then
                'HEARTS
                'SPADES
                KeepHearts = HeartsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepSpades = EastTotalSpadeCount And EastTotalSpadeCount >= 3 Then
                'HEARTS
                'SPADES
                KeepHearts = HeartsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepClubs >= (EastTotalClubCount - 1) And KeepClubs > 0 Then
                'HEARTS
                'CLUBS
                KeepHearts = HeartsInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            If KeepClubs = EastTotalClubCount And EastTotalClubCount >= 3 Then
                'HEARTS
                'CLUBS
                KeepHearts = HeartsInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds >= (EastTotalDiamondCount - 1) And KeepDiamonds > 0 Then
                'HEARTS
                'DIAMONDS
                KeepHearts = HeartsInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds = EastTotalDiamondCount And EastTotalDiamondCount >= 3 Then
                'HEARTS
                'DIAMONDS
                KeepHearts = HeartsInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
        End If
        ' The clubs block has the same structure: its own promotion at 5+ cards or a complete run
        ' of 4, then pairing with spades, hearts and diamonds.
        If KeepClubs >= EastTotalClubCount - 1 Then
            If EastTotalClubCount >= 5 Then
                'CLUBS
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            If KeepClubs = EastTotalClubCount And EastTotalClubCount >= 4 Then
                'CLUBS
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            ' Pairing tests compare against EastTotal…Count but assign the in-hand count, so when
            ' those two differ the promoted value is the number of cards scanned.
            If KeepSpades >= (EastTotalSpadeCount - 1) And KeepSpades > 0 Then
                'CLUBS
                'SPADES
                KeepClubs = ClubsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepSpades = EastTotalSpadeCount And EastTotalSpadeCount >= 3 Then
                'CLUBS
                'SPADES
                KeepClubs = ClubsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepHearts >= (EastTotalHeartCount - 1) And KeepHearts > 0 Then
                'CLUBS
                'HEARTS
                KeepClubs = ClubsInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            If KeepHearts = EastTotalHeartCount And EastTotalHeartCount >= 3 Then
                'CLUBS
                'HEARTS
                KeepClubs = ClubsInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds >= (EastTotalDiamondCount - 1) And KeepDiamonds > 0 Then
                'CLUBS
                'DIAMONDS
                KeepClubs = ClubsInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds = EastTotalDiamondCount And EastTotalDiamondCount >= 3 Then
                'CLUBS
                'DIAMONDS
                KeepClubs = ClubsInHand
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
        End If
        ' The diamonds block comes last, so no later block sees its changes before KeepNoMore.
        If KeepDiamonds >= EastTotalDiamondCount - 1 Then
            If EastTotalDiamondCount >= 5 Then
                'DIAMONDS
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
            If KeepDiamonds = EastTotalDiamondCount And EastTotalDiamondCount >= 4 Then
                'DIAMONDS
                KeepDiamonds = DiamondsInHand
                UseThis = "Y"
            End If
            ' Spades pair with diamonds here; the guard on KeepSpades > 0 keeps a void spade suit
            ' out.
            If KeepSpades >= (EastTotalSpadeCount - 1) And KeepSpades > 0 Then
                'DIAMONDS
                'SPADES
                KeepDiamonds = DiamondsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepSpades = EastTotalSpadeCount And EastTotalSpadeCount >= 3 Then
                'DIAMONDS
                'SPADES
                KeepDiamonds = DiamondsInHand
                KeepSpades = SpadesInHand
                UseThis = "Y"
            End If
            If KeepHearts >= (EastTotalHeartCount - 1) And KeepHearts > 0 Then
                'DIAMONDS
                'HEARTS
                KeepDiamonds = DiamondsInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            If KeepHearts = EastTotalHeartCount And EastTotalHeartCount >= 3 Then
                'DIAMONDS
                'HEARTS
                KeepDiamonds = DiamondsInHand
                KeepHearts = HeartsInHand
                UseThis = "Y"
            End If
            If KeepClubs >= (EastTotalClubCount - 1) And KeepClubs > 0 Then
                'DIAMONDS
                'CLUBS
                KeepDiamonds = DiamondsInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
            If KeepClubs = EastTotalClubCount And EastTotalClubCount >= 3 Then
                'DIAMONDS
                'CLUBS
                KeepDiamonds = DiamondsInHand
                KeepClubs = ClubsInHand
                UseThis = "Y"
            End If
        End If
' This applies the same top-two swap rule as before FirstSet, but each swap and each held-suit
' block returns at once, so this route never touches the third and weakest suits.
KeepNoMore:
        If UseThis <> "Y" Then GoTo ChangeSurenessLevel
        ' Spades held. Example: KeepHearts 6 after pairing against KeepSpades 5, with 6 hearts in
        ' total: 6 >= 4, so hearts become held and spades second.
        If HoldSelectedEastTrumpSuit = "S" Then
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "S"
                        Exit Sub
                    End If
                End If
            End If
            ' The heart candidate test. Only the one SecondStrongestSuit letter can match, so at
            ' most one of these three blocks runs.
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "S"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepSpades Then
                    NTFillCardCount = EastTotalSpadeCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "S"
                        Exit Sub
                    End If
                End If
            End If
            ' Reached when no swap applies, so the held suit stays as it was.
            Exit Sub
        End If
        ' Hearts held; the length difference is hearts minus the candidate.
        If HoldSelectedEastTrumpSuit = "H" Then
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "H"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "H"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepHearts Then
                    NTFillCardCount = EastTotalHeartCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "H"
                        Exit Sub
                    End If
                End If
            End If
            Exit Sub
        End If
        ' Clubs held, with the same rule and an immediate return.
        If HoldSelectedEastTrumpSuit = "C" Then
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "C"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "C"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "D" Then
                If KeepDiamonds > KeepClubs Then
                    NTFillCardCount = EastTotalClubCount - EastTotalDiamondCount
                    If EastTotalDiamondCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "D"
                        SecondStrongestSuit = "C"
                        Exit Sub
                    End If
                End If
            End If
            Exit Sub
        End If
        ' Diamonds held. If the held suit is not one of the four letters, all four blocks are
        ' skipped and the Exit Sub below returns with nothing changed.
        If HoldSelectedEastTrumpSuit = "D" Then
            If SecondStrongestSuit = "S" Then
                If KeepSpades > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalSpadeCount
                    If EastTotalSpadeCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "S"
                        SecondStrongestSuit = "D"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "H" Then
                If KeepHearts > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalHeartCount
                    If EastTotalHeartCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "H"
                        SecondStrongestSuit = "D"
                        Exit Sub
                    End If
                End If
            End If
            If SecondStrongestSuit = "C" Then
                If KeepClubs > KeepDiamonds Then
                    NTFillCardCount = EastTotalDiamondCount - EastTotalClubCount
                    If EastTotalClubCount >= 4 Or NTFillCardCount < 2 Then
                        HoldSelectedEastTrumpSuit = "C"
                        SecondStrongestSuit = "D"
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Both promotion routes end here or earlier, so the sorting sections below run only when
        ' UseThis was never set to "Y".
        Exit Sub
' Neither test promoted anything, so UseThis is still empty here. Suits without an ace run have
' their SR count lifted to 2 when the top card of the chain is held (the king uptown, the two
' downtown) and the suit has at least 2 cards. Example: uptown K and 8 of hearts with no ace give
' SRKeepHearts 1, KeepHearts 0 and HeartsInHand 2, so SRKeepHearts becomes 2 and UseThis "Z".
ChangeSurenessLevel:
        ' HOLD MAJOR WHEN KEEP EXACT 2 AND HAVE 2 IN HAND (EAST USUALLY PASSED JUST BECAUSE ONLY HAVE 2 HEARTS)
        If SRKeepSpades = 2 And KeepSpades = 0 And SpadesInHand = 2 Then
            SRKeepSpades = 2
            UseThis = "Z"
        End If
        ' A single chain card in a suit of two or more is raised to 2, whether or not the second
        ' card touches it.
        If SRKeepSpades = 1 And KeepSpades = 0 And SpadesInHand >= 2 Then
            SRKeepSpades = 2
            UseThis = "Z"
        End If
        ' The same two rules for hearts. Several suits can be lifted in one call.
        If SRKeepHearts = 2 And KeepHearts = 0 And HeartsInHand = 2 Then
            SRKeepHearts = 2
            UseThis = "Z"
        End If
        If SRKeepHearts = 1 And KeepHearts = 0 And HeartsInHand >= 2 Then
            SRKeepHearts = 2
            UseThis = "Z"
        End If
        ' The same two rules for clubs.
        If SRKeepClubs = 2 And KeepClubs = 0 And ClubsInHand = 2 Then
            SRKeepClubs = 2
            UseThis = "Z"
        End If
        If SRKeepClubs = 1 And KeepClubs = 0 And ClubsInHand >= 2 Then
            SRKeepClubs = 2
            UseThis = "Z"
        End If
        ' The same two rules for diamonds; after this, UseThis is "Z" if any suit was lifted.
        If SRKeepDiamonds = 2 And KeepDiamonds = 0 And DiamondsInHand = 2 Then
            SRKeepDiamonds = 2
            UseThis = "Z"
        End If
        If SRKeepDiamonds = 1 And KeepDiamonds = 0 And DiamondsInHand >= 2 Then
            SRKeepDiamonds = 2
            UseThis = "Z"
        End If
        ' If any test above fired, the fallback below is skipped. The fallback drops the Keep = 0
        ' condition and measures length by the EastTotal…Count globals instead of the cards
        ' scanned.
        If UseThis <> "" Then GoTo SurnNTChanged
        ' Example: SRKeepSpades 1 with a spade ace held (KeepSpades 1) skips the tests above but
        ' can be lifted here if EastTotalSpadeCount is at least 2.
        If SRKeepSpades = 1 And EastTotalSpadeCount >= 2 Then
            'USE SPADES
            SRKeepSpades = 2
            UseThis = "Z"
        End If
        If SRKeepHearts = 1 And EastTotalHeartCount >= 2 Then
            'USE HEARTS
            SRKeepHearts = 2
            UseThis = "Z"
        End If
        If SRKeepClubs = 1 And EastTotalClubCount >= 2 Then
            'USE CLUBS
            SRKeepClubs = 2
            UseThis = "Z"
        End If
        If SRKeepDiamonds = 1 And EastTotalDiamondCount >= 2 Then
            'USE DIAMONDS
            SRKeepDiamonds = 2
            UseThis = "Z"
        End If
' From here on, the suit weights come from the NTKeep and NTSRKeep globals, not from the counts
' computed in this call. Those counts reach the caller only through the ByRef parameters, and the
' local Keep counts are read again only in the trimming pass at the end.
SurnNTChanged:
        ' StrongestWouldHaveExited records whether the current StrongestSuit has a positive NTKeep
        ' count, checked before StrongestSuit is rewritten further down.
        If StrongestSuit = "S" Then
            If NTKeepSpades > 0 Then StrongestWouldHaveExited = "Y"
        End If
        If StrongestSuit = "H" Then
            If NTKeepHearts > 0 Then StrongestWouldHaveExited = "Y"
        End If
        If StrongestSuit = "C" Then
            If NTKeepClubs > 0 Then StrongestWouldHaveExited = "Y"
        End If
        If StrongestSuit = "D" Then
            If NTKeepDiamonds > 0 Then StrongestWouldHaveExited = "Y"
        End If
        ' Each suit's weight is NTKeep + 2 when that suit has an ace run, otherwise its NTSRKeep
        ' count, otherwise 0. Example: NTKeepHearts 2 gives 4, NTKeepClubs 0 with NTSRKeepClubs 3
        ' gives 3, and a suit with neither stays 0. NTKeep 1 (weight 3) therefore ties NTSRKeep 3.
        If NTKeepSpades >= 1 Then
            ' MUST HAVE ACE
            SortTotalSpadeCount = NTKeepSpades + 2
        End If
        If NTKeepHearts >= 1 Then
            SortTotalHeartCount = NTKeepHearts + 2
        End If
        If NTKeepClubs >= 1 Then
            SortTotalClubCount = NTKeepClubs + 2
        End If
        If NTKeepDiamonds >= 1 Then
            SortTotalDiamondCount = NTKeepDiamonds + 2
        End If
        ' Only suits still at weight 0 take their NTSRKeep count, so an ace run always takes
        ' precedence over the SR count.
        If SortTotalSpadeCount = 0 And NTSRKeepSpades > 0 Then
            SortTotalSpadeCount = NTSRKeepSpades
        End If
        If SortTotalHeartCount = 0 And NTSRKeepHearts > 0 Then
            SortTotalHeartCount = NTSRKeepHearts
        End If
        If SortTotalClubCount = 0 And NTSRKeepClubs > 0 Then
            SortTotalClubCount = NTSRKeepClubs
        End If
        If SortTotalDiamondCount = 0 And NTSRKeepDiamonds > 0 Then
            SortTotalDiamondCount = NTSRKeepDiamonds
        End If

        ' The four order slots run from FirstSuit, the strongest, to FourthSuit, the weakest. They
        ' are filled by ranking spades against hearts, then inserting clubs, then inserting
        ' diamonds.
        FourthSuit = ""
        ThirdSuit = ""
        SecondSuit = ""
        FirstSuit = ""
        ' This route always returns "Z", so callers see "Y" only from the two promotion tests
        ' above.
        UseThis = "Z"

        ' SURENESS OF WINNER HAS NOT CHANGED SO JUST ASSIGN SUITS ACCORDINGLY
        If SortTotalSpadeCount = 0 Then
            FourthSuit = "S"
        End If
        ' Spades with a positive weight beat a zero heart weight; otherwise the heavier of the two
        ' takes third and the lighter fourth.
        If FourthSuit = "" And SortTotalHeartCount = 0 Then
            FourthSuit = "H"
            ThirdSuit = "S"
        ElseIf SortTotalSpadeCount > SortTotalHeartCount Then
            FourthSuit = "H"
            ThirdSuit = "S"
        ElseIf SortTotalSpadeCount < SortTotalHeartCount Then
            FourthSuit = "S"
            ThirdSuit = "H"
        ElseIf SortTotalSpadeCount = 1 Then
            If PlayHandDirection = "U" Then
                If MySpade1 <= MyHeart1 Then
                    FourthSuit = "H"
                    ThirdSuit = "S"
                Else
                    FourthSuit = "S"
                    ThirdSuit = "H"
                End If
            ElseIf MySpade1 >= MyHeart1 Or MySpade1 = 1 Then
                FourthSuit = "H"
                ThirdSuit = "S"
            Else
                FourthSuit = "S"
                ThirdSuit = "H"
            End If
        ElseIf SortTotalSpadeCount = 0 And SortTotalHeartCount = 0 Then
            ' Both weights are zero, so EastCheckCombo orders the pair. Its first receiver becomes
            ' fourth and its second third.
            EastCheckCombo("S", "H", GetThis, GetThis2)
            FourthSuit = GetThis
            ThirdSuit = GetThis2
        Else
            ' Any other equal weights of 2 or more are settled first by the larger MustKeep…Cnt
            ' for PlayHandDirection, then by the smaller or equal GapCount, with spades winning an
            ' exact gap tie.
            If PlayHandDirection = "U" Then
                If MustKeepSpadeUptownCnt > MustKeepHeartUptownCnt Then
                    FourthSuit = "H"
                    ThirdSuit = "S"
                    GoTo H1H2Ident
                ElseIf MustKeepSpadeUptownCnt < MustKeepHeartUptownCnt Then
                    ThirdSuit = "H"
                    FourthSuit = "S"
                    GoTo H1H2Ident
                End If
            End If
            If PlayHandDirection = "D" Then
                If MustKeepSpadeDowntownCnt > MustKeepHeartDowntownCnt Then
                    FourthSuit = "H"
                    ThirdSuit = "S"
                    GoTo H1H2Ident
                ElseIf MustKeepSpadeDowntownCnt < MustKeepHeartDowntownCnt Then
                    ThirdSuit = "H"
                    FourthSuit = "S"
                    GoTo H1H2Ident
                End If
            End If
            EastGapCount("S", MySpade1, MySpade2)
            FirstGap = GapCount
            EastGapCount("H", MyHeart1, MyHeart2)
            SecondGap = GapCount
            If FirstGap <= SecondGap Then
                FourthSuit = "H"
                ThirdSuit = "S"
            Else
                ThirdSuit = "H"
                FourthSuit = "S"
            End If
        End If
' Clubs are inserted against the spade/heart pair here. When spades are third, heavier clubs go
' second above them. Lighter clubs make spades second and are then placed against hearts for third
' and fourth. Equal weights are settled by the MustKeep counts and finally by the gaps. Every path
' in the spade block jumps to ThirdSuitSet.
H1H2Ident:
        If ThirdSuit = "S" Then
            ' Example: weights S 4, H 2 and C 5 give clubs second, spades third and hearts fourth.
            If SortTotalClubCount > SortTotalSpadeCount Then
                SecondSuit = "C"
                GoTo ThirdSuitSet
            End If
            If SortTotalClubCount < SortTotalSpadeCount Then
                SecondSuit = "S"
                ' Clubs and hearts both at zero go to EastCheckCombo, which orders them for the
                ' fourth and third slots.
                If SortTotalClubCount = 0 And SortTotalHeartCount = 0 Then
                    EastCheckCombo("C", "H", GetThis, GetThis2)
                    FourthSuit = GetThis
                    ThirdSuit = GetThis2
                    GoTo ThirdSuitSet
                End If
                ' Example: weights S 4, C 1 and H 3 give spades second, hearts third and clubs
                ' fourth.
                If SortTotalClubCount < SortTotalHeartCount Then
                    FourthSuit = "C"
                    ThirdSuit = "H"
                    GoTo ThirdSuitSet
                End If
                If SortTotalClubCount > SortTotalHeartCount Then
                    FourthSuit = "H"
                    ThirdSuit = "C"
                    SecondSuit = "S"
                    GoTo ThirdSuitSet
                End If
                ' Equal club and heart weights skip the MustKeep comparison and go straight to the
                ' gap counts; clubs win third on a gap tie.
                EastGapCount("C", MyClub1, MyClub2)
                FirstGap = GapCount
                EastGapCount("H", MyHeart1, MyHeart2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    FourthSuit = "H"
                    ThirdSuit = "C"
                    GoTo ThirdSuitSet
                End If
                ThirdSuit = "H"
                FourthSuit = "C"
                GoTo ThirdSuitSet
            End If
            ' On equal club and spade weights, a larger spade MustKeep count lifts spades to
            ' second with clubs third, and a larger club count puts clubs second above spades.
            ' When the MustKeep counts tie, both outcomes of the gap comparison put clubs second
            ' with spades staying third.
            If SortTotalClubCount = SortTotalSpadeCount Then
                If PlayHandDirection = "U" Then
                    If MustKeepSpadeUptownCnt > MustKeepClubUptownCnt Then
                        ThirdSuit = "C"
                        SecondSuit = "S"
                        GoTo ThirdSuitSet
                    End If
                    If MustKeepSpadeUptownCnt < MustKeepClubUptownCnt Then
                        SecondSuit = "C"
                        GoTo ThirdSuitSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepSpadeDowntownCnt > MustKeepClubDowntownCnt Then
                        ThirdSuit = "C"
                        SecondSuit = "S"
                        GoTo ThirdSuitSet
                    End If
                    If MustKeepSpadeDowntownCnt < MustKeepClubDowntownCnt Then
                        SecondSuit = "C"
                        GoTo ThirdSuitSet
                    End If
                End If
                EastGapCount("S", MySpade1, MySpade2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdSuit = "S"
                    SecondSuit = "C"
                    GoTo ThirdSuitSet
                End If
                SecondSuit = "C"
                GoTo ThirdSuitSet
            End If
        End If
        ' The same insertion applies when hearts won the first comparison: clubs against hearts,
        ' and if clubs lose, clubs against spades for third and fourth. Unlike the spade block,
        ' several of these branches fall through to ThirdSuitSet instead of jumping.
        If ThirdSuit = "H" Then
            If SortTotalClubCount > SortTotalHeartCount Then
                SecondSuit = "C"
            ElseIf SortTotalClubCount < SortTotalHeartCount Then
                SecondSuit = "H"
                ' Clubs and spades both at zero: EastCheckCombo picks which goes fourth and which
                ' third, while hearts stay second.
                If SortTotalClubCount = 0 And SortTotalSpadeCount = 0 Then
                    EastCheckCombo("C", "S", GetThis, GetThis2)
                    FourthSuit = GetThis
                    ThirdSuit = GetThis2
                ElseIf SortTotalClubCount < SortTotalSpadeCount Then
                    FourthSuit = "C"
                    ThirdSuit = "S"
                ElseIf SortTotalClubCount > SortTotalSpadeCount Then
                    FourthSuit = "S"
                    ThirdSuit = "C"
                Else
                    ' Equal club and spade weights go straight to the gaps here too; clubs win
                    ' third on a tie.
                    EastGapCount("C", MyClub1, MyClub2)
                    FirstGap = GapCount
                    EastGapCount("S", MySpade1, MySpade2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        ThirdSuit = "C"
                        FourthSuit = "S"
                    Else
                        ThirdSuit = "S"
                        FourthSuit = "C"
                    End If
                End If
            ElseIf SortTotalClubCount = SortTotalHeartCount Then
                ' Equal club and heart weights: a larger heart MustKeep count makes hearts second
                ' and clubs third, and a larger club count makes clubs second.
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepClubUptownCnt Then
                        ThirdSuit = "C"
                        SecondSuit = "H"
                        GoTo ThirdSuitSet
                    End If
                    If MustKeepHeartUptownCnt < MustKeepClubUptownCnt Then
                        SecondSuit = "C"
                        GoTo ThirdSuitSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepClubDowntownCnt Then
                        ThirdSuit = "C"
                        SecondSuit = "H"
                        GoTo ThirdSuitSet
                    End If
                    If MustKeepHeartDowntownCnt < MustKeepClubDowntownCnt Then
                        SecondSuit = "C"
                        GoTo ThirdSuitSet
                    End If
                End If
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdSuit = "H"
                    SecondSuit = "C"
                Else
                    SecondSuit = "C"
                End If
            Else
            End If
        End If
' Diamonds, the last suit, are inserted here. Diamonds that outweigh the second suit take first,
' and the existing three keep their order below. Otherwise the second suit moves up to first, and
' diamonds are compared down the list against third and then fourth. Equal weights consult
' HoldSelectedEastTrumpSuit, then the MustKeep counts, then the gaps. Several paths jump back here
' after EastCheckCombo, so this label can run more than once.
ThirdSuitSet:
        If SecondSuit = "S" Then
            ' Example: weights S 5, H 3 and C 0 with diamonds at 6: 6 > 5, so the order becomes D,
            ' S, H, C.
            If SortTotalDiamondCount > SortTotalSpadeCount Then
                FirstSuit = "D"
                GoTo SuitsSet
            End If
            ' Spades are heavier, so spades take first and diamonds must be placed among the lower
            ' suits below.
            If SortTotalSpadeCount > SortTotalDiamondCount Then
                FirstSuit = "S"
                SecondSuit = CStr(SortTotalDiamondCount)
            ElseIf SortTotalDiamondCount = SortTotalSpadeCount Then
                ' On equal weights the held suit wins first place outright, and a diamond win
                ' skips the rest of the insertion.
                If HoldSelectedEastTrumpSuit = "D" Then
                    FirstSuit = "D"
                    SecondSuit = "S"
                    GoTo SuitsSet
                End If
                If HoldSelectedEastTrumpSuit = "S" Then
                    FirstSuit = "S"
                    SecondSuit = "D"
                Else
                    ' Neither suit is held, so the larger MustKeep count for PlayHandDirection
                    ' takes first. A spade win still has diamonds in second, to be checked against
                    ' the third suit.
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepSpadeUptownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepSpadeUptownCnt Then
                            FirstSuit = "S"
                            SecondSuit = "D"
                            GoTo SpadeSecondChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepSpadeDowntownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepSpadeDowntownCnt Then
                            FirstSuit = "S"
                            SecondSuit = "D"
                            GoTo SpadeSecondChecked
                        End If
                    End If
                    ' Diamonds take first when their gap count is smaller or equal, which ends the
                    ' insertion.
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("S", MySpade1, MySpade2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        FirstSuit = "D"
                        GoTo SuitsSet
                    End If
                    FirstSuit = "S"
                    SecondSuit = "D"
                End If
            Else
            End If
' Diamonds now compete for second. When clubs are third, hearts are fourth and the club
' comparisons after SpadeSecondNoClubs apply. Otherwise hearts are third and clubs fourth, and
' diamonds meet hearts first and clubs next.
SpadeSecondChecked:
            If ThirdSuit = "C" Then
            Else
                ' Example: diamonds 3 against hearts 2 give diamonds second, and hearts and clubs
                ' keep third and fourth.
                If SortTotalDiamondCount > SortTotalHeartCount Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalHeartCount > SortTotalDiamondCount Then
                    SecondSuit = "H"
                    ThirdSuit = "D"
                Else
                    If SortTotalDiamondCount <> SortTotalHeartCount Then GoTo SpadeSecondNoClubs
                    ' Equal diamond and heart weights: the MustKeep counts for PlayHandDirection
                    ' decide, and a heart win sends diamonds on to meet clubs.
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepHeartUptownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepHeartUptownCnt Then
                            SecondSuit = "H"
                            ThirdSuit = "D"
                            GoTo SpadeSecondHeartsChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepHeartDowntownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepHeartDowntownCnt Then
                            SecondSuit = "H"
                            ThirdSuit = "D"
                            GoTo SpadeSecondHeartsChecked
                        End If
                    End If
                    ' Diamonds take second on an equal or smaller gap; otherwise hearts move up
                    ' and diamonds drop to third.
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("H", MyHeart1, MyHeart2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    SecondSuit = "H"
                    ThirdSuit = "D"
                End If
' Diamonds lost to hearts, so they now contest third against clubs, and the loser is fourth. Every
' branch here ends at SuitsSet.
SpadeSecondHeartsChecked:
                If SortTotalDiamondCount > SortTotalClubCount Then
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount < SortTotalClubCount Then
                    ThirdSuit = "C"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount = SortTotalClubCount Then
                    ' Only two zero weights go to EastCheckCombo, which fills Fourth and Third.
                    ' Control then goes to SuitsSet.
                    If SortTotalDiamondCount = 0 And SortTotalClubCount = 0 Then
                        EastCheckCombo("D", "C", GetThis, GetThis2)
                        FourthSuit = GetThis
                        ThirdSuit = GetThis2
                        GoTo SuitsSet
                    End If
                    ' The MustKeep counts decide equal nonzero weights; clubs take third when
                    ' their count is larger.
                    If PlayHandDirection = "U" Then
                        If MustKeepClubUptownCnt > MustKeepDiamondUptownCnt Then
                            ThirdSuit = "C"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepClubUptownCnt < MustKeepDiamondUptownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "C"
                            GoTo SuitsSet
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepClubDowntownCnt > MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "C"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepClubDowntownCnt < MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "C"
                            GoTo SuitsSet
                        End If
                    End If
                    ' Clubs win third on a gap tie. When diamonds win, clubs keep the fourth slot
                    ' they already hold.
                    EastGapCount("C", MyClub1, MyClub2)
                    FirstGap = GapCount
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        ThirdSuit = "C"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
' Reached only when clubs are third: diamonds contest second against clubs, with hearts fourth.
SpadeSecondNoClubs:
            End If
            ' Example: diamonds 4 against clubs 3 give diamonds second, and clubs and hearts stay
            ' third and fourth.
            If SortTotalDiamondCount > SortTotalClubCount Then
                SecondSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalClubCount > SortTotalDiamondCount Then
                SecondSuit = "C"
                ThirdSuit = "D"
            Else
                If SortTotalDiamondCount <> SortTotalClubCount Then GoTo SpadeSecondEnd
                ' Equal diamond and club weights: the larger MustKeep count wins second, and a
                ' club win sends diamonds on to meet hearts.
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepClubUptownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondUptownCnt < MustKeepClubUptownCnt Then
                        SecondSuit = "C"
                        ThirdSuit = "D"
                        GoTo SpadeSecondClubsChecked
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepClubDowntownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondDowntownCnt < MustKeepClubDowntownCnt Then
                        SecondSuit = "C"
                        ThirdSuit = "D"
                        GoTo SpadeSecondClubsChecked
                    End If
                End If
                ' Diamonds take second on an equal or smaller gap; otherwise clubs move to second
                ' and diamonds to third.
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                SecondSuit = "C"
                ThirdSuit = "D"
            End If
' Diamonds lost to clubs, so they contest third against hearts. When both weights are zero,
' EastCheckCombo is called, and unlike the other zero cases its results are stored in ThirdSuit
' and SecondSuit before control returns to ThirdSuitSet.
SpadeSecondClubsChecked:
            If SortTotalDiamondCount > SortTotalHeartCount Then
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalDiamondCount < SortTotalHeartCount Then
                ThirdSuit = "H"
                FourthSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalDiamondCount = SortTotalHeartCount Then
                If SortTotalDiamondCount = 0 And SortTotalHeartCount = 0 Then
                    EastCheckCombo("D", "H", GetThis, GetThis2)
                    ThirdSuit = GetThis
                    SecondSuit = GetThis2
                    GoTo ThirdSuitSet
                End If
                ' Equal nonzero weights: the larger heart MustKeep count keeps hearts third and
                ' diamonds fourth.
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdSuit = "H"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepHeartUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "H"
                        GoTo SuitsSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "H"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepHeartDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "H"
                        GoTo SuitsSet
                    End If
                End If
                ' Hearts keep third on a gap tie; otherwise diamonds take third and hearts stay
                ' fourth.
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdSuit = "H"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
SpadeSecondEnd:
        End If
        ' Diamonds are inserted against clubs in third place and then against hearts in fourth.
        ' This block is reached when ThirdSuit is clubs and the spade block above was not entered,
        ' and every path through it jumps.
        If ThirdSuit = "C" Then
            If SortTotalDiamondCount > SortTotalClubCount Then
                SecondSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalClubCount > SortTotalDiamondCount Then
                SecondSuit = "C"
                ThirdSuit = "D"
            End If
            ' Equal diamond and club weights are settled by the MustKeep counts and then the gap
            ' counts, each outcome ending the insertion.
            If SortTotalDiamondCount = SortTotalClubCount Then
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepClubUptownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondUptownCnt < MustKeepClubUptownCnt Then
                        SecondSuit = "C"
                        ThirdSuit = "D"
                        GoTo SuitsSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepClubDowntownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondDowntownCnt < MustKeepClubDowntownCnt Then
                        SecondSuit = "C"
                        ThirdSuit = "D"
                        GoTo SuitsSet
                    End If
                End If
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("C", MyClub1, MyClub2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                SecondSuit = "C"
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
            ' Example: diamonds 2 against hearts 1 put diamonds third, ahead of hearts.
            If SortTotalDiamondCount > SortTotalHeartCount Then
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalDiamondCount < SortTotalHeartCount Then
                ThirdSuit = "H"
                FourthSuit = "D"
                GoTo SuitsSet
            End If
            ' Diamonds and hearts both at zero go to EastCheckCombo, and the insertion restarts at
            ' ThirdSuitSet with the slots it fills.
            If SortTotalDiamondCount = SortTotalHeartCount Then
                If SortTotalDiamondCount = 0 And SortTotalHeartCount = 0 Then
                    EastCheckCombo("D", "H", GetThis, GetThis2)
                    FourthSuit = GetThis
                    ThirdSuit = GetThis2
                    GoTo ThirdSuitSet
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepHeartUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdSuit = "H"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepHeartUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "H"
                        GoTo SuitsSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepHeartDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "H"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepHeartDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "H"
                        GoTo SuitsSet
                    End If
                End If
                EastGapCount("H", MyHeart1, MyHeart2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdSuit = "H"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
        End If
        ' This is the heart-second counterpart of the spade block: diamonds against hearts for
        ' first, then down through spades and clubs.
        If SecondSuit = "H" Then
            ' Example: diamonds 5 against hearts 4 give diamonds first, and the earlier order of
            ' hearts, then the other two, is kept below.
            If SortTotalDiamondCount > SortTotalHeartCount Then
                FirstSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalHeartCount > SortTotalDiamondCount Then
                FirstSuit = "H"
                SecondSuit = CStr(SortTotalDiamondCount)
            ElseIf SortTotalDiamondCount = SortTotalHeartCount Then
                ' On equal weights the held suit takes first; if diamonds are held the insertion
                ' ends here.
                If HoldSelectedEastTrumpSuit = "D" Then
                    FirstSuit = "D"
                    SecondSuit = "H"
                    GoTo SuitsSet
                End If
                If HoldSelectedEastTrumpSuit = "H" Then
                    FirstSuit = "H"
                    SecondSuit = "D"
                Else
                    ' Neither suit is held: the larger MustKeep count for PlayHandDirection wins
                    ' first, and a heart win leaves diamonds second for the checks below.
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepHeartUptownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepHeartUptownCnt Then
                            FirstSuit = "H"
                            SecondSuit = "D"
                            GoTo HeartSecondChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepHeartDowntownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepHeartDowntownCnt Then
                            FirstSuit = "H"
                            SecondSuit = "D"
                            GoTo HeartSecondChecked
                        End If
                    End If
                    ' Diamonds take first when their gap count is smaller or equal.
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("H", MyHeart1, MyHeart2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        FirstSuit = "D"
                        GoTo SuitsSet
                    End If
                    FirstSuit = "H"
                    SecondSuit = "D"
                End If
            Else
                FirstSuit = "H"
            End If
' Diamonds now contest second. With spades third, they meet spades and then clubs; the club-third
' case is handled after HeartSecondNoClubs.
HeartSecondChecked:
            If ThirdSuit = "C" Then
            Else
                ' Example: diamonds 3 against spades 2 give diamonds second, and the spade and
                ' club order below is unchanged.
                If SortTotalDiamondCount > SortTotalSpadeCount Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalSpadeCount > SortTotalDiamondCount Then
                    SecondSuit = "S"
                    ThirdSuit = "D"
                Else
                    If SortTotalDiamondCount <> SortTotalSpadeCount Then GoTo HeartSecondNoClubs
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepSpadeUptownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepSpadeUptownCnt Then
                            SecondSuit = "S"
                            ThirdSuit = "D"
                            GoTo HeartSecondSpadesChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepSpadeDowntownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepSpadeDowntownCnt Then
                            SecondSuit = "S"
                            ThirdSuit = "D"
                            GoTo HeartSecondSpadesChecked
                        End If
                    End If
                    ' Diamonds take second on an equal or smaller gap; otherwise spades move up
                    ' and diamonds go on to face clubs.
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("S", MySpade1, MySpade2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    SecondSuit = "S"
                    ThirdSuit = "D"
                End If
' Diamonds lost to spades and now contest third against clubs, which were fourth.
HeartSecondSpadesChecked:
                If SortTotalDiamondCount > SortTotalClubCount Then
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount < SortTotalClubCount Then
                    ThirdSuit = "C"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount = SortTotalClubCount Then
                    ' Both at zero: EastCheckCombo orders diamonds and clubs, and the insertion
                    ' restarts at ThirdSuitSet.
                    If SortTotalDiamondCount = 0 And SortTotalClubCount = 0 Then
                        EastCheckCombo("D", "C", GetThis, GetThis2)
                        FourthSuit = GetThis
                        ThirdSuit = GetThis2
                        GoTo ThirdSuitSet
                    End If
                    If PlayHandDirection = "U" Then
                        If MustKeepClubUptownCnt > MustKeepDiamondUptownCnt Then
                            ThirdSuit = "C"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepClubUptownCnt < MustKeepDiamondUptownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "C"
                            GoTo SuitsSet
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepClubDowntownCnt > MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "C"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepClubDowntownCnt < MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "C"
                            GoTo SuitsSet
                        End If
                    End If
                    ' Clubs keep third on a gap tie; otherwise diamonds take third and clubs stay
                    ' fourth.
                    EastGapCount("C", MyClub1, MyClub2)
                    FirstGap = GapCount
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        ThirdSuit = "C"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
HeartSecondNoClubs:
            End If
            ' The club-third case: diamonds contest second against clubs, then third against
            ' spades.
            If ThirdSuit = "C" Then
                If SortTotalDiamondCount > SortTotalClubCount Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalClubCount > SortTotalDiamondCount Then
                    SecondSuit = "C"
                    ThirdSuit = "D"
                ElseIf SortTotalDiamondCount = SortTotalClubCount Then
                    ' Equal diamond and club weights: a larger diamond MustKeep count gives
                    ' diamonds second, and a smaller one moves clubs to second with diamonds
                    ' third.
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepClubUptownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepClubUptownCnt Then
                            SecondSuit = "C"
                            ThirdSuit = "D"
                            GoTo HeartSecondClubsChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepClubDowntownCnt Then
                            SecondSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepClubDowntownCnt Then
                            SecondSuit = "C"
                            ThirdSuit = "D"
                            GoTo HeartSecondClubsChecked
                        End If
                    End If
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("C", MyClub1, MyClub2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    SecondSuit = "C"
                    ThirdSuit = "D"
                Else
                End If
' Diamonds were placed below clubs, so they contest third against spades, the fourth suit.
HeartSecondClubsChecked:
                If SortTotalDiamondCount > SortTotalSpadeCount Then
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount < SortTotalSpadeCount Then
                    ThirdSuit = "S"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                If SortTotalDiamondCount = SortTotalSpadeCount Then
                    ' Both at zero: EastCheckCombo orders diamonds and spades, and control
                    ' restarts at ThirdSuitSet.
                    If SortTotalDiamondCount = 0 And SortTotalSpadeCount = 0 Then
                        EastCheckCombo("D", "S", GetThis, GetThis2)
                        FourthSuit = GetThis
                        ThirdSuit = GetThis2
                        GoTo ThirdSuitSet
                    End If
                    If PlayHandDirection = "U" Then
                        If MustKeepSpadeUptownCnt > MustKeepDiamondUptownCnt Then
                            ThirdSuit = "S"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepSpadeUptownCnt < MustKeepDiamondUptownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "S"
                            GoTo SuitsSet
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepSpadeDowntownCnt > MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "S"
                            FourthSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepSpadeDowntownCnt < MustKeepDiamondDowntownCnt Then
                            ThirdSuit = "D"
                            FourthSuit = "S"
                            GoTo SuitsSet
                        End If
                    End If
                    ' Spades keep third on a gap tie; otherwise diamonds take third and spades
                    ' stay fourth.
                    EastGapCount("S", MySpade1, MySpade2)
                    FirstGap = GapCount
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        ThirdSuit = "S"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    ThirdSuit = "D"
                    GoTo SuitsSet
                End If
            End If
        End If
        ' Here a heavier club suit takes first without touching SecondSuit, which still reads
        ' clubs until the comparison below against the third suit rewrites it.
        If SecondSuit = "C" Then
            If SortTotalDiamondCount > SortTotalClubCount Then
                FirstSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalClubCount > SortTotalDiamondCount Then FirstSuit = "C"
            If SortTotalDiamondCount = SortTotalClubCount Then
                ' On equal weights the held suit wins first. If clubs are held, diamonds drop to
                ' second and go on to be checked against the third suit.
                If HoldSelectedEastTrumpSuit = "D" Then
                    FirstSuit = "D"
                    SecondSuit = "C"
                    GoTo SuitsSet
                End If
                If HoldSelectedEastTrumpSuit = "C" Then
                    FirstSuit = "C"
                    SecondSuit = "D"
                Else
                    ' Neither suit is held: the larger MustKeep count wins first, and a club win
                    ' sends diamonds on to ClubSecondChecked.
                    If PlayHandDirection = "U" Then
                        If MustKeepDiamondUptownCnt > MustKeepClubUptownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondUptownCnt < MustKeepClubUptownCnt Then
                            FirstSuit = "C"
                            SecondSuit = "D"
                            GoTo ClubSecondChecked
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If MustKeepDiamondDowntownCnt > MustKeepClubDowntownCnt Then
                            FirstSuit = "D"
                            GoTo SuitsSet
                        End If
                        If MustKeepDiamondDowntownCnt < MustKeepClubDowntownCnt Then
                            FirstSuit = "C"
                            SecondSuit = "D"
                            GoTo ClubSecondChecked
                        End If
                    End If
                    ' Diamonds take first on an equal or smaller gap count.
                    EastGapCount("D", MyDiamond1, MyDiamond2)
                    FirstGap = GapCount
                    EastGapCount("C", MyClub1, MyClub2)
                    SecondGap = GapCount
                    If FirstGap <= SecondGap Then
                        FirstSuit = "D"
                        GoTo SuitsSet
                    End If
                    FirstSuit = "C"
                    SecondSuit = "D"
                End If
            Else
                FirstSuit = "C"
            End If
' With spades third the check continues at ThirdSpadeCheck. Otherwise hearts are third and spades
' fourth, and diamonds meet hearts first.
ClubSecondChecked:
            If ThirdSuit = "S" Then GoTo ThirdSpadeCheck
            ' Example: diamonds 3 against hearts 1 give diamonds second, and hearts and spades
            ' keep third and fourth.
            If SortTotalDiamondCount > SortTotalHeartCount Then
                SecondSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalHeartCount > SortTotalDiamondCount Then
                SecondSuit = "H"
                ThirdSuit = "D"
            Else
                If SortTotalDiamondCount <> SortTotalHeartCount Then GoTo ClubSecondEnd
                If PlayHandDirection = "U" Then
                    If MustKeepDiamondUptownCnt > MustKeepHeartUptownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondUptownCnt < MustKeepHeartUptownCnt Then
                        SecondSuit = "H"
                        ThirdSuit = "D"
                        GoTo ClubSecondHeartsChecked
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepDiamondDowntownCnt > MustKeepHeartDowntownCnt Then
                        SecondSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepDiamondDowntownCnt < MustKeepHeartDowntownCnt Then
                        SecondSuit = "H"
                        ThirdSuit = "D"
                        GoTo ClubSecondHeartsChecked
                    End If
                End If
                ' Diamonds take second on a gap tie; otherwise hearts move up and diamonds face
                ' spades for third.
                EastGapCount("D", MyDiamond1, MyDiamond2)
                FirstGap = GapCount
                EastGapCount("H", MyHeart1, MyHeart2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                SecondSuit = "H"
                ThirdSuit = "D"
            End If
' Diamonds lost to hearts, so they contest third against spades, which were fourth.
ClubSecondHeartsChecked:
            If SortTotalDiamondCount > SortTotalSpadeCount Then
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalDiamondCount < SortTotalSpadeCount Then
                ThirdSuit = "S"
                FourthSuit = "D"
                GoTo SuitsSet
            End If
            If SortTotalDiamondCount = SortTotalSpadeCount Then
                ' Both at zero: EastCheckCombo orders diamonds and spades and the insertion
                ' restarts at ThirdSuitSet.
                If SortTotalDiamondCount = 0 And SortTotalSpadeCount = 0 Then
                    EastCheckCombo("D", "S", GetThis, GetThis2)
                    FourthSuit = GetThis
                    ThirdSuit = GetThis2
                    GoTo ThirdSuitSet
                End If
                If PlayHandDirection = "U" Then
                    If MustKeepSpadeUptownCnt > MustKeepDiamondUptownCnt Then
                        ThirdSuit = "S"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepSpadeUptownCnt < MustKeepDiamondUptownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "S"
                        GoTo SuitsSet
                    End If
                End If
                If PlayHandDirection = "D" Then
                    If MustKeepSpadeDowntownCnt > MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "S"
                        FourthSuit = "D"
                        GoTo SuitsSet
                    End If
                    If MustKeepSpadeDowntownCnt < MustKeepDiamondDowntownCnt Then
                        ThirdSuit = "D"
                        FourthSuit = "S"
                        GoTo SuitsSet
                    End If
                End If
                ' Spades keep third on a gap tie; otherwise diamonds take third and spades remain
                ' fourth.
                EastGapCount("S", MySpade1, MySpade2)
                FirstGap = GapCount
                EastGapCount("D", MyDiamond1, MyDiamond2)
                SecondGap = GapCount
                If FirstGap <= SecondGap Then
                    ThirdSuit = "S"
                    FourthSuit = "D"
                    GoTo SuitsSet
                End If
                ThirdSuit = "D"
                GoTo SuitsSet
            End If
ClubSecondEnd:
        End If
' This handles clubs second with spades third. Any arrival without spades third, including a
' fall-through from the blocks above, goes straight to SuitsSet.
ThirdSpadeCheck:
        If ThirdSuit <> "S" Then GoTo SuitsSet
        ' Example: diamonds 2 against spades 1 give diamonds second, spades third and hearts
        ' fourth.
        If SortTotalDiamondCount > SortTotalSpadeCount Then
            SecondSuit = "D"
            GoTo SuitsSet
        End If
        If SortTotalSpadeCount > SortTotalDiamondCount Then
            SecondSuit = "S"
            ThirdSuit = "D"
        ElseIf SortTotalDiamondCount = SortTotalSpadeCount Then
            If PlayHandDirection = "U" Then
                If MustKeepDiamondUptownCnt > MustKeepSpadeUptownCnt Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                If MustKeepDiamondUptownCnt < MustKeepSpadeUptownCnt Then
                    SecondSuit = "S"
                    ThirdSuit = "D"
                    GoTo ThirdSpadeChecked
                End If
            End If
            If PlayHandDirection = "D" Then
                If MustKeepDiamondDowntownCnt > MustKeepSpadeDowntownCnt Then
                    SecondSuit = "D"
                    GoTo SuitsSet
                End If
                If MustKeepDiamondDowntownCnt < MustKeepSpadeDowntownCnt Then
                    SecondSuit = "S"
                    ThirdSuit = "D"
                    GoTo ThirdSpadeChecked
                End If
            End If
            ' Diamonds take second on an equal or smaller gap; otherwise spades move to second and
            ' diamonds face hearts.
            EastGapCount("D", MyDiamond1, MyDiamond2)
            FirstGap = GapCount
            EastGapCount("S", MySpade1, MySpade2)
            SecondGap = GapCount
            If FirstGap <= SecondGap Then
                SecondSuit = "D"
                GoTo SuitsSet
            End If
            SecondSuit = "S"
            ThirdSuit = "D"
        Else
        End If
' Diamonds contest third against hearts, the fourth suit. Two zero weights go to EastCheckCombo
' and restart the insertion.
ThirdSpadeChecked:
        If SortTotalDiamondCount > SortTotalHeartCount Then
            ThirdSuit = "D"
            GoTo SuitsSet
        End If
        If SortTotalDiamondCount < SortTotalHeartCount Then
            ThirdSuit = "H"
            FourthSuit = "D"
            GoTo SuitsSet
        End If
        If SortTotalDiamondCount <> SortTotalHeartCount Then GoTo SuitsSet
        If SortTotalDiamondCount = 0 And SortTotalHeartCount = 0 Then
            EastCheckCombo("D", "H", GetThis, GetThis2)
            FourthSuit = GetThis
            ThirdSuit = GetThis2
            GoTo ThirdSuitSet
        End If
        ' Equal nonzero weights: the heart MustKeep count is compared with the diamond one for
        ' PlayHandDirection.
        If PlayHandDirection = "U" Then
            If MustKeepHeartUptownCnt > MustKeepDiamondUptownCnt Then
                ThirdSuit = "H"
                FourthSuit = "D"
                GoTo SuitsSet
            End If
            If MustKeepHeartUptownCnt < MustKeepDiamondUptownCnt Then
                ThirdSuit = "D"
                FourthSuit = "H"
                GoTo SuitsSet
            End If
        End If
        If PlayHandDirection = "D" Then
            If MustKeepHeartDowntownCnt > MustKeepDiamondDowntownCnt Then
                ThirdSuit = "H"
                FourthSuit = "D"
                GoTo SuitsSet
            End If
            If MustKeepHeartDowntownCnt < MustKeepDiamondDowntownCnt Then
                ThirdSuit = "D"
                FourthSuit = "H"
                GoTo SuitsSet
            End If
        End If
        EastGapCount("H", MyHeart1, MyHeart2)
        FirstGap = GapCount
        EastGapCount("D", MyDiamond1, MyDiamond2)
        SecondGap = GapCount
        If FirstGap <= SecondGap Then
            ThirdSuit = "H"
            FourthSuit = "D"
            GoTo SuitsSet
        End If
        ' Diamonds won the gap comparison, and hearts keep the fourth slot they already hold.
        ThirdSuit = "D"
' StrongestSuit is forced into first place while the other three keep their relative order.
' Example: order H, D, S, C with StrongestSuit S: spades are third, so the order becomes S, H, D,
' C. If StrongestSuit is already first, nothing moves.
SuitsSet:
        If FirstSuit <> StrongestSuit Then
            SwapSuit = FirstSuit
            FirstSuit = StrongestSuit
            If SecondSuit = StrongestSuit Then
                SecondSuit = SwapSuit
            Else
                SwapSuit2 = SecondSuit
                If ThirdSuit = StrongestSuit Then
                    ThirdSuit = SwapSuit2
                    SecondSuit = SwapSuit
                Else
                    ' StrongestSuit was in neither second nor third, so every suit shifts down one
                    ' slot and the old third becomes fourth.
                    FourthSuit = ThirdSuit
                    ThirdSuit = SwapSuit2
                    SecondSuit = SwapSuit
                End If
            End If
        End If
        ' ONCE 3 LONGEST SUITS HAVE BEEN IDENTIFIED IN ORDER THEN SET KEEP COUNTS ACCORDINGLY
        If FirstSuit = "S" Then
            NTSRKeepSpades = EastTotalSpadeCount
            StrongestSuit = "S"
            HoldSelectedEastTrumpSuit = "S"
            ' Any EastHandDirection other than "U" writes the downtown counts.
            If EastHandDirection = "U" Then
                MustKeepSpadeUptownCnt = NTSRKeepSpades
                KeepSpadeUptownCnt = NTSRKeepSpades
            Else
                MustKeepSpadeDowntownCnt = NTSRKeepSpades
                KeepSpadeDowntownCnt = NTSRKeepSpades
            End If
        ElseIf FirstSuit = "H" Then
            NTSRKeepHearts = EastTotalHeartCount
            StrongestSuit = "H"
            HoldSelectedEastTrumpSuit = "H"
            If EastHandDirection = "U" Then
                MustKeepHeartUptownCnt = NTSRKeepHearts
                KeepHeartUptownCnt = NTSRKeepHearts
            Else
                MustKeepHeartDowntownCnt = NTSRKeepHearts
                KeepHeartDowntownCnt = NTSRKeepHearts
            End If
        ElseIf FirstSuit = "C" Then
            NTSRKeepClubs = EastTotalClubCount
            StrongestSuit = "C"
            HoldSelectedEastTrumpSuit = "C"
            If EastHandDirection = "U" Then
                MustKeepClubUptownCnt = NTSRKeepClubs
                KeepClubUptownCnt = NTSRKeepClubs
            Else
                MustKeepClubDowntownCnt = NTSRKeepClubs
                KeepClubDowntownCnt = NTSRKeepClubs
            End If
        ElseIf FirstSuit = "D" Then
            NTSRKeepDiamonds = EastTotalDiamondCount
            StrongestSuit = "D"
            HoldSelectedEastTrumpSuit = "D"
            If EastHandDirection = "U" Then
                MustKeepDiamondUptownCnt = NTSRKeepDiamonds
                KeepDiamondUptownCnt = NTSRKeepDiamonds
            Else
                MustKeepDiamondDowntownCnt = NTSRKeepDiamonds
                KeepDiamondDowntownCnt = NTSRKeepDiamonds
            End If
        Else
        End If

        '
        '  As far as the next 2 layers of 2 and 3 are concerned, just set major, minor as needed based on sureness of NT win/other suit trump win IF NT broke.
        '  Already decided what suit is weakest (still in play for possible payoff either NT or regular (Regular still most likely to be played, if broke).  Set it!
        '
        If SecondSuit = "S" Then
            NTSRKeepSpades = EastTotalSpadeCount
            SecondStrongestSuit = "S"
            If EastHandDirection = "U" Then
                MustKeepSpadeUptownCnt = NTSRKeepSpades
                KeepSpadeUptownCnt = NTSRKeepSpades
            Else
                MustKeepSpadeDowntownCnt = NTSRKeepSpades
                KeepSpadeDowntownCnt = NTSRKeepSpades
            End If
        ElseIf SecondSuit = "H" Then
            NTSRKeepHearts = EastTotalHeartCount
            SecondStrongestSuit = "H"
            If EastHandDirection = "U" Then
                MustKeepHeartUptownCnt = NTSRKeepHearts
                KeepHeartUptownCnt = NTSRKeepHearts
            Else
                MustKeepHeartDowntownCnt = NTSRKeepHearts
                KeepHeartDowntownCnt = NTSRKeepHearts
            End If
        ElseIf SecondSuit = "C" Then
            NTSRKeepClubs = EastTotalClubCount
            SecondStrongestSuit = "C"
            If EastHandDirection = "U" Then
                MustKeepClubUptownCnt = NTSRKeepClubs
                KeepClubUptownCnt = NTSRKeepClubs
            Else
                MustKeepClubDowntownCnt = NTSRKeepClubs
                KeepClubDowntownCnt = NTSRKeepClubs
            End If
        ElseIf SecondSuit = "D" Then
            NTSRKeepDiamonds = EastTotalDiamondCount
            SecondStrongestSuit = "D"
            If EastHandDirection = "U" Then
                MustKeepDiamondUptownCnt = NTSRKeepDiamonds
                KeepDiamondUptownCnt = NTSRKeepDiamonds
            Else
                MustKeepDiamondDowntownCnt = NTSRKeepDiamonds
                KeepDiamondDowntownCnt = NTSRKeepDiamonds
            End If
        Else
        End If
        ' The third and fourth suits keep their existing NTSR counts; only the direction's
        ' MustKeep and Keep counts are synced to those values.
        If ThirdSuit = "S" Then
            ThirdStrongestSuit = "S"
            If EastHandDirection = "U" Then
                MustKeepSpadeUptownCnt = NTSRKeepSpades
                KeepSpadeUptownCnt = NTSRKeepSpades
            Else
                MustKeepSpadeDowntownCnt = NTSRKeepSpades
                KeepSpadeDowntownCnt = NTSRKeepSpades
            End If
        End If
        If ThirdSuit = "H" Then
            ThirdStrongestSuit = "H"
            If EastHandDirection = "U" Then
                MustKeepHeartUptownCnt = NTSRKeepHearts
                KeepHeartUptownCnt = NTSRKeepHearts
            Else
                MustKeepHeartDowntownCnt = NTSRKeepHearts
                KeepHeartDowntownCnt = NTSRKeepHearts
            End If
        End If
        If ThirdSuit = "C" Then
            ThirdStrongestSuit = "C"
            If EastHandDirection = "U" Then
                MustKeepClubUptownCnt = NTSRKeepClubs
                KeepClubUptownCnt = NTSRKeepClubs
            Else
                MustKeepClubDowntownCnt = NTSRKeepClubs
                KeepClubDowntownCnt = NTSRKeepClubs
            End If
        End If
        If ThirdSuit = "D" Then
            ThirdStrongestSuit = "D"
            If EastHandDirection = "U" Then
                MustKeepDiamondUptownCnt = NTSRKeepDiamonds
                KeepDiamondUptownCnt = NTSRKeepDiamonds
            Else
                MustKeepDiamondDowntownCnt = NTSRKeepDiamonds
                KeepDiamondDowntownCnt = NTSRKeepDiamonds
            End If
        End If
' WeakestSuit is set from the fourth slot. An empty or unexpected slot leaves the previous
' WeakestSuit in place.
FourthSuitSet:
        If FourthSuit = "S" Then
            WeakestSuit = "S"
            If EastHandDirection = "U" Then
                MustKeepSpadeUptownCnt = NTSRKeepSpades
                KeepSpadeUptownCnt = NTSRKeepSpades
            Else
                MustKeepSpadeDowntownCnt = NTSRKeepSpades
                KeepSpadeDowntownCnt = NTSRKeepSpades
            End If
        End If
        If FourthSuit = "H" Then
            WeakestSuit = "H"
            If EastHandDirection = "U" Then
                MustKeepHeartUptownCnt = NTSRKeepHearts
                KeepHeartUptownCnt = NTSRKeepHearts
            Else
                MustKeepHeartDowntownCnt = NTSRKeepHearts
                KeepHeartDowntownCnt = NTSRKeepHearts
            End If
        End If
        If FourthSuit = "C" Then
            WeakestSuit = "C"
            If EastHandDirection = "U" Then
                MustKeepClubUptownCnt = NTSRKeepClubs
                KeepClubUptownCnt = NTSRKeepClubs
            Else
                MustKeepClubDowntownCnt = NTSRKeepClubs
                KeepClubDowntownCnt = NTSRKeepClubs
            End If
        End If
        If FourthSuit = "D" Then
            WeakestSuit = "D"
            If EastHandDirection = "U" Then
                MustKeepDiamondUptownCnt = NTSRKeepDiamonds
                KeepDiamondUptownCnt = NTSRKeepDiamonds
            Else
                MustKeepDiamondDowntownCnt = NTSRKeepDiamonds
                KeepDiamondDowntownCnt = NTSRKeepDiamonds
            End If
        End If
' The final order is published to the longest-suit globals, and the first suit also becomes the
' selected and held suit.
Hearts8:
        FourthLongestSuit = FourthSuit
        ThirdLongestSuit = ThirdSuit
        SecondLongestSuit = SecondSuit
        LongestSuit = FirstSuit
        SelectedEastTrumpSuit = FirstSuit
        HoldSelectedEastTrumpSuit = FirstSuit
        ' Without a tertiary control suit the method ends here; the trimming below runs only when
        ' one is named.
        If TertiaryControlSuit = "" Then Exit Sub
        ' Sums the first two suits' MustKeep counts for PlayHandDirection. Those counts may have
        ' just been set to full suit lengths above when EastHandDirection matches.
        If PlayHandDirection = "U" Then
            If FirstSuit = "S" Then
                NTFillCardCount = MustKeepSpadeUptownCnt
            ElseIf FirstSuit = "H" Then
                NTFillCardCount = MustKeepHeartUptownCnt
            ElseIf FirstSuit = "C" Then
                NTFillCardCount = MustKeepClubUptownCnt
            ElseIf FirstSuit = "D" Then
                NTFillCardCount = MustKeepDiamondUptownCnt
            End If
            If SecondSuit = "S" Then
                NTFillCardCount += MustKeepSpadeUptownCnt
            ElseIf SecondSuit = "H" Then
                NTFillCardCount += MustKeepHeartUptownCnt
            ElseIf SecondSuit = "C" Then
                NTFillCardCount += MustKeepClubUptownCnt
            ElseIf SecondSuit = "D" Then
                NTFillCardCount += MustKeepDiamondUptownCnt
            End If
        ElseIf PlayHandDirection = "D" Then
            If FirstSuit = "S" Then
                NTFillCardCount = MustKeepSpadeDowntownCnt
            ElseIf FirstSuit = "H" Then
                NTFillCardCount = MustKeepHeartDowntownCnt
            ElseIf FirstSuit = "C" Then
                NTFillCardCount = MustKeepClubDowntownCnt
            ElseIf FirstSuit = "D" Then
                NTFillCardCount = MustKeepDiamondDowntownCnt
            End If
            If SecondSuit = "S" Then
                NTFillCardCount += MustKeepSpadeDowntownCnt
            ElseIf SecondSuit = "H" Then
                NTFillCardCount += MustKeepHeartDowntownCnt
            ElseIf SecondSuit = "C" Then
                NTFillCardCount += MustKeepClubDowntownCnt
            ElseIf SecondSuit = "D" Then
                NTFillCardCount += MustKeepDiamondDowntownCnt
            End If
        End If
        ' Three more cards are added for the tertiary suit. Example: a first suit of 5 and a
        ' second of 4 give 12, which fits, so the tertiary suit's MustKeep count becomes 3 and
        ' nothing is trimmed.
        Counter = NTFillCardCount + 3
        ' IF USING 3 LONGEST NON-WEAKEST RESTRICTED SUITS LEAVE AT LEAST 2 BIG SUITS TO CHOOSE FROM
        If Counter <= 12 Then
            If PlayHandDirection = "U" Then
                If TertiaryControlSuit = "S" Then
                    MustKeepSpadeUptownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "H" Then
                    MustKeepHeartUptownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "C" Then
                    MustKeepClubUptownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "D" Then
                    MustKeepDiamondUptownCnt = 3
                    Exit Sub
                End If
            ElseIf PlayHandDirection = "D" Then
                If TertiaryControlSuit = "S" Then
                    MustKeepSpadeDowntownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "H" Then
                    MustKeepHeartDowntownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "C" Then
                    MustKeepClubDowntownCnt = 3
                    Exit Sub
                ElseIf TertiaryControlSuit = "D" Then
                    MustKeepDiamondDowntownCnt = 3
                    Exit Sub
                End If
            End If
        End If
        ' Over the limit, the second suit's MustKeep count is lowered one card at a time, and each
        ' step lowers Counter by one. When Counter reaches 12, the tertiary suit is set to 3 and
        ' the second suit to the trimmed count across MustKeep, Keep and NTSR. If the floor is hit
        ' first, nothing changes. A SecondSuit equal to the tertiary suit, or a direction that is
        ' neither, falls out unchanged.
        If TertiaryControlSuit = "S" Then
            If PlayHandDirection = "U" Then
                If SecondSuit = "H" Then
                    If MustKeepHeartUptownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartUptownCnt
                        ' Example: uptown, clubs first at 6 and hearts second at 5 give Counter
                        ' 14. With KeepHearts 1 the loop tries 4 (Counter 13) and then 3 (Counter
                        ' 12), so hearts drop to 3 and spades are set to 3, for a total of 12.
                        Do
                            KeepCount -= 1
                            ' The floor check runs before Counter moves, so the second suit never
                            ' goes below one more than its Keep count from this call.
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeUptownCnt = 3
                                KeepSpadeUptownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepHeartUptownCnt = KeepCount
                                KeepHeartUptownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    ' Returns whether or not a trim happened; the other SecondSuit cases are not
                    ' tried.
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    ' The same trim applies with clubs as the second suit, with KeepClubs as the
                    ' floor.
                    If MustKeepClubUptownCnt > KeepClubs Then
                        KeepCount = MustKeepClubUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeUptownCnt = 3
                                KeepSpadeUptownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepClubUptownCnt = KeepCount
                                KeepClubUptownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    ' Diamonds as the second suit, floored at KeepDiamonds.
                    If MustKeepDiamondUptownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeUptownCnt = 3
                                KeepSpadeUptownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepDiamondUptownCnt = KeepCount
                                KeepDiamondUptownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
            ' The downtown version of the spade-tertiary trim, reading and writing the downtown
            ' counts only.
            If PlayHandDirection = "D" Then
                If SecondSuit = "H" Then
                    If MustKeepHeartDowntownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeDowntownCnt = 3
                                KeepSpadeDowntownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepHeartDowntownCnt = KeepCount
                                KeepHeartDowntownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    If MustKeepClubDowntownCnt > KeepClubs Then
                        KeepCount = MustKeepClubDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeDowntownCnt = 3
                                KeepSpadeDowntownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepClubDowntownCnt = KeepCount
                                KeepClubDowntownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    If MustKeepDiamondDowntownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepSpadeDowntownCnt = 3
                                KeepSpadeDowntownCnt = 3
                                NTSRKeepSpades = 3
                                MustKeepDiamondDowntownCnt = KeepCount
                                KeepDiamondDowntownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
        ElseIf TertiaryControlSuit = "H" Then
            ' Hearts are the tertiary suit: whichever of spades, clubs or diamonds is second gets
            ' trimmed, and hearts are set to 3 on success.
            If PlayHandDirection = "U" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeUptownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartUptownCnt = 3
                                KeepHeartUptownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepSpadeUptownCnt = KeepCount
                                KeepSpadeUptownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    If MustKeepClubUptownCnt > KeepClubs Then
                        KeepCount = MustKeepClubUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartUptownCnt = 3
                                KeepHeartUptownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepClubUptownCnt = KeepCount
                                KeepClubUptownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    If MustKeepDiamondUptownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartUptownCnt = 3
                                KeepHeartUptownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepDiamondUptownCnt = KeepCount
                                KeepDiamondUptownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
            ' The downtown heart-tertiary trim, the same loop over the downtown counts.
            If PlayHandDirection = "D" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeDowntownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartDowntownCnt = 3
                                KeepHeartDowntownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepSpadeDowntownCnt = KeepCount
                                KeepSpadeDowntownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    If MustKeepClubDowntownCnt > KeepClubs Then
                        KeepCount = MustKeepClubDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartDowntownCnt = 3
                                KeepHeartDowntownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepClubDowntownCnt = KeepCount
                                KeepClubDowntownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    If MustKeepDiamondDowntownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepHeartDowntownCnt = 3
                                KeepHeartDowntownCnt = 3
                                NTSRKeepHearts = 3
                                MustKeepDiamondDowntownCnt = KeepCount
                                KeepDiamondDowntownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
        ElseIf TertiaryControlSuit = "C" Then
            ' Clubs are the tertiary suit; the second suit is trimmed toward a total of 12 and
            ' clubs get 3.
            If PlayHandDirection = "U" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeUptownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubUptownCnt = 3
                                KeepClubUptownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepSpadeUptownCnt = KeepCount
                                KeepSpadeUptownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "H" Then
                    If MustKeepHeartUptownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubUptownCnt = 3
                                KeepClubUptownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepHeartUptownCnt = KeepCount
                                KeepHeartUptownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    If MustKeepDiamondUptownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubUptownCnt = 3
                                KeepClubUptownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepDiamondUptownCnt = KeepCount
                                KeepDiamondUptownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
            ' The downtown club-tertiary trim.
            If PlayHandDirection = "D" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeDowntownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubDowntownCnt = 3
                                KeepClubDowntownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepSpadeDowntownCnt = KeepCount
                                KeepSpadeDowntownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "H" Then
                    If MustKeepHeartDowntownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubDowntownCnt = 3
                                KeepClubDowntownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepHeartDowntownCnt = KeepCount
                                KeepHeartDowntownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "D" Then
                    If MustKeepDiamondDowntownCnt > KeepDiamonds Then
                        KeepCount = MustKeepDiamondDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepDiamonds Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepClubDowntownCnt = 3
                                KeepClubDowntownCnt = 3
                                NTSRKeepClubs = 3
                                MustKeepDiamondDowntownCnt = KeepCount
                                KeepDiamondDowntownCnt = KeepCount
                                NTSRKeepDiamonds = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
        ElseIf TertiaryControlSuit = "D" Then
            ' Diamonds are the tertiary suit, the last case; the second suit is trimmed and
            ' diamonds get 3 on success.
            If PlayHandDirection = "U" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeUptownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondUptownCnt = 3
                                KeepDiamondUptownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepSpadeUptownCnt = KeepCount
                                KeepSpadeUptownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    If MustKeepClubUptownCnt > KeepClubs Then
                        KeepCount = MustKeepClubUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondUptownCnt = 3
                                KeepDiamondUptownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepClubUptownCnt = KeepCount
                                KeepClubUptownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "H" Then
                    If MustKeepHeartUptownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartUptownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondUptownCnt = 3
                                KeepDiamondUptownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepHeartUptownCnt = KeepCount
                                KeepHeartUptownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
            ' The downtown diamond-tertiary trim. If no branch matches, the method simply ends
            ' with the counts as the ranking step left them.
            If PlayHandDirection = "D" Then
                If SecondSuit = "S" Then
                    If MustKeepSpadeDowntownCnt > KeepSpades Then
                        KeepCount = MustKeepSpadeDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepSpades Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondDowntownCnt = 3
                                KeepDiamondDowntownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepSpadeDowntownCnt = KeepCount
                                KeepSpadeDowntownCnt = KeepCount
                                NTSRKeepSpades = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "C" Then
                    If MustKeepClubDowntownCnt > KeepClubs Then
                        KeepCount = MustKeepClubDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepClubs Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondDowntownCnt = 3
                                KeepDiamondDowntownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepClubDowntownCnt = KeepCount
                                KeepClubDowntownCnt = KeepCount
                                NTSRKeepClubs = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                ElseIf SecondSuit = "H" Then
                    If MustKeepHeartDowntownCnt > KeepHearts Then
                        KeepCount = MustKeepHeartDowntownCnt
                        Do
                            KeepCount -= 1
                            If KeepCount <= KeepHearts Then Exit Do
                            Counter -= 1
                            If Counter <= 12 Then
                                MustKeepDiamondDowntownCnt = 3
                                KeepDiamondDowntownCnt = 3
                                NTSRKeepDiamonds = 3
                                MustKeepHeartDowntownCnt = KeepCount
                                KeepHeartDowntownCnt = KeepCount
                                NTSRKeepHearts = KeepCount
                                Exit Sub
                            End If
                        Loop
                    End If
                    Exit Sub
                End If
            End If
        End If
    End Sub

End Module
