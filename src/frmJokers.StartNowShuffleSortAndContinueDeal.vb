Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the table up once the form has loaded: the deck, the card names, the first shuffle, the
    ''' joker sizes, the saved options and the players' names. With tournament rules saved as "Y",
    ''' play starts at once as it does when the rules are turned on from the toolstrip; otherwise
    ''' the table waits for Deal (Button13).
    ''' </summary>
    Private Sub StartNow()
        Dim K As Integer
        Dim Rules As String = "N"
        ' GetImage order: clubs 0-12, spades 13-25, hearts 26-38 and diamonds 39-51, each from the
        ' Ace (value 1) to the Two (value 13), then the big joker "A" at 52 and the small joker "B"
        ' at 53, both of value 0.
        Dim Faces() As PictureBox = {CardC1, CardC2, CardC3, CardC4, CardC5, CardC6, CardC7, CardC8, CardC9, CardC10, CardC11, CardC12, CardC13, _
                                     CardS1, CardS2, CardS3, CardS4, CardS5, CardS6, CardS7, CardS8, CardS9, CardS10, CardS11, CardS12, CardS13, _
                                     CardH1, CardH2, CardH3, CardH4, CardH5, CardH6, CardH7, CardH8, CardH9, CardH10, CardH11, CardH12, CardH13, _
                                     CardD1, CardD2, CardD3, CardD4, CardD5, CardD6, CardD7, CardD8, CardD9, CardD10, CardD11, CardD12, CardD13, _
                                     CardBJ, CardSJ}

        ReDim CardDeck(54)
        ReDim CardSuit(54)
        ReDim CardPosition(54)
        For K = 0 To 53
            CardDeck(K) = Faces(K).Image
            If K < 52 Then
                CardSuit(K) = Mid("CSHD", K \ 13 + 1, 1)
                CardPosition(K) = K Mod 13 + 1
            End If
        Next
        CardSuit(52) = "A"
        CardSuit(53) = "B"
        ' CheckForTournamentRules shuffles CardDeck, not Card2Deck, when TypeDeck is "N".
        TypeDeck = "N"
        ' SetSelection names a card by its value: 0 the joker, 1 the Ace ... 13 the Two.
        VX = Split("Joker,Ace,King,Queen,Jack,Ten,Nine,Eight,Seven,Six,Five,Four,Three,Two", ",")
        ' The first shuffle fills Shuffle1 (read by the dealer draw) and Shuffle2 (shuffled again
        ' by NextDeal).
        ShuffleCards(CardDeck, CardSuit, CardPosition)

        Jokers = "Y"
        MaxKittySize = 6
        HandArraySize = 18
        ' Timer1 takes this interval when play passes to the computer seats.
        TimerInterval = 300

        ' The options the toolstrip saved, shown in the colours their handlers give them.
        ReadOption("BidwhistGameOption.txt", GameOptions)
        If GameOptions = "B" Then
            ToolStripTextBox7.BackColor = Color.Black
            ToolStripTextBox7.ForeColor = Color.Tan
            ToolStripTextBox8.BackColor = Color.Tan
            ToolStripTextBox8.ForeColor = Color.Black
        ElseIf GameOptions = "G" Then
            ToolStripTextBox7.BackColor = Color.Tan
            ToolStripTextBox7.ForeColor = Color.Black
            ToolStripTextBox8.BackColor = Color.Black
            ToolStripTextBox8.ForeColor = Color.Tan
        End If
        ReadOption("BidwhistHalfBidOption.txt", PlayHalfBid)
        If PlayHalfBid = "Y" Then
            ToolStripTextBox9.BackColor = Color.Black
            ToolStripTextBox9.ForeColor = Color.Tan
            ToolStripTextBox10.BackColor = Color.Tan
            ToolStripTextBox10.ForeColor = Color.Black
        ElseIf PlayHalfBid = "N" Then
            ToolStripTextBox10.BackColor = Color.Black
            ToolStripTextBox10.ForeColor = Color.Tan
            ToolStripTextBox9.BackColor = Color.Tan
            ToolStripTextBox9.ForeColor = Color.Black
        End If
        ReadOption("TournamentRules.txt", Rules)

        ' The names: those saved by Enter Names, read back by the plain table's StartNow, which
        ' always runs before this table opens, or a player chosen in frmPlayer.
        If SouthName <> "" Then
            txtWestName.Text = WestName
            txtEastName.Text = EastName
            txtNorthName.Text = NorthName
            txtSouthName.Text = SouthName
            txtGSBlueTeamName.Text = SouthName
            txtGSBlueTeamName2.Text = NorthName
            txtGSRedTeamName.Text = WestName
            txtGSRedTeamName2.Text = EastName
        End If

        ' The toolstrip handler turns the rules on from "off": tournament layout, the dealer drawn,
        ' and the first deal.
        PlayTournamentRules = "N"
        If Rules = "Y" Then
            ToolStripTextBox2_Click(ToolStripTextBox2, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Reads the one-line option file FileName under CheckDirectory into Setting. A missing file
    ''' leaves Setting as it was.
    ''' </summary>
    Private Sub ReadOption(ByVal FileName As String, ByRef Setting As String)
        Path = CheckDirectory & "\" & FileName
        If My.Computer.FileSystem.FileExists(Path) Then
            FileOpen(1, Path, OpenMode.Input)
            Input(1, Setting)
            FileClose(1)
        End If
    End Sub

    ''' <summary>
    ''' Builds a new 54-card order in Shuffle1 by drawing indexes into the three parallel source
    ''' arrays and copying the image, suit and position found at each index. The same order is then
    ''' copied into Shuffle2. Used, Shuffle1 and Shuffle2 are sized 0 to 54; 0 to 53 are filled.
    ''' </summary>
    Private Sub ShuffleCards(ByRef UseCardDeck() As Image, ByRef UsedSuit() As String, ByRef UsedPosition() As Integer)
        ReDim Used(0)
        ReDim Used(54)
        ReDim Shuffle1(0)
        ReDim Shuffle1Suit(0)
        ReDim Shuffle1Position(0)
        ReDim Shuffle1(54)
        ReDim Shuffle1Suit(54)
        ReDim Shuffle1Position(54)
        R = 0

        I = 0
WrongUsed:
        Used(R) = ""
        R = R + 1
        If R < 55 Then GoTo WrongUsed
        R = 0

RedoTheSHUFFLE:
        ' The two generators take turns; each card keeps the second of two draws.
        If UseRandomizer = 0 Then
            High = 54
            RandomNumber(High, Low, CardNo)
            UseRandomizer = UseRandomizer + 1
        Else
            UseRandomizer = 0
            Randomize()
            CardNo = Int(54 * Rnd())
        End If

        If I = 0 Then
            I = I + 1
            GoTo RedoTheSHUFFLE
        End If

        I = 0
        ' A repeated draw is replaced by the next unused index, so each of the 54 cards is placed
        ' exactly once.
        If Used(CardNo) = "Y" Then GetUnused()

        Shuffle1(R) = UseCardDeck(CardNo)
        Shuffle1Suit(R) = UsedSuit(CardNo)
        Shuffle1Position(R) = UsedPosition(CardNo)
        Used(CardNo) = "Y"
        R = R + 1
        If R < 54 Then GoTo RedoTheSHUFFLE
        R = 0

        ' When the source is Shuffle2 itself (NextDeal), it has been read in full by now.
        ReDim Shuffle2(0)
        ReDim Shuffle2(54)
        ReDim Shuffle2Suit(0)
        ReDim Shuffle2Suit(54)
        ReDim Shuffle2Position(0)
        ReDim Shuffle2Position(54)

StartMove:
        Shuffle2(R) = Shuffle1(R)
        Shuffle2Suit(R) = Shuffle1Suit(R)
        Shuffle2Position(R) = Shuffle1Position(R)

        R = R + 1
        If R < 54 Then GoTo StartMove

    End Sub
    Private Sub GetUnused()
        Randomize()

        I = Int(54 * Rnd())

StartUnusedSearch:
        If I < 54 Then

        Else
            I = 0
        End If

        If Used(I) = "Y" Then
            I = I + 1
            GoTo StartUnusedSearch
        End If


        CardNo = I

    End Sub

    ''' <summary>
    ''' Copies CardTotal cards into the sorted arrays in the order the joker code reads: the big
    ''' joker "A", the small joker "B", then spades, hearts, clubs and diamonds, each by ascending
    ''' value (Ace first). The sorted arrays are emptied to HandArraySize + 1 slots first.
    ''' </summary>
    Private Sub SortCards(ByRef Cards() As Image, ByRef CardsSuit() As String, ByRef CardsValue() As Integer, ByVal CardTotal As Integer, _
                          ByRef SortedCards() As Image, ByRef SortedCardsSuit() As String, ByRef SortedCardsValue() As Integer)
        Dim Group, Value, K As Integer
        Dim Suit As String
        Dim Placed As Integer = 0

        ReDim SortedCards(HandArraySize)
        ReDim SortedCardsSuit(HandArraySize)
        ReDim SortedCardsValue(HandArraySize)
        For Group = 1 To 6
            Suit = Mid("ABSHCD", Group, 1)
            For Value = 0 To 13
                For K = 0 To CardTotal - 1
                    If CardsSuit(K) = Suit And CardsValue(K) = Value Then
                        SortedCards(Placed) = Cards(K)
                        SortedCardsSuit(Placed) = CardsSuit(K)
                        SortedCardsValue(Placed) = CardsValue(K)
                        Placed = Placed + 1
                    End If
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Reads a hand sorted by SortCards (slots 0 to 11) into the seat's counts: JokerValue 1 for the
    ''' big joker and 2 for the small one, the number of cards in each suit (jokers in none), each
    ''' suit's first and last slot (-1 when void), the jokers held and the two joker flags.
    ''' </summary>
    Private Sub CountSortedHand(ByRef SortedHandSuit() As String, ByRef SortedHandJokerValue() As Integer, _
                                ByRef SpadeCount As Integer, ByRef HeartCount As Integer, ByRef ClubCount As Integer, ByRef DiamondCount As Integer, _
                                ByRef SpadeStartAt As Integer, ByRef SpadeEndAt As Integer, ByRef HeartStartAt As Integer, ByRef HeartEndAt As Integer, _
                                ByRef ClubStartAt As Integer, ByRef ClubEndAt As Integer, ByRef DiamondStartAt As Integer, ByRef DiamondEndAt As Integer, _
                                ByRef JokerCount As Integer, ByRef BigJoker As String, ByRef SmallJoker As String)
        Dim K As Integer

        ReDim SortedHandJokerValue(HandArraySize)
        SpadeCount = 0
        HeartCount = 0
        ClubCount = 0
        DiamondCount = 0
        SpadeStartAt = -1
        SpadeEndAt = -1
        HeartStartAt = -1
        HeartEndAt = -1
        ClubStartAt = -1
        ClubEndAt = -1
        DiamondStartAt = -1
        DiamondEndAt = -1
        JokerCount = 0
        BigJoker = ""
        SmallJoker = ""
        For K = 0 To 11
            If SortedHandSuit(K) = "A" Then
                SortedHandJokerValue(K) = 1
                BigJoker = "Y"
                JokerCount = JokerCount + 1
            ElseIf SortedHandSuit(K) = "B" Then
                SortedHandJokerValue(K) = 2
                SmallJoker = "Y"
                JokerCount = JokerCount + 1
            ElseIf SortedHandSuit(K) = "S" Then
                If SpadeStartAt = -1 Then SpadeStartAt = K
                SpadeEndAt = K
                SpadeCount = SpadeCount + 1
            ElseIf SortedHandSuit(K) = "H" Then
                If HeartStartAt = -1 Then HeartStartAt = K
                HeartEndAt = K
                HeartCount = HeartCount + 1
            ElseIf SortedHandSuit(K) = "C" Then
                If ClubStartAt = -1 Then ClubStartAt = K
                ClubEndAt = K
                ClubCount = ClubCount + 1
            ElseIf SortedHandSuit(K) = "D" Then
                If DiamondStartAt = -1 Then DiamondStartAt = K
                DiamondEndAt = K
                DiamondCount = DiamondCount + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sorts South's twelve dealt cards for S1 to S12 and sets the counts the discard and play
    ''' rules read, then South's card flags.
    ''' </summary>
    Private Sub SortSouth()
        SortCards(SouthHand, SouthHandSuit, SouthHandValue, 12, SortedSouthHand, SortedSouthHandSuit, SortedSouthHandValue)
        CountSortedHand(SortedSouthHandSuit, SortedSouthHandJokerValue, _
                        SouthTotalSpadeCount, SouthTotalHeartCount, SouthTotalClubCount, SouthTotalDiamondCount, _
                        SouthSpadeStartAt, SouthSpadeEndAt, SouthHeartStartAt, SouthHeartEndAt, _
                        SouthClubStartAt, SouthClubEndAt, SouthDiamondStartAt, SouthDiamondEndAt, _
                        SouthHandJokerCount, SouthBigJoker, SouthSmallJoker)
        SouthWithJokers.ResetSouthHandWithJokers()
    End Sub

    ''' <summary>
    ''' East, North and West: the sorted hand, its counts and ranges, then the seat's card flags.
    ''' CardCount and the seat's per-rank counts are new for each hand, since the reset only adds
    ''' to them.
    ''' </summary>
    Private Sub SortEast()
        ReDim CardCount(12)
        ReDim EastSpadeCount(13)
        ReDim EastHeartCount(13)
        ReDim EastClubCount(13)
        ReDim EastDiamondCount(13)
        SortCards(EastHand, EastHandSuit, EastHandValue, 12, SortedEastHand, SortedEastHandSuit, SortedEastHandValue)
        CountSortedHand(SortedEastHandSuit, SortedEastHandJokerValue, _
                        EastTotalSpadeCount, EastTotalHeartCount, EastTotalClubCount, EastTotalDiamondCount, _
                        EastSpadeStartAt, EastSpadeEndAt, EastHeartStartAt, EastHeartEndAt, _
                        EastClubStartAt, EastClubEndAt, EastDiamondStartAt, EastDiamondEndAt, _
                        EastHandJokerCount, EastBigJoker, EastSmallJoker)
        EastWithJokers.ResetEastHandWithJokers()
        ResetEastSuitRangeWithJokers("S")
        ResetEastSuitRangeWithJokers("H")
        ResetEastSuitRangeWithJokers("C")
        ResetEastSuitRangeWithJokers("D")
    End Sub

    Private Sub SortNorth()
        ReDim CardCount(12)
        ReDim NorthSpadeCount(13)
        ReDim NorthHeartCount(13)
        ReDim NorthClubCount(13)
        ReDim NorthDiamondCount(13)
        SortCards(NorthHand, NorthHandSuit, NorthHandValue, 12, SortedNorthHand, SortedNorthHandSuit, SortedNorthHandValue)
        CountSortedHand(SortedNorthHandSuit, SortedNorthHandJokerValue, _
                        NorthTotalSpadeCount, NorthTotalHeartCount, NorthTotalClubCount, NorthTotalDiamondCount, _
                        NorthSpadeStartAt, NorthSpadeEndAt, NorthHeartStartAt, NorthHeartEndAt, _
                        NorthClubStartAt, NorthClubEndAt, NorthDiamondStartAt, NorthDiamondEndAt, _
                        NorthHandJokerCount, NorthBigJoker, NorthSmallJoker)
        NorthWithJokers.ResetNorthHandWithJokers()
        ResetNorthSuitRangeWithJokers("S")
        ResetNorthSuitRangeWithJokers("H")
        ResetNorthSuitRangeWithJokers("C")
        ResetNorthSuitRangeWithJokers("D")
    End Sub

    Private Sub SortWest()
        ReDim CardCount(12)
        ReDim WestSpadeCount(13)
        ReDim WestHeartCount(13)
        ReDim WestClubCount(13)
        ReDim WestDiamondCount(13)
        SortCards(WestHand, WestHandSuit, WestHandValue, 12, SortedWestHand, SortedWestHandSuit, SortedWestHandValue)
        CountSortedHand(SortedWestHandSuit, SortedWestHandJokerValue, _
                        WestTotalSpadeCount, WestTotalHeartCount, WestTotalClubCount, WestTotalDiamondCount, _
                        WestSpadeStartAt, WestSpadeEndAt, WestHeartStartAt, WestHeartEndAt, _
                        WestClubStartAt, WestClubEndAt, WestDiamondStartAt, WestDiamondEndAt, _
                        WestHandJokerCount, WestBigJoker, WestSmallJoker)
        WestWithJokers.ResetWestHandWithJokers()
        ResetWestSuitRangeWithJokers("S")
        ResetWestSuitRangeWithJokers("H")
        ResetWestSuitRangeWithJokers("C")
        ResetWestSuitRangeWithJokers("D")
    End Sub

    ''' <summary>
    ''' Sorts the six kitty cards (jokers first, as the hands) into SortedKitty, which D1 to D6 and
    ''' the discard check read, and copies them to SavedKitty, which ShowKitty shows.
    ''' </summary>
    Private Sub SortKitty()
        SortCards(Kitty, KittySuit, KittyPosition, MaxKittySize, SortedKitty, SortedKittySuit, SortedKittyPosition)
        ReDim SavedKitty(7)
        ReDim SavedKittySuit(7)
        ReDim SavedKittyPosition(7)
        For I = 0 To MaxKittySize - 1
            SavedKitty(I) = SortedKitty(I)
            SavedKittySuit(I) = SortedKittySuit(I)
            SavedKittyPosition(I) = SortedKittyPosition(I)
        Next
    End Sub

    Private Sub ContinueDeal1()
        IZ = 9
        IX = 0
        Timer2.Interval = 5
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Deck 0 uses red backs and any other value uses blue. Refresh repaints at once instead of
    ''' waiting for the message loop.
    ''' </summary>
    Public Sub ShowKittyBacks()
        If UsingDeck = 0 Then
            D1.Image = RedBackImage.Image
            D2.Image = RedBackImage.Image
            D3.Image = RedBackImage.Image
            D4.Image = RedBackImage.Image
            D5.Image = RedBackImage.Image
            D6.Image = RedBackImage.Image
        Else
            D1.Image = BlueBackImage.Image
            D2.Image = BlueBackImage.Image
            D3.Image = BlueBackImage.Image
            D4.Image = BlueBackImage.Image
            D5.Image = BlueBackImage.Image
            D6.Image = BlueBackImage.Image
        End If
        TextBox1.Visible = True
        D1.Visible = True
        D2.Visible = True
        D3.Visible = True
        D4.Visible = True
        D5.Visible = True
        D6.Visible = True
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        WestCard.Visible = False
        D1.Refresh()
        D2.Refresh()
        D3.Refresh()
        D4.Refresh()
        D5.Refresh()
        D6.Refresh()
        Me.Refresh()
    End Sub

    Private Sub ContinueDeal2()
        Timer2.Interval = 1
        ' No trump is known for the new hand yet; the seat resets count jokers in the trump suit.
        PlayTrumpSuit = ""
        SortEast()
        SortNorth()
        SortWest()
        SortKitty()
        If Testing = "Y" Then ShowHands()
        ' Disables the hand cards so none can be clicked while bidding.
        S1.Enabled = False
        S2.Enabled = False
        S3.Enabled = False
        S4.Enabled = False
        S5.Enabled = False
        S6.Enabled = False
        S7.Enabled = False
        S8.Enabled = False
        S9.Enabled = False
        S10.Enabled = False
        S11.Enabled = False
        S12.Enabled = False
        Button5.Visible = False
        Me.Refresh()

        ' A new bid form is created for each deal.
        frmBWJ = New frmBidWithJokers
        MsgW.Text = ""
        MsgN.Text = ""
        MsgE.Text = ""
        MsgW.Visible = True
        MsgN.Visible = True
        MsgE.Visible = True
        WHB.Visible = True
        WHD.Visible = True
        NB.Visible = True
        NHD.Visible = True
        EB.Visible = True
        EHD.Visible = True
        txtRedBooks.Text = ""
        txtBlueBooks.Text = ""

        ' The computer seats bid in order from the dealer's left (West, North, East) up to South;
        ' BidContinueAt<dealer> then lets the seats after South bid.
        If CurrentDealer = 3 Then 'Start with Player (South)
            frmBWJ.SetForBidWithJokers()
            frmBWJ.Msg.Text = "Please bid or pass"
            frmBWJ.ShowDialog()
            BidContinueAt3()
        ElseIf CurrentDealer = 0 Then 'Start with West
            MsgW.Text = "Evaluating"
            Me.Refresh()
            WestWithJokers.WestPWithJokers()
            MsgW.Text = ""
            MsgW.Visible = False
            MsgN.Text = "Evaluating"
            Me.Refresh()
            NorthWithJokers.NorthPWithJokers()
            MsgN.Text = ""
            MsgN.Visible = False
            MsgE.Text = "Evaluating"
            Me.Refresh()
            EastWithJokers.EastPWithJokers()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmBWJ.SetForBidWithJokers()
            frmBWJ.Msg.Text = "Please bid or pass"
            frmBWJ.ShowDialog()
            BidContinueAt0()
        ElseIf CurrentDealer = 1 Then 'Start with North
            MsgN.Text = "Evaluating"
            Me.Refresh()
            NorthWithJokers.NorthPWithJokers()
            MsgN.Text = ""
            MsgN.Visible = False
            MsgE.Text = "Evaluating"
            Me.Refresh()
            EastWithJokers.EastPWithJokers()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmBWJ.SetForBidWithJokers()
            frmBWJ.Msg.Text = "Please bid or pass"
            frmBWJ.ShowDialog()
            BidContinueAt1()
        ElseIf CurrentDealer = 2 Then 'Start with East
            MsgE.Text = "Evaluating"
            Me.Refresh()
            EastWithJokers.EastPWithJokers()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmBWJ.SetForBidWithJokers()
            frmBWJ.Msg.Text = "Please bid or pass"
            frmBWJ.ShowDialog()
            BidContinueAt2()
        End If
    End Sub

    ''' <summary>
    ''' When CurrentDealer is 0, play is set up at once. Otherwise the work is left to Timer2, which
    ''' ticks each second, and IZ is set to 10 before the timer starts.
    ''' </summary>
    Public Sub SetForPlay()

        If CurrentDealer = 0 Then
            SetForPlayReal()
        Else
            Timer2.Interval = 1000
            IZ = 10
            Timer2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' South declares: the twelve hand cards and six kitty cards, less the six marked "D", become
    ''' South's hand, sorted as SortSouth sorts it. Each discard is recorded with
    ''' AdjustDeclarerSuitsWithJokers. With a trump suit South's jokers move to the head of trump.
    ''' </summary>
    Private Sub MergeSouth()
        Dim K As Integer
        Dim Kept As Integer = 0

        ' The kept cards are gathered in SouthHand before the sort. NextRound has checked that six
        ' are discarded, so twelve remain.
        ReDim SouthHand(HandArraySize)
        ReDim SouthHandSuit(HandArraySize)
        ReDim SouthHandValue(HandArraySize)
        For K = 0 To 11
            If SouthHandDiscard(K) = "D" Then
                SharedCodewithJokers.AdjustDeclarerSuitsWithJokers(SortedSouthHandSuit(K), SortedSouthHandValue(K))
            Else
                SouthHand(Kept) = SortedSouthHand(K)
                SouthHandSuit(Kept) = SortedSouthHandSuit(K)
                SouthHandValue(Kept) = SortedSouthHandValue(K)
                Kept = Kept + 1
            End If
        Next
        For K = 0 To MaxKittySize - 1
            If KittyDiscard(K) = "D" Then
                SharedCodewithJokers.AdjustDeclarerSuitsWithJokers(SortedKittySuit(K), SortedKittyPosition(K))
            Else
                SouthHand(Kept) = SortedKitty(K)
                SouthHandSuit(Kept) = SortedKittySuit(K)
                SouthHandValue(Kept) = SortedKittyPosition(K)
                Kept = Kept + 1
            End If
        Next
        ReDim SouthHandDiscard(HandArraySize)
        SortCards(SouthHand, SouthHandSuit, SouthHandValue, Kept, SortedSouthHand, SortedSouthHandSuit, SortedSouthHandValue)
        CountSortedHand(SortedSouthHandSuit, SortedSouthHandJokerValue, _
                        SouthTotalSpadeCount, SouthTotalHeartCount, SouthTotalClubCount, SouthTotalDiamondCount, _
                        SouthSpadeStartAt, SouthSpadeEndAt, SouthHeartStartAt, SouthHeartEndAt, _
                        SouthClubStartAt, SouthClubEndAt, SouthDiamondStartAt, SouthDiamondEndAt, _
                        SouthHandJokerCount, SouthBigJoker, SouthSmallJoker)

        S1.Image = SortedSouthHand(0)
        S2.Image = SortedSouthHand(1)
        S3.Image = SortedSouthHand(2)
        S4.Image = SortedSouthHand(3)
        S5.Image = SortedSouthHand(4)
        S6.Image = SortedSouthHand(5)
        S7.Image = SortedSouthHand(6)
        S8.Image = SortedSouthHand(7)
        S9.Image = SortedSouthHand(8)
        S10.Image = SortedSouthHand(9)
        S11.Image = SortedSouthHand(10)
        S12.Image = SortedSouthHand(11)

        ' PlayTrumpSuit holds South's trump since the bid. NextRound resets only the other seats'
        ' jokers into trump.
        If PlayTrumpSuit <> "N" And SouthHandJokerCount > 0 Then
            SouthWithJokers.ResetSouthHandWithTrumpJokers()
        End If
    End Sub

    ''' <summary>
    ''' Writes the round just dealt in the layout ReloadIt reads, so that Replay Hand deals it again:
    ''' A and B boards and bumps, C dealer and deck, T round and tournament scores, 54 D deck cards,
    ''' 12 S, N, E and W hand cards and the K kitty cards. Under tournament rules the same file is
    ''' kept as ReplayRound&lt;DealRound&gt;.txt for the tournament round replay.
    ''' </summary>
    Private Sub SaveRound()
        Dim K As Integer
        Dim Deck As Integer = 0
        ' NextDeal picks the deck from the dealer after this: blue (1) for dealers 0 and 2.
        If CurrentDealer = 0 Or CurrentDealer = 2 Then Deck = 1

        Path = CheckDirectory & "\WITHJOKERSRound1.txt"
        FileOpen(1, Path, OpenMode.Output)
        ' An empty bump flag is written as "N", which ReloadIt reads back as empty.
        PrintLine(1, "A," & SouthNorthBoard & "," & IIf(SouthNorthHasBump = "", "N", SouthNorthHasBump))
        PrintLine(1, "B," & EastWestBoard & "," & IIf(EastWestHasBump = "", "N", EastWestHasBump))
        PrintLine(1, "C," & CurrentDealer & "," & Deck)
        PrintLine(1, "T,R," & TournamentRound)
        PrintLine(1, "T,A," & NorthSouthTournamentScore)
        PrintLine(1, "T,B," & EastWestTournamentScore)
        For K = 0 To 53
            PrintLine(1, "D," & Shuffle1Suit(K) & "," & Shuffle1Position(K))
        Next
        For K = 0 To 11
            PrintLine(1, "S," & SouthHandSuit(K) & "," & SouthHandValue(K))
        Next
        For K = 0 To 11
            PrintLine(1, "N," & NorthHandSuit(K) & "," & NorthHandValue(K))
        Next
        For K = 0 To 11
            PrintLine(1, "E," & EastHandSuit(K) & "," & EastHandValue(K))
        Next
        For K = 0 To 11
            PrintLine(1, "W," & WestHandSuit(K) & "," & WestHandValue(K))
        Next
        For K = 0 To MaxKittySize - 1
            PrintLine(1, "K," & KittySuit(K) & "," & KittyPosition(K))
        Next
        FileClose(1)

        If PlayTournamentRules = "Y" Then
            My.Computer.FileSystem.CopyFile(Path, CheckDirectory & "\ReplayRound" & DealRound & ".txt", True)
        End If
    End Sub

#Region "Kitty Discard"
    Private Sub D2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D2.Click
        ' D2 is index 1 of the sorted kitty arrays.
        I = 1
        ' Kitty marks change only DiscardCount and the image, never SouthHandJokerCount.
        If Action = "B" Then
            If KittyDiscard(I) = "D" Then
                KittyDiscard(I) = ""
                D2.Image = SortedKitty(I)
                DiscardCount -= 1
            Else
                If UsingDeck = 0 Then
                    D2.Image = RedBackImage.Image
                Else
                    D2.Image = BlueBackImage.Image
                End If
                DiscardCount += 1
                KittyDiscard(I) = "D"
            End If
            Exit Sub
        End If
        Card = SortedKittySuit(I)
        Pos = SortedKittyPosition(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub

    Private Sub D3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D3.Click
        ' D3 is index 2 of the sorted kitty arrays.
        I = 2
        If Action = "B" Then
            If KittyDiscard(I) = "D" Then
                KittyDiscard(I) = ""
                D3.Image = SortedKitty(I)
                DiscardCount -= 1
            Else
                If UsingDeck = 0 Then
                    D3.Image = RedBackImage.Image
                Else
                    D3.Image = BlueBackImage.Image
                End If
                DiscardCount += 1
                KittyDiscard(I) = "D"
            End If
            Exit Sub
        End If
        Card = SortedKittySuit(I)
        Pos = SortedKittyPosition(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub

    Private Sub D4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles D4.Click
        ' D4 is index 3 of the sorted kitty arrays.
        I = 3
        If Action = "B" Then
            If KittyDiscard(I) = "D" Then
                KittyDiscard(I) = ""
                D4.Image = SortedKitty(I)
                DiscardCount -= 1
            Else
                If UsingDeck = 0 Then
                    D4.Image = RedBackImage.Image
                Else
                    D4.Image = BlueBackImage.Image
                End If
                DiscardCount += 1
                KittyDiscard(I) = "D"
            End If
            Exit Sub
        End If
        Card = SortedKittySuit(I)
        Pos = SortedKittyPosition(I)
        Suit = ""
        Desc = ""
        SetSelection(Card, Suit, Pos, Desc)
    End Sub
#End Region

End Class
