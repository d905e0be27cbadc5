' Scores each finished trick and, after the last one, settles the deal for the two partnerships:
' East-West and North-South. AwardTheRound relies on DetermineWhoIsWinnningTheHand to set
' WinningHand, then records the trick and tallies it for the winning side. It saves the trick's
' cards and boss-card values into the Last* fields, and then either prepares shared state for the
' next trick through frmPlayTable.StartNextRound or scores the deal against PlayBidLevel. Game
' over, bump and Boston outcomes are shown on frmPlayTable, and the game totals are zeroed when a
' side passes 6 or drops below -6.
Partial Module SharedCode
    Public Fo As Scripting.FileSystemObject

    ''' <summary>
    ''' Runs once per completed trick; the module-level fields it reads, such as PlayRound, PlayLead
    ''' and the card fields, must already hold that trick's plays.
    ''' </summary>
    Sub AwardTheRound()

        ' Timer1 is stopped while the trick is scored; on the path that continues play, its
        ' interval is reset to TimerInterval before StartNextRound is called.
        frmPlayTable.Timer1.Enabled = False
        frmPlayTable.Button5.Visible = False
        ' Set to "Y" only when the declaring side has taken 13 or more tricks; the EndGameCheck
        ' block reads it to choose which banner to flash.
        Dim EndHandCalledForBoston As String = ""
        '******************************************************************
        'Determine who won the Trick
        '******************************************************************

        Call DetermineWhoIsWinnningTheHand()

        'Populate Array for Round and Record winner in the round

        RoundLeadBy(PlayRound) = PlayLead
        ' PlayRound is still the index of the trick just finished here, because it is only
        ' incremented further down, so each slot records that trick's leader and winner.
        RoundWonBy(PlayRound) = WinningHand

        'Save all the boss card information in case it's an end of deal situation

        If PlayHandDirection = "U" Then
            ' When PlayHandDirection is "U", the highest remaining card in each suit is kept as
            ' the boss value; in any other direction the lowest is kept.
            LastBossWinnerInSpades = PlayHighestRemainingSpadeValue
            LastBossWinnerInHearts = PlayHighestRemainingHeartValue
            LastBossWinnerInClubs = PlayHighestRemainingClubValue
            LastBossWinnerInDiamonds = PlayHighestRemainingDiamondValue
        Else
            LastBossWinnerInSpades = PlayLowestRemainingSpadeValue
            LastBossWinnerInHearts = PlayLowestRemainingHeartValue
            LastBossWinnerInClubs = PlayLowestRemainingClubValue
            LastBossWinnerInDiamonds = PlayLowestRemainingDiamondValue
        End If
        'added 10/13
        DeclarerLastRoundThrowawaySuit = ""
        ' An empty suit paired with -1 marks that no seat has a throwaway recorded for the coming
        ' trick.
        DeclarerLastRoundThrowawayValue = -1
        WestLastRoundThrowawaySuit = ""
        WestLastRoundThrowawayValue = -1
        EastLastRoundThrowawaySuit = ""
        EastLastRoundThrowawayValue = -1
        NorthLastRoundThrowawaySuit = ""
        NorthLastRoundThrowawayValue = -1
        SouthLastRoundThrowawaySuit = ""
        SouthLastRoundThrowawayValue = -1

        ' Any WinningHand other than "E" or "W" is credited to North-South.
        If WinningHand = "E" Or WinningHand = "W" Then
            TricksWonByEastWest = TricksWonByEastWest + 1
            frmPlayTable.txtRedBooks.Text = TricksWonByEastWest
        Else
            TricksWonByNorthSouth = TricksWonByNorthSouth + 1
            frmPlayTable.txtBlueBooks.Text = TricksWonByNorthSouth
        End If


        'Reset all the vars that record the players play information for this round
        'preserve the prior rounds information in case it's an End of Deal Round


        LastPlayLeader = PlayLead
        ' These copies must be taken before PlayLead is overwritten with WinningHand further down.
        LastPlayLead = LeadCardSuitPlayed
        LastHighestTrumpCardValuePlayed = -1
        If PlayLead = "S" Then
            LastSouthPlayLead = LeadCardSuitPlayed
        ElseIf PlayLead = "W" Then
            LastWestPlayLead = LeadCardSuitPlayed
        ElseIf PlayLead = "N" Then
            LastNorthPlayLead = LeadCardSuitPlayed
        ElseIf PlayLead = "E" Then
            LastEastPlayLead = LeadCardSuitPlayed
        Else
        End If
        ' The current trick's cards are copied into the Last* fields before the suit fields are
        ' blanked; the value fields are only copied, not reset.
        SouthLastSuitPlayed = SouthCardSuitPlayed
        SouthLastCardValuePlayed = SouthCardValuePlayed
        NorthLastSuitPlayed = NorthCardSuitPlayed
        NorthLastCardValuePlayed = NorthCardValuePlayed
        EastLastSuitPlayed = EastCardSuitPlayed
        EastLastCardValuePlayed = EastCardValuePlayed
        WestLastSuitPlayed = WestCardSuitPlayed
        WestLastCardValuePlayed = WestCardValuePlayed
        SouthCardSuitPlayed = ""
        NorthCardSuitPlayed = ""
        WestCardSuitPlayed = ""
        EastCardSuitPlayed = ""
        ' The trick winner leads the next trick.
        PlayLead = WinningHand

        '******************************************************************
        'End of round check
        'did we bust the deal or make it?
        'If last round is complete then determine if a board has been won
        '******************************************************************

        If PlayRound < 11 Then
            ' Only while PlayRound is below 11 does play continue; otherwise the Else branch
            ' scores the deal.
            PlayRound = PlayRound + 1
            ' Snapshot of the remaining high and low values, so the next trick can compare against
            ' what was left before it started.
            PlayPriorHighestRemainingTrumpValue = PlayHighestRemainingTrumpValue
            PlayPriorHighestRemainingSpadeValue = PlayHighestRemainingSpadeValue
            PlayPriorHighestRemainingHeartValue = PlayHighestRemainingHeartValue
            PlayPriorHighestRemainingClubValue = PlayHighestRemainingClubValue
            PlayPriorHighestRemainingDiamondValue = PlayHighestRemainingDiamondValue
            PlayPriorLowestRemainingSpadeValue = PlayLowestRemainingSpadeValue
            PlayPriorLowestRemainingHeartValue = PlayLowestRemainingHeartValue
            PlayPriorLowestRemainingClubValue = PlayLowestRemainingClubValue
            PlayPriorLowestRemainingDiamondValue = PlayLowestRemainingDiamondValue
            PlayPriorLowestRemainingTrumpValue = PlayLowestRemainingTrumpValue


            'reset Current Round Information 
            SouthCardIsADiscard = ""
            NorthCardIsADiscard = ""
            EastCardIsADiscard = ""
            WestCardIsADiscard = ""
            SouthPlayedTrump = ""
            NorthPlayedTrump = ""
            EastPlayedTrump = ""
            WestPlayedTrump = ""
            frmPlayTable.Timer1.Interval = TimerInterval
            ' PlayNextRound becomes "N" when South leads the next trick and "H" for any other
            ' leader.
            PlayNextRound = "N"
            If PlayLead <> "S" Then
                PlayNextRound = "H"
            End If


            ' StartNextRound receives control with all per-trick flags already cleared.
            Call frmPlayTable.StartNextRound()

        Else
            'Reset current round information
            SouthCardIsADiscard = ""
            NorthCardIsADiscard = ""
            EastCardIsADiscard = ""
            WestCardIsADiscard = ""
            SouthPlayedTrump = ""
            NorthPlayedTrump = ""
            EastPlayedTrump = ""
            WestPlayedTrump = ""
            ' WinningBidder picks the declaring side; any value other than "E" or "W" is scored as
            ' North-South declaring.
            If WinningBidder = "E" Or WinningBidder = "W" Then
                ' Tricks above 6 count; for example, 9 tricks gives 3 over-tricks.
                Dim RedOverTricks As Integer = TricksWonByEastWest - 6

                ' Taking 13 or more tricks marks a Boston for the end-of-deal banner.
                If TricksWonByEastWest >= 13 Then
                    EndHandCalledForBoston = "Y"
                End If
                ' The declarer goes down when over-tricks fall short of the bid; for example, 3
                ' over-tricks on a bid of 4 goes down.
                If RedOverTricks < PlayBidLevel Then


                    If PlayTrumpSuit = "N" Then
                        ' When PlayTrumpSuit is "N" the penalty is doubled, so a bid of 4 costs 8
                        ' board points.
                        PlayBidLevel = PlayBidLevel * 2
                    End If

                    EastWestBoard = EastWestBoard - PlayBidLevel

                    frmPlayTable.RTU.Text = EastWestBoard
                    'receiver went down
                    If GameOptions = "B" Then
                        If EastWestHasBump = "Y" Then
                            frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                            TricksWonByNorthSouth = 0
                            TricksWonByEastWest = 0
                            EastWestBoard = 0
                            SouthNorthBoard = 0
                            SouthNorthHasBump = ""
                            EastWestHasBump = ""
                            PlayNextGame = "Y"
                            GoTo EndGameCheck
                        End If
                    End If

                    ' Falling below -6 loses the game; for example, a board of -3 that goes down 4
                    ' reaches -7.
                    If EastWestBoard < -6 Then
                        frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo EndGameCheck
                    End If

                    ' The first time down under option "B" sets the bump and shows "Yes"; this is
                    ' reached only if the game did not end above.
                    If GameOptions = "B" Then
                        EastWestHasBump = "Y"
                        frmPlayTable.RTB.Text = "Yes"
                    End If
                    frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
                Else

                    ' When the contract is made, over-tricks are added, doubled when PlayTrumpSuit
                    ' is "N"; for example, a board of 2 plus 3 over-tricks doubled gives 8, which
                    ' is above 6 and wins the game.
                    If PlayTrumpSuit = "N" Then
                        RedOverTricks = RedOverTricks * 2
                    End If
                    EastWestBoard = EastWestBoard + RedOverTricks

                    frmPlayTable.RTU.Text = EastWestBoard
                    If EastWestBoard > 6 Then
                        frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo EndGameCheck
                    End If
                    frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the round."


                End If
                ' The defending side also scores any tricks above 6, with the same doubling; for
                ' example, 7 tricks adds 1, or 2 when PlayTrumpSuit is "N".
                If TricksWonByNorthSouth > 6 Then
                    Dim BlueOverTricks As Integer
                    BlueOverTricks = TricksWonByNorthSouth - 6
                    If PlayTrumpSuit = "N" Then
                        BlueOverTricks = BlueOverTricks * 2
                    End If
                    SouthNorthBoard = SouthNorthBoard + BlueOverTricks
                    frmPlayTable.BTU.Text = SouthNorthBoard
                    If SouthNorthBoard > 6 Then
                        frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo EndGameCheck
                    End If
                End If
            Else
                ' Mirror of the East-West branch above, with North-South as the declaring side.
                Dim BlueOverTricks = TricksWonByNorthSouth - 6

                If TricksWonByNorthSouth >= 13 Then
                    EndHandCalledForBoston = "Y"
                End If
                If BlueOverTricks < PlayBidLevel Then


                    If PlayTrumpSuit = "N" Then
                        PlayBidLevel = PlayBidLevel * 2
                    End If

                    SouthNorthBoard = SouthNorthBoard - PlayBidLevel

                    frmPlayTable.BTU.Text = SouthNorthBoard
                    'receiver went down
                    If GameOptions = "B" Then
                        If SouthNorthHasBump = "Y" Then
                            frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                            TricksWonByNorthSouth = 0
                            TricksWonByEastWest = 0
                            EastWestBoard = 0
                            SouthNorthBoard = 0
                            SouthNorthHasBump = ""
                            EastWestHasBump = ""
                            PlayNextGame = "Y"
                            GoTo EndGameCheck
                        End If
                    End If

                    If SouthNorthBoard < -6 Then
                        frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo EndGameCheck
                    End If

                    If GameOptions = "B" Then
                        SouthNorthHasBump = "Y"
                        frmPlayTable.BTB.Text = "Yes"
                    End If
                    frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the round."
                Else

                    If PlayTrumpSuit = "N" Then
                        BlueOverTricks = BlueOverTricks * 2
                    End If
                    SouthNorthBoard = SouthNorthBoard + BlueOverTricks

                    frmPlayTable.BTU.Text = SouthNorthBoard
                    If SouthNorthBoard > 6 Then
                        frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the game."
                        PlayNextGame = "Y"
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        GoTo EndGameCheck
                    End If

                    frmPlayTable.Msg.Text = Trim(SouthName) & " and " & Trim(NorthName) & " win the round."
                End If
                ' East-West, here defending, score their tricks above 6 as North-South did in the
                ' other branch.
                If TricksWonByEastWest > 6 Then
                    Dim RedOverTricks As Integer
                    RedOverTricks = TricksWonByEastWest - 6

                    If PlayTrumpSuit = "N" Then
                        RedOverTricks = RedOverTricks * 2
                    End If
                    EastWestBoard = EastWestBoard + RedOverTricks

                    frmPlayTable.RTU.Text = EastWestBoard
                    If EastWestBoard > 6 Then
                        frmPlayTable.Msg.Text = Trim(WestName) & " and " & Trim(EastName) & " win the game."
                        TricksWonByNorthSouth = 0
                        TricksWonByEastWest = 0
                        EastWestBoard = 0
                        SouthNorthBoard = 0
                        SouthNorthHasBump = ""
                        EastWestHasBump = ""
                        PlayNextGame = "Y"
                        GoTo EndGameCheck
                    End If
                End If

                ' The North-South declaring branch refreshes and jumps here; the East-West branch
                ' falls through to the same two steps below.
                frmPlayTable.Refresh()
                GoTo EndGameCheck
            End If

            frmPlayTable.Refresh()
            GoTo EndGameCheck
EndGameCheck:
            ' A Boston on the deal that ends the game shows "BOSTON !!!" and jumps past the "NICE
            ' !!" banner to the end of the method.
            If PlayNextGame = "Y" Then
                If EndHandCalledForBoston = "Y" Then
                    FlashCount = 0
                    frmPlayTable.txtBoston.Text = "BOSTON !!!"
                    frmPlayTable.Refresh()
                    frmPlayTable.txtBoston.Visible = True
                    frmPlayTable.Timer10.Enabled = True
                    GoTo ReturnandPlay
                End If
            End If
            ' A Boston that does not end the game gets the "NICE !!" banner instead; otherwise
            ' only the form is refreshed.
            If EndHandCalledForBoston = "Y" Then
                FlashCount = 0
                frmPlayTable.txtBoston.Text = "  NICE !!"
                frmPlayTable.Refresh()
                frmPlayTable.txtBoston.Visible = True
                frmPlayTable.Timer10.Enabled = True
            Else
                frmPlayTable.Refresh()
            End If
        End If
        '******************************************************************
        ' a board was won or we are going to the next round
        '******************************************************************
ReturnandPlay:
    End Sub

End Module
