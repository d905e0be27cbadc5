' Picks and plays West's card in hearts, clubs or diamonds when West should play the second
' highest or second lowest card of that suit, in a deck with jokers. Each routine walks the suit's
' slice of the sorted hand, from its StartAt index to its EndAt index. WestHandDiscard "P" marks
' cards already played, and counter2 counts the candidates passed over. PlayFirstOrSecond "F"
' starts counter2 at 1 and is then cleared, so it affects a single call. A card of value 0 is
' treated as a joker: joker value 1 sets the big-joker flags and joker value 2 sets the
' small-joker flags before it is played. The chosen card is marked played, recorded, shown on
' frmJ.WestCard and taken off both suit counts, and each return goes through
' ResetWestSuitRangeWithJokers and RecordWestResultsWithJokers for that suit.
Partial Module WestWithJokers

    ''' <summary>
    ''' Scans upward from WestHeartStartAt, passes over the first candidate met and plays the next.
    ''' Example: hearts at indexes 5 to 8, none played, count 4, counter2 0, and index 5 has value
    ''' 1. Index 5 is skipped and counter2 becomes 1. Index 6 then goes to CheckJoker and is played,
    ''' because its value is neither 0 nor 1.
    ''' </summary>
    Public Sub WestHeartPlaySecondHighestWithJokers()
        Dim counter As Integer
        Dim counter2 As Integer = 0
        ' Starting counter2 at 1 means the first unplayed heart is not passed over. Clearing the
        ' flag keeps a later call from inheriting it.
        If PlayFirstOrSecond = "F" Then
            'already played at least one card
            counter2 = 1
            PlayFirstOrSecond = ""
        End If
        counter = WestHeartStartAt
LoopThru:
        If WestHandDiscard(counter) <> "P" Then
            ' With one heart left, or once one candidate has been skipped, the current card goes
            ' straight to CheckJoker to be played.
            If WestTotalHeartCount = 1 Then
                'last heart to play
                GoTo CheckJoker
            ElseIf counter2 = 1 Then
                'already played 2nd heart
                GoTo CheckJoker
            Else
                ' While counter2 is 0, each value 0 or 1 card adds one to it. Two such cards in a
                ' row leave counter2 at 2, so the next plain card fails both counter2 tests below
                ' and is played.
                If SortedWestHandValue(counter) = 0 Or SortedWestHandValue(counter) = 1 Then
                    'skip, we want to play the second highest heart on first go around
                    counter2 = counter2 + 1
                    GoTo EndLoop
                End If
            End If
        End If

        ' An unplayed card gets here only when more than one heart remains and counter2 is not 1.
        ' A played card just moves the scan on.
        If WestHandDiscard(counter) = "P" Then
            GoTo EndLoop
        ElseIf SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                    GoTo NextAction
                End If

            End If
        End If

        ' With more than one heart left and counter2 still 0, the current plain card is the first
        ' candidate. It is passed over, so the next unplayed heart is the one played.
        If WestTotalHeartCount = 1 Then
            If SortedWestHandValue(counter) = 0 Then
                If WestHandDiscard(counter) <> "P" Then
                    If SortedWestHandJokerValue(counter) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo NextAction
                    ElseIf SortedWestHandJokerValue(counter) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo NextAction
                    End If

                End If
            End If
        Else
            If counter2 = 0 Then
                'allready played one card but not the highest, play the 2nd highest card
                counter2 = counter2 + 1
                GoTo EndLoop
            End If
        End If

' A joker sets the shared played flag and West's own flag, and clears West's holding of it. A
' small joker falls through to the value-1 test, which cannot match a value-0 card, so it reaches
' NextAction as well.
CheckJoker:
        If SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If

            End If
        End If

        ' After one card has been skipped, a value-1 heart is still held back while more than two
        ' hearts remain, and the scan continues.
        If counter2 = 1 And SortedWestHandValue(counter) = 1 And WestTotalHeartCount > 2 Then
            GoTo EndLoop
        End If
NextAction:
        ' Marking the card P makes later scans skip it. The suit and value kept here are what the
        ' common exit passes to RecordWestResultsWithJokers.
        WestHandDiscard(counter) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(counter)
        WestCardValuePlayed = SortedWestHandValue(counter)
        RecordPlayedCardWithJokers("W", SortedWestHandSuit(counter), SortedWestHandValue(counter))
        frmJ.WestCard.Image = SortedWestHand(counter)
        ' Both heart counters drop by one, so the count tests in later calls see one fewer heart.
        PlayWestRemainingHeartsCount = PlayWestRemainingHeartsCount - 1
        WestTotalHeartCount = WestTotalHeartCount - 1
        If PlayTrumpSuit = "H" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H") Then
        End If

        GoTo commonReturn
EndLoop:
        counter = counter + 1
        ' Fallback when the scan passes WestHeartEndAt without a play. If the suit's first card is
        ' an unplayed value 0 or 1 card, control returns to CheckJoker with counter reset to that
        ' index.
        If WestHeartEndAt >= counter Then
            GoTo LoopThru
        End If
        If SortedWestHandValue(WestHeartStartAt) = 0 _
        Or SortedWestHandValue(WestHeartStartAt) = 1 Then
            If WestHandDiscard(WestHeartStartAt) <> "P" Then
                counter = WestHeartStartAt
                GoTo CheckJoker
            End If
        End If

commonReturn:
        ' The suit range is reset for hearts, and the result is recorded from the last suit and
        ' value stored.
        ResetWestSuitRangeWithJokers("H")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Uses the same rules as the highest routine but scans downward from WestHeartEndAt and has no
    ''' fallback after the scan. Example: hearts at 5 to 8, none played, count 4, counter2 0, and
    ''' index 5 is not value 1. Index 8 is skipped and counter2 becomes 1. Index 7 is then played
    ''' unless it has value 1.
    ''' </summary>
    Public Sub WestHeartPlaySecondLowestWithJokers()
        Dim counter As Integer
        Dim counter2 As Integer = 0
        If PlayFirstOrSecond = "F" Then
            'already played at least one card
            counter2 = 1
            PlayFirstOrSecond = ""
        End If
        counter = WestHeartEndAt
LoopThru:
        If WestHandDiscard(counter) = "P" Then
            'do nothing
        Else
            ' With a single heart left, the current card is played whatever it is, taking the
            ' joker path if its value is 0.
            If WestTotalHeartCount = 1 Then
                If SortedWestHandValue(counter) = 0 Then
                    If WestHandDiscard(counter) <> "P" Then
                        If SortedWestHandJokerValue(counter) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo NextAction
                        ElseIf SortedWestHandJokerValue(counter) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo NextAction
                        End If
                    End If
                End If
            Else
                ' The first test cannot match inside this Else. While the suit's first card is an
                ' unplayed value-1 card, counter2 stays 0 and the lowest unplayed heart is played
                ' rather than skipped. Otherwise the lowest unplayed heart is passed over once.
                If WestTotalHeartCount = 1 Then
                    'do nothing, last heart to play
                ElseIf SortedWestHandValue(WestHeartStartAt) = 1 And WestHandDiscard(WestHeartStartAt) <> "P" Then
                    'do nothing, should play the second highest card on opening round
                ElseIf counter2 = 0 Then
                    'do nothing, should play the second highest card on 2nd round
                    counter2 = counter2 + 1
                    GoTo EndLoop
                End If
            End If

            ' A value-0 card is a joker and is flagged before it is played. Any other card falls
            ' through to the value-1 hold-back test.
            If SortedWestHandValue(counter) = 0 Then
                If WestHandDiscard(counter) <> "P" Then
                    If SortedWestHandJokerValue(counter) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo NextAction
                    ElseIf SortedWestHandJokerValue(counter) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo NextAction
                    End If
                End If
            End If

            ' Once a card has been skipped, a value-1 heart is passed over while more than two
            ' hearts remain.
            If counter2 = 1 And SortedWestHandValue(counter) = 1 And WestTotalHeartCount > 2 Then
                GoTo EndLoop
            End If
NextAction:
            WestHandDiscard(counter) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(counter)
            WestCardValuePlayed = SortedWestHandValue(counter)
            RecordPlayedCardWithJokers("W", SortedWestHandSuit(counter), SortedWestHandValue(counter))
            frmJ.WestCard.Image = SortedWestHand(counter)
            WestTotalHeartCount = WestTotalHeartCount - 1
            PlayWestRemainingHeartsCount = PlayWestRemainingHeartsCount - 1
            If PlayTrumpSuit = "H" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "H") Then
            End If
            GoTo commonReturn
        End If
EndLoop:
        ' The scan moves toward WestHeartStartAt. When counter drops below it, no card was chosen
        ' and control reaches the common exit directly.
        counter = counter - 1
        If counter >= WestHeartStartAt Then
            GoTo LoopThru
        End If

commonReturn:
        ResetWestSuitRangeWithJokers("H")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

    'Club suit
    Public Sub WestClubPlaySecondHighestWithJokers()
        ' Same selection as the heart second-highest routine, applied to WestClubStartAt through
        ' WestClubEndAt and the club counters.
        Dim counter As Integer
        Dim counter2 As Integer = 0
        If PlayFirstOrSecond = "F" Then
            'already played at least one card
            counter2 = 1
            PlayFirstOrSecond = ""
        End If
        ' Starting at the front of the club range, the first candidate met is the one passed over.
        counter = WestClubStartAt
LoopThru:
        If WestHandDiscard(counter) <> "P" Then
            If WestTotalClubCount = 1 Then
                'last club to play
                GoTo CheckJoker
            ElseIf counter2 = 1 Then
                'already played 2nd club
                GoTo CheckJoker
            Else
                ' Each value 0 or 1 club skipped here adds one to counter2. A count of 1 sends the
                ' next unplayed club to CheckJoker.
                If SortedWestHandValue(counter) = 0 Or SortedWestHandValue(counter) = 1 Then
                    'skip, we want to play the second highest club on first go around
                    counter2 = counter2 + 1
                    GoTo EndLoop
                End If
            End If
        End If

        If WestHandDiscard(counter) = "P" Then
            GoTo EndLoop
        ElseIf SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                    GoTo NextAction
                End If
            End If
        End If

        If WestTotalClubCount = 1 Then
            If SortedWestHandValue(counter) = 0 Then
                If WestHandDiscard(counter) <> "P" Then
                    If SortedWestHandJokerValue(counter) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo NextAction
                    ElseIf SortedWestHandJokerValue(counter) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo NextAction
                    End If

                End If
            End If
        Else
            ' The first plain unplayed club met with counter2 at 0 is skipped, so the one after it
            ' is played.
            If counter2 = 0 Then
                'allready played one card but not the highest, play the 2nd highest card
                counter2 = counter2 + 1
                GoTo EndLoop
            End If
        End If

CheckJoker:
        If SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If

            End If
        End If

        ' With counter2 at 1, a value-1 club waits while more than two clubs remain.
        If counter2 = 1 And SortedWestHandValue(counter) = 1 And WestTotalClubCount > 2 Then
            GoTo EndLoop
        End If
NextAction:
        WestHandDiscard(counter) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(counter)
        WestCardValuePlayed = SortedWestHandValue(counter)
        RecordPlayedCardWithJokers("W", SortedWestHandSuit(counter), SortedWestHandValue(counter))
        frmJ.WestCard.Image = SortedWestHand(counter)
        ' Both club counters fall by one once the club is recorded and shown.
        PlayWestRemainingClubsCount = PlayWestRemainingClubsCount - 1
        WestTotalClubCount = WestTotalClubCount - 1
        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then
        End If

        GoTo commonReturn
EndLoop:
        counter = counter + 1
        If WestClubEndAt >= counter Then
            GoTo LoopThru
        End If
        ' If the scan ends without a play, an unplayed value 0 or 1 club at WestClubStartAt is
        ' tried again through CheckJoker.
        If SortedWestHandValue(WestClubStartAt) = 0 _
        Or SortedWestHandValue(WestClubStartAt) = 1 Then
            If WestHandDiscard(WestClubStartAt) <> "P" Then
                counter = WestClubStartAt
                GoTo CheckJoker
            End If
        End If

commonReturn:
        ResetWestSuitRangeWithJokers("C")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Downward club scan from WestClubEndAt: the lowest unplayed club is skipped once, unless
    ''' counter2 starts at 1 or the first club is an unplayed value-1 card.
    ''' </summary>
    Public Sub WestClubPlaySecondLowestWithJokers()
        Dim counter As Integer
        Dim counter2 As Integer = 0
        If PlayFirstOrSecond = "F" Then
            'already played at least one card
            counter2 = 1
            PlayFirstOrSecond = ""
        End If
        counter = WestClubEndAt
LoopThru:
        If WestHandDiscard(counter) = "P" Then
            'do nothing
        Else
            ' A lone remaining club is played directly, as a joker if its value is 0.
            If WestTotalClubCount = 1 Then
                If SortedWestHandValue(counter) = 0 Then
                    If WestHandDiscard(counter) <> "P" Then
                        If SortedWestHandJokerValue(counter) = 1 Then
                            BigJokerPlayed = "Y"
                            WestPlayedBigJoker = "Y"
                            WestBigJoker = ""
                            GoTo NextAction
                        ElseIf SortedWestHandJokerValue(counter) = 2 Then
                            SmallJokerPlayed = "Y"
                            WestPlayedSmallJoker = "Y"
                            WestSmallJoker = ""
                            GoTo NextAction
                        End If
                    End If
                End If
            Else
                ' Only the third branch skips a card. It does so while counter2 is 0, and raising
                ' counter2 to 1 means the next unplayed club is considered for play.
                If WestTotalClubCount = 1 Then
                    'do nothing, last club to play
                ElseIf SortedWestHandValue(WestClubStartAt) = 1 And WestHandDiscard(WestClubStartAt) <> "P" Then
                    'do nothing, should play the second highest card on opening round
                ElseIf counter2 = 0 Then
                    'do nothing, should play the second highest card on 2nd round
                    counter2 = counter2 + 1
                    GoTo EndLoop
                End If
            End If

            ' A small joker sets its flags and then falls through. Its value 0 fails the value-1
            ' test, so it is still played.
            If SortedWestHandValue(counter) = 0 Then
                If WestHandDiscard(counter) <> "P" Then
                    If SortedWestHandJokerValue(counter) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo NextAction
                    ElseIf SortedWestHandJokerValue(counter) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                    End If
                End If
            End If

            ' A value-1 club is held back after a skip while more than two clubs remain.
            If counter2 = 1 And SortedWestHandValue(counter) = 1 And WestTotalClubCount > 2 Then
                GoTo EndLoop
            End If

NextAction:
            WestHandDiscard(counter) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(counter)
            WestCardValuePlayed = SortedWestHandValue(counter)
            RecordPlayedCardWithJokers("W", SortedWestHandSuit(counter), SortedWestHandValue(counter))
            frmJ.WestCard.Image = SortedWestHand(counter)
            WestTotalClubCount = WestTotalClubCount - 1
            PlayWestRemainingClubsCount = PlayWestRemainingClubsCount - 1
            If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then
            End If

            GoTo commonReturn
        End If
EndLoop:
        ' Stepping below WestClubStartAt ends the scan with no club chosen.
        counter = counter - 1
        If counter >= WestClubStartAt Then
            GoTo LoopThru
        End If

commonReturn:
        ResetWestSuitRangeWithJokers("C")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub


    ''' <summary>
    ''' Same selection as the heart second-highest routine, over WestDiamondStartAt through
    ''' WestDiamondEndAt and the diamond counters.
    ''' </summary>
    Public Sub WestDiamondPlaySecondHighestWithJokers()
        Dim counter As Integer
        Dim counter2 As Integer = 0
        If PlayFirstOrSecond = "F" Then
            'already played at least one card
            counter2 = 1
            PlayFirstOrSecond = ""
        End If
        ' Scanning from the start of the diamond range means the first unplayed candidate is the
        ' one passed over.
        counter = WestDiamondStartAt
LoopThru:
        If WestHandDiscard(counter) <> "P" Then
            If WestTotalDiamondCount = 1 Then
                'last diamond to play
                GoTo CheckJoker
            ElseIf counter2 = 1 Then
                'already played 2nd diamond
                GoTo CheckJoker
            Else
                ' Value 0 or 1 diamonds add to counter2 when skipped. A second such skip leaves
                ' counter2 at 2, so the next plain diamond is played.
                If SortedWestHandValue(counter) = 0 Or SortedWestHandValue(counter) = 1 Then
                    'skip, we want to play the second highest diamond on first go around
                    counter2 = counter2 + 1
                    GoTo EndLoop
                End If
            End If
        End If

        If WestHandDiscard(counter) = "P" Then
            GoTo EndLoop
        ElseIf SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                    GoTo NextAction
                End If
            End If
        End If

        If WestTotalDiamondCount = 1 Then
            If SortedWestHandValue(counter) = 0 Then
                If WestHandDiscard(counter) <> "P" Then
                    If SortedWestHandJokerValue(counter) = 1 Then
                        BigJokerPlayed = "Y"
                        WestPlayedBigJoker = "Y"
                        WestBigJoker = ""
                        GoTo NextAction
                    ElseIf SortedWestHandJokerValue(counter) = 2 Then
                        SmallJokerPlayed = "Y"
                        WestPlayedSmallJoker = "Y"
                        WestSmallJoker = ""
                        GoTo NextAction
                    End If
                End If

            End If
        Else
            ' With counter2 still 0, this plain diamond is the first candidate and is skipped.
            If counter2 = 0 Then
                'allready played one card but not the highest, play the 2nd highest card
                counter2 = counter2 + 1
                GoTo EndLoop
            End If
        End If

CheckJoker:
        If SortedWestHandValue(counter) = 0 Then
            If WestHandDiscard(counter) <> "P" Then
                If SortedWestHandJokerValue(counter) = 1 Then
                    BigJokerPlayed = "Y"
                    WestPlayedBigJoker = "Y"
                    WestBigJoker = ""
                    GoTo NextAction
                ElseIf SortedWestHandJokerValue(counter) = 2 Then
                    SmallJokerPlayed = "Y"
                    WestPlayedSmallJoker = "Y"
                    WestSmallJoker = ""
                End If

            End If
        End If

        ' After one skip, a value-1 diamond is kept back while more than two diamonds remain.
        If counter2 = 1 And SortedWestHandValue(counter) = 1 And WestTotalDiamondCount > 2 Then
            GoTo EndLoop
        End If
NextAction:
        WestHandDiscard(counter) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(counter)
        WestCardValuePlayed = SortedWestHandValue(counter)
        RecordPlayedCardWithJokers("W", SortedWestHandSuit(counter), SortedWestHandValue(counter))
        frmJ.WestCard.Image = SortedWestHand(counter)
        ' Both diamond counters drop by one after the card is recorded and shown.
        PlayWestRemainingDiamondsCount = PlayWestRemainingDiamondsCount - 1
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then
        End If

        GoTo commonReturn
EndLoop:
        counter = counter + 1
        If WestDiamondEndAt >= counter Then
            GoTo LoopThru
        End If
        ' When no diamond was played in range, an unplayed value 0 or 1 card at WestDiamondStartAt
        ' goes back through CheckJoker.
        If SortedWestHandValue(WestDiamondStartAt) = 0 _
        Or SortedWestHandValue(WestDiamondStartAt) = 1 Then
            If WestHandDiscard(WestDiamondStartAt) <> "P" Then
                counter = WestDiamondStartAt
                GoTo CheckJoker
            End If
        End If
commonReturn:
        ' The diamond range is reset and West's result is recorded from the stored suit and value.
        ResetWestSuitRangeWithJokers("D")
        RecordWestResultsWithJokers(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub

End Module
