' Picks and plays one card from a single suit of North's hand in the joker game: hearts through a
' descending scan, and clubs and diamonds through both an ascending and a descending scan. Each
' routine walks North's sorted hand between the suit's StartAt and EndAt indices in DataVariables,
' skips cards marked "P" in NorthHandDiscard, and uses a local Counter to pass over one unplayed
' card before taking the next. The chosen card is marked "P", stored in NorthCardSuitPlayed and
' NorthCardValuePlayed, logged through SharedCodewithJokers.RecordPlayedCardWithJokers, shown on
' frmJ.NorthCard, and the suit's two counts each drop by one. A value-0 card whose joker marker is
' 1 or 2 also sets the big or small joker flags before it is played. Every routine finishes with
' ResetNorthSuitRangeWithJokers for its suit and then RecordNorthResultsWithJokers with the stored
' suit and value.
Option Strict Off
Option Explicit On

Partial Module NorthWithJokers
	
    ''' <summary>
    ''' Scans hearts from NorthHeartEndAt down to NorthHeartStartAt and plays at most one card. The
    ''' PlayFirstOrSecond flag is read and cleared inside the scan rather than before it. If no card
    ''' gets played, the suit and value passed to RecordNorthResultsWithJokers are whatever those
    ''' fields held before the call.
    ''' </summary>
    Public Sub NorthHeartPlaySecondLowestWithJokers()
        Dim HeartPlayed As Integer
        Dim GetCounter As Integer
        Dim Counter As Integer
        Counter = 0
        ' Starts at the top of the heart range, so the first unplayed card reached is the one at
        ' the highest index.
        GetCounter = DataVariables.NorthHeartEndAt
        Do
            ' Cards already marked "P" fall straight through to the decrement, so they never touch
            ' Counter or the flags.
            If DataVariables.NorthHandDiscard(GetCounter) <> "P" Then
                ' With one heart left, the first unplayed card found is always played: a value-0
                ' joker card jumps to the play block, and any other card falls through to the
                ' checks below, where Counter is still 0 and so nothing skips it.
                If DataVariables.NorthTotalHeartCount = 1 Then 'NORTH ONLY HAS ONE HEART IN HER HAND AND THIS IS IT AVAILBLE TO PLAY
                    If DataVariables.SortedNorthHandValue(GetCounter) = 0 Then
                        If DataVariables.NorthHandDiscard(GetCounter) <> "P" Then
                            ' Joker marker 1 sets the big-joker flags and clears NorthBigJoker;
                            ' marker 2 does the same for the small joker.
                            If DataVariables.SortedNorthHandJokerValue(GetCounter) = 1 Then
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.NorthPlayedBigJoker = "Y"
                                DataVariables.NorthBigJoker = ""
                                GoTo PlayNorthHeartWithJokers
                            ElseIf DataVariables.SortedNorthHandJokerValue(GetCounter) = 2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.NorthPlayedSmallJoker = "Y"
                                DataVariables.NorthSmallJoker = ""
                                GoTo PlayNorthHeartWithJokers
                            End If
                        End If
                    End If
                ElseIf DataVariables.NorthTotalHeartCount = 1 Then 'IF NORTH ONLY HAS ONE CARD IN THIS SUIT AND IT HAS NOT BEEN PLAYED THEN NORTH MUST PLAY IT
                ElseIf (DataVariables.SortedNorthHandValue(DataVariables.NorthHeartStartAt) = 1 And DataVariables.NorthHandDiscard(DataVariables.NorthHeartStartAt) <> "P") Then 'AND THE LOWEST VALUED (SECOND LOWEST SHE HOLDS) AND NORTH HAS ONLY ONE HEART LEFT
                    ' When the lowest-index heart has value 1 and is unplayed, the flag is cleared
                    ' and no card is skipped, so the top unplayed heart is the one played.
                    DataVariables.PlayFirstOrSecond = ""
                ElseIf DataVariables.PlayFirstOrSecond = "F" Then
                    ' A pending "F" is consumed here, and this card is played at once instead of
                    ' being skipped.
                    DataVariables.PlayFirstOrSecond = ""
                Else
                    ' In the default case the first unplayed heart is passed over and Counter
                    ' becomes 1. For example, with positions 10 to 14 unplayed, five hearts and no
                    ' "F", position 14 is skipped and position 13 is then considered.
                    If Counter = 0 Then
                        Counter = Counter + 1
                        GoTo NextHeartIterationWithJokers
                    End If
                End If
                ' Runs for any card that was not skipped above, including the single-heart case,
                ' and sets the joker flags when a value-0 card carries a joker marker.
                If DataVariables.SortedNorthHandValue(GetCounter) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                    If DataVariables.NorthHandDiscard(GetCounter) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(GetCounter) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo PlayNorthHeartWithJokers
                        ElseIf DataVariables.SortedNorthHandJokerValue(GetCounter) = 2 Then
                            ' Unlike the big-joker branch there is no jump here, but the card
                            ' still reaches the play block because its value 0 cannot pass the
                            ' value-1 skip test below.
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                        End If
                    End If
                End If
                ' On the second candidate, a card of value 1 is also passed over while more than
                ' two hearts remain. In the example, if position 13 holds value 1, position 12 is
                ' played instead.
                If Counter = 1 And DataVariables.SortedNorthHandValue(GetCounter) = 1 And DataVariables.NorthTotalHeartCount > 2 Then
                    GoTo NextHeartIterationWithJokers
                End If
' Shared play block. Both the jump targets above and the normal fall-through arrive here with
' GetCounter pointing at the chosen card.
PlayNorthHeartWithJokers:
                ' Marking "P" keeps this card out of every later scan of North's hand.
                DataVariables.NorthHandDiscard(GetCounter) = "P"
                DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(GetCounter)
                DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(GetCounter)
                HeartPlayed = DataVariables.SortedNorthHandValue(GetCounter)
                ' Logs the card under seat "N" before the form image is updated and the suit
                ' counts are reduced.
                SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(GetCounter), DataVariables.SortedNorthHandValue(GetCounter))
                DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(GetCounter)
                ' NorthTotalHeartCount drives the single-heart and more-than-two tests on later
                ' calls, so it must drop together with PlayNorthRemainingHeartsCount.
                DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount - 1
                DataVariables.PlayNorthRemainingHeartsCount = DataVariables.PlayNorthRemainingHeartsCount - 1
                If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
                Else
                End If
                ' Leaves the loop right after the first play, so each call plays at most one
                ' heart.
                Exit Do
            End If
NextHeartIterationWithJokers:
            ' Moves down one index; the loop stops once GetCounter falls below NorthHeartStartAt.
            GetCounter = GetCounter - 1
        Loop While GetCounter >= DataVariables.NorthHeartStartAt
        ' Runs whether or not a heart was played, and always before the result is recorded.
        ResetNorthSuitRangeWithJokers("H")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Scans clubs upward from NorthClubStartAt and plays one card, normally the second unplayed
    ''' card in the range. Cards of value 0 or 1 met first are counted and skipped. If the whole
    ''' range is passed with nothing played, the lowest-index club is retried when it has value 0 or
    ''' 1 and is unplayed.
    ''' </summary>
    Public Sub NorthClubPlaySecondHighestWithJokers()
        Dim ClubPlayed As Integer
        Dim CardPos As Integer
        Dim Counter As Integer
        Counter = 0
        ' A pending "F" makes Counter start at 1, so the first unplayed club goes straight to
        ' LastCard and is played. The flag is cleared so it affects only this call.
        If DataVariables.PlayFirstOrSecond = "F" Then
            Counter = 1
            DataVariables.PlayFirstOrSecond = ""
        End If
        ' Ascending scan, so the lowest index in the club range is examined first.
        CardPos = DataVariables.NorthClubStartAt
        Do
            ' For an unplayed card: a lone club or Counter 1 sends it to LastCard, while a value-0
            ' or value-1 card raises Counter from 0 to 1 and is skipped. Example: positions 20 to
            ' 24 unplayed with values 0, 3, 5, 7, 9 and no "F"; position 20 is skipped and
            ' position 21 reaches LastCard.
            If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                If DataVariables.NorthTotalClubCount = 1 Then
                    GoTo LastCard
                ElseIf Counter = 1 Then
                    GoTo LastCard
                ElseIf DataVariables.SortedNorthHandValue(CardPos) = 0 Or DataVariables.SortedNorthHandValue(CardPos) = 1 Then
                    Counter = Counter + 1
                    GoTo NextClubIteration
                End If
            End If
            ' Played cards skip everything below and go straight to the increment.
            If DataVariables.NorthHandDiscard(CardPos) = "P" Then 'IF NORTH HAS ALREADY PLAYED THIS CARD THEN MOVE TO THE NEXT CARD
                GoTo NextClubIteration
            End If
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthCardWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo PlayNorthCardWithJokers
                    End If
                End If
            End If
            If DataVariables.NorthTotalClubCount = 1 Then
                If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'IF NORTH ONLY HAS ONE CARD IN THIS SUIT AND IT IS THE ACE AND IT HAS NOT BEEN PLAYED THEN PLAY IT
                    If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo PlayNorthCardWithJokers
                        ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                            GoTo PlayNorthCardWithJokers
                        End If
                    End If
                End If
            ElseIf Counter = 0 Then
                ' A first unplayed card of any other value is also skipped once. Values 3, 5 at
                ' positions 20 and 21 therefore likewise end with position 21 being played.
                Counter = Counter + 1
                GoTo NextClubIteration
            End If
LastCard:
            ' LastCard is the shared decision point for the chosen candidate and is also entered
            ' from the retry after the loop, with CardPos already set.
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthCardWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        ' No jump here, but a value-0 card cannot meet the value-1 condition
                        ' below, so it still reaches the play block.
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                    End If
                End If
            End If
            ' Once Counter is 1, a value-1 card is passed over while more than two clubs remain,
            ' and the scan moves to the next index.
            If Counter = 1 And DataVariables.SortedNorthHandValue(CardPos) = 1 And DataVariables.NorthTotalClubCount > 2 Then
                GoTo NextClubIteration
            End If
PlayNorthCardWithJokers:
            ' Marks the club as played and copies its suit and value into the shared fields that
            ' RecordNorthResultsWithJokers receives.
            DataVariables.NorthHandDiscard(CardPos) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(CardPos)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(CardPos)
            ClubPlayed = DataVariables.SortedNorthHandValue(CardPos)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(CardPos), DataVariables.SortedNorthHandValue(CardPos))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(CardPos)
            ' Both club counts drop by one; NorthTotalClubCount is the one tested by the
            ' single-card and more-than-two checks.
            DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
            DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
            If DataVariables.PlayTrumpSuit = "C" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "C") Then
            Else
            End If
            ' Jumps past the post-loop retry so that a played card is never followed by a second
            ' attempt.
            GoTo FinishNorthClubPlayWithJokers
NextClubIteration:
            ' Moves up one index; the loop ends once CardPos passes NorthClubEndAt.
            CardPos = CardPos + 1
        Loop While DataVariables.NorthClubEndAt >= CardPos
        ' Reached only when the scan played nothing, for example when the only unplayed club was
        ' the value-0 or value-1 card that was counted and skipped.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthClubStartAt) = 0 Or DataVariables.SortedNorthHandValue(DataVariables.NorthClubStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthClubStartAt) <> "P" Then
                ' Re-enters the loop body at LastCard with CardPos reset to the lowest club, so
                ' the play block and the loop test run from there.
                CardPos = DataVariables.NorthClubStartAt
                GoTo LastCard
            End If
        End If
FinishNorthClubPlayWithJokers:
        ' Reached from the play jump and from the end of the retry, so the range reset and the
        ' result record always follow in this order.
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Scans clubs downward from NorthClubEndAt and plays at most one card. With no "F" pending,
    ''' the first unplayed club is skipped and the next is played, unless a single club remains or
    ''' the lowest-index club is an unplayed value 1, in which case the first unplayed club is
    ''' taken.
    ''' </summary>
    Public Sub NorthClubPlaySecondLowestWithJokers()
        Dim ClubPlayed As Integer
        Dim CardPos As Integer
        Dim Counter As Integer
        Counter = 0
        ' With "F" pending Counter starts at 1, so no card is skipped on that basis, but the
        ' value-1 test below can still pass over one.
        If DataVariables.PlayFirstOrSecond = "F" Then
            Counter = 1
            DataVariables.PlayFirstOrSecond = ""
        End If
        ' Descending scan, so the highest index in the club range is examined first.
        CardPos = DataVariables.NorthClubEndAt
        Do
            ' Played cards go straight to the decrement without changing Counter.
            If DataVariables.NorthHandDiscard(CardPos) = "P" Then 'IF NORTH HAS ALREADY PLAYED THIS CARD THEN MOVE TO THE NEXT CARD
                GoTo NextLastClubIteration
            ElseIf DataVariables.NorthTotalClubCount = 1 Then 'IF NORTH ONLY HAS ONE CARD IN THIS SUIT AND IT IS THE ACE AND IT HAS NOT BEEN PLAYED THEN PLAY IT
                ' With one club left, a value-0 joker card jumps to play, and any other card falls
                ' through to the play block because Counter is still 0.
                If DataVariables.SortedNorthHandValue(CardPos) = 0 Then
                    If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo PlayNorthClubWithJokers
                        ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                            GoTo PlayNorthClubWithJokers
                        End If
                    End If
                End If
            ElseIf DataVariables.NorthTotalClubCount = 1 Then
            ElseIf DataVariables.SortedNorthHandValue(DataVariables.NorthClubStartAt) = 1 And DataVariables.NorthHandDiscard(DataVariables.NorthClubStartAt) <> "P" Then
            ElseIf Counter = 0 Then
                ' The default case skips the first unplayed club. Example: positions 30 to 33
                ' unplayed and no "F"; position 33 is skipped and position 32 is played unless the
                ' test below passes it over.
                Counter = Counter + 1
                GoTo NextLastClubIteration
            End If
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthClubWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo PlayNorthClubWithJokers
                    End If
                End If
            End If
            ' A value-1 card is passed over while Counter is 1 and more than two clubs remain, so
            ' the next lower index is tried.
            If Counter = 1 And DataVariables.SortedNorthHandValue(CardPos) = 1 And DataVariables.NorthTotalClubCount > 2 Then
                GoTo NextLastClubIteration
            End If
PlayNorthClubWithJokers:
            ' Marks the chosen club "P" and stores its suit and value for the record calls after
            ' the loop.
            DataVariables.NorthHandDiscard(CardPos) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(CardPos)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(CardPos)
            ClubPlayed = DataVariables.SortedNorthHandValue(CardPos)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(CardPos), DataVariables.SortedNorthHandValue(CardPos))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(CardPos)
            DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
            DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
            If DataVariables.PlayTrumpSuit = "C" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "C") Then
            Else
            End If
            ' Stops after the first play; otherwise the scan keeps stepping down.
            Exit Do
NextLastClubIteration:
            ' The loop ends once CardPos drops below NorthClubStartAt, leaving the stored suit and
            ' value unchanged if nothing was played.
            CardPos = CardPos - 1
        Loop While CardPos >= DataVariables.NorthClubStartAt
        ' Runs after the loop whether or not a club was played.
        ResetNorthSuitRangeWithJokers("C")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Mirrors the ascending club routine on the diamond range and counts: normally the second
    ''' unplayed diamond from NorthDiamondStartAt is played, and if nothing is played the
    ''' lowest-index diamond is retried when it has value 0 or 1 and is unplayed.
    ''' </summary>
    Public Sub NorthDiamondPlaySecondHighestWithJokers()
        Dim CardPos As Integer
        Dim DiamondPlayed As Integer
        Dim Counter As Integer
        Counter = 0
        ' A pending "F" sets Counter to 1 so the first unplayed diamond goes straight to LastCard,
        ' and the flag is cleared.
        If DataVariables.PlayFirstOrSecond = "F" Then
            Counter = 1
            DataVariables.PlayFirstOrSecond = ""
        End If
        ' Ascending scan, so the lowest index in the diamond range is examined first.
        CardPos = DataVariables.NorthDiamondStartAt
        Do
            ' A lone diamond or Counter 1 sends the card to LastCard; a first card of value 0 or 1
            ' raises Counter to 1 and is skipped.
            If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                If DataVariables.NorthTotalDiamondCount = 1 Then
                    GoTo LastCard
                ElseIf Counter = 1 Then
                    GoTo LastCard
                ElseIf DataVariables.SortedNorthHandValue(CardPos) = 0 Or DataVariables.SortedNorthHandValue(CardPos) = 1 Then
                    Counter = Counter + 1
                    GoTo NextDiamondIteration
                End If
            End If
            If DataVariables.NorthHandDiscard(CardPos) = "P" Then 'IF NORTH HAS ALREADY PLAYED THIS CARD THEN MOVE TO THE NEXT CARD
                GoTo NextDiamondIteration
            End If
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthCardWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo PlayNorthCardWithJokers
                    End If
                End If
            End If
            If DataVariables.NorthTotalDiamondCount = 1 Then
                If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'IF NORTH ONLY HAS ONE CARD IN THIS SUIT AND IT IS THE ACE AND IT HAS NOT BEEN PLAYED THEN PLAY IT
                    If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo PlayNorthCardWithJokers
                        ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                            GoTo PlayNorthCardWithJokers
                        End If
                    End If
                End If
            ElseIf Counter = 0 Then
                ' Any other first unplayed diamond is skipped once as well, so the next unplayed
                ' index becomes the candidate.
                Counter = Counter + 1
                GoTo NextDiamondIteration
            End If
LastCard:
            ' Shared decision point, also entered from the post-loop retry. Both joker markers
            ' jump to play here.
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthCardWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo PlayNorthCardWithJokers
                    End If
                End If
            End If
            ' With Counter 1, a value-1 diamond is passed over while more than two diamonds
            ' remain.
            If Counter = 1 And DataVariables.SortedNorthHandValue(CardPos) = 1 And DataVariables.NorthTotalDiamondCount > 2 Then
                GoTo NextDiamondIteration
            End If
PlayNorthCardWithJokers:
            DataVariables.NorthHandDiscard(CardPos) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(CardPos)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(CardPos)
            DiamondPlayed = DataVariables.SortedNorthHandValue(CardPos)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(CardPos), DataVariables.SortedNorthHandValue(CardPos))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(CardPos)
            DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1
            DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1
            If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
            Else
            End If
            GoTo FinishNorthDiamondPlayWithJokers
NextDiamondIteration:
            CardPos = CardPos + 1
        Loop While DataVariables.NorthDiamondEndAt >= CardPos
        ' Reached only when the scan played nothing; retries the lowest diamond through LastCard
        ' if it has value 0 or 1 and is unplayed.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthDiamondStartAt) = 0 Or DataVariables.SortedNorthHandValue(DataVariables.NorthDiamondStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthDiamondStartAt) <> "P" Then
                CardPos = DataVariables.NorthDiamondStartAt
                GoTo LastCard
            End If
        End If
' Reached after a play or after the retry; resets the diamond range and then records the stored
' result.
FinishNorthDiamondPlayWithJokers:
        ResetNorthSuitRangeWithJokers("D")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Mirrors the descending club routine on the diamond range: the first unplayed diamond from
    ''' NorthDiamondEndAt is normally skipped and the next one played.
    ''' </summary>
    Public Sub NorthDiamondPlaySecondLowestWithJokers()
        Dim CardPos As Integer
        Dim DiamondPlayed As Integer
        Dim Counter As Integer
        Counter = 0
        ' With "F" pending, Counter starts at 1 and the flag is cleared, so the first unplayed
        ' diamond is taken unless the value-1 test passes it over.
        If DataVariables.PlayFirstOrSecond = "F" Then
            Counter = 1
            DataVariables.PlayFirstOrSecond = ""
        End If
        ' Descending scan, so the highest index in the diamond range is examined first.
        CardPos = DataVariables.NorthDiamondEndAt
        Do
            ' Played diamonds go straight to the decrement. A single remaining diamond is always
            ' played, with the joker flags set first when it is a value-0 joker card.
            If DataVariables.NorthHandDiscard(CardPos) = "P" Then 'IF NORTH HAS ALREADY PLAYED THIS CARD THEN MOVE TO THE NEXT CARD
                GoTo NextLastDiamondIteration
            ElseIf DataVariables.NorthTotalDiamondCount = 1 Then 'IF NORTH ONLY HAS ONE CARD IN THIS SUIT AND IT IS THE ACE AND IT HAS NOT BEEN PLAYED THEN PLAY IT
                If DataVariables.SortedNorthHandValue(CardPos) = 0 Then
                    If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                        If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.NorthPlayedBigJoker = "Y"
                            DataVariables.NorthBigJoker = ""
                            GoTo PlayNorthDiamondWithJokers
                        ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.NorthPlayedSmallJoker = "Y"
                            DataVariables.NorthSmallJoker = ""
                            GoTo PlayNorthDiamondWithJokers
                        End If
                    End If
                End If
            ElseIf DataVariables.NorthTotalDiamondCount = 1 Then
            ElseIf DataVariables.SortedNorthHandValue(DataVariables.NorthDiamondStartAt) = 1 And DataVariables.NorthHandDiscard(DataVariables.NorthDiamondStartAt) <> "P" Then
            ElseIf Counter = 0 Then
                ' Default case: the first unplayed diamond is skipped and Counter becomes 1. This
                ' does not apply when the lowest-index diamond is an unplayed value 1.
                Counter = Counter + 1
                GoTo NextLastDiamondIteration
            End If
            If DataVariables.SortedNorthHandValue(CardPos) = 0 Then 'NORTH HAS AN ACE LEFT AND SHE HAS NO INTENTION OF LOSING IT SO PLAY THE ACE.
                If DataVariables.NorthHandDiscard(CardPos) <> "P" Then
                    If DataVariables.SortedNorthHandJokerValue(CardPos) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.NorthPlayedBigJoker = "Y"
                        DataVariables.NorthBigJoker = ""
                        GoTo PlayNorthDiamondWithJokers
                    ElseIf DataVariables.SortedNorthHandJokerValue(CardPos) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.NorthPlayedSmallJoker = "Y"
                        DataVariables.NorthSmallJoker = ""
                        GoTo PlayNorthDiamondWithJokers
                    End If
                End If
            End If
            ' A value-1 diamond is passed over while Counter is 1 and more than two diamonds
            ' remain.
            If Counter = 1 And DataVariables.SortedNorthHandValue(CardPos) = 1 And DataVariables.NorthTotalDiamondCount > 2 Then
                GoTo NextLastDiamondIteration
            End If
PlayNorthDiamondWithJokers:
            ' Marks the chosen diamond "P", stores its suit and value, logs it and shows it, then
            ' reduces both diamond counts.
            DataVariables.NorthHandDiscard(CardPos) = "P"
            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(CardPos)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(CardPos)
            DiamondPlayed = DataVariables.SortedNorthHandValue(CardPos)
            SharedCodewithJokers.RecordPlayedCardWithJokers("N", DataVariables.SortedNorthHandSuit(CardPos), DataVariables.SortedNorthHandValue(CardPos))
            DataVariables.frmJ.NorthCard.Image = DataVariables.SortedNorthHand(CardPos)
            DataVariables.NorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount - 1
            DataVariables.PlayNorthRemainingDiamondsCount = DataVariables.PlayNorthRemainingDiamondsCount - 1
            If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
            Else
            End If
            Exit Do
NextLastDiamondIteration:
            CardPos = CardPos - 1
        Loop While CardPos >= DataVariables.NorthDiamondStartAt
        ' Runs after the loop ends or after the exit following a play.
        ResetNorthSuitRangeWithJokers("D")
        RecordNorthResultsWithJokers(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)
    End Sub
End Module
