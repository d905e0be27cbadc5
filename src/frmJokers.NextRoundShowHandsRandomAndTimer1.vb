' Starts play of a hand once bidding is over, and drives the computer seats' turns from a timer.
' NextRound takes the winning seat from WBB.Text. If South won, it first requires exactly six
' discards. It then hides the bidding and kitty controls, copies the winner's trump choice, lead
' and turn into the shared Play* fields, and rebuilds the joker-adjusted hands and suit ranges. If
' a computer seat leads, it plays the first card. Timer1_Tick then reads PlayNextRound and
' PlayTurn to pace each play and the end of the round. ShowHands toggles the opponents' cards
' between faces and backs, and the two random helpers return ranged integers.
Option Strict Off
Option Explicit On

Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form
    Public Sub NextRound()
        Dim x As String
        ' When South won the bid, the kitty must have been reduced by exactly six discards before
        ' play can start. For example, DiscardCount 4 asks for 2 more and DiscardCount 8 asks for
        ' 2 back. Both cases leave Button5 showing and return without changing any play state, so
        ' the user can correct the discards and try again.
        If WBB.Text = "South" Then
            If DiscardCount < 6 Then
                I = 6 - DiscardCount
                MsgBox("You have not completed kitty selection.  Please discard " & CStr(I) & " additional cards.", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                Button5.Visible = True
                Me.Refresh()
                Exit Sub
            End If
            If DiscardCount > 6 Then
                I = DiscardCount - 6
                MsgBox("You have discarded too many cards.  Please take back " & CStr(I) & " cards.", , "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
                Button5.Visible = True
                Me.Refresh()
                Exit Sub
            End If
            ' Button13 deals the next hand (see Button13_Click), so it is only offered once
            ' South's discards are valid.
            Button13.Visible = True
            PictureBox12.Visible = True
            Me.Refresh()
        End If
        ' Clears the record of a trump ace from any earlier hand before the new hand begins.
        PlayTrumpAcePlayedThisRound = ""
        PictureBox1.Visible = False
        TextBox1.Visible = False
        D2.Visible = False
        D3.Visible = False
        D4.Visible = False
        D5.Visible = False
        D6.Visible = False
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        TextBox1.Visible = False
        WestCard.Visible = False
        Msg.Text = ""
        ' Rebuilds South's hand state before the lead is decided. The South branch below calls it
        ' again after trump is known.
        SouthWithJokers.ResetSouthHandWithJokers()
        MsgW.Visible = False
        MsgN.Visible = False
        MsgE.Visible = False
        WHB.Visible = False
        WHD.Visible = False
        NB.Visible = False
        NHD.Visible = False
        EB.Visible = False
        EHD.Visible = False
        Msg.Text = ""
        ' Unless PlayFirstLoop is "F", play is marked as started and West is asked to play before
        ' any seat-specific setup below has run.
        If PlayFirstLoop <> "F" Then
            PlayHasStarted = "Y"
            WestWithJokers.PlayWestCardWithJokers()
        End If

        ' Both branches hide Button5. Only the South branch also puts South into play mode, shows
        ' the lead prompt and calls MergeSouth.
        If WBB.Text <> "South" Then
            Button5.Visible = False
        Else
            Button5.Visible = False
            Action = "P"
            SouthPlay = "P"
            Msg.Text = "You have the lead play."
            Me.Refresh()
            MergeSouth()
        End If
        Action = "P"
        ' Enables all twelve of South's card boxes so any card can be clicked during play.
        S1.Enabled = True
        S2.Enabled = True
        S3.Enabled = True
        S4.Enabled = True
        S5.Enabled = True
        S6.Enabled = True
        S7.Enabled = True
        S8.Enabled = True
        S9.Enabled = True
        S10.Enabled = True
        S11.Enabled = True
        S12.Enabled = True
        PictureBox1.Visible = False
        D1.Visible = False
        D2.Visible = False
        D3.Visible = False
        D4.Visible = False
        D5.Visible = False
        D6.Visible = False
        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        TextBox1.Visible = False
        ' The contract level for play is taken from the winning bid. The branch that follows sets
        ' trump, leader and first turn from whichever seat won it.
        PlayBidLevel = WinningBidLevel
        ' Each seat's branch follows the same pattern. With no trump ("N"), every seat is flagged
        ' out of trump and each suit's last boss winner is set to 1. Otherwise, other seats that
        ' hold a big or small joker get their hands rebuilt for trump, and the suit ranges of the
        ' listed computer seats are recomputed one suit at a time. PlayTurn is the seat after the
        ' leader, in the order S, W, N, E, back to S.
        If WBB.Text = "South" Then
            PlayTrumpSuit = SelectedSouthTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
                LastBossWinnerInSpades = 1
                LastBossWinnerInHearts = 1
                LastBossWinnerInClubs = 1
                LastBossWinnerInDiamonds = 1
            End If
            PlayHandDirection = SouthHandDirection
            WinningBidder = "S"
            PlayLead = "S"
            PlayTurn = "W"
            PlayHasStarted = "Y"
            ' For South, the East, West and North suit ranges are all recomputed, then South's
            ' hand is rebuilt again now that trump is set.
            If PlayTrumpSuit <> "N" Then
                If EastBigJoker = "Y" Or EastSmallJoker = "Y" Then EastWithJokers.ResetEastHandWithTrumpJokers()
                If NorthBigJoker = "Y" Or NorthSmallJoker = "Y" Then NorthWithJokers.ResetNorthHandWithTrumpJokers()
                If WestBigJoker = "Y" Or WestSmallJoker = "Y" Then WestWithJokers.ResetWestHandWithTrumpJokers()
                x = "S"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "H"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "C"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "D"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "S"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "H"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "C"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "D"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "S"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "H"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "C"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "D"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                SouthWithJokers.ResetSouthHandWithJokers()
            End If
            SouthPlay = "P"
            ' The bidding side's trick count starts at 1 rather than 0. The other side's count is
            ' not touched here.
            TricksWonByNorthSouth = 1
        ElseIf WBB.Text = "West" Then
            PlayTrumpSuit = SelectedWestTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
                LastBossWinnerInSpades = 1
                LastBossWinnerInHearts = 1
                LastBossWinnerInClubs = 1
                LastBossWinnerInDiamonds = 1
            End If
            PlayHandDirection = WestHandDirection
            PlayLead = "W"
            WinningBidder = "W"
            PlayTurn = "N"
            PlayHasStarted = "Y"
            ' For West as bidder, only East and North have their suit ranges recomputed. West's
            ' own ranges are left unchanged here.
            If PlayTrumpSuit <> "N" Then
                If EastBigJoker = "Y" Or EastSmallJoker = "Y" Then EastWithJokers.ResetEastHandWithTrumpJokers()
                If NorthBigJoker = "Y" Or NorthSmallJoker = "Y" Then NorthWithJokers.ResetNorthHandWithTrumpJokers()
                If SouthBigJoker = "Y" Or SouthSmallJoker = "Y" Then SouthWithJokers.ResetSouthHandWithTrumpJokers()
                x = "S"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "H"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "C"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "D"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "S"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "H"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "C"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "D"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
            End If
            TricksWonByEastWest = 1
            ' A computer seat leads at once, with no wait for a timer tick.
            WestWithJokers.PlayWestCardWithJokers()
        ElseIf WBB.Text = "North" Then
            PlayTrumpSuit = SelectedNorthTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
                LastBossWinnerInSpades = 1
                LastBossWinnerInHearts = 1
                LastBossWinnerInClubs = 1
                LastBossWinnerInDiamonds = 1
            End If
            PlayHandDirection = NorthHandDirection
            PlayLead = "N"
            WinningBidder = "N"
            PlayTurn = "E"
            PlayHasStarted = "Y"
            ' For North as bidder, East and West have their suit ranges recomputed.
            If PlayTrumpSuit <> "N" Then
                If EastBigJoker = "Y" Or EastSmallJoker = "Y" Then EastWithJokers.ResetEastHandWithTrumpJokers()
                If WestBigJoker = "Y" Or WestSmallJoker = "Y" Then WestWithJokers.ResetWestHandWithTrumpJokers()
                If SouthBigJoker = "Y" Or SouthSmallJoker = "Y" Then SouthWithJokers.ResetSouthHandWithTrumpJokers()
                x = "S"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "H"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "C"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "D"
                EastWithJokers.ResetEastSuitRangeWithJokers(x)
                x = "S"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "H"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "C"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "D"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
            End If
            TricksWonByNorthSouth = 1
            NorthWithJokers.PlayNorthCardWithJokers()
        ElseIf WBB.Text = "East" Then
            PlayTrumpSuit = SelectedEastTrumpSuit
            If PlayTrumpSuit = "N" Then
                SouthOutOfTrump = "Y"
                WestOutOfTrump = "Y"
                NorthOutOfTrump = "Y"
                EastOutOfTrump = "Y"
                LastBossWinnerInSpades = 1
                LastBossWinnerInHearts = 1
                LastBossWinnerInClubs = 1
                LastBossWinnerInDiamonds = 1
            End If
            PlayHandDirection = EastHandDirection
            PlayLead = "E"
            WinningBidder = "E"
            PlayTurn = "S"
            PlayHasStarted = "Y"
            ' For East as bidder, West and North have their suit ranges recomputed.
            If PlayTrumpSuit <> "N" Then
                If NorthBigJoker = "Y" Or NorthSmallJoker = "Y" Then NorthWithJokers.ResetNorthHandWithTrumpJokers()
                If WestBigJoker = "Y" Or WestSmallJoker = "Y" Then WestWithJokers.ResetWestHandWithTrumpJokers()
                If SouthBigJoker = "Y" Or SouthSmallJoker = "Y" Then SouthWithJokers.ResetSouthHandWithTrumpJokers()
                x = "S"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "H"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "C"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "D"
                WestWithJokers.ResetWestSuitRangeWithJokers(x)
                x = "S"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "H"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "C"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
                x = "D"
                NorthWithJokers.ResetNorthSuitRangeWithJokers(x)
            End If
            TricksWonByEastWest = 1
            EastWithJokers.PlayEastCardWithJokers()
        End If
    End Sub
    ''' <summary>
    ''' Each call flips the view. SHOWSUITS "Y" means the opponents' faces are showing, so the call
    ''' covers them with card backs and clears the flag. Otherwise it sets the flag and shows the
    ''' faces. Any runtime error jumps to ErrorHandler, which is the end of the method. The
    ''' remaining images are then left as they were, and no message is shown.
    ''' </summary>
    Public Sub ShowHands()
        On Error GoTo ErrorHandler
        ' Seat names are shown again here on every call. Only the face-up path below hides them,
        ' so they stay visible while the backs are showing.
        txtNorthName.Visible = True
        txtSouthName.Visible = True
        txtEastName.Visible = True
        txtWestName.Visible = True
        If SHOWSUITS = "Y" Then
            N1.Image = Nothing
            N2.Image = Nothing
            N3.Image = Nothing
            N4.Image = Nothing
            N5.Image = Nothing
            N7.Image = Nothing
            N6.Image = Nothing
            N8.Image = Nothing
            N9.Image = Nothing
            N10.Image = Nothing
            N11.Image = Nothing
            N12.Image = Nothing
            E1.Image = Nothing
            E2.Image = Nothing
            E3.Image = Nothing
            E4.Image = Nothing
            E5.Image = Nothing
            E6.Image = Nothing
            E7.Image = Nothing
            E8.Image = Nothing
            E9.Image = Nothing
            E10.Image = Nothing
            E11.Image = Nothing
            E12.Image = Nothing
            W1.Image = Nothing
            W2.Image = Nothing
            W3.Image = Nothing
            W4.Image = Nothing
            W5.Image = Nothing
            W6.Image = Nothing
            W7.Image = Nothing
            W8.Image = Nothing
            W9.Image = Nothing
            W10.Image = Nothing
            W11.Image = Nothing
            W12.Image = Nothing
            ShowBacks()
            SHOWSUITS = ""
            Exit Sub
        End If
        ' The flag is set before the faces are drawn, so the next call takes the backs path.
        SHOWSUITS = "Y"
        N1.Image = Nothing
        N2.Image = Nothing
        N3.Image = Nothing
        N4.Image = Nothing
        N5.Image = Nothing
        N6.Image = Nothing
        N7.Image = Nothing
        N8.Image = Nothing
        N9.Image = Nothing
        N10.Image = Nothing
        N11.Image = Nothing
        N12.Image = Nothing
        E1.Image = Nothing
        E2.Image = Nothing
        E3.Image = Nothing
        E4.Image = Nothing
        E5.Image = Nothing
        E6.Image = Nothing
        E7.Image = Nothing
        E8.Image = Nothing
        E9.Image = Nothing
        E10.Image = Nothing
        E11.Image = Nothing
        E12.Image = Nothing
        W1.Image = Nothing
        W2.Image = Nothing
        W3.Image = Nothing
        W4.Image = Nothing
        W5.Image = Nothing
        W6.Image = Nothing
        W7.Image = Nothing
        W8.Image = Nothing
        W9.Image = Nothing
        W10.Image = Nothing
        W11.Image = Nothing
        W12.Image = Nothing
        txtNorthName.Visible = False
        txtSouthName.Visible = False
        txtEastName.Visible = False
        txtWestName.Visible = False
        ' Slot n shows element n-1 of each sorted hand, so all three arrays need indexes 0 to 11
        ' for every box to be filled.
        N1.Image = SortedNorthHand(0)
        N2.Image = SortedNorthHand(1)
        N3.Image = SortedNorthHand(2)
        N4.Image = SortedNorthHand(3)
        N5.Image = SortedNorthHand(4)
        N6.Image = SortedNorthHand(5)
        N7.Image = SortedNorthHand(6)
        N8.Image = SortedNorthHand(7)
        N9.Image = SortedNorthHand(8)
        N10.Image = SortedNorthHand(9)
        N11.Image = SortedNorthHand(10)
        N12.Image = SortedNorthHand(11)
        E1.Image = SortedEastHand(0)
        E2.Image = SortedEastHand(1)
        E3.Image = SortedEastHand(2)
        E4.Image = SortedEastHand(3)
        E5.Image = SortedEastHand(4)
        E6.Image = SortedEastHand(5)
        E7.Image = SortedEastHand(6)
        E8.Image = SortedEastHand(7)
        E9.Image = SortedEastHand(8)
        E10.Image = SortedEastHand(9)
        E11.Image = SortedEastHand(10)
        E12.Image = SortedEastHand(11)
        W1.Image = SortedWestHand(0)
        W2.Image = SortedWestHand(1)
        W3.Image = SortedWestHand(2)
        W4.Image = SortedWestHand(3)
        W5.Image = SortedWestHand(4)
        W6.Image = SortedWestHand(5)
        W7.Image = SortedWestHand(6)
        W8.Image = SortedWestHand(7)
        W9.Image = SortedWestHand(8)
        W10.Image = SortedWestHand(9)
        W11.Image = SortedWestHand(10)
        W12.Image = SortedWestHand(11)
        ' South's own cards are redrawn from SortedSouthHand only when the user answers Yes.
        Respond = MsgBox("Reshow your hand also?", MsgBoxStyle.YesNo, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
        ' Answering No leaves South's cards unchanged.
        If Respond = MsgBoxResult.No Then Exit Sub
        ' Clearing each box before reassigning it matches the pattern used for the other seats
        ' above.
        S1.Image = Nothing
        S2.Image = Nothing
        S3.Image = Nothing
        S4.Image = Nothing
        S5.Image = Nothing
        S6.Image = Nothing
        S7.Image = Nothing
        S8.Image = Nothing
        S9.Image = Nothing
        S10.Image = Nothing
        S11.Image = Nothing
        S12.Image = Nothing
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
ErrorHandler:
    End Sub
    ''' <summary>
    ''' North gets the blue back, while East and West share the red back. The refresh paints the
    ''' change at once, before ShowHands returns.
    ''' </summary>
    Private Sub ShowBacks()
        N1.Image = BlueBackImage.Image
        N2.Image = BlueBackImage.Image
        N3.Image = BlueBackImage.Image
        N4.Image = BlueBackImage.Image
        N5.Image = BlueBackImage.Image
        N6.Image = BlueBackImage.Image
        N7.Image = BlueBackImage.Image
        N8.Image = BlueBackImage.Image
        N9.Image = BlueBackImage.Image
        N10.Image = BlueBackImage.Image
        N11.Image = BlueBackImage.Image
        N12.Image = BlueBackImage.Image
        E1.Image = RedBackImage.Image
        E2.Image = RedBackImage.Image
        E3.Image = RedBackImage.Image
        E4.Image = RedBackImage.Image
        E5.Image = RedBackImage.Image
        E6.Image = RedBackImage.Image
        E7.Image = RedBackImage.Image
        E8.Image = RedBackImage.Image
        E9.Image = RedBackImage.Image
        E10.Image = RedBackImage.Image
        E11.Image = RedBackImage.Image
        E12.Image = RedBackImage.Image
        W1.Image = RedBackImage.Image
        W2.Image = RedBackImage.Image
        W3.Image = RedBackImage.Image
        W4.Image = RedBackImage.Image
        W5.Image = RedBackImage.Image
        W6.Image = RedBackImage.Image
        W7.Image = RedBackImage.Image
        W8.Image = RedBackImage.Image
        W9.Image = RedBackImage.Image
        W10.Image = RedBackImage.Image
        W11.Image = RedBackImage.Image
        W12.Image = RedBackImage.Image
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1. Scaling it by the span size and
    ''' flooring with Int gives an integer from Low to High inclusive. For Low 1 and High 6: Rnd 0
    ''' gives 1, and Rnd 0.99 gives Int(6.94), which is 6. The result is passed back only through
    ''' the ByRef RandomNumber.
    ''' </summary>
    Sub Get_Random(ByVal Low As Integer, ByVal High As Integer, ByRef RandomNumber As Integer)
        RandomNumber = Int((High - Low + 1) * Rnd() + Low)
    End Sub
    ''' <summary>
    ''' Created once for the class, so repeated calls draw from one sequence instead of building new
    ''' generators.
    ''' </summary>
    Private Shared ReadOnly sharedRandomGenerator As System.Random = New System.Random()
    ''' <summary>
    ''' MaxNumber comes before MinNumber, and Random.Next leaves out MaxNumber. For example, (6, 1)
    ''' returns 1 through 5. One generator is shared by all calls, so successive calls continue the
    ''' same sequence. Randomize seeds Rnd only and has no effect on this
    ''' generator.
    ''' </summary>
    Function RandomNumber(ByRef MaxNumber As Integer, ByRef MinNumber As Integer, ByRef myNewRandomNum As Integer) As Integer
        Randomize()
        myNewRandomNum = sharedRandomGenerator.Next(MinNumber, MaxNumber)
        ' The value is both returned and written back through the ByRef myNewRandomNum, so callers
        ' can use either.
        RandomNumber = myNewRandomNum
    End Function

    ''' <summary>
    ''' Shows the kitty controls (TextBox1, PictureBox1, D1 to D6) that NextRound hides when play
    ''' begins.
    ''' </summary>
    Private Sub Button7_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Visible = True
        PictureBox1.Visible = True
        D1.Visible = True
        D2.Visible = True
        D3.Visible = True
        D4.Visible = True
        D5.Visible = True
        D6.Visible = True
    End Sub

    ''' <summary>
    ''' The handler is a small state machine. PlayNextRound is checked first: each of its states
    ''' moves on by one step per tick, so "Q" waits one extra tick before "R" starts the next round,
    ''' and "Y" waits one tick before "X" awards the round. Only when no such state applies does the
    ''' handler act on PlayTurn, stopping the timer before handing the turn to the seat whose move
    ''' it is.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' With the single-line If, both the change to "R" and the Exit Sub run only when the state
        ' is "Q".
        If PlayNextRound = "Q" Then PlayNextRound = "R" : Exit Sub
        If PlayNextRound = "R" Then
            ' The timer is stopped before StartNextRound, and "T" is left in place so none of the
            ' states below match on later ticks.
            Timer1.Enabled = False
            PlayNextRound = "T"
            StartNextRound()
            Exit Sub
        End If
        If PlayNextRound = "N" Then
            ' Applies the interval saved in TimerInterval, then clears the state over the next two
            ' ticks ("N" to "M" to empty).
            Timer1.Interval = TimerInterval
            PlayNextRound = "M"
            Exit Sub
        End If
        If PlayNextRound = "M" Then
            PlayNextRound = ""
            Exit Sub
        End If
        If PlayNextRound = "Y" Then
            PlayNextRound = "X"
            ' The timer stays running so that the next tick reaches the "X" branch.
            Timer1.Enabled = True
            Exit Sub
        End If
        If PlayNextRound = "X" Then
            PlayNextRound = ""
            Timer1.Enabled = False
            ' AwardTheRoundWithJokers runs once, after the timer has stopped and the state has
            ' been cleared.
            AwardTheRoundWithJokers()
            If InTournament = "Y" Then
                ' Once a tournament is finished, the deal button is disabled and Button14 is
                ' enabled and shown instead. Both statements after Then belong to the single-line
                ' If.
                If TournamentPlayFinished = "Y" Then Button13.Enabled = False : Button14.Enabled = True : Button14.Visible = True
            End If
            Exit Sub
        End If
        ' Stored for the next "N" state, which copies it into Timer1.Interval. It does not change
        ' the current interval.
        TimerInterval = 300
        ' On South's turn the timer stops and South's play mode is set, so nothing moves until the
        ' user plays a card. The lead prompt appears only when South also led the trick.
        If PlayTurn = "S" Then
            Timer1.Enabled = False
            If PlayLead = "S" Then Msg.Text = "You have the lead play."
            SouthPlay = "P"
            Exit Sub
        End If
        ' Each computer seat stops the timer before playing its card.
        If PlayTurn = "W" Then
            Timer1.Enabled = False
            WestWithJokers.PlayWestCardWithJokers()
            Exit Sub
        End If
        If PlayTurn = "N" Then
            Timer1.Enabled = False
            NorthWithJokers.PlayNorthCardWithJokers()
            Exit Sub
        End If
        If PlayTurn = "E" Then
            Timer1.Enabled = False
            EastWithJokers.PlayEastCardWithJokers()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Both partnerships' trick counts are zeroed before NextDeal starts a new hand, so NextRound's
    ''' starting count of 1 for the bidding side does not carry over.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TricksWonByNorthSouth = 0
        TricksWonByEastWest = 0
        NextDeal()
    End Sub
End Class
