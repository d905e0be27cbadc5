''' <summary>
''' Bidding dialog for the South seat. Bid or Pass writes the outcome to frmPlayTable labels;
''' closing the window any other way runs Pass.
''' </summary>
Public Class frmBid
    Dim ChangeCheckStatus As String
    ''' <summary>
    ''' "" until a bid or pass is accepted; FormClosing treats "" as a close without a choice.
    ''' </summary>
    Dim BidMade As String
    Dim Response As Integer
    ''' <summary>
    ''' "Y" while the kitty is face up; FormClosing then calls ShowKittyBacks.
    ''' </summary>
    Dim ShowingKitty As String

    ''' <summary>
    ''' Resets every box, then limits the level boxes by the current high bid, whose seat name is in
    ''' WBB. Levels at or below that bid are disabled. The equal level is enabled again if that bid
    ''' was a suit, or if half bids are played and that bid went Up. E.g. East holds 5 Hearts: 3 to
    ''' 5 are disabled and 5 reopens, so South may bid 5, 6 or 7. East holds 5 No Trump without half
    ''' bids: only 6 and 7 stay open.
    ''' </summary>
    Public Sub SetForBid()
        ' A "Y" here makes the next level box event do nothing, so it is cleared before the boxes
        ' are reset.
        ChangeCheckStatus = ""
        CheckBox1.CheckState = CheckState.Unchecked '3
        CheckBox2.CheckState = CheckState.Unchecked '4
        CheckBox3.CheckState = CheckState.Unchecked '5
        CheckBox4.CheckState = CheckState.Unchecked '6
        CheckBox5.CheckState = CheckState.Unchecked '7
        CheckBox6.CheckState = CheckState.Unchecked 'Up
        CheckBox7.CheckState = CheckState.Unchecked 'Hearts
        CheckBox8.CheckState = CheckState.Unchecked 'Clubs
        CheckBox9.CheckState = CheckState.Unchecked 'Diamonds
        CheckBox10.CheckState = CheckState.Unchecked 'No Trump
        CheckBox11.CheckState = CheckState.Unchecked 'Down
        CheckBox12.CheckState = CheckState.Unchecked 'Spades

        If frmPlayTable.WBB.Text = "East" Then
            If SelectedEastBid >= 3 Then CheckBox1.Enabled = False
            If SelectedEastBid >= 4 Then CheckBox2.Enabled = False
            If SelectedEastBid >= 5 Then CheckBox3.Enabled = False
            If SelectedEastBid >= 6 Then CheckBox4.Enabled = False
            If SelectedEastBid >= 7 Then CheckBox5.Enabled = False

            If SelectedEastBid = 3 Then
                If SelectedEastTrumpSuit <> "N" Or (PlayHalfBid = "Y" And EastHandDirection = "U") Then CheckBox1.Enabled = True
            End If
            If SelectedEastBid = 4 Then
                If SelectedEastTrumpSuit <> "N" Or (PlayHalfBid = "Y" And EastHandDirection = "U") Then CheckBox2.Enabled = True
            End If
            If SelectedEastBid = 5 Then
                If SelectedEastTrumpSuit <> "N" Or (PlayHalfBid = "Y" And EastHandDirection = "U") Then CheckBox3.Enabled = True
            End If
            If SelectedEastBid = 6 Then
                If SelectedEastTrumpSuit <> "N" Or (PlayHalfBid = "Y" And EastHandDirection = "U") Then CheckBox4.Enabled = True
            End If
            If SelectedEastBid = 7 Then
                If SelectedEastTrumpSuit <> "N" Or (PlayHalfBid = "Y" And EastHandDirection = "U") Then CheckBox5.Enabled = True
            End If
        End If

        If frmPlayTable.WBB.Text = "North" Then
            If SelectedNorthBid >= 3 Then CheckBox1.Enabled = False
            If SelectedNorthBid >= 4 Then CheckBox2.Enabled = False
            If SelectedNorthBid >= 5 Then CheckBox3.Enabled = False
            If SelectedNorthBid >= 6 Then CheckBox4.Enabled = False
            If SelectedNorthBid >= 7 Then CheckBox5.Enabled = False

            If SelectedNorthBid = 3 Then
                If SelectedNorthTrumpSuit <> "N" Or (PlayHalfBid = "Y" And NorthHandDirection = "U") Then CheckBox1.Enabled = True
            End If
            If SelectedNorthBid = 4 Then
                If SelectedNorthTrumpSuit <> "N" Or (PlayHalfBid = "Y" And NorthHandDirection = "U") Then CheckBox2.Enabled = True
            End If
            If SelectedNorthBid = 5 Then
                If SelectedNorthTrumpSuit <> "N" Or (PlayHalfBid = "Y" And NorthHandDirection = "U") Then CheckBox3.Enabled = True
            End If
            If SelectedNorthBid = 6 Then
                If SelectedNorthTrumpSuit <> "N" Or (PlayHalfBid = "Y" And NorthHandDirection = "U") Then CheckBox4.Enabled = True
            End If
            If SelectedNorthBid = 7 Then
                If SelectedNorthTrumpSuit <> "N" Or (PlayHalfBid = "Y" And NorthHandDirection = "U") Then CheckBox5.Enabled = True
            End If
        End If

        If frmPlayTable.WBB.Text = "West" Then
            If SelectedWestBid >= 3 Then CheckBox1.Enabled = False
            If SelectedWestBid >= 4 Then CheckBox2.Enabled = False
            If SelectedWestBid >= 5 Then CheckBox3.Enabled = False
            If SelectedWestBid >= 6 Then CheckBox4.Enabled = False
            If SelectedWestBid >= 7 Then CheckBox5.Enabled = False

            If SelectedWestBid = 3 Then
                If SelectedWestTrumpSuit <> "N" Or (PlayHalfBid = "Y" And WestHandDirection = "U") Then CheckBox1.Enabled = True
            End If
            If SelectedWestBid = 4 Then
                If SelectedWestTrumpSuit <> "N" Or (PlayHalfBid = "Y" And WestHandDirection = "U") Then CheckBox2.Enabled = True
            End If
            If SelectedWestBid = 5 Then
                If SelectedWestTrumpSuit <> "N" Or (PlayHalfBid = "Y" And WestHandDirection = "U") Then CheckBox3.Enabled = True
            End If
            If SelectedWestBid = 6 Then
                If SelectedWestTrumpSuit <> "N" Or (PlayHalfBid = "Y" And WestHandDirection = "U") Then CheckBox4.Enabled = True
            End If
            If SelectedWestBid = 7 Then
                If SelectedWestTrumpSuit <> "N" Or (PlayHalfBid = "Y" And WestHandDirection = "U") Then CheckBox5.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates South's bid and, if it is accepted, records it as the winning bid and closes. Each
    ''' missing choice shows a message and returns before this routine changes any table label.
    ''' </summary>
    Private Sub Bid()
        Action = "B"

        If CheckBox1.CheckState = CheckState.Checked Then
            SelectedSouthBid = 3
        ElseIf CheckBox2.CheckState = CheckState.Checked Then
            SelectedSouthBid = 4
        ElseIf CheckBox3.CheckState = CheckState.Checked Then
            SelectedSouthBid = 5
        ElseIf CheckBox4.CheckState = CheckState.Checked Then
            SelectedSouthBid = 6
        ElseIf CheckBox5.CheckState = CheckState.Checked Then
            SelectedSouthBid = 7
        Else
            Msg.Text = "Please indicate the bid level you are making."
            Me.Refresh()
            Exit Sub
        End If

        If CheckBox6.CheckState = CheckState.Checked Then 'Up
            SouthHandDirection = "U"
        ElseIf CheckBox11.CheckState = CheckState.Checked Then 'Down
            SouthHandDirection = "D"
        Else
            Msg.Text = "Please indicate in which direction the hand is going."
            Me.Refresh()
            Exit Sub
        End If

        If CheckBox12.CheckState = CheckState.Checked Then 'Spades
            SelectedSouthTrumpSuit = "S"
        ElseIf CheckBox7.CheckState = CheckState.Checked Then 'Hearts
            SelectedSouthTrumpSuit = "H"
        ElseIf CheckBox8.CheckState = CheckState.Checked Then 'Clubs
            SelectedSouthTrumpSuit = "C"
        ElseIf CheckBox9.CheckState = CheckState.Checked Then 'Diamonds
            SelectedSouthTrumpSuit = "D"
        ElseIf CheckBox10.CheckState = CheckState.Checked Then 'No Trump
            SelectedSouthTrumpSuit = "N"
        Else
            Msg.Text = "Please select a trump suit or check 'No Trump'."
            Me.Refresh()
            Exit Sub
        End If

        If CheckBox11.CheckState = CheckState.Checked Then 'Down
            SouthHandDirection = "D"
        ElseIf CheckBox6.CheckState = CheckState.Checked Then 'Up
            SouthHandDirection = "U"
        Else
            Msg.Text = "Please select suit direction."
            Me.Refresh()
        End If


        ' An empty WBB means nobody has bid yet, so any complete bid is accepted.
        If frmPlayTable.WBB.Text = "" Then

        ElseIf frmPlayTable.WBB.Text = "East" Then
            ' Only an equal level is checked here. Lower levels are disabled by SetForBid, and a
            ' higher level is always accepted.
            If SelectedEastBid = SelectedSouthBid Then
                ' At an equal level, no trump cannot top no trump, and a suit cannot top a bid in
                ' the same direction. Without half bids a suit cannot top anything at all. So with
                ' half bids off, only no trump over a suit is accepted, e.g. East 4 Hearts, South
                ' 4 No Trump. With half bids on, East 4 Up Hearts can also be topped by 4 Down
                ' Spades.
                If SelectedEastTrumpSuit = "N" And SelectedSouthTrumpSuit = "N" And SelectedEastBid = SelectedSouthBid Then
                    Msg.Text = "You must go to the next level."
                    Me.Refresh()
                    Exit Sub
                End If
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
        ElseIf frmPlayTable.WBB.Text = "North" Then
            ' Same equal-level rules as for East; here each test compares the levels itself.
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
        ElseIf frmPlayTable.WBB.Text = "West" Then
            ' Same equal-level rules as for East; here each test compares the levels itself.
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

        ' Direction and suit are copied from the SHD and SS labels set by the direction and suit
        ' box handlers, not from SouthHandDirection.
        WinningBidLevel = SelectedSouthBid
        If SouthHandDirection = "D" And SelectedSouthTrumpSuit <> "N" Then frmPlayTable.SHD.Text = "Special"
        WinningBidDirection = frmPlayTable.SHD.Text
        WinningSuit = frmPlayTable.SS.Text
        PlayTrumpSuit = SelectedSouthTrumpSuit
        frmPlayTable.SB.Text = SelectedSouthBid
        frmPlayTable.SB.Text = SelectedSouthBid
        frmPlayTable.WBN.Text = frmPlayTable.txtSouthName.Text
        frmPlayTable.WB.Text = SelectedSouthBid
        SouthMadeBid = "Y"
        ' WBS is cleared first so that a suit bid leaves it empty; WHD is written only for suit
        ' bids.
        frmPlayTable.WBS.Text = ""

        If PlayTrumpSuit = "N" Then
            frmPlayTable.WBS.Text = "No"
        Else
            If SouthHandDirection = "D" Then
                frmPlayTable.WHD.Text = "Special"
            Else
                frmPlayTable.WHD.Text = ""
            End If
        End If

        frmPlayTable.S1.Enabled = True
        frmPlayTable.S2.Enabled = True
        frmPlayTable.S3.Enabled = True
        frmPlayTable.S4.Enabled = True
        frmPlayTable.S5.Enabled = True
        frmPlayTable.S6.Enabled = True
        frmPlayTable.S7.Enabled = True
        frmPlayTable.S8.Enabled = True
        frmPlayTable.S9.Enabled = True
        frmPlayTable.S10.Enabled = True
        frmPlayTable.S11.Enabled = True
        frmPlayTable.S12.Enabled = True

        ' Marks South as holder of the high bid; SetForBid compares against the seat named in this
        ' label.
        frmPlayTable.WBB.Text = "South"
        BidMade = "Y"
        Me.Hide()
        ' Close raises FormClosing. BidMade is already "Y" and WinningBidLevel is now set, so the
        ' close is neither cancelled nor turned into a pass.
        Me.Close()
        frmB = Nothing
    End Sub

    Private Sub Pass()
        Msg.Text = ""

        ' With CurrentDealer 0 and no winning bid yet, passing is refused. Load sets SouthMustBid
        ' from the same test, so closing the window is refused too.
        If CurrentDealer = 0 Then
            If WinningBidLevel = 0 Then
                Msg.Text = "You must bid"
                Me.Refresh()
                Exit Sub
            End If
        End If
        BidMade = "Y"
        ' A checked level box suggests a bid was meant; answering Yes returns to the dialog
        ' without passing.
        If CheckBox1.CheckState = CheckState.Checked Or CheckBox2.CheckState = CheckState.Checked Or CheckBox3.CheckState = CheckState.Checked Or CheckBox4.CheckState = CheckState.Checked Or CheckBox5.CheckState = CheckState.Checked Then
            Response = MsgBox("You have checked several boxes indicating you might bid. You passed instead.  Would you like to bid?", MsgBoxStyle.YesNo, "Bid 2 Go® Bidwhist - EVALUATION SYSTEM")
            If Response = MsgBoxResult.Yes Then
                BidMade = ""
                Exit Sub
            End If
        End If
        ' "Pass" in both labels records South's pass on the table.
        frmPlayTable.SS.Text = "Pass"
        frmPlayTable.SHD.Text = "Pass"

        Me.Hide()
        Me.Close()
        frmB = Nothing
    End Sub

    ''' <summary>
    ''' The level boxes act as one choice: checking one unchecks the others. Unchecking fires their
    ''' handlers, but those act only on a checked box, so nothing cascades. SelectedSouthBid follows
    ''' the checked box straight away.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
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
    ''' Runs for every close. Kitty backs are restored even when the close is then cancelled.
    ''' </summary>
    Private Sub frmBid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ShowingKitty = "Y" Then frmPlayTable.ShowKittyBacks()

        If SouthMustBid = "Y" Then
            If CurrentDealer = 0 Then
                If WinningBidLevel = 0 Then
                    e.Cancel = True
                    Msg.Text = "You must bid"
                    Me.Refresh()
                    Exit Sub
                End If
            End If
        End If

        ' Button13 stays disabled from Load until the close gets past the must-bid check.
        frmPlayTable.Button13.Enabled = True
        If BidMade = "Y" Then Exit Sub
        ' Closing without Bid or Pass counts as a pass. BidMade is set before calling Pass so that
        ' the Close inside Pass re-enters this handler and leaves at the check above instead of
        ' looping.
        If BidMade = "" Then
            BidMade = "Y"
            Pass()
            If BidMade = "" Then
                e.Cancel = True
                frmPlayTable.Button13.Enabled = False
            End If
        End If
    End Sub

    Private Sub frmBid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The kitty button appears only when ShowButtons is non-empty and the machine name matches
        ' one of the listed names, compared in upper case.
        If ShowButtons = "" Then
            Me.Button1.Visible = False
            Me.Button1.Enabled = False
        Else
            If UCase(PCName) = "DEVHOST1.EXAMPLE" Then Button1.Visible = True : Button1.Enabled = True
            If UCase(PCName) = "DEVHOST2.EXAMPLE" Then Button1.Visible = True : Button1.Enabled = True
            If UCase(PCName) = "DEVHOST3.EXAMPLE" Then Button1.Visible = True : Button1.Enabled = True
            If UCase(Trim(PCName)) = "DEVHOST4.EXAMPLE" Then Button1.Visible = True : Button1.Enabled = True
        End If


        Me.Refresh()
        Me.Text = "Bid 2 Go® Bidwhist - EVALUATION SYSTEM"
        frmPlayTable.Refresh()
        ShowingKitty = ""

        ' Fixed at load: South may not pass when CurrentDealer is 0 and no bid has been won.
        If CurrentDealer = 0 And WinningBidLevel = 0 Then
            SouthMustBid = "Y"
        Else
            SouthMustBid = ""
        End If
        frmPlayTable.Button13.Enabled = False
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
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

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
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

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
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

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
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
    ''' Up and Down exclude each other. SHD holds the text later copied to WinningBidDirection, and
    ''' it is empty for Up.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        If CheckBox6.CheckState = CheckState.Checked Then
            frmPlayTable.SHD.Text = ""
            CheckBox11.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Down shows as "Special" with a suit and "Downtown" with no trump. The suit handlers set the
    ''' same text, so either click order gives the same label.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.CheckState = CheckState.Checked Then
            frmPlayTable.SHD.Text = "Special"
            If CheckBox10.CheckState = CheckState.Checked Then frmPlayTable.SHD.Text = "Downtown"
            CheckBox6.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Suit boxes exclude each other; each writes its name to SS and relabels the Down box
    ''' "Special".
    ''' </summary>
    Private Sub CheckBox12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox12.CheckedChanged
        If CheckBox12.CheckState = CheckState.Checked Then
            frmPlayTable.SS.Text = "Spades"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged
        If CheckBox7.CheckState = CheckState.Checked Then
            frmPlayTable.SS.Text = "Hearts"
            CheckBox11.Text = "Special"
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        If CheckBox8.CheckState = CheckState.Checked Then
            frmPlayTable.SS.Text = "Clubs"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        If CheckBox9.CheckState = CheckState.Checked Then
            frmPlayTable.SS.Text = "Diamonds"
            CheckBox11.Text = "Special"
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            CheckBox10.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' No trump writes "No" to SS and relabels Down as "Downtown". If Down is already checked, it
    ''' also updates SHD to match.
    ''' </summary>
    Private Sub CheckBox10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        If CheckBox10.CheckState = CheckState.Checked Then
            frmPlayTable.SS.Text = "No"
            CheckBox11.Text = "Downtown"
            If CheckBox11.CheckState = CheckState.Checked Then
                frmPlayTable.SHD.Text = "Downtown"
            End If
            CheckBox7.CheckState = CheckState.Unchecked
            CheckBox8.CheckState = CheckState.Unchecked
            CheckBox9.CheckState = CheckState.Unchecked
            CheckBox12.CheckState = CheckState.Unchecked
            Me.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Hiding this image reveals PictureBox7, the gray copy at the same spot behind it, as a
    ''' pressed look until the mouse is released.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        PictureBox1.Hide()
        Me.Refresh()
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Show()
        Me.Refresh()
        Call Bid()
    End Sub

    ''' <summary>
    ''' Hiding this image reveals PictureBox8, the gray pass image behind it, until the mouse is
    ''' released.
    ''' </summary>
    Private Sub PictureBox2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Hide()
        Me.Refresh()
    End Sub

    Private Sub PictureBox2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Show()
        Me.Refresh()
        Call Pass()
    End Sub

    ''' <summary>
    ''' The flag makes FormClosing turn the kitty face down again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmPlayTable.ShowKitty()
        ShowingKitty = "Y"
    End Sub
End Class
