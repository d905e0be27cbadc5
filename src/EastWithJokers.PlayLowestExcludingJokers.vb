Partial Module EastWithJokers

    ''' <summary>
    ''' Plays East's card in clubs. If clubs are trump and neither North nor South won the bid, the
    ''' ace goes first. Otherwise East plays the first unplayed card from the low end of its club
    ''' range.
    ''' </summary>
    Public Sub EastClubPlayLowestExcludingJokers()
        '******* Play the lowest ranking suit card excluding jokers first **********

        Dim szCardIsTrump As String = ""
        Dim i As Integer
        Dim x As Integer

        '******* If trump suit, play the ace as the higher rank of 2 aces *****
        If DataVariables.PlayTrumpSuit = "C" And (Not DataVariables.WinningBidder = "N" And Not _
           DataVariables.WinningBidder = "S") Then
            ' The ace path needs the club ace still flagged "Y" and PlayHandDirection other than
            ' "U". If either check fails, play falls through to the low-card search.
            If DataVariables.EastClubsAce = "Y" And Not DataVariables.PlayHandDirection = "U" Then
                x = 1
                EastPlayThisClubWithJokers(x, szCardIsTrump)
                ' Leaving here skips the range reset and the result recording at the end of this
                ' routine.
                Exit Sub
            End If
        End If
        '*** Reset the number of low cards to play *****
        i = 0

        '****** Start with the lowest suit card and move right ********

        For a = DataVariables.EastClubEndAt To DataVariables.EastClubStartAt Step -1
            ' The range is walked from EndAt down to StartAt, so EndAt holds the lowest card.
            ' Cards already marked "P" are passed over, and the first unplayed one is taken.
            If DataVariables.EastHandDiscard(a) = "P" Then
                '*** Do nothing because the lowest play is a valid play as the lowest, non-played play
                '*** Not the last card that was played
            Else
                '*** Check for off-suit cards ***********
                If DataVariables.SortedEastHandValue(a) = 0 Then
                    ' A card value of 0 marks a joker. Its joker value tells which one: 1 for the
                    ' big joker and 2 for the small one.
                    If Not DataVariables.EastHandDiscard(a) = "P" Then
                        '*** Check to see if the joker can be played ***
                        If DataVariables.SortedEastHandJokerValue(a) = 1 Then
                            ' The shared played flag, East's own played flag and the cleared
                            ' holding flag change together, so later play sees this joker as gone.
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        ElseIf DataVariables.SortedEastHandJokerValue(a) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
                '********* Verify that the card will be played ******
                DataVariables.EastHandDiscard(a) = "P"
                '*** Record the last card played by the East Player in order to record who won the last card
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(a)
                ' The result recording after the loop takes these two values, so they must be set
                ' before Exit For.
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(a)

                '*** Also need to recorded the lowest play
                i = DataVariables.SortedEastHandValue(a)

                '*** Record the play ******
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(a), DataVariables.SortedEastHandValue(a))
                ' The image comes from the same sorted index as the suit and value, so the table
                ' shows the card that was recorded.
                DataVariables.frmJ.EastCard.Image = (DataVariables.SortedEastHand(a))
                '******* Reduce the number of remaining suit available for the play ******
                DataVariables.EastTotalClubCount = DataVariables.EastTotalClubCount - 1
                ' Both club counts drop by one for the same card and must stay in step.
                DataVariables.PlayEastRemainingClubsCount = DataVariables.PlayEastRemainingClubsCount - 1
                ' Only one card is played per call.
                Exit For
            End If
        Next a
        ' This runs whether or not the loop played a card. If every card in the range is already
        ' "P", the recording below gets the suit and value stored by an earlier play.
        ResetEastSuitRangeWithJokers("C")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the club routine, using the diamond range, diamond ace flag and diamond
    ''' counts.
    ''' </summary>
    Public Sub EastDiamondPlayLowestExcludingJokers()
        '******* Play the lowest ranking suit card excluding jokers first **********

        Dim szCardIsTrump As String = ""
        Dim i As Integer
        Dim x As Integer

        '******* If trump suit, play the ace as the higher rank of 2 aces *****
        If DataVariables.PlayTrumpSuit = "D" And (Not DataVariables.WinningBidder = "N" And Not _
           DataVariables.WinningBidder = "S") Then
            If DataVariables.EastDiamondsAce = "Y" And Not DataVariables.PlayHandDirection = "U" Then
                x = 1
                EastPlayThisDiamondWithJokers(x, szCardIsTrump)
                ' As with clubs, leaving here skips the reset and the recording below.
                Exit Sub
            End If
        End If
        '*** Reset the number of low cards to play *****
        i = 0

        '****** Start with the lowest suit card and move right ********

        For a = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
            If DataVariables.EastHandDiscard(a) = "P" Then
                '*** Do nothing because the lowest play is a valid play as the lowest, non-played play
                '*** Not the last card that was played
            Else
                '*** Check for off-suit cards ***********
                If DataVariables.SortedEastHandValue(a) = 0 Then
                    If Not DataVariables.EastHandDiscard(a) = "P" Then
                        '*** Check to see if the joker can be played ***
                        If DataVariables.SortedEastHandJokerValue(a) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        ElseIf DataVariables.SortedEastHandJokerValue(a) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
                '********* Verify that the card will be played ******
                DataVariables.EastHandDiscard(a) = "P"
                '*** Record the last card played by the East Player in order to record who won the last card
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(a)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(a)

                '*** Also need to recorded the lowest play
                i = DataVariables.SortedEastHandValue(a)

                '*** Record the play ******
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(a), DataVariables.SortedEastHandValue(a))
                DataVariables.frmJ.EastCard.Image = (DataVariables.SortedEastHand(a))
                '******* Reduce the number of remaining suit available for the play ******
                DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1
                ' Both diamond counts drop by one for the same card and must stay in step.
                DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1
                Exit For
            End If
        Next a
        ' This runs even when no diamond was played, so the recording then reuses the last stored
        ' suit and value.
        ResetEastSuitRangeWithJokers("D")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps as the club routine, using the heart range, heart ace flag and heart counts.
    ''' </summary>
    Public Sub EastHeartPlayLowestExcludingJokers()
        '******* Play the lowest ranking suit card excluding jokers first **********

        Dim szCardIsTrump As String = ""
        Dim i As Integer
        Dim x As Integer

        '******* If trump suit, play the ace as the higher rank of 2 aces *****
        If DataVariables.PlayTrumpSuit = "H" And (Not DataVariables.WinningBidder = "N" And Not _
           DataVariables.WinningBidder = "S") Then
            If DataVariables.EastHeartsAce = "Y" And Not DataVariables.PlayHandDirection = "U" Then
                x = 1
                EastPlayThisHeartWithJokers(x, szCardIsTrump)
                ' As with clubs, leaving here skips the reset and the recording below.
                Exit Sub
            End If
        End If
        '*** Reset the number of low cards to play *****
        i = 0

        '****** Start with the lowest suit card and move right ********

        For a = DataVariables.EastHeartEndAt To DataVariables.EastHeartStartAt Step -1
            If DataVariables.EastHandDiscard(a) = "P" Then
                '*** Do nothing because the lowest play is a valid play as the lowest, non-played play
                '*** Not the last card that was played
            Else
                '*** Check for off-suit cards ***********
                If DataVariables.SortedEastHandValue(a) = 0 Then
                    If Not DataVariables.EastHandDiscard(a) = "P" Then
                        '*** Check to see if the joker can be played ***
                        If DataVariables.SortedEastHandJokerValue(a) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        ElseIf DataVariables.SortedEastHandJokerValue(a) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
                '********* Verify that the card will be played ******
                DataVariables.EastHandDiscard(a) = "P"
                '*** Record the last card played by the East Player in order to record who won the last card
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(a)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(a)

                '*** Also need to recorded the lowest play
                i = DataVariables.SortedEastHandValue(a)

                '*** Record the play ******
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(a), DataVariables.SortedEastHandValue(a))
                DataVariables.frmJ.EastCard.Image = (DataVariables.SortedEastHand(a))
                '******* Reduce the number of remaining suit available for the play ******
                DataVariables.EastTotalHeartCount = DataVariables.EastTotalHeartCount - 1
                ' Both heart counts drop by one for the same card and must stay in step.
                DataVariables.PlayEastRemainingHeartsCount = DataVariables.PlayEastRemainingHeartsCount - 1
                Exit For
            End If
        Next a
        ResetEastSuitRangeWithJokers("H")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Same steps for spades. Here "S" means spades when compared with PlayTrumpSuit and South when
    ''' compared with WinningBidder. The table image is also set before the play is recorded, not
    ''' after.
    ''' </summary>
    Public Sub EastSpadePlayLowestExcludingJokers()
        '******* Play the lowest ranking suit card excluding jokers first **********
        Dim szCardIsTrump As String = ""
        Dim i As Integer
        Dim x As Integer

        '******* If trump suit, play the ace as the higher rank of 2 aces *****
        If DataVariables.PlayTrumpSuit = "S" And (Not DataVariables.WinningBidder = "N" And Not _
           DataVariables.WinningBidder = "S") Then
            If DataVariables.EastSpadesAce = "Y" And Not DataVariables.PlayHandDirection = "U" Then
                x = 1
                EastPlayThisSpadeWithJokers(x, szCardIsTrump)
                ' As with clubs, leaving here skips the reset and the recording below.
                Exit Sub
            End If
        End If
        '*** Reset the number of low cards to play *****
        i = 0

        '****** Start with the lowest suit card and move right ********

        For a = DataVariables.EastSpadeEndAt To DataVariables.EastSpadeStartAt Step -1
            If DataVariables.EastHandDiscard(a) = "P" Then
                '*** Do nothing because the lowest play is a valid play as the lowest, non-played play
                '*** Not the last card that was played
            Else
                '*** Check for off-suit cards ***********
                If DataVariables.SortedEastHandValue(a) = 0 Then
                    If Not DataVariables.EastHandDiscard(a) = "P" Then
                        '*** Check to see if the joker can be played ***
                        If DataVariables.SortedEastHandJokerValue(a) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        ElseIf DataVariables.SortedEastHandJokerValue(a) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
                '********* Verify that the card will be played ******
                DataVariables.EastHandDiscard(a) = "P"
                '*** Record the last card played by the East Player in order to record who won the last card
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(a)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(a)

                '*** Also need to recorded the lowest play
                i = DataVariables.SortedEastHandValue(a)

                '*** Record the play ******
                DataVariables.frmJ.EastCard.Image = (DataVariables.SortedEastHand(a))
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(a), DataVariables.SortedEastHandValue(a))
                '******* Reduce the number of remaining suit available for the play ******
                DataVariables.EastTotalSpadeCount = DataVariables.EastTotalSpadeCount - 1
                ' Both spade counts drop by one for the same card and must stay in step.
                DataVariables.PlayEastRemainingSpadesCount = DataVariables.PlayEastRemainingSpadesCount - 1
                Exit For
            End If
        Next a
        ' This runs even when no spade was played, so the recording then reuses the last stored
        ' suit and value.
        ResetEastSuitRangeWithJokers("S")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

End Module
