' Chooses and plays one card from East's hand in a trick-taking game that has a big and a small
' joker. East's hand is held in parallel sorted arrays (card image, suit, value, joker value) plus
' EastHandDiscard, where "P" marks a played card, and each suit occupies an inclusive index range
' from its StartAt to its EndAt; jokers carry value 0 and aces value 1. The four suit procedures
' play an ordinary card of their suit and hold the ace and the jokers back. The clubs beat
' procedure looks for a club that beats WinningCardValue and hands off to the clubs procedure when
' it finds none. A play marks the card "P", stores EastCardSuitPlayed and EastCardValuePlayed,
' records the card through SharedCodewithJokers, shows its image on frmJ and lowers the suit
' counts, then calls ResetEastSuitRangeWithJokers and RecordEastResultsWithJokers in that order.
Partial Module EastWithJokers


#Region "CodeforDevOptionOne - RegularEast"

    Private Aces As Integer
    Private Kings As Integer
    Private Queens As Integer
    Private Twos As Integer
    Private Threes As Integer
    Private ControlCount As Integer


    'The following are used to store values that are used by several functions.
    Private MustBid As String

    Private ScoreDifference As Integer
    Private ActualBid As Integer

    Private I As Integer
    Private R As Integer
    Private Winners As Integer
    Private Losers As Integer

#Region "EAST PLAY"

    '*****************************************************************************************
    'This procedure is used to play a club from the East's hand, keeping the Ace and the jokers for last
    '*****************************************************************************************
    Public Sub EastClubPlayHighestExcludingJokers()
        ' Index of an unplayed ace seen during the scan, or -1 when none has been seen.
        Dim X As Integer

        Dim SavedIndexSmall As Integer = Nothing   'Index of a joker found in the suit

        Dim CurrentValue As Integer
        Dim SmallValue As Integer

        Dim I As Integer = 0
        SmallValue = 0
        CurrentValue = 0

        ' Both markers are reset to -1 because 0 is a valid array index; the Nothing initializer
        ' above leaves SavedIndexSmall at 0. If two jokers sit in the range, the later index
        ' overwrites the earlier one.
        SavedIndexSmall = -1
        X = -1

        ' The scan walks the club range upward from EastClubStartAt to EastClubEndAt inclusive and
        ' plays the first unplayed club that is neither an ace nor a joker.
        I = DataVariables.EastClubStartAt
EastClubsCheckCard:
        If DataVariables.EastHandDiscard(I) = "P" Then GoTo EastClubsNextCard
        'This bypasses cards that have been played
        If DataVariables.EastTotalClubCount = 1 Then GoTo EastClubsTakeLastOne
        ' When more than one club remains, a joker (value 0) is only remembered and skipped. With
        ' a single club left, the count check above has already jumped to play this card, so a
        ' lone ace or joker is played at once.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            SavedIndexSmall = I
            GoTo EastClubsNextCard
        End If
        ' An ace (value 1) is held back in the same way, so that any ordinary club is played
        ' before it.
        If DataVariables.SortedEastHandValue(I) = 1 Then
            X = I
            GoTo EastClubsNextCard
        End If
        'Go to the next card if there is more than one card left in that suit to play.
        'An Ace will be saved as X.  This will be played if no other card is left in that suit

EastClubsTakeLastOne:


        If DataVariables.SortedEastHandValue(I) = 0 Then
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                Else
                    If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
        End If
EastClubsPlayTheEndingValue:
        ' Marking the card "P" makes every later scan skip it. The stored suit and value are what
        ' RecordEastResultsWithJokers receives at the end.
        DataVariables.EastHandDiscard(I) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)


        CurrentValue = DataVariables.SortedEastHandValue(I)
        ' Adds the card to the shared record of played cards under seat "E".
        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)

        'Second count
        DataVariables.PlayEastRemainingClubsCount -= 1

        ' Both club counters drop by one. EastTotalClubCount is the one tested at the top of the
        ' scan, so once it reaches 1 the next call plays the last club directly.
        DataVariables.EastTotalClubCount -= 1

        GoTo EastClubsExitPlayingEndingValues
EastClubsNextCard:
        ' Example: clubs at 5..8 with values 0, 1, 7, 3 and a count of 4. Index 5 sets
        ' SavedIndexSmall to 5, index 6 sets X to 6, and the 7 at index 7 is played. If the 7 and
        ' the 3 had already been played, the scan would end here with nothing chosen.
        I = I + 1
        If DataVariables.EastClubEndAt >= I Then GoTo EastClubsCheckCard
        'This is just running through the loop.
        If X <> -1 Then
            ' With no ordinary club left, the ace is preferred over a joker. In the example above,
            ' X is 6, so the ace at index 6 is played and the joker at index 5 waits.
            I = X
            GoTo EastClubsTakeLastOne
        End If
        ' The joker is played only when neither an ordinary club nor an ace remains.
        If SavedIndexSmall <> -1 Then
            I = SavedIndexSmall
            GoTo EastClubsTakeLastOne
        End If
' If the range held no unplayed club, nothing was marked played, and the two calls below run with
' whatever suit and value East played last.
EastClubsExitPlayingEndingValues:

        'This is the suit that the Player will play
        ResetEastSuitRangeWithJokers("C")
        'This marks an X on the screen where the East played his card
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

    '*****************************************************************************************
    'This procedure is used to play a diamond from the East's hand, keeping the Ace and the jokers for last
    '*****************************************************************************************
    Public Sub EastDiamondPlayHighestExcludingJokers()
        ' Same scan as the clubs procedure, applied to the diamond range and the diamond counters,
        ' with the ace and the jokers held back in the same order.
        Dim X As Integer

        Dim SavedIndexSmall As Integer = Nothing   'Index of a joker found in the suit

        Dim CurrentValue As Integer
        Dim SmallValue As Integer

        Dim I As Integer = 0
        SmallValue = 0
        CurrentValue = 0

        SavedIndexSmall = -1
        X = -1

        I = DataVariables.EastDiamondStartAt
EastDiamondsCheckCard:
        If DataVariables.EastHandDiscard(I) = "P" Then GoTo EastDiamondsNextCard
        'This bypasses cards that have been played
        If DataVariables.EastTotalDiamondCount = 1 Then GoTo EastDiamondsTakeLastOne
        ' A joker is skipped while other diamonds remain. With one diamond left, the count check
        ' above sends even a joker straight to be played.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            SavedIndexSmall = I
            GoTo EastDiamondsNextCard
        End If
        ' An ace is remembered in X and played only if no ordinary diamond is found.
        If DataVariables.SortedEastHandValue(I) = 1 Then
            X = I
            GoTo EastDiamondsNextCard
        End If
        'Go to the next card if there is more than one card left in that suit to play.
        'An Ace will be saved as X.  This will be played if no other card is left in that suit

EastDiamondsTakeLastOne:


        ' Updates the big or small joker flags when the chosen diamond is a joker, so the beat
        ' logic no longer counts it in East's hand.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                Else
                    If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
        End If
EastDiamondsPlayTheEndingValue:
        ' Marks the diamond played and stores its suit and value for RecordEastResultsWithJokers.
        DataVariables.EastHandDiscard(I) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)


        CurrentValue = DataVariables.SortedEastHandValue(I)
        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)

        'Second count
        DataVariables.PlayEastRemainingDiamondsCount -= 1

        ' EastTotalDiamondCount drives the single-card shortcut at the top of the scan on the next
        ' call.
        DataVariables.EastTotalDiamondCount -= 1

        GoTo EastDiamondsExitPlayingEndingValues
EastDiamondsNextCard:
        I = I + 1
        If DataVariables.EastDiamondEndAt >= I Then GoTo EastDiamondsCheckCard
        'This is just running through the loop.
        If X <> -1 Then
            ' After a full pass with no ordinary diamond, the ace is played ahead of any joker.
            I = X
            GoTo EastDiamondsTakeLastOne
        End If
        If SavedIndexSmall <> -1 Then
            I = SavedIndexSmall
            GoTo EastDiamondsTakeLastOne
        End If
' Reached with no card played when every diamond in the range is already marked "P"; the calls
' below then use the previous stored suit and value.
EastDiamondsExitPlayingEndingValues:

        'This is the suit that the Player will play
        ResetEastSuitRangeWithJokers("D")
        'This marks an X on the screen where the East played his card
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub
#End Region

#Region "EAST PLAY OF HEARTS"
    '*****************************************************************************************
    'This procedure is used to play a heart from the East's hand, keeping the Ace and the jokers for last
    '*****************************************************************************************
    Public Sub EastHeartPlayHighestExcludingJokers()
        ' Same scan as the clubs procedure, applied to the heart range and the heart counters.
        Dim X As Integer

        Dim SavedIndexSmall As Integer = Nothing   'Index of a joker found in the suit

        Dim CurrentValue As Integer
        Dim SmallValue As Integer

        Dim I As Integer = 0
        SmallValue = 0
        CurrentValue = 0

        SavedIndexSmall = -1
        X = -1

        I = DataVariables.EastHeartStartAt
EastHeartsCheckCard:
        If DataVariables.EastHandDiscard(I) = "P" Then GoTo EastHeartsNextCard
        'This bypasses cards that have been played
        If DataVariables.EastTotalHeartCount = 1 Then GoTo EastHeartsTakeLastOne
        ' Jokers and the ace are skipped while other hearts remain, unless only one heart is left.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            SavedIndexSmall = I
            GoTo EastHeartsNextCard
        End If
        If DataVariables.SortedEastHandValue(I) = 1 Then
            X = I
            GoTo EastHeartsNextCard
        End If
        'Go to the next card if there is more than one card left in that suit to play.
        'An Ace will be saved as X.  This will be played if no other card is left in that suit

EastHeartsTakeLastOne:

        ' Sets the big or small joker flags when the chosen heart is a joker.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                Else
                    If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
        End If
EastHeartsPlayTheEndingValue:
        ' Marks the heart played so later scans and the beat logic skip it.
        DataVariables.EastHandDiscard(I) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)


        CurrentValue = DataVariables.SortedEastHandValue(I)
        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)

        'Second count
        DataVariables.PlayEastRemainingHeartsCount -= 1

        ' EastTotalHeartCount drives the single-card shortcut on the next call.
        DataVariables.EastTotalHeartCount -= 1

        GoTo EastHeartsExitPlayingEndingValues
EastHeartsNextCard:
        I = I + 1
        If DataVariables.EastHeartEndAt >= I Then GoTo EastHeartsCheckCard
        'This is just running through the loop.
        If X <> -1 Then
            ' The ace comes before the joker once the ordinary hearts are gone.
            I = X
            GoTo EastHeartsTakeLastOne
        End If
        If SavedIndexSmall <> -1 Then
            I = SavedIndexSmall
            GoTo EastHeartsTakeLastOne
        End If
' When no heart is left unplayed, no card is marked, but the reset and the result call still run.
EastHeartsExitPlayingEndingValues:

        'This is the suit that the Player will play
        ResetEastSuitRangeWithJokers("H")
        'This marks an X on the screen where the East played his card
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub
#End Region

#Region "EAST PLAY OF SPADES"

    '*****************************************************************************************
    'This procedure is used to play a spade from the East's hand, keeping the Ace and the jokers for last
    '*****************************************************************************************
    Public Sub EastSpadePlayHighestExcludingJokers()
        ' Same scan as the clubs procedure, applied to the spade range and the spade counters.
        Dim X As Integer

        Dim SavedIndexSmall As Integer = Nothing   'Index of a joker found in the suit

        Dim CurrentValue As Integer
        Dim SmallValue As Integer

        Dim I As Integer = 0
        SmallValue = 0
        CurrentValue = 0

        SavedIndexSmall = -1
        X = -1

        I = DataVariables.EastSpadeStartAt
EastSpadesCheckCard:
        If DataVariables.EastHandDiscard(I) = "P" Then GoTo EastSpadesNextCard
        'This bypasses cards that have been played
        If DataVariables.EastTotalSpadeCount = 1 Then GoTo EastSpadesTakeLastOne
        ' Jokers and the ace are skipped while other spades remain, unless only one spade is left.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            SavedIndexSmall = I
            GoTo EastSpadesNextCard
        End If
        If DataVariables.SortedEastHandValue(I) = 1 Then
            X = I
            GoTo EastSpadesNextCard
        End If
        'Go to the next card if there is more than one card left in that suit to play.
        'An Ace will be saved as X.  This will be played if no other card is left in that suit

EastSpadesTakeLastOne:

        ' Sets the big or small joker flags when the chosen spade is a joker.
        If DataVariables.SortedEastHandValue(I) = 0 Then
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                    DataVariables.BigJokerPlayed = "Y"
                    DataVariables.EastPlayedBigJoker = "Y"
                    DataVariables.EastBigJoker = ""
                Else
                    If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
        End If
EastSpadesPlayTheEndingValue:
        ' Marks the spade played and stores its suit and value for the result call below.
        DataVariables.EastHandDiscard(I) = "P"
        DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
        DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)


        CurrentValue = DataVariables.SortedEastHandValue(I)
        SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
        DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)

        'Second count
        DataVariables.PlayEastRemainingSpadesCount -= 1

        ' EastTotalSpadeCount drives the single-card shortcut on the next call.
        DataVariables.EastTotalSpadeCount -= 1

        GoTo EastSpadesExitPlayingEndingValues
EastSpadesNextCard:
        I = I + 1
        If DataVariables.EastSpadeEndAt >= I Then GoTo EastSpadesCheckCard
        'This is just running through the loop.
        If X <> -1 Then
            ' The ace comes before the joker once the ordinary spades are gone.
            I = X
            GoTo EastSpadesTakeLastOne
        End If
        If SavedIndexSmall <> -1 Then
            I = SavedIndexSmall
            GoTo EastSpadesTakeLastOne
        End If
' When no spade is left unplayed, no card is marked, but the reset and the result call still run.
EastSpadesExitPlayingEndingValues:

        'This is the suit that the Player will play
        ResetEastSuitRangeWithJokers("S")
        'This marks an X on the screen where the East played his card
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)

    End Sub


#End Region

#End Region

    ''' <summary>
    ''' Plays a club for East against the card now winning the trick. With direction "U" it plays a
    ''' club that does not exceed WinningCardValue. Otherwise it looks for a club that beats that
    ''' value, where value 0 (joker) and 1 (ace) also beat any winning value of 2 or more, and falls
    ''' back to the clubs procedure when no club can win.
    ''' </summary>
    Public Sub EastClubsBeatTheFallenCardWithJokers()
        Dim FirstWinnerValue As Integer, LastWinnerValue As Integer
        Dim TrumpFound As String, TrumpIndex As String
        Dim CurrentValue As Integer, FirstWinnerIndex As Integer, I As Integer, LastWinnerIndex As Integer
        ' Set to "Y" when the downward scan in the Do loop finds no club at or below the winning
        ' value, so the next pass accepts any unplayed club.
        Dim SecondPass As String = ""

        TrumpFound = ""
        TrumpIndex = ""
        ' -1 marks that no winning index has been found yet; FirstWinnerValue keeps its default of
        ' 0 until the scan sets it.
        FirstWinnerIndex = -1
        LastWinnerIndex = -1

        ' Direction "U" skips the whole search and goes straight to the Do loop below.
        If DataVariables.PlayHandDirection = "U" Then
        Else
            ' When clubs are not trump and the trick has already been trumped, no club can take
            ' it.
            If DataVariables.PlayTrumpSuit <> "C" Then
                If DataVariables.WasTrumped = "Y" Then GoTo EastClubsCannotWin
            End If
            I = DataVariables.EastClubStartAt

            'Look for the jokers first when clubs are trump
            If DataVariables.PlayTrumpSuit = "C" Then
                ' When clubs are trump and East holds the big joker, the first slot of the club
                ' range is taken as the joker's slot and recorded as the first winner.
                If DataVariables.EastBigJoker = "Y" Then
                    TrumpFound = "Y"
                    TrumpIndex = CStr(I)
                    FirstWinnerIndex = I
                    ' AndAlso keeps the index inside the club range. An unplayed ace in the next
                    ' slot replaces the joker as the first winner, so the ace is chosen ahead of
                    ' the joker.
                    If I + 1 <= DataVariables.EastClubEndAt AndAlso DataVariables.SortedEastHandValue(I + 1) = 1 And DataVariables.EastHandDiscard(I + 1) <> "P" Then
                        TrumpIndex = CStr(I + 1)
                        FirstWinnerIndex = I + 1
                        I = I + 1
                    End If
                    ' Scanning continues from the next slot, so ordinary clubs can still set
                    ' LastWinnerIndex. FirstWinnerValue stays 0 here, which keeps the value
                    ' comparison in EastClubsChooseWinner from choosing this slot.
                    GoTo EastClubsNextCard
                End If
                If DataVariables.EastSmallJoker = "Y" Then
                    ' If the first slot is already played, the small joker is taken to be in the
                    ' next slot.
                    If DataVariables.EastHandDiscard(I) = "P" Then I = I + 1
                    TrumpFound = "Y"
                    TrumpIndex = CStr(I)
                    FirstWinnerIndex = I
                    If I + 1 <= DataVariables.EastClubEndAt AndAlso DataVariables.SortedEastHandValue(I + 1) = 1 And DataVariables.EastHandDiscard(I + 1) <> "P" Then
                        TrumpIndex = CStr(I + 1)
                        FirstWinnerIndex = I + 1
                        I = I + 1
                    End If
                    GoTo EastClubsNextCard
                End If
            End If

            'Then look for the Ace when clubs are trump
            If DataVariables.PlayTrumpSuit = "C" Then
                ' Reached only when East holds neither joker, because both joker branches jump to
                ' EastClubsNextCard.
                If DataVariables.EastClubsAce = "Y" Then
                    ' A winning value of 0 means a joker is on the trick, which the ace cannot
                    ' beat.
                    If DataVariables.WinningCardValue <> 0 Then
                        ' Steps past up to two value-0 slots at the start of the range to land on
                        ' the ace.
                        If DataVariables.SortedEastHandValue(I) = 0 And DataVariables.EastHandDiscard(I + 1) <> "P" Then
                            If I + 1 > DataVariables.EastClubEndAt Then GoTo EastClubsCheckCard
                            I = I + 1
                        End If
                        If DataVariables.SortedEastHandValue(I) = 0 And DataVariables.EastHandDiscard(I + 1) <> "P" Then
                            If I + 1 > DataVariables.EastClubEndAt Then GoTo EastClubsCheckCard
                            I = I + 1
                        End If
                        TrumpFound = "Y"
                        TrumpIndex = CStr(I)
                        FirstWinnerIndex = I
                        GoTo EastClubsNextCard
                    End If
                    GoTo EastClubsCannotWin
                End If
            End If

EastClubsCheckCard:
            If DataVariables.EastHandDiscard(I) = "P" Then GoTo EastClubsNextCard
            ' And binds tighter than Or, so a club wins if its value is above WinningCardValue, or
            ' if it is an ace or joker while the winning value is 2 or more. Example with a
            ' winning 9: a 10 wins, a 0 or a 1 wins, and a 5 does not.
            If DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue Or DataVariables.SortedEastHandValue(I) < 2 And DataVariables.WinningCardValue > 1 Then
                'Save the first and the last card that beats the fallen card
                If FirstWinnerIndex = -1 Then
                    FirstWinnerIndex = I
                    FirstWinnerValue = DataVariables.SortedEastHandValue(I)
                End If
                LastWinnerIndex = I
                LastWinnerValue = DataVariables.SortedEastHandValue(I)
                ' The scan stops at the first winner whose value is above a winning value of 2 or
                ' more; ace and joker winners let it continue looking for an ordinary winner.
                If LastWinnerValue > DataVariables.WinningCardValue Then
                    If DataVariables.WinningCardValue > 1 Then GoTo EastClubsChooseWinner
                End If
                GoTo EastClubsNextCard
            End If
            If DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue Then
                If LastWinnerIndex <= FirstWinnerIndex Then
                    I = FirstWinnerIndex
                Else
                    I = LastWinnerIndex
                End If
            Else
                GoTo EastClubsNextCard
            End If

EastClubsPlayCard:
            ' Common play path: joker flags, the "P" mark, the stored suit and value, the shared
            ' record, the image and both club counters.
            If DataVariables.SortedEastHandValue(I) = 0 Then
                If DataVariables.EastHandDiscard(I) <> "P" Then
                    If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                    Else
                        If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
            End If
            DataVariables.EastHandDiscard(I) = "P"
            DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
            DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)
            CurrentValue = DataVariables.SortedEastHandValue(I)
            SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
            DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)
            DataVariables.EastTotalClubCount -= 1
            DataVariables.PlayEastRemainingClubsCount -= 1
            GoTo EastClubsExitPlaying

EastClubsNextCard:
            ' Advances through the club range; once past EastClubEndAt, control falls into the
            ' winner choice.
            I = I + 1
            If DataVariables.EastClubEndAt >= I Then GoTo EastClubsCheckCard

EastClubsChooseWinner:
            ' The scan always sets LastWinnerIndex together with any FirstWinnerIndex it finds, so
            ' this case means the index came from the joker or ace checks above.
            If LastWinnerIndex = -1 Then
                If FirstWinnerIndex <> -1 Then
                    I = FirstWinnerIndex
                    GoTo EastClubsPlayCard
                End If
            End If
            ' When PlayLead is "S", the last winner found is played.
            If LastWinnerIndex <> -1 And DataVariables.PlayLead = "S" Then
                I = LastWinnerIndex
                GoTo EastClubsPlayCard
            End If
            ' Plays the first winner when it is lower than the last one. Example: a 10 at index 7
            ' and a 12 at index 9 play the 10. A first winner valued 0 is excluded, and so is a
            ' slot preset by the joker checks, whose value was never set.
            If FirstWinnerIndex <= LastWinnerIndex And FirstWinnerValue < LastWinnerValue And (FirstWinnerValue <> -1 And FirstWinnerValue <> 0) Then
                I = FirstWinnerIndex
                If DataVariables.SortedEastHandValue(I) = 0 Then
                    If DataVariables.EastHandDiscard(I) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                        If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                    End If
                End If
                GoTo EastClubsPlayCard
            End If
            If FirstWinnerIndex > -1 Then
                ' A joker found first is played against a winning ace (value 1).
                If DataVariables.SortedEastHandValue(FirstWinnerIndex) = 0 And DataVariables.WinningCardValue = 1 Then
                    I = FirstWinnerIndex
                    If DataVariables.SortedEastHandValue(I) = 0 Then
                        If DataVariables.EastHandDiscard(I) <> "P" Then
                            If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                                DataVariables.BigJokerPlayed = "Y"
                                DataVariables.EastPlayedBigJoker = "Y"
                                DataVariables.EastBigJoker = ""
                                GoTo EastClubsPlayCard
                            End If
                            If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.EastPlayedSmallJoker = "Y"
                                DataVariables.EastSmallJoker = ""
                                GoTo EastClubsPlayCard
                            End If
                        End If
                    End If
                    GoTo EastClubsPlayCard
                End If
            End If
            ' Otherwise the last winner is played; the joker flags are set here and set again on
            ' the play path.
            If LastWinnerIndex >= 0 Then
                I = LastWinnerIndex
                If DataVariables.SortedEastHandValue(I) = 0 Then
                    If DataVariables.EastHandDiscard(I) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                        If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                    End If
                End If
                GoTo EastClubsPlayCard
            End If
            If FirstWinnerIndex >= 0 Then
                ' Plays the first winner when there is no last winner.
                I = FirstWinnerIndex
                If DataVariables.SortedEastHandValue(I) = 0 Then
                    If DataVariables.EastHandDiscard(I) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                        If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                            GoTo EastClubsPlayCard
                        End If
                    End If
                End If
                GoTo EastClubsPlayCard
            End If
            If TrumpFound = "Y" Then
                I = CInt(TrumpIndex)
                If DataVariables.EastHandDiscard(I) = 0 Then
                    If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                        GoTo EastClubsPlayCard
                    End If
                End If
                If DataVariables.EastHandDiscard(I) = 0 Then
                    If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                        GoTo EastClubsPlayCard
                    End If
                End If
                GoTo EastClubsPlayCard
            End If

EastClubsCannotWin:
            'No card beats the fallen card, so play the lowest club for direction D, keeping the ace and the jokers for last
            If FirstWinnerIndex = -1 Then
                ' With no winner, the clubs procedure plays and does its own reset and result
                ' call, so this procedure must exit at once rather than fall through to
                ' EastClubsExitPlaying.
                EastClubPlayHighestExcludingJokers()
                Exit Sub
            End If

            ' Scans the club range downward from EastClubEndAt and plays the first unplayed club
            ' found, the one at the highest index. If every club is played, the procedure exits
            ' without the reset or the result call.
            I = DataVariables.EastClubEndAt
EastClubsCheckFromTheEnd:
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If DataVariables.SortedEastHandValue(I) = 0 Then
                    If DataVariables.EastHandDiscard(I) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        Else
                            If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.EastPlayedSmallJoker = "Y"
                                DataVariables.EastSmallJoker = ""
                            End If
                        End If
                    End If
                End If
                ' Same marking and counting as the common play path, done inline before jumping to
                ' the exit.
                DataVariables.EastHandDiscard(I) = "P"
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)
                CurrentValue = DataVariables.SortedEastHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
                DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)
                DataVariables.EastTotalClubCount -= 1
                DataVariables.PlayEastRemainingClubsCount -= 1
                GoTo EastClubsExitPlaying
            End If
            I = I - 1
            If I >= DataVariables.EastClubStartAt Then GoTo EastClubsCheckFromTheEnd
            Exit Sub
        End If

        'Play the highest card that does not beat the fallen card.  On the second pass play any card left
        Do
            ' Reached only when PlayHandDirection is "U", since every other path ends in a jump to
            ' EastClubsExitPlaying or an Exit Sub. Each pass scans the clubs downward from
            ' EastClubEndAt.
            I = DataVariables.EastClubEndAt
EastClubsCheckLowerCard:
            If DataVariables.EastHandDiscard(I) <> "P" Then
                If SecondPass <> "Y" Then
                    ' On the first pass, clubs above the winning value are skipped. Example with a
                    ' winning 8: scanning down past a 12 and onto a 6 plays the 6. A joker or an
                    ' ace also qualifies, since 0 and 1 are not above 8.
                    If DataVariables.SortedEastHandValue(I) > DataVariables.WinningCardValue Then GoTo EastClubsLowerCard
                End If
                If DataVariables.SortedEastHandValue(I) = 0 Then
                    If DataVariables.EastHandDiscard(I) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(I) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                        Else
                            If DataVariables.SortedEastHandJokerValue(I) = 2 Then
                                DataVariables.SmallJokerPlayed = "Y"
                                DataVariables.EastPlayedSmallJoker = "Y"
                                DataVariables.EastSmallJoker = ""
                            End If
                        End If
                    End If
                End If
                ' Marks the chosen club played and records it, then leaves the loop.
                DataVariables.EastHandDiscard(I) = "P"
                DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(I)
                DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(I)
                CurrentValue = DataVariables.SortedEastHandValue(I)
                SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(I), DataVariables.SortedEastHandValue(I))
                DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(I)
                DataVariables.EastTotalClubCount -= 1
                DataVariables.PlayEastRemainingClubsCount -= 1
                Exit Do
            End If
EastClubsLowerCard:
            LastWinnerIndex = I
            I = I - 1
            If I >= DataVariables.EastClubStartAt Then GoTo EastClubsCheckLowerCard
            ' No club at or below the winning value was found, so the loop restarts from the top
            ' of the range and plays the highest-index unplayed club.
            SecondPass = "Y"
        Loop

' Every path that plays a club inside this procedure ends here, so the club range is reset before
' the result is marked on the screen.
EastClubsExitPlaying:
        ResetEastSuitRangeWithJokers("C")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub

End Module
