Imports System.Reflection

''' <summary>
''' The computer seats' card play on both tables, driven as a player drives it: Deal, the bid
''' dialog, the kitty discards and South's card clicks, with the tables' timers pumped.
''' </summary>
Public Class PlayTests

    ''' <summary>Raises a control's Click or mouse event so that the form's own handler runs.</summary>
    Friend Shared Sub Raise(ByVal Box As Control, ByVal OnEvent As String)
        Dim e As EventArgs = EventArgs.Empty
        If OnEvent <> "OnClick" Then e = New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)
        GetType(Control).GetMethod(OnEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Box, New Object() {e})
    End Sub

    ''' <summary>The form's control called Name.</summary>
    Friend Shared Function Box(ByVal Table As Form, ByVal Name As String) As Control
        Return Table.Controls.Find(Name, True)(0)
    End Function

    ''' <summary>
    ''' Answers the bid dialog (either table's) when it opens: Level 0 passes, or bids when South
    ''' dealt and nobody has bid; otherwise Level in Trump ("N" no trump), going up, or down
    ''' when Direction is "D".
    ''' </summary>
    Friend Shared Function AnswerBid(ByVal Level As Integer, ByVal Trump As String, Optional ByVal Direction As String = "U") As Timer
        Dim Answer As New Timer With {.Interval = 50}
        AddHandler Answer.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms
                    If (TypeOf Dialog Is frmBid Or TypeOf Dialog Is frmBidWithJokers) AndAlso Dialog.Visible Then
                        Answer.Stop()
                        If Level = 0 And (WinningBidLevel > 0 Or CurrentDealer <> 0) Then
                            Raise(Box(Dialog, "PictureBox2"), "OnMouseUp")
                            Exit Sub
                        End If
                        ' Levels 3 to 7 are boxes 1 to 5, Up is box 6, Down 11, S H C D N are 12, 7, 8, 9, 10.
                        For Each Name As String In {"CheckBox" & (Math.Max(Level, 3) - 2), If(Direction = "D", "CheckBox11", "CheckBox6"), "CheckBox" & {12, 7, 8, 9, 10}(Math.Max(InStr("SHCDN", Trump), 1) - 1)}
                            CType(Box(Dialog, Name), CheckBox).Checked = True
                        Next
                        Raise(Box(Dialog, "PictureBox1"), "OnMouseUp")
                        Exit Sub
                    End If
                Next
            End Sub
        Answer.Start()
        Return Answer
    End Function

    ''' <summary>
    ''' Clicks Deal, lets the bidding run, and when South takes the kitty discards the kitty cards
    ''' D1 to D(Kitty) and clicks Button5, so that play starts.
    ''' </summary>
    Friend Shared Sub DealAndBid(ByVal Table As Form, ByVal Kitty As Integer, ByVal Level As Integer, ByVal Trump As String, Optional ByVal Direction As String = "U")
        Dim Answer = AnswerBid(Level, Trump, Direction)
        Raise(Box(Table, "Button13"), "OnMouseUp")
        ' The answer stops the timer; then South takes the kitty, or a computer bidder has led.
        Assert.True(PumpUntil(Function() Not Answer.Enabled AndAlso (Box(Table, "Button5").Visible Or (WinningBidder <> "" And WinningBidder <> "S"))))
        If WinningBidder = "S" Then
            For D As Integer = 1 To Kitty
                Raise(Box(Table, "D" & D), "OnClick")
            Next
            Raise(Box(Table, "Button5"), "OnMouseUp")
        End If
    End Sub

    ''' <summary>
    ''' South plays each time its turn comes, through its S1 to S12 clicks: its first card of the
    ''' led suit; void in no trump, a joker; else its first card, a joker last. Timer1 is kept
    ''' short. Stops after the twelfth trick or once Done is true.
    ''' </summary>
    Friend Shared Sub SouthPlays(ByVal Table As Form, ByVal Timer1 As Timer, Optional ByVal Done As Func(Of Boolean) = Nothing)
        If Done Is Nothing Then Done = Function() False
        Do
            Assert.True(PumpUntil(Function() Quick(Timer1) AndAlso (SouthPlay = "P" Or RoundWonBy(11) <> "" Or Done())))
            If RoundWonBy(11) <> "" Or Done() Then Exit Do
            Dim Hand = Enumerable.Range(0, 12).Where(Function(X) Box(Table, "S" & (X + 1)).Enabled).ToList()
            Dim Joker = Function(X As Integer) SortedSouthHandSuit(X) = "A" Or SortedSouthHandSuit(X) = "B"
            Dim Pick = Hand.Where(Function(X) PlayLead <> "S" And SortedSouthHandSuit(X) = LeadCardSuitPlayed).
                Concat(Hand.Where(Function(X) PlayLead <> "S" And PlayTrumpSuit = "N" And Joker(X))).
                Concat(Hand.Where(Function(X) Not Joker(X))).Concat(Hand).First()
            Raise(Box(Table, "S" & (Pick + 1)), "OnClick")
        Loop
    End Sub

    Private Shared Function Quick(ByVal Timer1 As Timer) As Boolean
        If Timer1.Interval <> 1 Then Timer1.Interval = 1
        Return True
    End Function

    ''' <summary>Seat's card of trick Round as suit and value, e.g. "H12"; "-1" when none.</summary>
    Friend Shared Function Played(ByVal Seat As String, ByVal Round As Integer) As String
        Select Case Seat
            Case "S" : Return SouthRoundSuitPlayed(Round) & SouthRoundValuePlayed(Round)
            Case "W" : Return WestRoundSuitPlayed(Round) & WestRoundValuePlayed(Round)
            Case "N" : Return NorthRoundSuitPlayed(Round) & NorthRoundValuePlayed(Round)
        End Select
        Return EastRoundSuitPlayed(Round) & EastRoundValuePlayed(Round)
    End Function

    ''' <summary>
    ''' Twelve tricks were won, each seat put down a card in each, no card twice (jokers apart),
    ''' and a seat that did not follow the led suit never played that suit afterwards.
    ''' </summary>
    Friend Shared Sub AssertTwelveLegalTricks()
        Dim Cards As New List(Of String)
        For Round As Integer = 0 To 11
            Assert.Contains(RoundWonBy(Round), {"S", "W", "N", "E"})
            Dim Led As String = Played(RoundLeadBy(Round), Round).Substring(0, 1)
            For Each Seat As String In {"S", "W", "N", "E"}
                Dim Card As String = Played(Seat, Round)
                Assert.Matches("^[SHCDAB]\d+$", Card)
                If Not Card.EndsWith("0") Or Card.Length > 2 Then Cards.Add(Card)
                If Card.Substring(0, 1) <> Led Then
                    For Later As Integer = Round + 1 To 11
                        Assert.NotEqual(Led, Played(Seat, Later).Substring(0, 1))
                    Next
                End If
            Next
        Next
        Assert.Equal(Cards.Count, Cards.Distinct().Count())
    End Sub

    Private Shared Sub StartPlainTable(ByVal Table As frmPlayTable)
        Table.Show()
        Application.DoEvents()
        Raise(Table.Button2, "OnMouseUp")
        ' Preset deal 1, laid out straight, South dealing; South waits for its turn.
        HandRotation = 0
        EvaluationHand = 0
        SouthPlay = ""
    End Sub

    Private Shared Sub StopTable(ByVal Timer1 As Timer, ByVal Timer2 As Timer)
        Timer1.Enabled = False
        Timer2.Enabled = False
    End Sub

    <Fact>
    Public Sub ComputerSeatsPlayAPresetDealToTheEndAndItIsScored()
        InFreshFolder()
        Dim Table = MainTable()
        StartPlainTable(Table)
        Try
            ' South passes; the computer bidder takes the kitty and leads.
            DealAndBid(Table, 4, 0, "")
            SouthPlays(Table, Table.Timer1)

            AssertTwelveLegalTricks()
            Assert.Equal(13, Val(Table.txtBlueBooks.Text) + Val(Table.txtRedBooks.Text))
            Assert.True(Table.BTU.Text <> "" Or Table.RTU.Text <> "")
            Assert.Equal(11, PlayRound)
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub ASeatThatCannotFollowSuitTrumpsOrDiscards()
        InFreshFolder()
        Dim Table = MainTable()
        StartPlainTable(Table)
        Try
            ' South declares four hearts; the first trick in which a computer seat cannot follow.
            DealAndBid(Table, 4, 4, "H")
            Dim Seat As String = "", Round As Integer = -1
            SouthPlays(Table, Table.Timer1,
                       Function()
                           For Round = 0 To PlayRound
                               If RoundWonBy(Round) = "" Then Continue For
                               For Each Seat In {"W", "N", "E"}
                                   If Played(Seat, Round)(0) <> Played(RoundLeadBy(Round), Round)(0) Then Return True
                               Next
                           Next
                           Return False
                       End Function)
            Dim Led As String = Played(RoundLeadBy(Round), Round).Substring(0, 1)
            Dim Card As String = Played(Seat, Round)

            ' The card is a trump or a discard from another side suit, and the seat holds no card
            ' of the led suit.
            Assert.Contains(Card.Substring(0, 1), {"S", "H", "C", "D"})
            Assert.NotEqual(Led, Card.Substring(0, 1))
            Dim Suits() As String = If(Seat = "W", SortedWestHandSuit, If(Seat = "N", SortedNorthHandSuit, SortedEastHandSuit))
            Dim Marks() As String = If(Seat = "W", WestHandDiscard, If(Seat = "N", NorthHandDiscard, EastHandDiscard))
            For Slot As Integer = 0 To 11
                If Marks(Slot) <> "P" Then Assert.NotEqual(Led, Suits(Slot))
            Next
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            CloseMainTable()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the program on the jokers table with preset jokers deal Preset + 1 next, laid out
    ''' straight, South dealing; South waits for its turn.
    ''' </summary>
    Private Shared Function StartJokersTable(ByVal Preset As Integer) As frmJokers
        InFreshFolder()
        Directory.CreateDirectory("C:\BidwhistEvaluation")
        File.WriteAllText("C:\BidwhistEvaluation\BidwhistJokerOption.txt", "Y" & vbCrLf)
        Dim Main = MainTable()
        Main.Show()
        Application.DoEvents()
        Raise(Main.Button2, "OnMouseUp")
        HandRotation = 0
        EvaluationHand = Preset
        CurrentDealer = -1
        SouthPlay = ""
        Return frmJ
    End Function

    <Fact>
    Public Sub ComputerSeatsPlayAPresetJokersDealWithTheJokersAsTopTrumps()
        Dim Table = StartJokersTable(1)
        Try
            DealAndBid(Table, 6, 0, "")
            SouthPlays(Table, Table.Timer1)

            AssertTwelveLegalTricks()
            Assert.Equal(13, Val(Table.txtBlueBooks.Text) + Val(Table.txtRedBooks.Text))
            ' A trick with the big joker goes to its player; one with only the small joker too.
            Dim Jokers As Integer = 0
            For Round As Integer = 0 To 11
                Dim Big As String = "", Small As String = ""
                For Each Seat As String In {"S", "W", "N", "E"}
                    Dim Joker = {SouthJokerPlayed, WestJokerPlayed, NorthJokerPlayed, EastJokerPlayed}(InStr("SWNE", Seat) - 1)(Round)
                    If Joker = "B" Then Big = Seat
                    If Joker = "S" Then Small = Seat
                Next
                If Big <> "" Then Assert.Equal(Big, RoundWonBy(Round)) : Jokers += 1
                If Big = "" And Small <> "" Then Assert.Equal(Small, RoundWonBy(Round)) : Jokers += 1
            Next
            Assert.NotEqual(0, Jokers)
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            Table.Close()
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub JokersTableNoTrumpDealPlaysOutWithTheDefendersLeading()
        Dim Table = StartJokersTable(1)
        Try
            ' South declares seven no trump downtown; West or East leads after each trick it takes.
            DealAndBid(Table, 6, 7, "N", "D")
            SouthPlays(Table, Table.Timer1)

            Assert.Equal("ND", PlayTrumpSuit & PlayHandDirection)
            AssertTwelveLegalTricks()
            Assert.Equal(13, Val(Table.txtBlueBooks.Text) + Val(Table.txtRedBooks.Text))
            Assert.True(RoundLeadBy.Take(12).Any(Function(Seat) Seat = "W" Or Seat = "E"))
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            Table.Close()
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub ANoTrumpJokerThrownByAComputerSeatIsSavedAndShownInTheReplay()
        ' Preset 3: West holds the small joker and throws it when it cannot follow.
        Dim Table = StartJokersTable(2)
        Try
            ' Under tournament rules the first hand of set 0 is saved for the replay window.
            PlayTournamentRules = "Y"
            TournamentRound = 0
            DealRound = 1
            ReplayIteration = 0
            FR1 = Nothing
            DealAndBid(Table, 6, 7, "N")
            SouthPlays(Table, Table.Timer1)
            Dim Round As Integer = Array.IndexOf(WestRoundSuitPlayed, "B")
            Assert.InRange(Round, 0, 11)

            FR1 = New frmReplay
            FR1.Show()
            ' The joker is drawn on the trash picture; a suit cell left as text cannot be painted.
            Dim Trick = FR1.DataGridView1.Rows(Round)
            Assert.Equal("SJ", Trick.Cells("West Card").Value)
            Assert.Equal("T", Trick.Cells("West Suit").Value)
            Assert.IsAssignableFrom(Of Image)(Trick.Cells("West Suit").FormattedValue)
            Application.DoEvents()
        Finally
            If FR1 IsNot Nothing Then FR1.Dispose()
            PlayTournamentRules = "N"
            StopTable(Table.Timer1, Table.Timer2)
            Table.Close()
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub ATrumpJokerAloneIsPlayedAsTheTrumpNotTheAceOfTheNextSuit()
        Dim Table = StartJokersTable(1)
        Try
            DealAndBid(Table, 6, 4, "C", "D")
            Table.Timer1.Enabled = False
            ' Clubs trump downtown, a 9 winning: West, North and East hold the 9 of spades, the 8
            ' of hearts, the big joker as their only club, and the ace and 6 of diamonds.
            SortedWestHandSuit = Split("S H C D D") : SortedWestHandValue = {6, 7, 0, 1, 9} : SortedWestHandJokerValue = {0, 0, 1, 0, 0}
            SortedNorthHandSuit = Split("S H C D D") : SortedNorthHandValue = {6, 7, 0, 1, 9} : SortedNorthHandJokerValue = {0, 0, 1, 0, 0}
            SortedEastHandSuit = Split("S H C D D") : SortedEastHandValue = {6, 7, 0, 1, 9} : SortedEastHandJokerValue = {0, 0, 1, 0, 0}
            ReDim Preserve SortedWestHandSuit(17), SortedWestHandValue(17), SortedWestHandJokerValue(17)
            ReDim Preserve SortedNorthHandSuit(17), SortedNorthHandValue(17), SortedNorthHandJokerValue(17)
            ReDim Preserve SortedEastHandSuit(17), SortedEastHandValue(17), SortedEastHandJokerValue(17)
            WestHandDiscard = New String(17) {} : NorthHandDiscard = New String(17) {} : EastHandDiscard = New String(17) {}
            WestSpadeStartAt = 0 : WestSpadeEndAt = 0 : WestHeartStartAt = 1 : WestHeartEndAt = 1
            NorthSpadeStartAt = 0 : NorthSpadeEndAt = 0 : NorthHeartStartAt = 1 : NorthHeartEndAt = 1
            EastSpadeStartAt = 0 : EastSpadeEndAt = 0 : EastHeartStartAt = 1 : EastHeartEndAt = 1
            WestClubStartAt = 2 : WestClubEndAt = 2 : WestTotalClubCount = 1 : WestBigJoker = "Y" : WestClubsAce = ""
            NorthClubStartAt = 2 : NorthClubEndAt = 2 : NorthTotalClubCount = 1 : NorthBigJoker = "Y" : NorthClubsAce = ""
            EastClubStartAt = 2 : EastClubEndAt = 2 : EastTotalClubCount = 1 : EastBigJoker = "Y" : EastClubsAce = ""
            WestDiamondStartAt = 3 : WestDiamondEndAt = 4 : NorthDiamondStartAt = 3 : NorthDiamondEndAt = 4 : EastDiamondStartAt = 3 : EastDiamondEndAt = 4
            PlayTrumpSuit = "C" : PlayHandDirection = "D" : WasTrumped = "" : WinningCardValue = 6 : PlayLead = "S"
            WestClubsBeatTheFallenCardWithJokers()
            NorthClubsBeatTheFallenCardWithJokers()
            EastClubsBeatTheFallenCardWithJokers()
            Assert.Equal("C0 C0 C0", WestCardSuitPlayed & WestCardValuePlayed & " " & NorthCardSuitPlayed & NorthCardValuePlayed & " " & EastCardSuitPlayed & EastCardValuePlayed)
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            Table.Close()
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub AJokerLedNoTrumpTrickGoesToTheBestCardOfTheSuitThatFollows()
        ' North leads the big joker at no trump uptown; East, South and West follow with the 10,
        ' king and 6 of spades, and the king takes the trick.
        Jokers = "Y" : PlayTrumpSuit = "N" : PlayHandDirection = "U" : PlayTrumpAcePlayedThisRound = ""
        PlayLead = "N" : LeadCardSuitPlayed = "A"
        NorthCardSuitPlayed = "A" : NorthCardValuePlayed = 0
        EastCardSuitPlayed = "S" : EastCardValuePlayed = 5
        SouthCardSuitPlayed = "S" : SouthCardValuePlayed = 2
        WestCardSuitPlayed = "S" : WestCardValuePlayed = 9
        DetermineWhoIsWinnningTheHand()
        Assert.Equal("S", WinningHand)
        Assert.Equal(2, WinningCardValue)
    End Sub

    <Fact>
    Public Sub EastWeighsALoneSpadeAgainstNoHeartsForItsNoTrumpPlan()
        ' The suit ranges as EastNo finds them: one spade, the 9, and no hearts.
        For Each Range As String In {"SpadeStartAt", "SpadeEndAt", "HeartStartAt", "HeartEndAt"}
            GetType(EastSharedCode).GetField(Range, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, If(Range.StartsWith("S"), 0, -1))
        Next
        SortedEastHandSuit = New String(17) {} : SortedEastHandValue = New Integer(17) {} : EastHandDiscard = New String(17) {}
        SortedEastHandSuit(0) = "S" : SortedEastHandValue(0) = 6
        PlaySpadesStatus = New String(15) {} : DeclarerSpadesStatus = New String(15) {}
        EastTotalSpadeCount = 1 : EastTotalHeartCount = 0 : PlayHandDirection = "U" : Jokers = "N"
        Dim Weaker As String = "", Stronger As String = ""
        EastCheckCombo("S", "H", Weaker, Stronger)
        Assert.Equal("H S", Weaker & " " & Stronger)
    End Sub

    ''' <summary>
    ''' Gives Seat, downtown with Trump as trump, the big joker (already played), the small
    ''' joker, the 10 and the 6 of trump in slots 0 to 3 and an 8 of each other suit after them.
    ''' An ace of trump is winning the trick, led by Lead.
    ''' </summary>
    Private Shared Sub HoldSmallJokerAfterBigJoker(ByVal Seat As String, ByVal Trump As String, ByVal Lead As String)
        Dim Field = Sub(Name As String, Value As Object) GetType(DataVariables).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Static).SetValue(Nothing, Value)
        Dim Others As String = "SHCD".Replace(Trump, "")
        Dim Suits(17) As String, Values(17) As Integer, JokerValues(17) As Integer, Marks(17) As String
        For Slot As Integer = 0 To 6
            Suits(Slot) = If(Slot < 4, Trump, Others.Substring(Slot - 4, 1))
            Values(Slot) = {0, 0, 5, 9, 7, 7, 7}(Slot)
        Next
        JokerValues(0) = 1 : JokerValues(1) = 2 : Marks(0) = "P"
        Field("Sorted" & Seat & "HandSuit", Suits) : Field("Sorted" & Seat & "HandValue", Values)
        Field("Sorted" & Seat & "HandJokerValue", JokerValues) : Field(Seat & "HandDiscard", Marks)
        For Each Suit As String In {"S", "H", "C", "D"}
            Dim Name As String = Seat & {"Spade", "Heart", "Club", "Diamond"}(InStr("SHCD", Suit) - 1)
            Dim First As Integer = If(Suit = Trump, 0, 4 + Others.IndexOf(Suit))
            Field(Name & "StartAt", First) : Field(Name & "EndAt", If(Suit = Trump, 3, First)) : Field(Name & "sAce", "")
            Field(Seat & "Total" & Name.Substring(Seat.Length) & "Count", If(Suit = Trump, 3, 1))
        Next
        Field(Seat & "BigJoker", "") : Field(Seat & "SmallJoker", "Y")
        PlayTrumpSuit = Trump : PlayHandDirection = "D" : WasTrumped = "" : WinningCardValue = 1
        PlayLead = Lead : LeadCardSuitPlayed = Trump
    End Sub

    <Fact>
    Public Sub ASeatTrumpsAnAceWithItsSmallJokerNotWithTheBigJokerItAlreadyPlayed()
        Dim Table = StartJokersTable(1)
        Try
            DealAndBid(Table, 6, 4, "C", "D")
            Table.Timer1.Enabled = False
            Dim Plays As Action() = {AddressOf WestSpadesBeatTheFallenCardWithJokers, AddressOf WestHeartsBeatTheFallenCardWithJokers,
                                     AddressOf WestClubsBeatTheFallenCardWithJokers, AddressOf WestDiamondsBeatTheFallenCardWithJokers,
                                     AddressOf NorthSpadesBeatTheFallenCardWithJokers, AddressOf NorthHeartsBeatTheFallenCardWithJokers,
                                     AddressOf NorthClubsBeatTheFallenCardWithJokers, AddressOf NorthDiamondsBeatTheFallenCardWithJokers,
                                     AddressOf EastSpadesBeatTheFallenCardWithJokers, AddressOf EastHeartsBeatTheFallenCardWithJokers,
                                     AddressOf EastClubsBeatTheFallenCardWithJokers, AddressOf EastDiamondsBeatTheFallenCardWithJokers}
            For Each Seat As String In {"West", "North", "East"}
                For Each Trump As String In {"S", "H", "C", "D"}
                    ' South leads to West; West leads to North and East, so neither plays last.
                    HoldSmallJokerAfterBigJoker(Seat, Trump, If(Seat = "West", "S", "W"))
                    Plays(4 * Array.IndexOf({"West", "North", "East"}, Seat) + InStr("SHCD", Trump) - 1)()
                    ' The small joker's slot is the one marked played, and the seat no longer holds it.
                    Dim Marks() As String = If(Seat = "West", WestHandDiscard, If(Seat = "North", NorthHandDiscard, EastHandDiscard))
                    Assert.Equal(Seat & " " & Trump & " P", Seat & " " & Trump & " " & Marks(1))
                    Assert.Equal("", If(Seat = "West", WestSmallJoker, If(Seat = "North", NorthSmallJoker, EastSmallJoker)))
                Next
            Next
        Finally
            StopTable(Table.Timer1, Table.Timer2)
            Table.Close()
            CloseMainTable()
        End Try
    End Sub

    <Fact>
    Public Sub WestLeadsTheSuitEastSignalledThoughWestHasNotDiscarded()
        ' East declared four spades uptown and West is on lead. East's first discard was a club;
        ' West has discarded nothing. West holds two hearts and two clubs, neither suit's top card.
        WinningBidder = "E" : PlayTrumpSuit = "S" : PlayHandDirection = "U"
        EastFirstCardSuitDiscard = "C" : EastSecondCardSuitDiscard = "" : WestFirstCardSuitDiscard = ""
        WestTotalSpadeCount = 0 : WestTotalHeartCount = 2 : WestTotalClubCount = 2 : WestTotalDiamondCount = 0
        WestHeartsAce = "" : WestClubsAce = ""
        WestHighestRemainingHeartValue = 5 : PlayHighestRemainingHeartValue = 1
        WestHighestRemainingClubValue = 5 : PlayHighestRemainingClubValue = 1
        Dim Ans As String = ""
        WestPickALead(Ans)
        Assert.Equal("C", Ans)
    End Sub

    <Fact>
    Public Sub WestCountsEachTopCardOfASideSuitOnce()
        ' Clubs trump uptown: West holds the ace, king and queen of spades and of hearts, and the
        ' rest of both suits is still out. That is six winners, whoever bid.
        Jokers = "N" : PlayTrumpSuit = "C" : PlayHandDirection = "U"
        SortedWestHandSuit = Split("S S S H H H") : SortedWestHandValue = {1, 2, 3, 1, 2, 3}
        ReDim Preserve SortedWestHandSuit(17), SortedWestHandValue(17)
        WestHandDiscard = New String(17) {}
        WestSpadeStartAt = 0 : WestSpadeEndAt = 2 : WestHeartStartAt = 3 : WestHeartEndAt = 5
        WestTotalSpadeCount = 3 : WestTotalHeartCount = 3 : WestTotalClubCount = 0 : WestTotalDiamondCount = 0
        WestHighestRemainingSpadeValue = 1 : WestSecondHighestRemainingSpadeValue = 2
        WestHighestRemainingHeartValue = 1 : WestSecondHighestRemainingHeartValue = 2
        PlayHighestRemainingSpadeValue = 1 : PlaySecondHighestRemainingSpadeValue = 2
        PlayHighestRemainingHeartValue = 1 : PlaySecondHighestRemainingHeartValue = 2
        DeclarerHighestRemainingSpadeValue = 1 : DeclarerSecondHighestRemainingSpadeValue = 2
        DeclarerHighestRemainingHeartValue = 1 : DeclarerSecondHighestRemainingHeartValue = 2
        PlayRemainingSpadesCount = 13 : PlayRemainingHeartsCount = 13
        DeclarerRemainingSpadesCount = 13 : DeclarerRemainingHeartsCount = 13
        PlaySpadesStatus = New String(15) {} : PlayHeartsStatus = New String(15) {}
        DeclarerSpadesStatus = New String(15) {} : DeclarerHeartsStatus = New String(15) {}
        For Each Bidder As String In {"W", "E"}
            WinningBidder = Bidder
            Dim Cnt As Integer
            WestCountMyWinners(Cnt, "", "F")
            Assert.Equal(6, Cnt)
        Next
    End Sub

End Class
