' Moves a card table from dealing into bidding. ContinueDeal1 restarts the deal timer,
' ShowKittyBacks shows four face-down kitty cards, and ContinueDeal2 sorts the computer hands and
' runs the first bidding pass starting left of the dealer. ShuffleCards draws a 52-card order into
' the Shuffle1 arrays, marking each taken index in Used and calling GetUnused on a repeat, then
' copies the order into the Shuffle2 arrays. The helpers share form-level fields such as I, R,
' CardNo, Used and UseRandomizer.
Option Strict Off
Option Explicit On
Partial Public Class frmPlayTable
    Inherits System.Windows.Forms.Form

    Private Sub ContinueDeal1()
        IZ = 9
        IX = 0
        ' Interval is in milliseconds, so the deal restarts with a 5 ms tick.
        Timer2.Interval = 5
        Timer2.Enabled = True
    End Sub

    Sub ShowKittyBacks()
        ' A UsingDeck of 0 gives red backs and any other value gives blue.
        If UsingDeck = 0 Then
            D1.Image = RedBackImage.Image
            D2.Image = RedBackImage.Image
            D3.Image = RedBackImage.Image
            D4.Image = RedBackImage.Image
        Else
            D1.Image = BlueBackImage.Image
            D2.Image = BlueBackImage.Image
            D3.Image = BlueBackImage.Image
            D4.Image = BlueBackImage.Image
        End If
        TextBox1.Visible = True
        D1.Visible = True
        D2.Visible = True
        D3.Visible = True
        D4.Visible = True
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        WestCard.Visible = False
        ' Refresh repaints at once rather than waiting for the message loop, so the backs appear
        ' before the long-running code that follows.
        D1.Refresh()
        D2.Refresh()
        D3.Refresh()
        D4.Refresh()
        Me.Refresh()
    End Sub
    Private Sub ContinueDeal2()
        Timer2.Interval = 1
        SortEast()
        SortNorth()
        SortWest()
        SortKitty()
        If Testing = "Y" Then ShowHands()
        ' South's twelve card boxes are disabled so no card can be clicked during bidding.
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

        frmB = New frmBid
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

        ' Bidding opens with the seat after the dealer (0 West, 1 North, 2 East, 3 South). For
        ' example, dealer 1 lets North and East evaluate before South's modal dialog. Any other
        ' dealer value skips bidding.
        If CurrentDealer = 3 Then 'Start with Player (South)
            frmB.SetForBid()
            frmB.Msg.Text = "Please bid or pass"
            ' ShowDialog blocks until South closes the bid form, so BidContinueAt3 sees South's
            ' bid.
            frmB.ShowDialog()
            BidContinueAt3()


        ElseIf CurrentDealer = 0 Then 'Start with West
            MsgW.Text = "Evaluating"
            Me.Refresh()
            West.WestP()
            MsgW.Text = ""
            MsgW.Visible = False


            MsgN.Text = "Evaluating"
            Me.Refresh()
            North.NorthP()
            MsgN.Text = ""
            MsgN.Visible = False
            Me.Refresh()
            MsgE.Text = "Evaluating"
            Me.Refresh()
            East.EastP()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmB.SetForBid()
            frmB.Msg.Text = "Please bid or pass"
            frmB.ShowDialog()
            BidContinueAt0()
        ElseIf CurrentDealer = 1 Then 'Start with North
            MsgN.Text = "Evaluating"
            Me.Refresh()
            North.NorthP()
            MsgN.Text = ""
            MsgN.Visible = False
            MsgE.Text = "Evaluating"
            Me.Refresh()
            East.EastP()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmB.SetForBid()
            frmB.Msg.Text = "Please bid or pass"
            frmB.ShowDialog()
            BidContinueAt1()
        ElseIf CurrentDealer = 2 Then 'Start with East
            MsgE.Text = "Evaluating"
            Me.Refresh()
            East.EastP()
            MsgE.Text = ""
            MsgE.Visible = False
            Me.Refresh()
            frmB.SetForBid()
            frmB.Msg.Text = "Please bid or pass"
            frmB.ShowDialog()
            BidContinueAt2()
        Else

        End If
    End Sub

    Private Sub ShuffleCards(ByRef UseCardDeck() As Image, ByRef UsedSuit() As String, ByRef UsedPosition() As Integer)
        ' Used is given 55 slots (0–54), and the loop below sets every slot to an empty string.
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
        ' UseRandomizer cycles 0, 1, 2, 0 between three generators, so consecutive draws alternate
        ' sources.
        If UseRandomizer = 0 Then
            High = 52
            RandomNumber(High, Low, CardNo)
            UseRandomizer = UseRandomizer + 1
        ElseIf UseRandomizer = 1 Then
            High = 51
            Get_Random(Low, High, CardNo)
            ' These folds bring CardNo into 0–51. For example, 120 becomes 18, and 70 also becomes
            ' 18.
            If CardNo > 102 Then CardNo = CardNo - 102
            If CardNo > 51 Then CardNo = CardNo - 52
            Randomize()
            UseRandomizer = UseRandomizer + 1
        Else
            High = 155
            UseRandomizer = 0
            Randomize()
            ' Int(52 * Rnd()) yields 0–51.
            CardNo = Int(52 * Rnd())
        End If

        If I = 0 Then
            I = I + 1
            GoTo RedoTheSHUFFLE
        End If

        I = 0
        If Used(CardNo) = "Y" Then GetUnused()

        Shuffle1(R) = UseCardDeck(CardNo)
        Shuffle1Suit(R) = UsedSuit(CardNo)
        Shuffle1Position(R) = UsedPosition(CardNo)
        Used(CardNo) = "Y"
        R = R + 1
        ' Fifty-two cards are drawn (R 0–51), and each source index is taken exactly once.
        If R < 52 Then GoTo RedoTheSHUFFLE
        R = 0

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
        If R < 52 Then GoTo StartMove

    End Sub
    ''' <summary>
    ''' GetUnused picks a random start and walks forward, wrapping from 52 to 0, until it reaches an
    ''' index not flagged in Used. For example, starting at 50 with 50 and 51 taken, it returns 0.
    ''' The walk ends because ShuffleCards calls it with at most 51 indices flagged.
    ''' </summary>
    Private Sub GetUnused()
        Randomize()

        I = Int(52 * Rnd())

StartUnusedSearch:
        If I < 52 Then

        Else
            I = 0
        End If

        If Used(I) = "Y" Then
            I = I + 1
            GoTo StartUnusedSearch
        End If


        CardNo = I

    End Sub
    Private Sub ShowHandBase()
        S1.Image = SouthHand(0)
        S2.Image = SouthHand(1)
        S3.Image = SouthHand(2)
        S4.Image = SouthHand(3)
        S5.Image = SouthHand(4)
        S6.Image = SouthHand(5)
        S7.Image = SouthHand(6)
        S8.Image = SouthHand(7)
        S9.Image = SouthHand(8)
        S10.Image = SouthHand(9)
        S11.Image = SouthHand(10)
        S12.Image = SouthHand(11)
    End Sub
End Class
