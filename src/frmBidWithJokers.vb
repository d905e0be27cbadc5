''' <summary>
''' Runs South's bidding dialog. The level, direction and suit check boxes are kept mutually
''' exclusive by their change handlers, which also write the chosen suit and direction texts onto
''' frmJ as South picks them. SetForBidWithJokers prepares the dialog by disabling the level boxes
''' that the seat named in frmJ.WBB has already reached. Two picture boxes act as buttons that run
''' Bid or Pass. Bid checks the choice against that seat's bid and, if it is accepted, records South
''' as the winner in shared state and on frmJ. FormClosing turns any other close into a pass, and
''' the BidMade flag stops that from happening after a bid or twice.
''' </summary>
Public Class frmBidWithJokers
    ''' <summary>
    ''' When this is "Y", the next change event on a level box is ignored once and the flag is
    ''' cleared, so that box can change without its handler setting SelectedSouthBid or clearing the
    ''' other level boxes. SetForBidWithJokers resets it to "".
    ''' </summary>
    Dim ChangeCheckStatus As String
    ''' <summary>
    ''' Set to "Y" once a bid or pass is accepted, so that FormClosing does not pass a second time.
    ''' </summary>
    Dim BidMade As String
    ''' <summary>
    ''' Set to "Y" by Button1 after the kitty is shown face up, so FormClosing calls ShowKittyBacks
    ''' when the dialog goes away.
    ''' </summary>
    Dim ShowingKitty As String
    ''' <summary>
    ''' Holds the Yes/No answer from the confirmation box in Pass, compared against
    ''' MsgBoxResult.Yes.
    ''' </summary>
    Dim Response As Integer
    ''' <summary>
    ''' Clears all twelve boxes, then disables the level boxes (1 to 5 stand for levels 3 to 7) at
    ''' or below the level of the seat named in frmJ.WBB. It re-enables the box for exactly that
    ''' level when that seat's suit is not no trump, or when PlayHalfBid is "Y" and that seat went
    ''' uptown. Enabled flags are only switched off or on for those levels, never reset for higher
    ''' ones.
    ''' </summary>
    Public Sub SetForBidWithJokers()
        ChangeCheckStatus = ""
        CheckBox1.CheckState = CheckState.Unchecked
        CheckBox2.CheckState = CheckState.Unchecked
        CheckBox3.CheckState = CheckState.Unchecked
        CheckBox4.CheckState = CheckState.Unchecked
        CheckBox5.CheckState = CheckState.Unchecked
        CheckBox6.CheckState = CheckState.Unchecked
        CheckBox7.CheckState = CheckState.Unchecked
        CheckBox8.CheckState = CheckState.Unchecked
        CheckBox9.CheckState = CheckState.Unchecked
        CheckBox10.CheckState = CheckState.Unchecked
        CheckBox11.CheckState = CheckState.Unchecked
        CheckBox12.CheckState = CheckState.Unchecked
        ' Both branches apply the same East, North and West rules. The non-jokers path returns at
        ' Exit Sub and leaves CheckBox1 as the rules set it. The Jokers = "Y" path runs the block
        ' below, which ends by disabling CheckBox1.
        If Jokers = "Y" Then
        Else
            ' VB's And binds tighter than Or, so each re-enable test reads suit <> "N" Or
            ' (PlayHalfBid = "Y" And direction = "U"). Example: East bid 5 Hearts. The >= tests
            ' switch off boxes 1, 2 and 3. Because Hearts is not "N", box 3 comes back on, leaving
            ' levels 5, 6 and 7 open.
            If frmJ.WBB.Text = "East" Then
                If SelectedEastBid >= 3 Then CheckBox1.Enabled = False
                If SelectedEastBid >= 4 Then CheckBox2.Enabled = False
                If SelectedEastBid >= 5 Then CheckBox3.Enabled = False
                If SelectedEastBid >= 6 Then CheckBox4.Enabled = False
                If SelectedEastBid >= 7 Then CheckBox5.Enabled = False
                ' Example: East bid 3 no trump with PlayHalfBid not "Y". Box 1 is disabled and
                ' stays off, so South's lowest choice is level 4. The same bid with PlayHalfBid
                ' "Y" and East uptown re-enables box 1.
                If SelectedEastBid = 3 Then
                    If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox1.Enabled = True
                End If
                If SelectedEastBid = 4 Then
                    If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox2.Enabled = True
                End If
                If SelectedEastBid = 5 Then
                    If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox3.Enabled = True
                End If
                If SelectedEastBid = 6 Then
                    If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox4.Enabled = True
                End If
                If SelectedEastBid = 7 Then
                    If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox5.Enabled = True
                End If

            End If
            ' North's bid, suit and direction go through the same disable-then-re-enable steps as
            ' East's.
            If frmJ.WBB.Text = "North" Then
                If SelectedNorthBid >= 3 Then CheckBox1.Enabled = False
                If SelectedNorthBid >= 4 Then CheckBox2.Enabled = False
                If SelectedNorthBid >= 5 Then CheckBox3.Enabled = False
                If SelectedNorthBid >= 6 Then CheckBox4.Enabled = False
                If SelectedNorthBid >= 7 Then CheckBox5.Enabled = False
                If SelectedNorthBid = 3 Then
                    If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox1.Enabled = True
                End If
                If SelectedNorthBid = 4 Then
                    If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox2.Enabled = True
                End If
                If SelectedNorthBid = 5 Then
                    If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox3.Enabled = True
                End If
                If SelectedNorthBid = 6 Then
                    If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox4.Enabled = True
                End If
                If SelectedNorthBid = 7 Then
                    If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox5.Enabled = True
                End If

            End If
            ' West's bid, suit and direction go through the same steps. When WBB is empty or
            ' "South", none of the three blocks runs, so every level box keeps its earlier Enabled
            ' state.
            If frmJ.WBB.Text = "West" Then
                If SelectedWestBid >= 3 Then CheckBox1.Enabled = False
                If SelectedWestBid >= 4 Then CheckBox2.Enabled = False
                If SelectedWestBid >= 5 Then CheckBox3.Enabled = False
                If SelectedWestBid >= 6 Then CheckBox4.Enabled = False
                If SelectedWestBid >= 7 Then CheckBox5.Enabled = False
                If SelectedWestBid = 3 Then
                    If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox1.Enabled = True
                End If
                If SelectedWestBid = 4 Then
                    If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox2.Enabled = True
                End If
                If SelectedWestBid = 5 Then
                    If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox3.Enabled = True
                End If
                If SelectedWestBid = 6 Then
                    If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox4.Enabled = True
                End If
                If SelectedWestBid = 7 Then
                    If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox5.Enabled = True
                End If

            End If
            Exit Sub
        End If
        ' This repeats the per-seat rules above and is reached only when Jokers is "Y".
        If frmJ.WBB.Text = "East" Then
            If SelectedEastBid >= 3 Then CheckBox1.Enabled = False
            If SelectedEastBid >= 4 Then CheckBox2.Enabled = False
            If SelectedEastBid >= 5 Then CheckBox3.Enabled = False
            If SelectedEastBid >= 6 Then CheckBox4.Enabled = False
            If SelectedEastBid >= 7 Then CheckBox5.Enabled = False
            If SelectedEastBid = 3 Then
                If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox1.Enabled = True
            End If
            If SelectedEastBid = 4 Then
                If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox2.Enabled = True
            End If
            If SelectedEastBid = 5 Then
                If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox3.Enabled = True
            End If
            If SelectedEastBid = 6 Then
                If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox4.Enabled = True
            End If
            If SelectedEastBid = 7 Then
                If SelectedEastTrumpSuit <> "N" Or PlayHalfBid = "Y" And EastHandDirection = "U" Then CheckBox5.Enabled = True
            End If

        End If
        If frmJ.WBB.Text = "North" Then
            If SelectedNorthBid >= 3 Then CheckBox1.Enabled = False
            If SelectedNorthBid >= 4 Then CheckBox2.Enabled = False
            If SelectedNorthBid >= 5 Then CheckBox3.Enabled = False
            If SelectedNorthBid >= 6 Then CheckBox4.Enabled = False
            If SelectedNorthBid >= 7 Then CheckBox5.Enabled = False
            If SelectedNorthBid = 3 Then
                If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox1.Enabled = True
            End If
            If SelectedNorthBid = 4 Then
                If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox2.Enabled = True
            End If
            If SelectedNorthBid = 5 Then
                If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox3.Enabled = True
            End If
            If SelectedNorthBid = 6 Then
                If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox4.Enabled = True
            End If
            If SelectedNorthBid = 7 Then
                If SelectedNorthTrumpSuit <> "N" Or PlayHalfBid = "Y" And NorthHandDirection = "U" Then CheckBox5.Enabled = True
            End If

        End If
        If frmJ.WBB.Text = "West" Then
            If SelectedWestBid >= 3 Then CheckBox1.Enabled = False
            If SelectedWestBid >= 4 Then CheckBox2.Enabled = False
            If SelectedWestBid >= 5 Then CheckBox3.Enabled = False
            If SelectedWestBid >= 6 Then CheckBox4.Enabled = False
            If SelectedWestBid >= 7 Then CheckBox5.Enabled = False
            If SelectedWestBid = 3 Then
                If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox1.Enabled = True
            End If
            If SelectedWestBid = 4 Then
                If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox2.Enabled = True
            End If
            If SelectedWestBid = 5 Then
                If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox3.Enabled = True
            End If
            If SelectedWestBid = 6 Then
                If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox4.Enabled = True
            End If
            If SelectedWestBid = 7 Then
                If SelectedWestTrumpSuit <> "N" Or PlayHalfBid = "Y" And WestHandDirection = "U" Then CheckBox5.Enabled = True
            End If

        End If
        ' This runs for every seat in jokers mode, including when no one has bid yet. Level 3 is
        ' therefore not offered there.
        CheckBox1.Enabled = False
    End Sub
    ''' <summary>
    ''' Reads the boxes in a fixed priority, validates the choice against the seat in frmJ.WBB, then
    ''' publishes South as the winning bidder. Each rejection writes to Msg and returns with the
    ''' dialog still open. SelectedSouthBid, SouthHandDirection and SelectedSouthTrumpSuit may
    ''' already hold the new values at that point, because they are assigned before validation.
    ''' </summary>
    Private Sub Bid()
        Action = "B"
        'Check for level, direction and trump suit
        If CheckBox1.CheckState = CheckState.Checked Then
            SelectedSouthBid = 3
        Else
            If CheckBox2.CheckState = CheckState.Checked Then
                SelectedSouthBid = 4
            Else
                If CheckBox3.CheckState = CheckState.Checked Then
                    SelectedSouthBid = 5
                Else
                    If CheckBox4.CheckState = CheckState.Checked Then
                        SelectedSouthBid = 6
                    Else
                        If CheckBox5.CheckState = CheckState.Checked Then
                            SelectedSouthBid = 7
                        Else
                            Msg.Text = "Please indicate the bid level you are making."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' CheckBox6 means uptown "U" and CheckBox11 means downtown "D". Having neither checked
        ' stops the bid here.
        If CheckBox6.CheckState = CheckState.Checked Then
            SouthHandDirection = "U"
        Else
            If CheckBox11.CheckState = CheckState.Checked Then
                SouthHandDirection = "D"
            Else
                Msg.Text = "Please indicate in which direction the hand is going."
                Me.Refresh()
                Exit Sub
            End If
        End If
        ' Suit boxes are read in the order 12 Spades "S", 7 Hearts "H", 8 Clubs "C", 9 Diamonds
        ' "D", 10 no trump "N". The suit handlers normally leave only one of them checked.
        If CheckBox12.CheckState = CheckState.Checked Then
            SelectedSouthTrumpSuit = "S"
        Else
            If CheckBox7.CheckState = CheckState.Checked Then
                SelectedSouthTrumpSuit = "H"
            Else
                If CheckBox8.CheckState = CheckState.Checked Then
                    SelectedSouthTrumpSuit = "C"
                Else
                    If CheckBox9.CheckState = CheckState.Checked Then
                        SelectedSouthTrumpSuit = "D"
                    Else
                        If CheckBox10.CheckState = CheckState.Checked Then
                            SelectedSouthTrumpSuit = "N"
                        Else
                            Msg.Text = "Please select a trump suit or check 'No Trump'."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' Reads the direction again, this time with downtown taking precedence if both boxes
        ' happen to be checked.
        If CheckBox11.CheckState = CheckState.Checked Then
            SouthHandDirection = "D"
        Else
            If CheckBox6.CheckState = CheckState.Checked Then
                SouthHandDirection = "U"
            Else
                Msg.Text = "Please select suit direction."
                Me.Refresh()
            End If
        End If
        ' An empty WBB means no seat has bid, so any complete choice is accepted. A WBB of "South"
        ' also matches none of the seat blocks below.
        If frmJ.WBB.Text = "" Then
        Else
            ' Every East test applies only when South bids East's level. A higher level goes
            ' straight through. A lower level is not tested here, so this relies on
            ' SetForBidWithJokers having disabled those boxes.
            If frmJ.WBB.Text = "East" Then
                If SelectedEastBid = SelectedSouthBid Then
                    ' Two no-trump bids at the same level are refused.
                    If SelectedEastTrumpSuit = "N" And SelectedSouthTrumpSuit = "N" And SelectedEastBid = SelectedSouthBid Then
                        Msg.Text = "You must go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                    ' A suit bid at the same level and in the same direction as East's is refused,
                    ' whether both are downtown (here) or both are uptown (next test).
                    If SouthHandDirection = "D" And EastHandDirection = "D" And SelectedSouthTrumpSuit <> "N" Then
                        If SelectedEastBid = SelectedSouthBid Then
                            Msg.Text = "You must bid either a no trump at this level or go to the next level."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                    If SouthHandDirection = "U" And EastHandDirection = "U" And SelectedSouthTrumpSuit <> "N" Then
                        If SelectedEastBid = SelectedSouthBid Then
                            Msg.Text = "You must bid either a no trump at this level or go to the next level."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                    ' At the same level, a suit bid in either direction is refused unless
                    ' PlayHalfBid is "Y". Example: East bid 4 Spades uptown and South bids 4
                    ' Hearts downtown. That passes the direction tests, so it is accepted only
                    ' when PlayHalfBid is "Y". A bid of 4 no trump would be accepted unless East
                    ' had also bid no trump.
                    If SelectedSouthTrumpSuit <> "N" And PlayHalfBid <> "Y" Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                    If SelectedSouthTrumpSuit = "N" And SelectedEastTrumpSuit = "N" Then
                        If SelectedEastBid = SelectedSouthBid Then
                            Msg.Text = "East has already bid a no trump at this level."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' North's and West's blocks test the level inside each condition instead of wrapping
            ' them in one level test. The outcome matches East's block.
            If frmJ.WBB.Text = "North" Then
                If SelectedNorthTrumpSuit = "N" And SelectedSouthTrumpSuit = "N" And SelectedNorthBid = SelectedSouthBid Then
                    Msg.Text = "You must go to the next level."
                    Me.Refresh()
                    Exit Sub
                End If
                If SouthHandDirection = "D" And NorthHandDirection = "D" And SelectedSouthTrumpSuit <> "N" Then
                    If SelectedNorthBid = SelectedSouthBid Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                End If
                If SouthHandDirection = "U" And NorthHandDirection = "U" And SelectedSouthTrumpSuit <> "N" Then
                    If SelectedNorthBid = SelectedSouthBid Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                End If
                If SelectedNorthBid = SelectedSouthBid Then
                    If SelectedSouthTrumpSuit <> "N" And PlayHalfBid <> "Y" Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                    If SelectedSouthTrumpSuit = "N" And SelectedNorthTrumpSuit = "N" Then
                        If SelectedNorthBid = SelectedSouthBid Then
                            Msg.Text = "North has already bid a no trump at this level."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                End If
            End If
            If frmJ.WBB.Text = "West" Then
                If SelectedWestTrumpSuit = "N" And SelectedSouthTrumpSuit = "N" And SelectedWestBid = SelectedSouthBid Then
                    Msg.Text = "You must go to the next level."
                    Me.Refresh()
                    Exit Sub
                End If
                If SouthHandDirection = "D" And WestHandDirection = "D" And SelectedSouthTrumpSuit <> "N" Then
                    If SelectedWestBid = SelectedSouthBid Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                End If
                If SouthHandDirection = "U" And WestHandDirection = "U" And SelectedSouthTrumpSuit <> "N" Then
                    If SelectedWestBid = SelectedSouthBid Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                End If
                If SelectedWestBid = SelectedSouthBid Then
                    If SelectedSouthTrumpSuit <> "N" And PlayHalfBid <> "Y" Then
                        Msg.Text = "You must bid either a no trump at this level or go to the next level."
                        Me.Refresh()
                        Exit Sub
                    End If
                    If SelectedSouthTrumpSuit = "N" And SelectedWestTrumpSuit = "N" Then
                        If SelectedWestBid = SelectedSouthBid Then
                            Msg.Text = "West has already bid a no trump at this level."
                            Me.Refresh()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        ' WBD on frmJ gets "" for uptown and "Special" for downtown, whatever the suit.
        If CheckBox6.CheckState = CheckState.Checked Then
            frmJ.WBD.Text = ""
        End If
        If CheckBox11.CheckState = CheckState.Checked Then
            frmJ.WBD.Text = "Special"
        End If
        If Jokers = "Y" Then
        Else
        End If

        'Get to the defaults for bids
        SelectedSouthOriginalBid = SelectedSouthBid
        ' WinningBidLevel now holds South's level. Pass and Load read it to decide whether the
        ' forced-bid rule at CurrentDealer 0 still applies.
        WinningBidLevel = SelectedSouthBid
        ' These values are the texts that the direction and suit box handlers wrote while South
        ' was choosing. Only the down text of a suit bid is set again here.
        If SouthHandDirection = "D" And SelectedSouthTrumpSuit <> "N" Then frmJ.SHD.Text = "Special"
        ' Example: checking downtown while no trump is checked writes "Downtown" to SHD. Switching
        ' to Spades afterwards leaves that text in place, so the line above restores "Special"
        ' before it is copied here.
        WinningBidDirection = frmJ.SHD.Text
        ' WinningSuit takes the suit name that a suit handler wrote into SS, such as "Hearts", or
        ' "No" for no trump.
        WinningSuit = frmJ.SS.Text
        PlayTrumpSuit = SelectedSouthTrumpSuit
        frmJ.SB.Text = SelectedSouthBid
        frmJ.WBN.Text = frmJ.txtSouthName.Text
        frmJ.WB.Text = SelectedSouthBid
        SouthMadeBid = "Y"
        frmJ.WBS.Text = ""
        ' WBS shows "No" only for no trump. For a suit bid, WHD gets the direction text instead.
        ' For no trump, WHD is left as it was.
        If PlayTrumpSuit = "N" Then
            frmJ.WBS.Text = "No"
        Else
            If SouthHandDirection = "D" Then
                frmJ.WHD.Text = "Special"
            Else
                frmJ.WHD.Text = ""
            End If
        End If
        ' Re-enables the twelve S controls on frmJ once South's bid is accepted.
        frmJ.S1.Enabled = True
        frmJ.S2.Enabled = True
        frmJ.S3.Enabled = True
        frmJ.S4.Enabled = True
        frmJ.S5.Enabled = True
        frmJ.S6.Enabled = True
        frmJ.S7.Enabled = True
        frmJ.S8.Enabled = True
        frmJ.S9.Enabled = True
        frmJ.S10.Enabled = True
        frmJ.S11.Enabled = True
        frmJ.S12.Enabled = True
        ' Naming South in WBB means the seat checks in this form skip it, since they test only
        ' East, North and West.
        frmJ.WBB.Text = "South"
        ' BidMade must be "Y" before Close so that FormClosing returns at once instead of turning
        ' this close into a pass.
        BidMade = "Y"
        Me.Hide()
        Me.Close()
        frmB = Nothing
    End Sub
    ''' <summary>
    ''' Records a pass for South, unless the forced-bid rule applies or South confirms wanting to
    ''' bid after all. Either of those leaves the dialog open.
    ''' </summary>
    Private Sub Pass()
        Msg.Text = ""
        ' A pass is refused while CurrentDealer is 0 and no winning level exists. This is the same
        ' condition Load uses to set SouthMustBid.
        If CurrentDealer = 0 Then
            If WinningBidLevel = 0 Then
                Msg.Text = "You must bid"
                Me.Refresh()
                Exit Sub
            End If
        End If
        ' Any checked level box suggests South began a bid, so the player is asked before that
        ' choice is discarded.
        If CheckBox1.CheckState = CheckState.Checked Or CheckBox2.CheckState = CheckState.Checked Or CheckBox3.CheckState = CheckState.Checked Or CheckBox4.CheckState = CheckState.Checked Or CheckBox5.CheckState = CheckState.Checked Then
            Response = MsgBox("You have checked several boxes indicating you might bid. You passed instead.  Would you like to bid?", vbYesNo, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            ' Yes keeps the dialog open so the player can bid, and No goes on with the pass.
            If Response = MsgBoxResult.Yes Then ' Determines which button was pressed to respond,
                BidMade = ""
                Exit Sub
            End If
        End If
        ' Setting BidMade before Close lets FormClosing finish without running another pass.
        BidMade = "Y"
        If Jokers = "Y" Then
        Else
        End If
        ' Copies whatever level the last checked level box left in SelectedSouthBid, even though
        ' South is passing.
        SelectedSouthOriginalBid = SelectedSouthBid
        ' SS and SHD on frmJ both become "Pass", overwriting any suit or direction text the box
        ' handlers wrote.
        frmJ.SS.Text = "Pass"
        frmJ.SHD.Text = "Pass"
        Me.Hide()
        Me.Close()
        frmB = Nothing
    End Sub
    ''' <summary>
    ''' Each level handler stores its level in SelectedSouthBid as soon as its box is checked, then
    ''' unchecks the other four. Those unchecks raise the other handlers, which do nothing because
    ''' their own box is not checked. Unchecking a box leaves SelectedSouthBid at its last value.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox2.CheckedChanged
        If ChangeCheckStatus = "Y" Then
            ChangeCheckStatus = ""
            Exit Sub
        End If
        If CheckBox2.CheckState = CheckState.Checked Then
            SelectedSouthBid = 4
            CheckBox1.CheckState = CheckState.Unchecked
            CheckBox3.CheckState = CheckState.Unchecked
            CheckBox4.CheckState = CheckState.Unchecked
            CheckBox5.CheckState = CheckState.Unchecked
        End If
    End Sub
    
    ''' <summary>
    ''' Runs on every close, including the one that Bid and Pass start themselves.
    ''' </summary>
    Private Sub frmBid_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ShowingKitty = "Y" Then
            frmJ.ShowKittyBacks()
        End If
        ' While South must bid and there is still no winning level, the close is cancelled, so the
        ' dialog cannot be dismissed without a bid.
        If SouthMustBid = "Y" Then
            If CurrentDealer = 0 Then
                If WinningBidLevel = 0 Then
                    eventArgs.Cancel = True
                    Msg.Text = "You must bid"
                    Me.Refresh()
                    Exit Sub
                End If
            End If
        End If
        ' Re-enables the frmJ button that Load disabled while the dialog is open.
        frmJ.Button13.Enabled = True
        If BidMade = "Y" Then
            Exit Sub
        Else
            ' Any other close, such as from the title bar, becomes a pass. BidMade is set to "Y"
            ' before Pass runs. If Pass's own Close raises FormClosing again, that nested call
            ' then returns at once.
            If BidMade = "" Then
                BidMade = "Y"
                Pass()
                ' Pass puts BidMade back to "" only when the player answered Yes to bidding. The
                ' close is then cancelled and Button13 disabled again while South picks a bid.
                If BidMade = "" Then
                    eventArgs.Cancel = True
                    frmJ.Button13.Enabled = False
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Prepares the dialog each time it loads. It clears the per-showing flags and works out
    ''' whether South is forced to bid.
    ''' </summary>
    Private Sub frmBid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'Begin New Button Display
        If ShowButtons = "" Then
            Button1.Visible = False
            Button1.Enabled = False
        Else
            If UCase(PCName) = "TESTBOX-1.EXAMPLE" Then
                Button1.Visible = True
                Button1.Enabled = True
            End If
            If UCase(PCName) = "TESTBOX-2.EXAMPLE" Then
                Button1.Visible = True
                Button1.Enabled = True
            End If
            If UCase(PCName) = "TESTBOX-3.EXAMPLE" Then
                Button1.Visible = True
                Button1.Enabled = True
            End If
            If UCase(Trim(PCName)) = "TESTBOX-4.EXAMPLE" Then
                Button1.Visible = True
                Button1.Enabled = True
            End If
        End If
        'End New Button Display

        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"
        frmJ.Refresh()
        BidMade = ""
        ShowingKitty = ""
        ' Button13 on frmJ stays disabled while this dialog is open. FormClosing turns it back on
        ' unless the close is cancelled.
        frmJ.Button13.Enabled = False
        ' SouthMustBid is fixed here at load. FormClosing uses it together with the live
        ' WinningBidLevel.
        If CurrentDealer = 0 And WinningBidLevel = 0 Then
            SouthMustBid = "Y"
        Else
            SouthMustBid = ""
        End If

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox3.CheckedChanged
        If ChangeCheckStatus = "Y" Then
            ChangeCheckStatus = ""
            Exit Sub
        End If
        If CheckBox3.CheckState = CheckState.Checked Then
            SelectedSouthBid = 5
            CheckBox2.CheckState = CheckState.Unchecked
            CheckBox1.CheckState = CheckState.Unchecked
            CheckBox4.CheckState = CheckState.Unchecked
            CheckBox5.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox4.CheckedChanged
        If ChangeCheckStatus = "Y" Then
            ChangeCheckStatus = ""
            Exit Sub
        End If
        If CheckBox4.CheckState = CheckState.Checked Then
            SelectedSouthBid = 6
            CheckBox2.CheckState = CheckState.Unchecked
            CheckBox3.CheckState = CheckState.Unchecked
            CheckBox1.CheckState = CheckState.Unchecked
            CheckBox5.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub CheckBox5_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox5.CheckedChanged
        If ChangeCheckStatus = "Y" Then
            ChangeCheckStatus = ""
            Exit Sub
        End If
        If CheckBox5.CheckState = CheckState.Checked Then
            SelectedSouthBid = 7
            CheckBox2.CheckState = CheckState.Unchecked
            CheckBox3.CheckState = CheckState.Unchecked
            CheckBox4.CheckState = CheckState.Unchecked
            CheckBox1.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox1.CheckedChanged
        If ChangeCheckStatus = "Y" Then
            ChangeCheckStatus = ""
            Exit Sub
        End If
        If CheckBox1.CheckState = CheckState.Checked Then
            SelectedSouthBid = 3
            CheckBox2.CheckState = CheckState.Unchecked
            CheckBox3.CheckState = CheckState.Unchecked
            CheckBox4.CheckState = CheckState.Unchecked
            CheckBox5.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Uptown clears SHD and unchecks downtown. Unchecking does nothing in the other handler,
    ''' because it acts only on a checked box.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.CheckState = CheckState.Checked Then
            frmJ.SHD.Text = ""
            CheckBox11.CheckState = CheckState.Unchecked
        End If
    End Sub
    ''' <summary>
    ''' Downtown writes "Special" to SHD, or "Downtown" when no trump is already checked, then
    ''' unchecks uptown.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.CheckState = CheckState.Checked Then
            frmJ.SHD.Text = "Special"
            If CheckBox10.CheckState = CheckState.Checked Then
                frmJ.SHD.Text = "Downtown"
            End If
            CheckBox6.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Each suit box writes its name into SS, relabels CheckBox11 as "Special" and unchecks the
    ''' other four suit boxes. It leaves SHD alone, so a "Downtown" written earlier stays until Bid
    ''' corrects it.
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.CheckState = CheckState.Checked Then
            frmJ.SS.Text = "Spades"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    Private Sub CheckBox7_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.CheckState = CheckState.Checked Then
            frmJ.SS.Text = "Hearts"
            CheckBox11.Text = "Special"
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    Private Sub CheckBox8_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox8.CheckedChanged
        If CheckBox8.CheckState = CheckState.Checked Then
            frmJ.SS.Text = "Clubs"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    Private Sub CheckBox9_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.CheckState = CheckState.Checked Then
            frmJ.SS.Text = "Diamonds"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' No trump writes "No" into SS and relabels CheckBox11 as "Downtown". If downtown is already
    ''' checked, it also sets SHD to "Downtown". SHD therefore matches the pair whichever of the two
    ''' boxes is checked second.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.CheckState = CheckState.Checked Then
            frmJ.SS.Text = "No"
            CheckBox11.Text = "Downtown"
            If CheckBox11.CheckState = CheckState.Checked Then
                frmJ.SHD.Text = "Downtown"
            End If
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Hiding the picture on mouse down gives a pressed look. The matching MouseUp shows it again
    ''' before acting.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        PictureBox1.Hide()

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Bid runs on release, after the picture is shown again and the form repainted.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        PictureBox1.Show()
        Me.Refresh()

        Bid()

    End Sub
    Private Sub PictureBox2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown

        PictureBox2.Hide()

        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Pass runs on release, after the picture is shown again and the form repainted.
    ''' </summary>
    Private Sub PictureBox2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp

        PictureBox2.Show()
        Me.Refresh()
        Pass()

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click

    End Sub

    ''' <summary>
    ''' Shows the kitty face up on frmJ and sets the flag, so FormClosing turns it back over.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmJ.ShowKitty()
        ShowingKitty = "Y"
    End Sub
End Class
