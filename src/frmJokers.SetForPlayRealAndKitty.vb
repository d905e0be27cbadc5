' Moves the jokers form from bidding into play once a winning seat is known. SetForPlayReal reads
' the winner from WBB.Text, records it in DataVariables.WinningBidder, and shows the bid, trump
' suit and direction. It then calls ResetHighLowValues to seed the shared per-suit tracking fields
' for that trump, and puts back the held trump of any other seat that reads "N". Finally it hands
' off to that seat's kitty routine. For East, North and West the kitty is processed and NextRound
' runs at once; for South, ShowKitty lays out the six saved kitty images and Button5_Click later
' calls NextRound.
Option Strict Off
Option Explicit On
Partial Public Class frmJokers
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes starting values into the shared play and declarer tracking fields in DataVariables
    ''' for the given trump. Each branch ends with Exit Sub, so only one branch runs. A value other
    ''' than N, S, H, C or D writes nothing at all.
    ''' </summary>
    Private Sub ResetHighLowValues(ByRef TrumpSuit As String)
        ' In the no-trump branch, index 0 of every status array, play and declarer alike, is set
        ' to "P". For every suit, highest and lowest are set to 1, second highest to 2 and second
        ' lowest to 13. This is the only branch that writes the declarer high and low fields and
        ' the trump high and low fields.
        If TrumpSuit = "N" Then
            DataVariables.PlaySpadesStatus(0) = "P"
            DataVariables.PlayHeartsStatus(0) = "P"
            DataVariables.PlayClubsStatus(0) = "P"
            DataVariables.PlayDiamondsStatus(0) = "P"
            DataVariables.DeclarerSpadesStatus(0) = "P"
            DataVariables.DeclarerHeartsStatus(0) = "P"
            DataVariables.DeclarerClubsStatus(0) = "P"
            DataVariables.DeclarerDiamondsStatus(0) = "P"

            ' The declarer joker fields are cleared only here; the suit branches below leave them
            ' as they are.
            DataVariables.DeclarerBigJoker = ""
            DataVariables.DeclarerSmallJoker = ""

            '    Play
            DataVariables.PlayHighestRemainingTrumpValue = 1

            DataVariables.PlayHighestRemainingSpadeValue = 1
            DataVariables.PlayHighestRemainingHeartValue = 1
            DataVariables.PlayHighestRemainingClubValue = 1
            DataVariables.PlayHighestRemainingDiamondValue = 1


            '    Play
            DataVariables.PlayLowestRemainingTrumpValue = 1

            DataVariables.PlayLowestRemainingSpadeValue = 1
            DataVariables.PlayLowestRemainingHeartValue = 1
            DataVariables.PlayLowestRemainingClubValue = 1
            DataVariables.PlayLowestRemainingDiamondValue = 1

            DataVariables.PlaySecondHighestRemainingSpadeValue = 2
            DataVariables.PlaySecondHighestRemainingHeartValue = 2
            DataVariables.PlaySecondHighestRemainingClubValue = 2
            DataVariables.PlaySecondHighestRemainingDiamondValue = 2


            DataVariables.PlaySecondLowestRemainingSpadeValue = 13
            DataVariables.PlaySecondLowestRemainingHeartValue = 13
            DataVariables.PlaySecondLowestRemainingClubValue = 13
            DataVariables.PlaySecondLowestRemainingDiamondValue = 13


            '    Declarer
            DataVariables.DeclarerHighestRemainingSpadeValue = 1
            DataVariables.DeclarerHighestRemainingHeartValue = 1
            DataVariables.DeclarerHighestRemainingClubValue = 1
            DataVariables.DeclarerHighestRemainingDiamondValue = 1

            '    Declarer
            DataVariables.DeclarerLowestRemainingSpadeValue = 1
            DataVariables.DeclarerLowestRemainingHeartValue = 1
            DataVariables.DeclarerLowestRemainingClubValue = 1
            DataVariables.DeclarerLowestRemainingDiamondValue = 1

            DataVariables.DeclarerSecondHighestRemainingSpadeValue = 2
            DataVariables.DeclarerSecondHighestRemainingHeartValue = 2
            DataVariables.DeclarerSecondHighestRemainingClubValue = 2
            DataVariables.DeclarerSecondHighestRemainingDiamondValue = 2


            DataVariables.DeclarerSecondLowestRemainingSpadeValue = 13
            DataVariables.DeclarerSecondLowestRemainingHeartValue = 13
            DataVariables.DeclarerSecondLowestRemainingClubValue = 13
            DataVariables.DeclarerSecondLowestRemainingDiamondValue = 13

            Exit Sub
        End If

        ' Spades branch. Only the three non-trump suits get "P" at status index 0. Every spade
        ' tracking value is 0, while hearts, clubs and diamonds get the same 1, 1, 2 and 13 as in
        ' the no-trump branch. For example, PlayHighestRemainingSpadeValue becomes 0 and
        ' PlayHighestRemainingHeartValue becomes 1.
        If TrumpSuit = "S" Then
            DataVariables.PlayHeartsStatus(0) = "P"
            DataVariables.PlayClubsStatus(0) = "P"
            DataVariables.PlayDiamondsStatus(0) = "P"
            DataVariables.DeclarerHeartsStatus(0) = "P"
            DataVariables.DeclarerClubsStatus(0) = "P"
            DataVariables.DeclarerDiamondsStatus(0) = "P"

            DataVariables.PlayHighestRemainingSpadeValue = 0
            DataVariables.PlayHighestRemainingHeartValue = 1
            DataVariables.PlayHighestRemainingClubValue = 1
            DataVariables.PlayHighestRemainingDiamondValue = 1

            DataVariables.PlayLowestRemainingSpadeValue = 0
            DataVariables.PlayLowestRemainingHeartValue = 1
            DataVariables.PlayLowestRemainingClubValue = 1
            DataVariables.PlayLowestRemainingDiamondValue = 1

            DataVariables.PlaySecondHighestRemainingSpadeValue = 0
            DataVariables.PlaySecondHighestRemainingHeartValue = 2
            DataVariables.PlaySecondHighestRemainingClubValue = 2
            DataVariables.PlaySecondHighestRemainingDiamondValue = 2

            DataVariables.PlaySecondLowestRemainingSpadeValue = 0
            DataVariables.PlaySecondLowestRemainingHeartValue = 13
            DataVariables.PlaySecondLowestRemainingClubValue = 13
            DataVariables.PlaySecondLowestRemainingDiamondValue = 13


            ' Only the trump suit's remaining counts are written, play and declarer both set to
            ' 15; the other suits' counts and the declarer high and low fields are not touched in
            ' this branch.
            DataVariables.PlayRemainingSpadesCount = 15
            DataVariables.DeclarerRemainingSpadesCount = 15


            Exit Sub
        End If

        ' Hearts branch: the same pattern as spades, with the hearts values at 0, the other three
        ' suits at 1, 1, 2 and 13, and both heart counts at 15.
        If TrumpSuit = "H" Then
            DataVariables.PlaySpadesStatus(0) = "P"
            DataVariables.PlayClubsStatus(0) = "P"
            DataVariables.PlayDiamondsStatus(0) = "P"
            DataVariables.DeclarerSpadesStatus(0) = "P"
            DataVariables.DeclarerClubsStatus(0) = "P"
            DataVariables.DeclarerDiamondsStatus(0) = "P"


            DataVariables.PlayHighestRemainingSpadeValue = 1
            DataVariables.PlayHighestRemainingHeartValue = 0
            DataVariables.PlayHighestRemainingClubValue = 1
            DataVariables.PlayHighestRemainingDiamondValue = 1

            DataVariables.PlayLowestRemainingSpadeValue = 1
            DataVariables.PlayLowestRemainingHeartValue = 0
            DataVariables.PlayLowestRemainingClubValue = 1
            DataVariables.PlayLowestRemainingDiamondValue = 1

            DataVariables.PlaySecondHighestRemainingSpadeValue = 2
            DataVariables.PlaySecondHighestRemainingHeartValue = 0
            DataVariables.PlaySecondHighestRemainingClubValue = 2
            DataVariables.PlaySecondHighestRemainingDiamondValue = 2

            DataVariables.PlaySecondLowestRemainingSpadeValue = 13
            DataVariables.PlaySecondLowestRemainingHeartValue = 0
            DataVariables.PlaySecondLowestRemainingClubValue = 13
            DataVariables.PlaySecondLowestRemainingDiamondValue = 13

            DataVariables.PlayRemainingHeartsCount = 15
            DataVariables.DeclarerRemainingHeartsCount = 15

            Exit Sub
        End If

        ' Clubs branch: the clubs values are 0 and both club counts are 15; spades, hearts and
        ' diamonds get "P" and the usual starting values.
        If TrumpSuit = "C" Then
            DataVariables.PlaySpadesStatus(0) = "P"
            DataVariables.PlayHeartsStatus(0) = "P"
            DataVariables.PlayDiamondsStatus(0) = "P"
            DataVariables.DeclarerSpadesStatus(0) = "P"
            DataVariables.DeclarerHeartsStatus(0) = "P"
            DataVariables.DeclarerDiamondsStatus(0) = "P"

            DataVariables.PlayHighestRemainingSpadeValue = 1
            DataVariables.PlayHighestRemainingHeartValue = 1
            DataVariables.PlayHighestRemainingClubValue = 0
            DataVariables.PlayHighestRemainingDiamondValue = 1

            DataVariables.PlayLowestRemainingSpadeValue = 1
            DataVariables.PlayLowestRemainingHeartValue = 1
            DataVariables.PlayLowestRemainingClubValue = 0
            DataVariables.PlayLowestRemainingDiamondValue = 1

            DataVariables.PlaySecondHighestRemainingSpadeValue = 2
            DataVariables.PlaySecondHighestRemainingHeartValue = 2
            DataVariables.PlaySecondHighestRemainingClubValue = 0
            DataVariables.PlaySecondHighestRemainingDiamondValue = 2

            DataVariables.PlaySecondLowestRemainingSpadeValue = 13
            DataVariables.PlaySecondLowestRemainingHeartValue = 13
            DataVariables.PlaySecondLowestRemainingClubValue = 0
            DataVariables.PlaySecondLowestRemainingDiamondValue = 13

            DataVariables.PlayRemainingClubsCount = 15
            DataVariables.DeclarerRemainingClubsCount = 15
            Exit Sub
        End If

        ' Diamonds branch: the diamond values are 0 and both diamond counts are 15; the three
        ' other suits get "P" at status index 0.
        If TrumpSuit = "D" Then
            DataVariables.PlaySpadesStatus(0) = "P"
            DataVariables.PlayHeartsStatus(0) = "P"
            DataVariables.PlayClubsStatus(0) = "P"
            DataVariables.DeclarerSpadesStatus(0) = "P"
            DataVariables.DeclarerHeartsStatus(0) = "P"
            DataVariables.DeclarerClubsStatus(0) = "P"

            DataVariables.PlayHighestRemainingSpadeValue = 1
            DataVariables.PlayHighestRemainingHeartValue = 1
            DataVariables.PlayHighestRemainingClubValue = 1
            DataVariables.PlayHighestRemainingDiamondValue = 0

            DataVariables.PlayLowestRemainingSpadeValue = 1
            DataVariables.PlayLowestRemainingHeartValue = 1
            DataVariables.PlayLowestRemainingClubValue = 1
            DataVariables.PlayLowestRemainingDiamondValue = 0

            DataVariables.PlaySecondHighestRemainingSpadeValue = 2
            DataVariables.PlaySecondHighestRemainingHeartValue = 2
            DataVariables.PlaySecondHighestRemainingClubValue = 2
            DataVariables.PlaySecondHighestRemainingDiamondValue = 0

            DataVariables.PlaySecondLowestRemainingSpadeValue = 13
            DataVariables.PlaySecondLowestRemainingHeartValue = 13
            DataVariables.PlaySecondLowestRemainingClubValue = 13
            DataVariables.PlaySecondLowestRemainingDiamondValue = 0


            DataVariables.PlayRemainingDiamondsCount = 15
            DataVariables.DeclarerRemainingDiamondsCount = 15
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Puts the form into play mode before branching on the winning seat. It sets Action to "P",
    ''' clears the message, book boxes and PlayLet, and enables S1 through S12. It also hides
    ''' PictureBox1 and the kitty pictures D1 through D6 and shows the four trick-card boxes. Only
    ''' the exact texts "East", "North", "West" and "South" in WBB lead to a branch; any other text
    ''' leaves just this setup done.
    ''' </summary>
    Private Sub SetForPlayReal()
        DataVariables.Action = "P"
        Me.Msg.Text = ""
        Me.txtRedBooks.Text = ""
        Me.txtBlueBooks.Text = ""
        DataVariables.PlayLet = ""

        Me.S1.Enabled = True
        Me.S2.Enabled = True
        Me.S3.Enabled = True
        Me.S4.Enabled = True
        Me.S5.Enabled = True
        Me.S6.Enabled = True
        Me.S7.Enabled = True
        Me.S8.Enabled = True
        Me.S9.Enabled = True
        Me.S10.Enabled = True
        Me.S11.Enabled = True
        Me.S12.Enabled = True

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

        Me.TextBox1.Visible = False 'next round box

        ' The repaint happens before any branch, so the cleared boxes and card layout show while
        ' the kitty is being processed.
        Me.Refresh()

        ' East won the bid: the winner code, name and bid are copied to the display before the
        ' trump is decoded.
        If WBB.Text = "East" Then
            DataVariables.WinningBidder = "E"
            WBN.Text = DataVariables.EastName
            WB.Text = DataVariables.SelectedEastBid

            ' A suit is matched by its letter or its full uppercase name. The checks are separate
            ' If blocks, and any one value can match at most one of them. If none matches, WBS
            ' keeps its old text and no reset is done.
            If DataVariables.SelectedEastTrumpSuit = "S" Or DataVariables.SelectedEastTrumpSuit = "SPADES" Then
                ResetHighLowValues("S")
                WBS.Text = "Spades"
            End If
            If DataVariables.SelectedEastTrumpSuit = "H" Or DataVariables.SelectedEastTrumpSuit = "HEARTS" Then
                ResetHighLowValues("H")
                WBS.Text = "Hearts"
            End If

            If DataVariables.SelectedEastTrumpSuit = "C" Or DataVariables.SelectedEastTrumpSuit = "CLUBS" Then
                ResetHighLowValues("C")
                WBS.Text = "Clubs"
            End If

            If DataVariables.SelectedEastTrumpSuit = "D" Or DataVariables.SelectedEastTrumpSuit = "DIAMONDS" Then
                ResetHighLowValues("D")
                WBS.Text = "Diamonds"
            End If

            ' No-trump is recognised only as the letter "N". With "N", a direction of "D" shows
            ' Downtown and anything else shows Uptown. With a suit, "D" shows Special and any
            ' other direction leaves WBD blank.
            If DataVariables.SelectedEastTrumpSuit = "N" Then
                ResetHighLowValues("N")
                WBS.Text = "No"
                If DataVariables.EastHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else 'not no
                If DataVariables.EastHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            ' For the two other computer seats, a trump of "N" is replaced by the value kept in
            ' the matching Hold field; South's trump is left as it is in this branch.
            If DataVariables.SelectedWestTrumpSuit = "N" Then
                DataVariables.SelectedWestTrumpSuit = DataVariables.HoldSelectedWestTrumpSuit
            End If

            If DataVariables.SelectedNorthTrumpSuit = "N" Then
                DataVariables.SelectedNorthTrumpSuit = DataVariables.HoldSelectedNorthTrumpSuit
            End If


            ' The repaint lets the message appear before ProcessEastKitty runs. Afterwards the bid
            ' labels for West, North and East are hidden, and NextRound starts straight away with
            ' no user step.
            Msg.Text = DataVariables.EastName & "  is processing the kitty."
            Me.Refresh()
            ProcessEastKitty()
            Me.MsgW.Visible = False
            Me.MsgN.Visible = False
            Me.MsgE.Visible = False
            Me.WHB.Visible = False
            Me.WHD.Visible = False
            Me.NB.Visible = False
            Me.NHD.Visible = False
            Me.EB.Visible = False
            Me.EHD.Visible = False

            Me.Refresh()
            NextRound()
            Exit Sub
        End If

        ' North won: the same flow as East, using North's name, bid, trump and hand direction.
        ' West and East get their held trump back if they read "N".
        If WBB.Text = "North" Then
            DataVariables.WinningBidder = "N"
            WBN.Text = DataVariables.NorthName
            WB.Text = DataVariables.SelectedNorthBid

            If DataVariables.SelectedNorthTrumpSuit = "S" Or DataVariables.SelectedNorthTrumpSuit = "SPADES" Then
                ResetHighLowValues("S")
                WBS.Text = "Spades"
            End If
            If DataVariables.SelectedNorthTrumpSuit = "H" Or DataVariables.SelectedNorthTrumpSuit = "HEARTS" Then
                ResetHighLowValues("H")
                WBS.Text = "Hearts"
            End If

            If DataVariables.SelectedNorthTrumpSuit = "C" Or DataVariables.SelectedNorthTrumpSuit = "CLUBS" Then
                ResetHighLowValues("C")
                WBS.Text = "Clubs"
            End If

            If DataVariables.SelectedNorthTrumpSuit = "D" Or DataVariables.SelectedNorthTrumpSuit = "DIAMONDS" Then
                ResetHighLowValues("D")
                WBS.Text = "Diamonds"
            End If

            If DataVariables.SelectedNorthTrumpSuit = "N" Then
                ResetHighLowValues("N")
                WBS.Text = "No"
                If DataVariables.NorthHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else 'not no
                If DataVariables.NorthHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            If DataVariables.SelectedWestTrumpSuit = "N" Then
                DataVariables.SelectedWestTrumpSuit = DataVariables.HoldSelectedWestTrumpSuit
            End If

            If DataVariables.SelectedEastTrumpSuit = "N" Then
                DataVariables.SelectedEastTrumpSuit = DataVariables.HoldSelectedEastTrumpSuit
            End If

            ' Unlike the East branch, no repaint comes between setting this message and processing
            ' the kitty.
            Msg.Text = DataVariables.NorthName & " is processing the kitty."
            ProcessNorthKitty()
            Me.MsgW.Visible = False
            Me.MsgN.Visible = False
            Me.MsgE.Visible = False
            Me.WHB.Visible = False
            Me.WHD.Visible = False
            Me.NB.Visible = False
            Me.NHD.Visible = False
            Me.EB.Visible = False
            Me.EHD.Visible = False

            Me.Refresh()
            NextRound()
            Exit Sub
        End If

        ' West won: the same flow again with West's fields; East and North are the seats whose "N"
        ' trump is put back from the Hold fields.
        If WBB.Text = "West" Then
            DataVariables.WinningBidder = "W"
            WBN.Text = DataVariables.WestName
            WB.Text = DataVariables.SelectedWestBid

            If DataVariables.SelectedWestTrumpSuit = "S" Or DataVariables.SelectedWestTrumpSuit = "SPADES" Then
                ResetHighLowValues("S")
                WBS.Text = "Spades"
            End If
            If DataVariables.SelectedWestTrumpSuit = "H" Or DataVariables.SelectedWestTrumpSuit = "HEARTS" Then
                ResetHighLowValues("H")
                WBS.Text = "Hearts"
            End If

            If DataVariables.SelectedWestTrumpSuit = "C" Or DataVariables.SelectedWestTrumpSuit = "CLUBS" Then
                ResetHighLowValues("C")
                WBS.Text = "Clubs"
            End If

            If DataVariables.SelectedWestTrumpSuit = "D" Or DataVariables.SelectedWestTrumpSuit = "DIAMONDS" Then
                ResetHighLowValues("D")
                WBS.Text = "Diamonds"
            End If

            If DataVariables.SelectedWestTrumpSuit = "N" Then
                ResetHighLowValues("N")
                WBS.Text = "No"
                If DataVariables.WestHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else 'not No
                If DataVariables.WestHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            If DataVariables.SelectedEastTrumpSuit = "N" Then
                DataVariables.SelectedEastTrumpSuit = DataVariables.HoldSelectedEastTrumpSuit
            End If

            If DataVariables.SelectedNorthTrumpSuit = "N" Then
                DataVariables.SelectedNorthTrumpSuit = DataVariables.HoldSelectedNorthTrumpSuit
            End If


            Msg.Text = DataVariables.WestName & " is processing the kitty."
            ProcessWestKitty()
            Me.MsgW.Visible = False
            Me.MsgN.Visible = False
            Me.MsgE.Visible = False
            Me.WHB.Visible = False
            Me.WHD.Visible = False
            Me.NB.Visible = False
            Me.NHD.Visible = False
            Me.EB.Visible = False
            Me.EHD.Visible = False
            Me.Refresh()
            NextRound()
            Exit Sub
        End If

        If WBB.Text = "South" Then
            '    Winning Bidder is South, not Me and not Us

            Button5.Visible = True
            ' South's branch shows Button5 and hides Button13 and PictureBox12 before anything
            ' else, then records "S" as the winner.
            Button13.Visible = False
            PictureBox12.Visible = False
            Me.Refresh()
            DataVariables.WinningBidder = "S"
            WBN.Text = DataVariables.SouthName
            WB.Text = DataVariables.SelectedSouthBid

            '    If southTrump is N, then ResetHighLowValues ("N")
            If DataVariables.SelectedSouthTrumpSuit = "S" Or DataVariables.SelectedSouthTrumpSuit = "SPADES" Then
                ResetHighLowValues("S")
                WBS.Text = "Spades"
            End If
            If DataVariables.SelectedSouthTrumpSuit = "H" Or DataVariables.SelectedSouthTrumpSuit = "HEARTS" Then
                ResetHighLowValues("H")
                WBS.Text = "Hearts"
            End If

            If DataVariables.SelectedSouthTrumpSuit = "C" Or DataVariables.SelectedSouthTrumpSuit = "CLUBS" Then
                ResetHighLowValues("C")
                WBS.Text = "Clubs"
            End If

            If DataVariables.SelectedSouthTrumpSuit = "D" Or DataVariables.SelectedSouthTrumpSuit = "DIAMONDS" Then
                ResetHighLowValues("D")
                WBS.Text = "Diamonds"
            End If

            If DataVariables.SelectedSouthTrumpSuit = "N" Then
                ResetHighLowValues("N")
                WBS.Text = "No"
                If DataVariables.SouthHandDirection = "D" Then
                    WBD.Text = "Downtown"
                Else
                    WBD.Text = "Uptown"
                End If
            Else 'not southtrump = no
                If DataVariables.SouthHandDirection = "D" Then
                    WBD.Text = "Special"
                Else
                    WBD.Text = ""
                End If
            End If

            'Need to handle case where the hand we care about doesnt know these values

            If DataVariables.SelectedWestTrumpSuit = "N" Then
                ' Here all three other seats, West, East and North, get their held trump back when
                ' they read "N", since none of them is the winner.
                DataVariables.SelectedWestTrumpSuit = DataVariables.HoldSelectedWestTrumpSuit
            End If

            If DataVariables.SelectedEastTrumpSuit = "N" Then
                DataVariables.SelectedEastTrumpSuit = DataVariables.HoldSelectedEastTrumpSuit
            End If

            If DataVariables.SelectedNorthTrumpSuit = "N" Then
                DataVariables.SelectedNorthTrumpSuit = DataVariables.HoldSelectedNorthTrumpSuit
            End If


            ' The bid labels are hidden before the kitty is shown, so only the kitty layout from
            ' ShowKitty remains on screen.
            MsgW.Visible = False
            MsgN.Visible = False
            MsgE.Visible = False
            WHB.Visible = False
            WHD.Visible = False
            NB.Visible = False
            NHD.Visible = False
            EB.Visible = False
            EHD.Visible = False
            Me.Refresh()

            ' This branch does not call NextRound; play continues only when Button5_Click runs.
            ProcessSouthKitty()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Hides the four trick cards while East's kitty is handled. A trump of "N" goes to
    ''' EastSharedCode.EastNo("N"), and any other trump goes to SuitsWithJokers.EastSuitsWithJokers.
    ''' Both paths show the cards again, but only the suit path repaints the form.
    ''' </summary>
    Private Sub ProcessEastKitty()
        SouthCard.Visible = False
        EastCard.Visible = False
        NorthCard.Visible = False
        WestCard.Visible = False

        If DataVariables.SelectedEastTrumpSuit = "N" Then
            EastSharedCode.EastNo("N")
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            Exit Sub
        End If

        SuitsWithJokers.EastSuitsWithJokers()
        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Unlike the East routine, the trick cards are not hidden first. It dispatches on North's
    ''' trump the same way, then makes the four cards visible again.
    ''' </summary>
    Private Sub ProcessNorthKitty()
        If DataVariables.SelectedNorthTrumpSuit = "N" Then
            NorthSharedCode.NorthNo("N")
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            Exit Sub
        End If

        SuitsWithJokers.NorthSuitsWithJokers()
        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Dispatches on West's trump, with the same two paths as North: WestSharedCode.WestNo("N") for
    ''' "N", or SuitsWithJokers.WestSuitsWithJokers otherwise.
    ''' </summary>
    Private Sub ProcessWestKitty()
        If DataVariables.SelectedWestTrumpSuit = "N" Then
            'Playing Regular Bridge
            WestSharedCode.WestNo("N")
            SouthCard.Visible = True
            EastCard.Visible = True
            NorthCard.Visible = True
            WestCard.Visible = True
            Exit Sub
        End If

        SuitsWithJokers.WestSuitsWithJokers()
        SouthCard.Visible = True
        EastCard.Visible = True
        NorthCard.Visible = True
        WestCard.Visible = True
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Sets Action to "B", which differs from the "P" that SetForPlayReal set. It then makes sure
    ''' Button5 is visible and lays out the kitty for South.
    ''' </summary>
    Private Sub ProcessSouthKitty()
        DataVariables.Action = "B"
        Button5.Visible = True
        ShowKitty()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Shows TextBox1 and the six kitty pictures, hides the four trick cards, and loads images from
    ''' SavedKitty indices 0 through 5. Any error, such as SavedKitty being Nothing or having fewer
    ''' than six entries, jumps to L0. The pictures already set stay as they are and no message is
    ''' shown.
    ''' </summary>
    Public Sub ShowKitty()
        On Error GoTo L0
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

        ' The kitty must hold at least six entries; D1 shows index 0 and D6 shows index 5.
        D1.Image = DataVariables.SavedKitty(0)
        D2.Image = DataVariables.SavedKitty(1)
        D3.Image = DataVariables.SavedKitty(2)
        D4.Image = DataVariables.SavedKitty(3)
        D5.Image = DataVariables.SavedKitty(4)
        D6.Image = DataVariables.SavedKitty(5)

        ' Each picture is repainted on its own, and then the whole form, so the new images show at
        ' once.
        D1.Refresh()
        D2.Refresh()
        D3.Refresh()
        D4.Refresh()
        D5.Refresh()
        D6.Refresh()

        Me.Refresh()
' Error target for On Error GoTo: the routine simply ends, with no cleanup.
L0:
    End Sub
    ''' <summary>
    ''' The End statement ends the whole application at once; no form closing or saving happens
    ''' here.
    ''' </summary>
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        End
    End Sub

    ''' <summary>
    ''' Ends the South kitty step: Button5 is hidden so it cannot start NextRound a second time, and
    ''' then the next round begins.
    ''' </summary>
    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Button5.Visible = False
        NextRound()
    End Sub
End Class
