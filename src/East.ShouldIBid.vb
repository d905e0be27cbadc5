' Decides whether the East seat should act in the current bidding round, and writes the answer
' into the ByRef string: "Y", "M" or blank. It reads only shared state: the DataVariables fields
' and the winning-bidder name in frmPlayTable.WBB. On some paths it also rewrites
' DataVariables.SelectedEastBid, and on one path it shows that value in frmA.SBC. The tests run in
' a fixed order, and the first rule that matches ends the call. Most branches compare a point
' total, built from a board score plus the winning bid level, against a threshold of 7.
Partial Module East
    ''' <summary>
    ''' Ans is cleared before any test, so every Exit Sub that does not set it hands back a blank
    ''' answer. Callers see only "", "Y" or "M".
    ''' </summary>
    Private Sub EastShouldIBid(ByRef Ans As String)
        Dim MyPoints As Integer
        Ans = ""

        ' With dealer value 3 and no winning bid yet (level 0), the answer is "Y" at once, before
        ' any other state is read.
        If DataVariables.CurrentDealer = 3 Then
            If DataVariables.WinningBidLevel = 0 Then
                Ans = "Y"
                Exit Sub
            End If
        End If
        ' When North or South holds the winning bid and the South/North board is not negative,
        ' this block may answer "Y" and set East's bid level. It does not touch the suit.
        If DataVariables.CurrentDealer = 3 Then
            'must look at prior partner bid and his last bid name
            If frmPlayTable.WBB.Text = "South" Or frmPlayTable.WBB.Text = "North" Then
                If DataVariables.SouthNorthBoard >= 0 Then
                    ' MyPoints starts at 0 from its Dim and takes the South/North board only when
                    ' the East/West board is not negative and East/West has no bump. Otherwise
                    ' only the bid term counts.
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" Then
                        MyPoints = DataVariables.SouthNorthBoard
                    End If
                    Dim Mybid As Integer
                    ' A "No" winning suit counts the level twice. For example, a board of 3 with a
                    ' level-2 "No" bid gives 3 + 4 = 7 and passes the test below, while the same
                    ' board with a level-3 suited bid gives 6 and falls through.
                    If DataVariables.WinningSuit = "No" Then
                        Mybid = DataVariables.WinningBidLevel * 2
                    Else
                        Mybid = DataVariables.WinningBidLevel
                    End If
                    MyPoints = MyPoints + Mybid
                    If MyPoints >= 7 Then
                        If frmPlayTable.WBB.Text = "North" Then
                            ' East copies the partner's level when a suited bid is being met with
                            ' East's "N" trump. In every other case East goes one level higher.
                            If DataVariables.WinningSuit <> "No" And DataVariables.SelectedEastTrumpSuit = "N" Then
                                DataVariables.SelectedEastBid = DataVariables.SelectedNorthBid
                            Else
                                DataVariables.SelectedEastBid = DataVariables.SelectedNorthBid + 1
                            End If
                        End If
                        If frmPlayTable.WBB.Text = "South" Then
                            If DataVariables.WinningSuit <> "No" And DataVariables.SelectedEastTrumpSuit = "N" Then
                                DataVariables.SelectedEastBid = DataVariables.SelectedSouthBid
                            Else
                                DataVariables.SelectedEastBid = DataVariables.SelectedSouthBid + 1

                            End If
                        End If
                        ' The value is shown on the form before the checks below, so the display
                        ' can show 7 or more, or less than 4, even though the stored value is then
                        ' changed.
                        DataVariables.frmA.SBC.Text = DataVariables.SelectedEastBid
                        ' A level of 7 or more is reset to 0 but still answers "Y".
                        If DataVariables.SelectedEastBid >= 7 Then
                            DataVariables.SelectedEastBid = 0
                            Ans = "Y"
                            Exit Sub
                        End If
                        ' Any level under 4 is raised to a floor of 4.
                        If DataVariables.SelectedEastBid < 4 Then
                            DataVariables.SelectedEastBid = 4
                        End If
                        Ans = "Y"
                        Exit Sub

                    End If
                End If
            End If
        End If
        ' A blank winning-bidder name, after trimming, counts as an open auction, so the answer is
        ' "Y".
        If DataVariables.CurrentDealer = 3 And Trim(frmPlayTable.WBB.Text) = "" Then
            Ans = "Y"
        ElseIf DataVariables.CurrentDealer = 3 And DataVariables.SelectedEastBid > DataVariables.WinningBidLevel Then
            If DataVariables.SelectedEastTrumpSuit = "N" Then
                DataVariables.SelectedEastBid = DataVariables.WinningBidLevel
                Ans = "Y"
            Else
                DataVariables.SelectedEastBid = DataVariables.WinningBidLevel + 1
                Ans = "Y"
            End If

        Else
            If DataVariables.CurrentDealer = 3 Then
                ' With dealer 3, a negative East/West board stops here only when East has no bid.
                ' A positive board always stops. Only a zero board, or a negative one with a bid,
                ' goes on.
                If DataVariables.EastWestBoard < 0 And DataVariables.SelectedEastBid = 0 Then
                    Ans = ""
                    Exit Sub

                End If
                If DataVariables.EastWestBoard > 0 Then
                    Ans = ""
                    Exit Sub

                End If
            End If
            ' This is reached with any dealer value. An "N" East trump answers "Y" before the
            ' seat-specific tests.
            If DataVariables.SelectedEastTrumpSuit = "N" Then

                Ans = "Y"
                Exit Sub
            End If
            ' If  it is a Real Red Seq from south - then you must support the bid
            If (DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 0) And Trim(frmPlayTable.WBB.Text) = "North" Then
                If DataVariables.SelectedNorthTrumpSuit = "N" Then
                    'if they have bumped then helping out of turn is limited

                    ' change to 5 points instead of 3
                    If DataVariables.SouthNorthBoard <= -5 Then
                        Exit Sub
                    End If
                    ' if has bumped and we have bid mpust not support
                    If DataVariables.SouthNorthBoard <= -2 And DataVariables.SelectedNorthBid = 3 Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedWestBid >= 3 And DataVariables.WestHandDirection = DataVariables.NorthHandDirection Then
                        Exit Sub
                    End If
                    If DataVariables.SelectedEastBid >= 3 And DataVariables.EastHandDirection = DataVariables.NorthHandDirection Then
                        ' experiment
                        If DataVariables.CardCount(0) >= 2 Then
                            Exit Sub
                        End If
                    End If
                    ' Both outcomes exit, so nothing below runs for an "N" North trump.
                    If DataVariables.EastWestBoard >= 0 _
                              And DataVariables.EastWestHasBump = "" Then
                        Ans = "Y"
                        Exit Sub
                    Else

                        Exit Sub
                    End If
                Else
                    MyPoints = 0
                    If DataVariables.EastWestBoard < 0 Then
                        ' The East/West deficit is made positive and added to the winning level.
                        ' For example, a board of -4 at level 3 gives 7, and the answer is blank.
                        MyPoints = -DataVariables.EastWestBoard
                    End If
                    MyPoints = MyPoints + DataVariables.WinningBidLevel
                    If MyPoints >= 7 Then
                        Ans = ""
                        Exit Sub

                    ElseIf DataVariables.SouthNorthBoard < 0 Then
                        ' This runs only when the South/North board is negative. Any of these
                        ' conditions leaves the answer blank. Otherwise a non-negative East/West
                        ' board gives "Y".
                        If DataVariables.SelectedWestBid >= 3 Then
                            Exit Sub
                        End If
                        If DataVariables.NorthHandDirection = DataVariables.EastHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.SelectedWestBid > 0 And DataVariables.WestHandDirection = DataVariables.NorthHandDirection Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestHasBump = "Y" Then
                            Exit Sub
                        End If
                        If DataVariables.EastWestBoard >= 0 Then
                            Ans = "Y"
                            Exit Sub
                        End If
                    End If

                    'pick up part if not dummy
                    If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" _
                        And DataVariables.SelectedEastBid > 0 _
                        And DataVariables.SouthNorthBoard > 2 Then
                        ' This part-score pickup also needs a South/North board above 2. The South
                        ' branch below has no such test.
                        Ans = "Y"
                        Exit Sub
                    End If

                    MyPoints = 0
                    If DataVariables.WinningSuit = "No" Then
                        MyPoints = DataVariables.WinningBidLevel * 2

                    End If
                    ' For a "No" suit the level is counted three times in all. For example, level
                    ' 2 "No" with a board of 1 gives 4 + 1 + 2 = 7.
                    MyPoints = MyPoints + DataVariables.SouthNorthBoard + DataVariables.WinningBidLevel
                    If MyPoints >= 7 Then

                        ' The empty branch means an East/West bump leaves the answer blank even at
                        ' 7 or more.
                        If DataVariables.EastWestHasBump = "Y" Then

                        Else
                            Ans = "Y"
                        End If
                    End If
                    ' This ends the North case with no fall-through, whatever the total.
                    Exit Sub
                End If
            Else
                ' West holds the bid with an "N" trump at exactly level 3, so the answer is "Y".
                ' Any other West case drops through to the "M" branch below.
                If (DataVariables.CurrentDealer = 3 Or DataVariables.CurrentDealer = 0) And Trim(frmPlayTable.WBB.Text) = "West" Then
                    If DataVariables.SelectedWestTrumpSuit = "N" And DataVariables.SelectedWestBid = 3 Then
                        Ans = "Y"
                        Exit Sub
                    End If
                End If
                ' This mirrors the North branch for South, but only with dealer 3, and direction
                ' values are compared against South's.
                If DataVariables.CurrentDealer = 3 And Trim(frmPlayTable.WBB.Text) = "South" Then
                    If DataVariables.SelectedSouthTrumpSuit = "N" Then

                        ' change to 5 points instead of 3
                        If DataVariables.SouthNorthBoard <= -5 Then
                            Exit Sub
                        End If
                        ' if has bumped and we have bid mpust not support
                        If DataVariables.SouthNorthBoard <= -2 And DataVariables.SelectedSouthBid = 3 Then
                            Exit Sub
                        End If
                        If DataVariables.SelectedWestBid >= 3 And DataVariables.WestHandDirection = DataVariables.SouthHandDirection Then
                            Exit Sub

                        End If

                        If DataVariables.SelectedEastBid >= 3 And DataVariables.EastHandDirection = DataVariables.SouthHandDirection Then
                            ' experiment
                            If DataVariables.CardCount(0) >= 2 Then
                                Exit Sub
                            End If
                        End If

                        If DataVariables.EastWestBoard >= 0 _
                                And DataVariables.EastWestHasBump = "" Then
                            Ans = "Y"
                            Exit Sub

                        Else
                            Exit Sub
                        End If
                    Else
                        MyPoints = 0
                        If DataVariables.EastWestBoard < 0 Then
                            MyPoints = -DataVariables.EastWestBoard
                        End If
                        MyPoints = MyPoints + DataVariables.WinningBidLevel
                        If MyPoints >= 7 Then
                            Ans = ""
                            Exit Sub

                        ElseIf DataVariables.SouthNorthBoard < 0 Then
                            If DataVariables.SelectedWestBid >= 3 Then
                                Exit Sub
                            End If
                            If DataVariables.EastHandDirection = DataVariables.SouthHandDirection Then
                                Exit Sub
                            End If
                            If DataVariables.SelectedWestBid > 0 And DataVariables.WestHandDirection = DataVariables.SouthHandDirection Then
                                Exit Sub
                            End If
                            If DataVariables.EastWestHasBump = "Y" Then
                                Exit Sub
                            End If
                            If DataVariables.EastWestBoard >= 0 Then
                                Ans = "Y"
                                Exit Sub
                            Else

                            End If
                        End If

                        'pick up part if not dummy
                        If DataVariables.EastWestBoard >= 0 And DataVariables.EastWestHasBump = "" _
                                  And DataVariables.SelectedEastBid > 0 Then
                            ' Unlike the North branch, this pickup ignores the South/North board.
                            ' When it fails, the same triple-counted total as above is tried, and
                            ' the routine then ends by running past its last End If.
                            Ans = "Y"
                        Else
                            MyPoints = 0
                            If DataVariables.WinningSuit = "No" Then
                                MyPoints = DataVariables.WinningBidLevel * 2

                            End If
                            MyPoints = MyPoints + DataVariables.SouthNorthBoard + DataVariables.WinningBidLevel
                            If MyPoints >= 7 Then

                                If DataVariables.EastWestHasBump = "Y" Then

                                Else
                                    Ans = "Y"
                                End If
                            Else

                            End If
                        End If

                    End If
                Else
                    ' This is reached for any bidder not handled above. A South/North bump, or a
                    ' dealer other than 2 or 3, goes straight to "M".
                    If (DataVariables.CurrentDealer = 2 Or DataVariables.CurrentDealer = 3) And DataVariables.SouthNorthHasBump = "" Then
                        ' With dealer 3 a positive East/West board has already exited earlier, so
                        ' only dealer 2 can pass this test.
                        If DataVariables.EastWestBoard > 0 Then
                            MyPoints = 0

                            If DataVariables.WinningSuit = "No" Then
                                MyPoints = DataVariables.WinningBidLevel * 2
                            End If
                            ' The same formula as before, but with East/West's own board. For
                            ' example, a board of 2 at level 2 "No" gives 4 + 2 + 2 = 8.
                            MyPoints = MyPoints + DataVariables.EastWestBoard + DataVariables.WinningBidLevel
                            If MyPoints >= 7 Then

                                If DataVariables.EastWestHasBump = "Y" Then
                                    Exit Sub
                                Else
                                    Ans = "Y"
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    ' "M" is the fallback for every case in this branch that the point test did
                    ' not settle.
                    Ans = "M"
                    Exit Sub
                End If
            End If

        End If


    End Sub

End Module
