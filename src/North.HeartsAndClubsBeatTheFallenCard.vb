Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop

Partial Module North

    ''' <summary>
    ''' Plays North's heart against the card valued WinningCardValue, using only NorthHeartStartAt
    ''' to NorthHeartEndAt; the chosen card is marked "P", recorded, shown and taken off the heart
    ''' counts.
    ''' </summary>
    Public Sub NorthHeartsBeatTheFallenCard()

        'This is called when the play is trying to beat the fallen card, heart signifies heart is the trump suit

        Dim playedValue, firstWinnerValue, lastWinnerValue As Integer
        ' A value of -1 in either winner index means no such card was found yet; later tests
        ' depend on that.
        Dim firstWinner As Integer = -1
        Dim lastWinner As Integer = -1
        Dim cardIndex As Integer
        ' Set to "Y" after the first pass of the high-card scan, so the second pass accepts any
        ' unplayed card.
        Dim searchedAll As String = ""


        ' Direction "U" skips the trump check and the beat-the-card loop and goes straight to the
        ' high-card scan.
        If DataVariables.PlayHandDirection = "U" Then GoTo UnbeatableHighCard

        ' When another suit is trump and the trick was trumped, the search is skipped; with
        ' firstWinner still -1 the first unplayed heart from the start of the range is played.
        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.WasTrumped = "Y" Then GoTo TrumpCard

        cardIndex = DataVariables.NorthHeartStartAt
        Do
CheckCard:

            ' This is the start of the loop to see if the North Hand card can beat the card that was just played

            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                ' A value of 1 is kept as firstWinner without setting firstWinnerValue, so that
                ' value stays 0 unless a later card sets it.
                If DataVariables.SortedNorthHandValue(cardIndex) = 1 Then
                    firstWinner = cardIndex
                    GoTo NextCard
                End If
            End If

            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then    ' checks to see if an already played card
                GoTo NextCard
            End If

            ' finds broomstick high card

            If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Or (DataVariables.SortedNorthHandValue(cardIndex) < 2 And DataVariables.WinningCardValue > 1) Then
                If firstWinner = -1 Then
                    firstWinner = cardIndex
                    firstWinnerValue = DataVariables.SortedNorthHandValue(cardIndex)
                End If
                lastWinner = cardIndex
                lastWinnerValue = DataVariables.SortedNorthHandValue(cardIndex)

                ' If we found that one card in a suit can beat the card just played then we play the card closest to the top
                '  if the highcard is < broomstick then we play the high card
                '    the highcard will beat the card just played and the second card in the suit will beat the fallen card

                If lastWinnerValue > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then
                        GoTo LoopEnd
                    End If
                End If

                GoTo NextCard

            End If

            ' North can not beat the highcard then play the a low card first and the highcard second

            If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Then
                If lastWinner <= firstWinner Then
                    cardIndex = firstWinner
                Else
                    cardIndex = lastWinner
                End If
            Else
                GoTo NextCard
            End If
            GoTo EndItNow

NextCard:
            cardIndex = cardIndex + 1
        Loop While DataVariables.NorthHeartEndAt >= cardIndex

LoopEnd:

        ' checks to see if a card in suit can win, North can play a low card first to try to win the trick with the high card
        '   The low suit card will win out to just before the original highcard is reached and then the strong card will win high card is counted back to

        If lastWinner = -1 Then
            ' Only value-1 cards were found, so the one last seen is played.
            If firstWinner <> -1 Then
                cardIndex = firstWinner
                GoTo EndItNow
            End If
        End If

        If lastWinner <> -1 Then
            ' When PlayLead is "E" the last recorded winner is played at once, skipping the
            ' low-card-first choice below.
            If DataVariables.PlayLead = "E" Then
                cardIndex = lastWinner
                GoTo Common
            End If
        End If

        ' An unplayed 1 at index 2 and a 9 at index 4 against a 7 leave firstWinner 2 with value
        ' 0, so this test fails and the 9 at index 4 is played below.
        If firstWinner <= lastWinner And firstWinnerValue < lastWinnerValue And firstWinnerValue <> 0 Then ' chooses the lowcard to play first
            cardIndex = firstWinner
            GoTo EndItNow
        End If

        If lastWinner > -1 Then
            cardIndex = lastWinner
            GoTo EndItNow
        End If

        ' North believes all others will play high card first

        ' gets to this point because there were is no winning card in suit, but a lower card in suit could
        ' win the trick

TrumpCard:

        ' This part of the code is executed if the heart was trumped to West's play in hearts

        If firstWinner = -1 Then

            ' If End Return is pressed this logic takes over

            cardIndex = DataVariables.NorthHeartStartAt
            ' Played cards are skipped from the start of the range, so the lowest-index unplayed
            ' heart is the one played.
            Do While DataVariables.NorthHandDiscard(cardIndex) = "P"

                cardIndex = cardIndex + 1
                If cardIndex > DataVariables.NorthHeartEndAt Then
                    GoTo Common
                End If
            Loop
            GoTo Common
        End If

        ' This is the start of the "No potential winners" code

        cardIndex = DataVariables.NorthHeartEndAt
        Do
            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                GoTo Common
            End If
            cardIndex = cardIndex - 1
        Loop While cardIndex >= DataVariables.NorthHeartStartAt

        If DataVariables.PlayTrumpSuit <> "H" And DataVariables.WasTrumped = "Y" Then GoTo UnBeatableLowTrumpCard

        cardIndex = DataVariables.NorthHeartStartAt
        If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
            GoTo Common
        End If
        cardIndex = cardIndex + 1
        If DataVariables.NorthHeartEndAt >= cardIndex Then GoTo CheckCard
        Exit Sub

UnbeatableHighCard:
        ' First pass from the top of the range: take the first unplayed card not above the table
        ' value. Cards passed over are noted in lastWinner.
        cardIndex = DataVariables.NorthHeartEndAt
        Do
            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then
                GoTo NotBestPlay
            End If

            If searchedAll <> "Y" Then
                If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Then
                    GoTo NotBestPlay
                End If
            End If
            GoTo Common
NotBestPlay:
            lastWinner = cardIndex
            cardIndex = cardIndex - 1
        Loop While cardIndex >= DataVariables.NorthHeartStartAt
        ' Nothing at or below the table value is left, so the scan repeats and takes the
        ' highest-index unplayed card.
        searchedAll = "Y"
        GoTo UnbeatableHighCard

UnBeatableLowTrumpCard:

        '  Evaluates if an unbeatable trump is selected to play

        cardIndex = DataVariables.NorthHeartStartAt
        ' Unplayed value-1 cards are passed over here, and the first other unplayed card is
        ' played.
        Do
            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                If DataVariables.SortedNorthHandValue(cardIndex) = 1 Then
                    GoTo NextCardEval
                End If
            End If

            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then    ' checks to see if an already played card
                GoTo NextCard
            End If
            GoTo Common
NextCardEval:
            lastWinner = cardIndex
            cardIndex = cardIndex + 1
        Loop While DataVariables.NorthHeartEndAt >= cardIndex
        ' Only an unplayed value-1 card at the start of the range is played here; otherwise no
        ' card is marked and only the suit range is reset.
        If DataVariables.SortedNorthHandValue(DataVariables.NorthHeartStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthHeartStartAt) <> "P" Then
                cardIndex = DataVariables.NorthHeartStartAt
                GoTo Common
            End If
        End If
        GoTo ResetSuit

        ' This is executed if the suit is opened for play

EndItNow:
Common:
        ' Every path to a played card ends here, so the card is marked "P" before the counts and
        ' ranges are changed.
        DataVariables.NorthHandDiscard(cardIndex) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(cardIndex)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(cardIndex)
        playedValue = DataVariables.SortedNorthHandValue(cardIndex)
        SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(cardIndex), DataVariables.SortedNorthHandValue(cardIndex))
        My.Forms.frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(cardIndex)
        ' Both heart counts drop by exactly one for each card played through this block.
        DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalHeartCount - 1
        DataVariables.PlayNorthRemainingHeartsCount = DataVariables.PlayNorthRemainingHeartsCount - 1
        ' The trump range is also rebuilt when North's selected suit is "N" but the held selection
        ' is hearts.
        If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
            ResetNorthTrumpRange()
        End If

' When reached from the low-trump scan without a play, RecordNorthResults gets whatever suit and
' value NorthCardSuitPlayed and NorthCardValuePlayed already held.
ResetSuit:

        ResetNorthSuitRange("H")
        RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Same selection rules as the hearts routine, applied to NorthClubStartAt to NorthClubEndAt
    ''' and the club counts.
    ''' </summary>
    Public Sub NorthClubsBeatTheFallenCard()

        'This is called when the play is trying to beat the fallen card, club signifies club is the trump suit

        Dim playedValue, firstWinnerValue, lastWinnerValue As Integer
        Dim lastWinner As Integer = -1
        Dim firstWinner As Integer
        Dim cardIndex As Integer
        Dim searchedAll = ""

        ' As in hearts, -1 marks that no winner has been found yet.
        firstWinner = -1

        If DataVariables.PlayHandDirection = "U" Then GoTo UnbeatableHighCard

        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.WasTrumped = "Y" Then GoTo TrumpCard

        cardIndex = DataVariables.NorthClubStartAt
        Do
CheckCard:

            ' This is the start of the loop to see if the North Hand card can beat the card that was just played

            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                If DataVariables.SortedNorthHandValue(cardIndex) = 1 Then
                    firstWinner = cardIndex
                    GoTo NextCard
                End If
            End If

            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then    ' checks to see if an already played card
                GoTo NextCard
            End If

            ' finds broomstick high card

            If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Or (DataVariables.SortedNorthHandValue(cardIndex) < 2 And DataVariables.WinningCardValue > 1) Then
                If firstWinner = -1 Then
                    firstWinner = cardIndex
                    firstWinnerValue = DataVariables.SortedNorthHandValue(cardIndex)
                End If
                lastWinner = cardIndex
                lastWinnerValue = DataVariables.SortedNorthHandValue(cardIndex)

                ' If we found that one card in a suit can beat the card just played then we play the card closest to the top
                '  if the highcard is < broomstick then we play the high card
                '    the highcard will beat the card just played and the second card in the suit will beat the fallen card

                If lastWinnerValue > DataVariables.WinningCardValue Then
                    ' The early exit happens only when the table value is above 1, so the first
                    ' club above it is the one used.
                    If DataVariables.WinningCardValue > 1 Then
                        GoTo LoopEnd
                    End If
                End If

                GoTo NextCard

            Else
                ' North can not beat the highcard then play the a low card first and the highcard second

                If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Then
                    If lastWinner <= firstWinner Then
                        cardIndex = firstWinner
                    Else
                        cardIndex = lastWinner
                    End If
                Else
                    GoTo NextCard
                End If

            End If
            GoTo EndItNow

NextCard:
            cardIndex = cardIndex + 1
        Loop While DataVariables.NorthClubEndAt >= cardIndex

LoopEnd:
        ' checks to see if a card in suit can win, North can play a low card first to try to win the trick with the high card
        '   The low suit card will win out to just before the original highcard is reached and then the strong card will win high card is counted back to

        If lastWinner = -1 Then
            If firstWinner <> -1 Then
                cardIndex = firstWinner
                GoTo EndItNow
            End If
        End If

        If lastWinner <> -1 Then
            ' When PlayLead is "E" the last recorded club winner is played without the low-card
            ' choice.
            If DataVariables.PlayLead = "E" Then
                cardIndex = lastWinner
                GoTo Common
            End If
        End If

        ' firstWinnerValue stays 0 when firstWinner came only from a value-1 club, and then
        ' lastWinner is played instead.
        If firstWinner <= lastWinner And firstWinnerValue < lastWinnerValue And firstWinnerValue <> 0 Then ' chooses the lowcard to play first
            cardIndex = firstWinner
            GoTo EndItNow
        End If

        If lastWinner > -1 Then
            cardIndex = lastWinner
            GoTo EndItNow
        End If

        ' North believes all others will play high card first

        ' gets to this point because there were is no winning card in suit, but a lower card in suit could
        ' win the trick

        If DataVariables.SortedNorthHandValue(DataVariables.NorthClubStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthClubStartAt) <> "P" Then
                cardIndex = DataVariables.NorthClubStartAt
                GoTo EndItNow
            End If
        End If

TrumpCard:

        ' This part of the code is executed if the club was trumped to West's play in clubs

        If firstWinner = -1 Then

            ' If End Return is pressed this logic takes over

            cardIndex = DataVariables.NorthClubStartAt
            Do While DataVariables.NorthHandDiscard(cardIndex) = "P"
                cardIndex = cardIndex + 1
                If cardIndex > DataVariables.NorthClubEndAt Then
                    GoTo Common
                End If
            Loop
            GoTo Common
        End If

        ' This is the start of the "No potential winners" code

        cardIndex = DataVariables.NorthClubEndAt
        Do
            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                GoTo Common
            End If
            cardIndex = cardIndex - 1
        Loop While cardIndex >= DataVariables.NorthClubStartAt

        If DataVariables.PlayTrumpSuit <> "C" And DataVariables.WasTrumped = "Y" Then GoTo UnBeatableLowTrumpCard

        cardIndex = DataVariables.NorthClubStartAt
        If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
            GoTo Common
        End If
        cardIndex = cardIndex + 1
        If DataVariables.NorthClubEndAt >= cardIndex Then GoTo CheckCard
        Exit Sub

UnbeatableHighCard:
        ' First pass takes the highest-index unplayed club not above the table value; the second
        ' pass takes any unplayed club.
        cardIndex = DataVariables.NorthClubEndAt
        Do
            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then
                GoTo NotBestPlay
            End If

            If searchedAll <> "Y" Then
                If DataVariables.SortedNorthHandValue(cardIndex) > DataVariables.WinningCardValue Then
                    GoTo NotBestPlay
                End If
            End If
            GoTo Common
NotBestPlay:
            lastWinner = cardIndex
            cardIndex = cardIndex - 1
        Loop While cardIndex >= DataVariables.NorthClubStartAt
        searchedAll = "Y"
        GoTo UnbeatableHighCard

UnBeatableLowTrumpCard:

        '  Evaluates if an unbeatable trump is selected to play

        cardIndex = DataVariables.NorthClubStartAt
        Do
            If DataVariables.NorthHandDiscard(cardIndex) <> "P" Then
                If DataVariables.SortedNorthHandValue(cardIndex) = 1 Then
                    GoTo NextCardEval
                End If
            End If

            If DataVariables.NorthHandDiscard(cardIndex) = "P" Then    ' checks to see if an already played card
                GoTo NextCard
            End If
            GoTo Common
NextCardEval:
            lastWinner = cardIndex
            cardIndex = cardIndex + 1
        Loop While DataVariables.NorthClubEndAt >= cardIndex
        If DataVariables.SortedNorthHandValue(DataVariables.NorthClubStartAt) = 1 Then
            If DataVariables.NorthHandDiscard(DataVariables.NorthClubStartAt) <> "P" Then
                cardIndex = DataVariables.NorthClubStartAt
                GoTo Common
            End If
        End If
        GoTo ResetSuit

        ' This is executed if the suit is opened for play

EndItNow:
Common:
        ' The club is marked "P" before the club counts drop and the ranges are rebuilt.
        DataVariables.NorthHandDiscard(cardIndex) = "P"
        DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(cardIndex)
        DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(cardIndex)
        playedValue = DataVariables.SortedNorthHandValue(cardIndex)
        SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(cardIndex), DataVariables.SortedNorthHandValue(cardIndex))
        My.Forms.frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(cardIndex)
        DataVariables.NorthTotalClubCount = DataVariables.NorthTotalClubCount - 1
        DataVariables.PlayNorthRemainingClubsCount = DataVariables.PlayNorthRemainingClubsCount - 1
        ' The trump range is also rebuilt when North's selected suit is "N" but the held selection
        ' is clubs.
        If DataVariables.PlayTrumpSuit = "C" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "C") Then
            ResetNorthTrumpRange()
        End If

ResetSuit:

        ResetNorthSuitRange("C")
        RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub

End Module
