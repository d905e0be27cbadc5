' Chooses and plays one heart or one club for East in the current trick, working over East's
' sorted hand between the suit's start and end indices and skipping any card whose EastHandDiscard
' entry is "P". A PlayHandDirection of "U" takes a downward scan that plays the first unplayed
' card not above WinningCardValue, or, on a second pass, any unplayed card. Every other direction
' tries to beat WinningCardValue, treating value 1 as beating anything above 1, or discards a low
' card when another suit has trumped. A chosen card goes through a play block that marks it "P",
' writes the shared played-card fields, calls RecordPlayedCard, shows the card image, decrements
' the suit counters and may call ResetEastTrumpRange. It then calls ResetEastSuitRange and
' RecordEastResults; the paths that find no card exit before those calls.
Partial Module East
    ''' <summary>
    ''' Scans East's hearts from EastHeartStartAt to EastHeartEndAt and plays at most one of them.
    ''' The two index variables use -1 for "not found", and later steps compare them against each
    ''' other, so -1 must remain the sentinel.
    ''' </summary>
    Public Sub EastHeartsBeatTheFallenCard()
        Dim EastHighHeartBeatsTheFallenCard As Integer = -1
        Dim EastLowestHeartCanBeatTheFallenCard As Integer = -1
        Dim EastTrumpCardElementCounter As Integer
        Dim EastPlayHandValue As Integer ' Unused Variable
        Dim UnPlayedBetterHeartToPlayForEast As String = ""
        ' Set only when a non-ace heart beats the trick, so it stays 0 when the high candidate is
        ' a value-1 card; the rule at 61 depends on that 0.
        Dim RecordHighestHeartInEast As Integer
        Dim EastLowestHeartCardValue As Integer
        ' Direction "U" uses its own downward scan and never reaches the beat-the-card logic.
        If DataVariables.PlayHandDirection = "U" Then GoTo LookForHeartToPlayUf
        ' If hearts are not trump and the trick was trumped, no heart can win it, so go straight
        ' to discarding; the high index is still -1 there, so the lowest-index unplayed heart is
        ' played.
        If DataVariables.PlayTrumpSuit <> "H" Then
            If DataVariables.WasTrumped = "Y" Then GoTo LookForLowestHeartToPlay
        End If
        ' Main ascending scan; the shuffle section at 93 jumps back into it as well.
        EastTrumpCardElementCounter = DataVariables.EastHeartStartAt
BeginLookingForPlayableCardForEastDf:
        'To Play The Ace In Your Hand
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then
            ' A value-1 heart becomes the high candidate only; it does not set the lowest index or
            ' RecordHighestHeartInEast.
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) = 1 Then
                EastHighHeartBeatsTheFallenCard = EastTrumpCardElementCounter
                GoTo ConsiderNextEastTrumpCardDf
            End If
        End If
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardDf
        ' A heart beats the trick if its value is above WinningCardValue, or if its value is below
        ' 2 while the winning value is above 1.
        If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) > DataVariables.WinningCardValue Or (DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) < 2 And DataVariables.WinningCardValue > 1) Then
            ' Only the first beating card sets the high candidate, unless an ace already did.
            If EastHighHeartBeatsTheFallenCard = -1 Then
                EastHighHeartBeatsTheFallenCard = EastTrumpCardElementCounter
                RecordHighestHeartInEast = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
            End If
            ' Overwritten on every beating card, so it holds the last beater found before the scan
            ' stops.
            EastLowestHeartCanBeatTheFallenCard = EastTrumpCardElementCounter
            EastLowestHeartCardValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
            ' Early stop: with winning value 9 and hearts 1, 5, 10, 12 at indices 20 to 23, index
            ' 20 sets high, index 22 sets lowest (value 10 > 9 > 1) and jumps, so index 23 is
            ' never examined.
            If EastLowestHeartCardValue > DataVariables.WinningCardValue Then
                If DataVariables.WinningCardValue > 1 Then GoTo Playbigheartcard
            End If
        Else
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) > DataVariables.WinningCardValue Then
                If EastLowestHeartCanBeatTheFallenCard <= EastHighHeartBeatsTheFallenCard Then
                    EastTrumpCardElementCounter = EastHighHeartBeatsTheFallenCard
                Else
                    EastTrumpCardElementCounter = EastLowestHeartCanBeatTheFallenCard
                End If
            End If
        End If
' Also the target of the jump at 148, which resumes this ascending scan from the trumped-discard
' scan.
ConsiderNextEastTrumpCardDf:
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastHeartEndAt Then GoTo BeginLookingForPlayableCardForEastDf
        'Play The Biggest Heart Card I Have To Beat The Fallen Card Or Your Highest
        'Card To Save Smaller Cards
Playbigheartcard:
        ' Only a value-1 heart was found, so play it.
        If EastLowestHeartCanBeatTheFallenCard = -1 Then
            If EastHighHeartBeatsTheFallenCard <> -1 Then
                EastTrumpCardElementCounter = EastHighHeartBeatsTheFallenCard
                GoTo PlayHighHeartEastDf
            End If
        End If
        ' With PlayLead "S", play the last beater recorded.
        If EastLowestHeartCanBeatTheFallenCard <> -1 _
        And DataVariables.PlayLead = "S" Then
            EastTrumpCardElementCounter = EastLowestHeartCanBeatTheFallenCard
            GoTo PlayHighHeartEastDf
        End If
        ' This rule fires only when no early stop happened, which needs a winning value of 1 or
        ' less. Example: winning value 1 and hearts 3, 7, 11 at indices 4 to 6 give high 4 (value
        ' 3) and lowest 6 (value 11); 3 < 11, so index 4 is played.
        If EastHighHeartBeatsTheFallenCard <= EastLowestHeartCanBeatTheFallenCard _
        And RecordHighestHeartInEast < EastLowestHeartCardValue _
        And RecordHighestHeartInEast <> 0 Then
            EastTrumpCardElementCounter = EastHighHeartBeatsTheFallenCard
            GoTo PlayHighHeartEastDf
        End If
        ' Otherwise play the last beater recorded, e.g. index 22 in the example at 32.
        If EastLowestHeartCanBeatTheFallenCard > -1 Then
            EastTrumpCardElementCounter = EastLowestHeartCanBeatTheFallenCard
            GoTo PlayHighHeartEastDf
        End If
        'OK  No Bigger Cards Will Have To Continue
LookForLowestHeartToPlay:
        'To Remove Small Cards Not Any Big Cards
        'Lets Play Any Lower Heart You Have To Drop You
        'Loser Card In The Correct Suit
        If EastHighHeartBeatsTheFallenCard = -1 Then
            ' Nothing could beat the trick and no ace was seen, so play the first unplayed heart
            ' from the start index.
            EastTrumpCardElementCounter = DataVariables.EastHeartStartAt
            Do While DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
                EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
                If EastTrumpCardElementCounter > DataVariables.EastHeartEndAt Then Exit Do
            Loop
            GoTo PlayHighHeartEastDf
        End If
        ' A candidate exists but was not played above, so walk down from the top index and play
        ' the first unplayed heart.
        EastTrumpCardElementCounter = DataVariables.EastHeartEndAt
PlayBiggestHeartEastDf:
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then GoTo PlayHighHeartEastDf
        EastTrumpCardElementCounter = EastTrumpCardElementCounter - 1
        If EastTrumpCardElementCounter >= DataVariables.EastHeartStartAt Then GoTo PlayBiggestHeartEastDf
        'Should The Partner Try To Save His Heart
        If DataVariables.PlayTrumpSuit <> "H" Then
            ' All hearts walked are played. When trumped in another suit, switch to the scan that
            ' keeps aces back.
            If DataVariables.WasTrumped = "Y" Then GoTo LookForHeartCardBeatableCardEmpDf
        End If
        ' If the start card is unplayed, play it. Otherwise resume the main scan from the next
        ' index.
        EastTrumpCardElementCounter = DataVariables.EastHeartStartAt
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then GoTo PlayHighHeartEastDf
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastHeartEndAt Then GoTo BeginLookingForPlayableCardForEastDf
        ' Leaving here skips FinishedPlayingEast, so neither ResetEastSuitRange nor
        ' RecordEastResults runs for this call.
        Exit Sub
LookForHeartToPlayUf:
        ' Downward pass from the top heart index; the same label restarts the second pass.
        EastTrumpCardElementCounter = DataVariables.EastHeartEndAt
ConsiderEastTrumpCardUf:
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardUf
        ' On the second pass, any unplayed heart is accepted.
        If UnPlayedBetterHeartToPlayForEast = "Y" Then GoTo PlayTopTrumpCardUf
        ' First pass: take the first unplayed heart from the top whose value does not exceed the
        ' winning value. Example: winning 8 with unplayed values 12, 9, 6 from the top skips 12
        ' and 9 and plays 6.
        If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) <= DataVariables.WinningCardValue Then GoTo PlayTopTrumpCardUf
ConsiderNextEastTrumpCardUf:
        EastLowestHeartCanBeatTheFallenCard = EastTrumpCardElementCounter
        EastTrumpCardElementCounter = EastTrumpCardElementCounter - 1
        If EastTrumpCardElementCounter >= DataVariables.EastHeartStartAt Then GoTo ConsiderEastTrumpCardUf
        'No Other Hearts To Play Look For Better Hearts
        If UnPlayedBetterHeartToPlayForEast = "Y" Then Exit Sub
        ' Setting the flag makes the rescan play the highest-index unplayed heart.
        UnPlayedBetterHeartToPlayForEast = "Y"
        GoTo LookForHeartToPlayUf
PlayTopTrumpCardUf:
        ' Marking the card "P" first keeps every later scan from choosing it again.
        DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        EastPlayHandValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        ' Logs the play for seat "E" with the card's own suit and value.
        Call RecordPlayedCard("E", DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter), DataVariables.SortedEastHandValue(EastTrumpCardElementCounter))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(EastTrumpCardElementCounter)
        ' Both heart counters drop by one for the card just played.
        DataVariables.EastTotalHeartCount = DataVariables.EastTotalHeartCount - 1
        DataVariables.PlayEastRemainingHeartsCount = DataVariables.PlayEastRemainingHeartsCount - 1
        ' Recompute East's trump range when hearts are trump, or when East's selected trump is "N"
        ' and the held selection is "H".
        If DataVariables.PlayTrumpSuit = "H" _
        Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "H") Then
            Call ResetEastTrumpRange()
        End If
        GoTo FinishedPlayingEast
' Same steps as the block at 112. Any change to how a card is played must be made in both blocks.
PlayHighHeartEastDf:
        'A CARD WILL HAVE TO BE DROPPED
        DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        EastPlayHandValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        Call RecordPlayedCard("E", DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter), DataVariables.SortedEastHandValue(EastTrumpCardElementCounter))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(EastTrumpCardElementCounter)
        DataVariables.EastTotalHeartCount = DataVariables.EastTotalHeartCount - 1
        DataVariables.PlayEastRemainingHeartsCount = DataVariables.PlayEastRemainingHeartsCount - 1
        If DataVariables.PlayTrumpSuit = "H" _
        Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "H") Then
            Call ResetEastTrumpRange()
        End If
        GoTo FinishedPlayingEast
LookForHeartCardBeatableCardEmpDf:
        ' Trumped-in-another-suit scan: skip unplayed value-1 hearts to keep them, and play the
        ' first unplayed heart of any other value.
        EastTrumpCardElementCounter = DataVariables.EastHeartStartAt
NextAvailableHeartCardBeatableCardEmpDf:
        'To Play The Ace In Your Hand
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) = 1 Then GoTo NextHeartCardBeatableCardEmpDf
        End If
        ' A played card sends control into the main loop's increment, so the rest of the range is
        ' judged by the beat rules, not this one.
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardDf
        GoTo PlayHighHeartEastDf
NextHeartCardBeatableCardEmpDf:
        EastLowestHeartCanBeatTheFallenCard = EastTrumpCardElementCounter
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastHeartEndAt Then GoTo NextAvailableHeartCardBeatableCardEmpDf
        ' Every unplayed heart in the range had value 1, so play the one at the start index if it
        ' is still unplayed.
        If DataVariables.SortedEastHandValue(DataVariables.EastHeartStartAt) = 1 Then
            If DataVariables.EastHandDiscard(DataVariables.EastHeartStartAt) <> "P" Then
                EastTrumpCardElementCounter = DataVariables.EastHeartStartAt
                GoTo PlayHighHeartEastDf
            End If
        End If
FinishedPlayingEast:
        ' Runs after either play block, and also when the check at 154 plays nothing. It resets
        ' the heart range and then reports the stored suit and value.
        Call ResetEastSuitRange("H")
        Call RecordEastResults(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same decision flow as the heart routine, over EastClubStartAt to EastClubEndAt, using the
    ''' club counters and trump letter "C".
    ''' </summary>
    Public Sub EastClubsBeatTheFallenCard()
        Dim EastHighClubBeatsTheFallenCard As Integer = -1
        Dim EastLowestClubCanBeatTheFallenCard As Integer = -1
        Dim EastTrumpCardElementCounter As Integer
        Dim EastPlayHandValue As Integer ' Unused Variable
        Dim UnPlayedBetterClubToPlayForEast As String = ""
        Dim RecordHighestClubInEast As Integer
        Dim EastLowestClubCardValue As Integer
        ' Direction "U" goes to the downward club scan.
        If DataVariables.PlayHandDirection = "U" Then GoTo LookForClubToPlayUc
        If DataVariables.PlayTrumpSuit <> "C" Then
            ' If clubs are not trump and the trick was trumped, discard the lowest-index unplayed
            ' club.
            If DataVariables.WasTrumped = "Y" Then GoTo LookForLowestClubToPlay
        End If
        ' Ascending scan; the code at 255 re-enters it.
        EastTrumpCardElementCounter = DataVariables.EastClubStartAt
BeginLookingForPlayableCardForEastDf:
        'To Play The Ace In Your Hand
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then
            ' A value-1 club becomes the high candidate only; RecordHighestClubInEast stays
            ' untouched.
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) = 1 Then
                EastHighClubBeatsTheFallenCard = EastTrumpCardElementCounter
                GoTo ConsiderNextEastTrumpCardDf
            End If
        End If
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardDf
        ' Beat test: value above WinningCardValue, or value below 2 while the winning value is
        ' above 1.
        If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) > DataVariables.WinningCardValue Or (DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) < 2 And DataVariables.WinningCardValue > 1) Then
            If EastHighClubBeatsTheFallenCard = -1 Then
                EastHighClubBeatsTheFallenCard = EastTrumpCardElementCounter
                RecordHighestClubInEast = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
            End If
            ' Holds the index of the last beating club seen before the scan stops.
            EastLowestClubCanBeatTheFallenCard = EastTrumpCardElementCounter
            EastLowestClubCardValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
            ' The first non-ace club above a winning value of 2 or more ends the scan at once.
            If EastLowestClubCardValue > DataVariables.WinningCardValue Then
                If DataVariables.WinningCardValue > 1 Then GoTo Playbigclubcard
            End If
        Else
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) > DataVariables.WinningCardValue Then
                If EastLowestClubCanBeatTheFallenCard <= EastHighClubBeatsTheFallenCard Then
                    EastTrumpCardElementCounter = EastHighClubBeatsTheFallenCard
                Else
                    EastTrumpCardElementCounter = EastLowestClubCanBeatTheFallenCard
                End If
                GoTo PlayHighClubEastDf
            End If
        End If
ConsiderNextEastTrumpCardDf:
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastClubEndAt Then GoTo BeginLookingForPlayableCardForEastDf
        'Play The Biggest Club Card I Have To Beat The Fallen Card Or Your Highest
        'Card To Save Smaller Cards
Playbigclubcard:
        ' No beater was recorded, only an ace, so play that ace.
        If EastLowestClubCanBeatTheFallenCard = -1 Then
            If EastHighClubBeatsTheFallenCard <> -1 Then
                EastTrumpCardElementCounter = EastHighClubBeatsTheFallenCard
                GoTo PlayHighClubEastDf
            End If
        End If
        ' With PlayLead "S", play the last recorded beater.
        If EastLowestClubCanBeatTheFallenCard <> -1 _
        And DataVariables.PlayLead = "S" Then
            EastTrumpCardElementCounter = EastLowestClubCanBeatTheFallenCard
            GoTo PlayHighClubEastDf
        End If
        ' Fires only after a full scan, when the first beater's value is nonzero and below the
        ' last beater's value. In that case the first beater is played.
        If EastHighClubBeatsTheFallenCard <= EastLowestClubCanBeatTheFallenCard _
        And RecordHighestClubInEast < EastLowestClubCardValue _
        And RecordHighestClubInEast <> 0 Then
            EastTrumpCardElementCounter = EastHighClubBeatsTheFallenCard
            GoTo PlayHighClubEastDf
        End If
        ' Fallback: play the last recorded beater.
        If EastLowestClubCanBeatTheFallenCard > -1 Then
            EastTrumpCardElementCounter = EastLowestClubCanBeatTheFallenCard
            GoTo PlayHighClubEastDf
        End If
        'OK...No Bigger Cards Will Have To Continue
LookForLowestClubToPlay:
        'To Remove Small Cards Not Any Big Cards
        'Lets Play Any Lower Club You Have To Drop You
        'Loser Card In The Correct Suit
        If EastHighClubBeatsTheFallenCard = -1 Then
            ' No candidate, so play the first unplayed club from the start index.
            EastTrumpCardElementCounter = DataVariables.EastClubStartAt
            Do While DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
                EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
                If EastTrumpCardElementCounter > DataVariables.EastClubEndAt Then Exit Do
            Loop
            GoTo PlayHighClubEastDf
        End If
        ' Walk down from the top club index and play the first unplayed one.
        EastTrumpCardElementCounter = DataVariables.EastClubEndAt
PlayBiggestClubEastDf:
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then GoTo PlayHighClubEastDf
        EastTrumpCardElementCounter = EastTrumpCardElementCounter - 1
        If EastTrumpCardElementCounter >= DataVariables.EastClubStartAt Then GoTo PlayBiggestClubEastDf
        'Should The Partner Try To Save His Club
        If DataVariables.PlayTrumpSuit <> "C" Then
            ' Nothing unplayed was found and clubs were trumped, so go to the scan that keeps aces
            ' back.
            If DataVariables.WasTrumped = "Y" Then GoTo LookForClubCardBeatableCardEmpDf
        End If
        ' Try the start club; otherwise resume the ascending scan from the next index.
        EastTrumpCardElementCounter = DataVariables.EastClubStartAt
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then GoTo PlayHighClubEastDf
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastClubEndAt Then GoTo BeginLookingForPlayableCardForEastDf
        ' No club was found; result recording is skipped.
        Exit Sub
LookForClubToPlayUc:
        ' The "U" scan from the top club index is restarted for the second pass.
        EastTrumpCardElementCounter = DataVariables.EastClubEndAt
ConsiderEastTrumpCardUc:
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardUc
        ' On the second pass, any unplayed club is taken.
        If UnPlayedBetterClubToPlayForEast = "Y" Then GoTo PlayTopTrumpCardUc
        ' First pass: the first unplayed club from the top whose value is not above the winning
        ' value.
        If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) <= DataVariables.WinningCardValue Then GoTo PlayTopTrumpCardUc
ConsiderNextEastTrumpCardUc:
        EastLowestClubCanBeatTheFallenCard = EastTrumpCardElementCounter
        EastTrumpCardElementCounter = EastTrumpCardElementCounter - 1
        If EastTrumpCardElementCounter >= DataVariables.EastClubStartAt Then GoTo ConsiderEastTrumpCardUc
        'No Other Clubs To Play Look For Better Clubs
        If UnPlayedBetterClubToPlayForEast = "Y" Then Exit Sub
        ' Second pass plays the highest-index unplayed club.
        UnPlayedBetterClubToPlayForEast = "Y"
        GoTo LookForClubToPlayUc
PlayTopTrumpCardUc:
        ' Mark the club played before recording it, so no later scan picks it.
        DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        EastPlayHandValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        Call RecordPlayedCard("E", DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter), DataVariables.SortedEastHandValue(EastTrumpCardElementCounter))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(EastTrumpCardElementCounter)
        ' Both club counters decrement for the played card.
        DataVariables.EastTotalClubCount = DataVariables.EastTotalClubCount - 1
        DataVariables.PlayEastRemainingClubsCount = DataVariables.PlayEastRemainingClubsCount - 1
        ' Reset the trump range when clubs are trump, or when East's selected trump is "N" and the
        ' held selection is "C".
        If DataVariables.PlayTrumpSuit = "C" _
        Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "C") Then
            Call ResetEastTrumpRange()
        End If
        GoTo FinishedPlayingEast
PlayHighClubEastDf:
        'A CARD WILL HAVE TO BE DROPPED
        DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P"
        ' Same steps as the block at 274. Keep the two blocks in step.
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        EastPlayHandValue = DataVariables.SortedEastHandValue(EastTrumpCardElementCounter)
        Call RecordPlayedCard("E", DataVariables.SortedEastHandSuit(EastTrumpCardElementCounter), DataVariables.SortedEastHandValue(EastTrumpCardElementCounter))
        frmPlayTable.EastCard.Image = DataVariables.SortedEastHand(EastTrumpCardElementCounter)
        DataVariables.EastTotalClubCount = DataVariables.EastTotalClubCount - 1
        DataVariables.PlayEastRemainingClubsCount = DataVariables.PlayEastRemainingClubsCount - 1
        If DataVariables.PlayTrumpSuit = "C" _
        Or (DataVariables.SelectedEastTrumpSuit = "N" And DataVariables.HoldSelectedEastTrumpSuit = "C") Then
            Call ResetEastTrumpRange()
        End If
        GoTo FinishedPlayingEast
LookForClubCardBeatableCardEmpDf:
        ' Keeps unplayed value-1 clubs back and plays the first unplayed club of another value.
        EastTrumpCardElementCounter = DataVariables.EastClubStartAt
NextAvailableClubCardBeatableCardEmpDf:
        'To Play The Ace In Your Hand
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) <> "P" Then
            If DataVariables.SortedEastHandValue(EastTrumpCardElementCounter) = 1 Then GoTo NextClubCardBeatableCardEmpDf
        End If
        ' A played club hands control to the main ascending scan's increment.
        If DataVariables.EastHandDiscard(EastTrumpCardElementCounter) = "P" Then GoTo ConsiderNextEastTrumpCardDf
        GoTo PlayHighClubEastDf
NextClubCardBeatableCardEmpDf:
        EastLowestClubCanBeatTheFallenCard = EastTrumpCardElementCounter
        EastTrumpCardElementCounter = EastTrumpCardElementCounter + 1
        If EastTrumpCardElementCounter <= DataVariables.EastClubEndAt Then GoTo NextAvailableClubCardBeatableCardEmpDf
        ' Only aces remain unplayed, so play the one at the start index if possible.
        If DataVariables.SortedEastHandValue(DataVariables.EastClubStartAt) = 1 Then
            If DataVariables.EastHandDiscard(DataVariables.EastClubStartAt) <> "P" Then
                EastTrumpCardElementCounter = DataVariables.EastClubStartAt
                GoTo PlayHighClubEastDf
            End If
        End If
FinishedPlayingEast:
        ' Resets the club range, then reports East's played suit and value.
        Call ResetEastSuitRange("C")
        Call RecordEastResults(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub
End Module
