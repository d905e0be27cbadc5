' Scores North's hand in every suit twice: uptown from the ace, king, queen, jack and ten, and
' downtown from the ace, two, three, four and five. The results go into shared DataVariables
' fields as a strength score, a control count, a keep count and a must-keep count per suit and
' direction. With the trump suit already held in SelectedNorthTrumpSuit, it then parks that suit
' and finds the longest remaining suit. For the one direction named by NorthHandDirection, it
' ranks the three non-trump suits into second, third and weakest. After restoring the trump values
' it turns that direction's scores into control counts, may move the longest suit up to second
' place, and copies the ranking into the SelectedNorthUptown or SelectedNorthDowntown fields.
' Every input (card flags, suit lengths, trump suit, direction) is read from DataVariables, so
' those must be set before the call.
Partial Module Suits
    ''' <summary>
    ''' Takes no arguments and returns nothing; it works only on DataVariables fields and its own
    ''' locals. Control moves by GoTo between labels and leaves through one of two exits: Exit Sub
    ''' after the uptown results, or End Sub after the downtown results. Every score it produces is
    ''' zeroed first, so a call depends only on the current flags, lengths, trump suit and
    ''' direction. The one exception is the three Selected result fields of the direction not taken,
    ''' which keep whatever an earlier call left in them.
    ''' </summary>
    Public Sub ReAssessNorthHand()
        ' Real length of the parked trump suit, written back into its NorthTotal field at the
        ' restore step. When SelectedNorthTrumpSuit is none of S, H, C or D, nothing is parked and
        ' nothing is restored, and this keeps its default of zero.
        Dim HoldTrumpCount As Integer
        Dim HoldSelectedNorthTrumpSuit As String
        ' Receives the longest suit other than the parked trump (one of S, H, C or D) from the
        ' length knockout below. The Select Case after each restore step uses it to decide whether
        ' that suit moves up to second place. Every path through the knockout assigns it, so the
        ' starting empty string would only ever meet the Case Else.
        HoldSelectedNorthTrumpSuit = ""
        ' Each receives the longest suit's value for its direction at the top of the matching
        ' Select Case, before any change is made to that value.
        Dim HoldUpTrumpCnt, HoldDownTrumpCnt As Integer
        ' These eight counters are set to zero below and no statement in this method assigns them
        ' again. Every comparison between two of them is therefore 0 >= 0 and holds, so each
        ' tie-break that tests them is settled by the score or keep-count test beside it.
        Dim CurrentSpades, CurrentHearts, CurrentClubs, CurrentDiamonds As Integer
        Dim CurrentDownSpades, CurrentDownHearts, CurrentDownClubs, CurrentDownDiamonds As Integer

        ' All locals are zeroed explicitly so every tie-break and every parking variable starts
        ' from a known value on each call.
        CurrentSpades = 0
        CurrentHearts = 0
        CurrentClubs = 0
        CurrentDiamonds = 0
        CurrentDownSpades = 0
        CurrentDownHearts = 0
        CurrentDownClubs = 0
        CurrentDownDiamonds = 0
        HoldUpTrumpCnt = 0
        HoldDownTrumpCnt = 0

        ' Scores start at zero because several holdings reach no assigning branch. Examples:
        ' spades with only the jack in three cards, or with none of ace, king, queen or jack,
        ' leave SpadeUptownCnt at this zero.
        DataVariables.SpadeUptownCnt = 0
        DataVariables.SpadeDowntownCnt = 0
        DataVariables.HeartUptownCnt = 0
        DataVariables.HeartDowntownCnt = 0
        DataVariables.ClubUptownCnt = 0
        DataVariables.ClubDowntownCnt = 0
        DataVariables.DiamondUptownCnt = 0
        DataVariables.DiamondDowntownCnt = 0

        ' The four Keep suit strings are emptied on every call, whichever direction branch runs
        ' later.
        DataVariables.KeepSpades = ""
        DataVariables.KeepHearts = ""
        DataVariables.KeepClubs = ""
        DataVariables.KeepDiamonds = ""

        ' Control counts must be reset because some branches never set them. Ace-jack with fewer
        ' than five cards, a singleton king, and holdings with no qualifying cards all leave
        ' control at zero. This matters later, because the restore step copies control counts over
        ' the scores of the chosen direction.
        DataVariables.SpadeDowntownControlCnt = 0
        DataVariables.HeartDowntownControlCnt = 0
        DataVariables.ClubDowntownControlCnt = 0
        DataVariables.DiamondDowntownControlCnt = 0
        DataVariables.SpadeUptownControlCnt = 0
        DataVariables.HeartUptownControlCnt = 0
        DataVariables.ClubUptownControlCnt = 0
        DataVariables.DiamondUptownControlCnt = 0
        ' These four hold the trump suit's two control counts and two scores while that suit
        ' carries placeholder values. The restore step writes them back to the same suit.
        Dim HoldUpControlCnt, HoldDownControlCnt, HoldUpCnt, HoldDownCnt As Integer
        HoldUpControlCnt = 0
        HoldDownControlCnt = 0
        HoldUpCnt = 0
        HoldDownCnt = 0

        ' Keep counts are the main tie-breaker wherever two suits have equal length or equal
        ' score. A suit that no branch reaches must therefore compete with zero, not with a value
        ' from an earlier call.
        DataVariables.KeepSpadeUptownCnt = 0
        DataVariables.KeepSpadeDowntownCnt = 0
        DataVariables.KeepHeartUptownCnt = 0
        DataVariables.KeepHeartDowntownCnt = 0
        DataVariables.KeepClubUptownCnt = 0
        DataVariables.KeepClubDowntownCnt = 0
        DataVariables.KeepDiamondUptownCnt = 0
        DataVariables.KeepDiamondDowntownCnt = 0
        ' Only holdings headed by solid top cards set a must-keep count, for example
        ' ace-king-queen or king-queen-jack. Every other holding leaves it at this zero.
        DataVariables.MustKeepSpadeUptownCnt = 0
        DataVariables.MustKeepSpadeDowntownCnt = 0
        DataVariables.MustKeepHeartUptownCnt = 0
        DataVariables.MustKeepHeartDowntownCnt = 0
        DataVariables.MustKeepClubUptownCnt = 0
        DataVariables.MustKeepClubDowntownCnt = 0
        DataVariables.MustKeepDiamondUptownCnt = 0
        DataVariables.MustKeepDiamondDowntownCnt = 0

        ' The three East suit names are cleared to empty strings on every call, before either
        ' direction branch runs.
        DataVariables.ReevaluatedEastSecondSuit = ""
        DataVariables.ReevaluatedEastThirdSuit = ""
        DataVariables.ReevaluatedEastFourthSuit = ""


        '*** Revalue NORTH spade UPTOWN cnt ***
        If DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "Y" Then
            ' Ace, king, queen and jack together give the top score, 18. Control is the full spade
            ' length (six spades give 6), and keep and must-keep are both 4. Each flag is compared
            ' with "Y" and with the empty string, so these branches expect every card flag to hold
            ' one of those two values.
            DataVariables.SpadeUptownCnt = 18
            DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 4
            DataVariables.MustKeepSpadeUptownCnt = 4
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "" Then
            ' Ace, king and queen without the jack score 17. Control is the whole length (five
            ' spades give 5), and keep and must-keep are 3.
            DataVariables.SpadeUptownCnt = 17
            DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "" Then
            ' Ace and king with neither queen nor jack score 14, with keep and must-keep 2.
            ' Control is still the full length, so A K with three small spades gives a control
            ' count of 5 only if there are five spades; with three spades it is 3.
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "Y" Then
            ' Ace, king and jack without the queen also score 14, but keep and must-keep are 3,
            ' one more than the plain ace-king case above.
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "Y" Then
            ' Ace, queen and jack without the king score 13, with control equal to length and keep
            ' 3. Unlike the ace-king holdings, this one sets no must-keep count, which stays at
            ' zero.
            DataVariables.SpadeUptownCnt = 13
            DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "" Then
            ' Ace and queen alone among the top four score 12. Control is 2, raised to 3 once the
            ' suit has three or more cards, and keep becomes the whole length. Example: A Q in
            ' four spades gives control 3 and keep 4, while an A Q doubleton gives control 2 and
            ' keep 2.
            DataVariables.SpadeUptownCnt = 12
            DataVariables.SpadeUptownControlCnt = 2
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeUptownControlCnt = 3
            End If
            DataVariables.KeepSpadeUptownCnt = DataVariables.NorthTotalSpadeCount
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "Y" Then
            ' Ace and jack without king or queen score 10, and the keep count ends at 1. With five
            ' or more spades the score rises to 11 and control becomes the length. With four or
            ' fewer, no control is assigned and it keeps the reset zero.
            DataVariables.SpadeUptownCnt = 10
            DataVariables.KeepSpadeUptownCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 1
            If DataVariables.NorthTotalSpadeCount >= 5 Then
                DataVariables.SpadeUptownCnt = 11
                DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            End If
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesKing = "" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "" Then
            ' An ace with none of king, queen or jack scores 8 whatever the length, and the ten is
            ' not consulted. It gives no control and no keep.
            DataVariables.SpadeUptownCnt = 8
            DataVariables.SpadeUptownControlCnt = 0
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.SpadeUptownCnt = 9
            ' Reached only when the spade ace flag is not "Y", because the eight ace branches
            ' above cover every king, queen and jack combination. King, queen and jack score 9,
            ' keep the whole length, must keep 3 and control 2.
            DataVariables.KeepSpadeUptownCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.MustKeepSpadeUptownCnt = 3
            DataVariables.SpadeUptownControlCnt = 2
        ElseIf DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "" Then
            ' King and queen without the jack score 8, with keep and must-keep 2. Control is the
            ' length when the suit has more than three cards, otherwise 2. Example: K Q in five
            ' spades gives control 5, and K Q in three spades gives 2.
            DataVariables.SpadeUptownCnt = 8
            If DataVariables.NorthTotalSpadeCount > 3 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2
        ElseIf DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "Y" Then
            ' King and jack without the queen score 6, and full-length control needs more than
            ' four cards. Example: K J in five spades gives control 5, while K J in four spades
            ' gives only 2.
            DataVariables.SpadeUptownCnt = 6
            If DataVariables.NorthTotalSpadeCount > 4 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.NorthTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 2
        ElseIf DataVariables.NorthSpadesKing = "Y" And DataVariables.NorthSpadesQueen = "" And DataVariables.NorthSpadesJack = "" Then
            ' A king with no queen or jack scores 4 and keeps nothing. Control 2 needs at least
            ' two cards, so a singleton king leaves control at zero.
            DataVariables.SpadeUptownCnt = 4
            If DataVariables.NorthTotalSpadeCount > 1 Then
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "Y" And DataVariables.NorthSpadesTen = "Y" Then
            ' Reached only without ace and king. Queen, jack and ten score 4, with keep and
            ' control both 3 whatever the length.
            DataVariables.SpadeUptownCnt = 4
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.SpadeUptownControlCnt = 3
        ElseIf DataVariables.NorthSpadesQueen = "Y" And DataVariables.NorthSpadesJack = "Y" Then
            ' Queen and jack without the ten score only in a suit of three or more cards, and then
            ' get 3 with no control or keep. A Q J doubleton falls through with every spade uptown
            ' value still zero.
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeUptownCnt = 3
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
                GoTo Spade_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthSpadesQueen = "Y" Then
            ' A queen without the jack likewise needs three or more cards before it scores 3; a
            ' shorter suit scores nothing.
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeUptownCnt = 3
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
                GoTo Spade_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthSpadesJack = "Y" Then
            ' A jack as the best card needs four or more cards and scores just 1. Shorter
            ' holdings, and holdings with none of these cards, take the empty branches and keep
            ' every spade uptown value at zero.
            If DataVariables.NorthTotalSpadeCount >= 4 Then
                DataVariables.SpadeUptownCnt = 1
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
            Else

            End If
        Else

        End If

' Every path through the spade uptown chain arrives here, either through one of the GoTo
' statements or by leaving the If block normally.
Spade_HasBeenEvaluated_UP:
        '**************************************************

        '*** Revalue NORTH spade DOWNTOWN cnt ***
        If DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "Y" Then
            ' The downtown chain mirrors the uptown one card for card. The two, three, four and
            ' five take the places of the king, queen, jack and ten, with the same scores,
            ' controls and keep counts. Example: ace, two, three and four in seven spades give
            ' score 18, control 7, and keep and must-keep 4.
            DataVariables.SpadeDowntownCnt = 18
            DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 4
            DataVariables.MustKeepSpadeDowntownCnt = 4
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "" Then
            ' Ace, two and three without the four score 17. Control is the full length and keep
            ' and must-keep are 3.
            DataVariables.SpadeDowntownCnt = 17
            DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "" Then
            ' Ace and two without three or four score 14, with control equal to the length and
            ' keep and must-keep 2. Example: A 2 in four spades gives control 4.
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "Y" Then
            ' Ace, two and four without the three also score 14, but keep and must-keep are 3.
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "Y" Then
            ' Ace, three and four without the two score 13, with full-length control and keep 3
            ' but no must-keep.
            DataVariables.SpadeDowntownCnt = 13
            DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "" Then
            ' Ace and three without two or four score 12. Control goes from 2 to 3 when the suit
            ' has three or more cards, and keep is the whole length.
            DataVariables.SpadeDowntownCnt = 12
            DataVariables.SpadeDowntownControlCnt = 2
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownControlCnt = 3
            End If
            DataVariables.KeepSpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "Y" Then
            ' Ace and four only score 10 and keep 1. Once the suit reaches five cards the score is
            ' 11 and control equals the length; below that, control stays zero.
            DataVariables.SpadeDowntownCnt = 10
            DataVariables.KeepSpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 1
            If DataVariables.NorthTotalSpadeCount >= 5 Then
                DataVariables.SpadeDowntownCnt = 11
                DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            End If
        ElseIf DataVariables.NorthSpadesAce = "Y" And DataVariables.NorthSpadesTwo = "" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "" Then
            ' An ace with no two, three or four scores 8 with no control or keep; the five is not
            ' looked at here.
            DataVariables.SpadeDowntownCnt = 8
            DataVariables.SpadeDowntownControlCnt = 0
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.SpadeDowntownCnt = 9
            ' Reached only without the ace. Two, three and four score 9, keep the whole length,
            ' must keep 3 and control 2.
            DataVariables.KeepSpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
            DataVariables.MustKeepSpadeDowntownCnt = 3
            DataVariables.SpadeDowntownControlCnt = 2
        ElseIf DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "" Then
            ' Two and three without the four score 8, with keep and must-keep 2. Control is the
            ' length above three cards, so four spades give control 4 and three spades give 2.
            DataVariables.SpadeDowntownCnt = 8
            If DataVariables.NorthTotalSpadeCount > 3 Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2
        ElseIf DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "Y" Then
            ' Two and four without the three score 6. Full-length control needs more than four
            ' cards; otherwise control is 2.
            DataVariables.SpadeDowntownCnt = 6
            If DataVariables.NorthTotalSpadeCount > 4 Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.NorthTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
        ElseIf DataVariables.NorthSpadesTwo = "Y" And DataVariables.NorthSpadesThree = "" And DataVariables.NorthSpadesFour = "" Then
            ' A two with neither three nor four scores 4. Control is 2 only when the suit has two
            ' or more cards.
            DataVariables.SpadeDowntownCnt = 4
            If DataVariables.NorthTotalSpadeCount > 1 Then
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "Y" And DataVariables.NorthSpadesFive = "Y" Then
            ' Three, four and five without ace or two score 4, with keep and control both 3.
            DataVariables.SpadeDowntownCnt = 4
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.SpadeDowntownControlCnt = 3
        ElseIf DataVariables.NorthSpadesThree = "Y" And DataVariables.NorthSpadesFour = "Y" Then
            ' Three and four without the five score 3, but only in a suit of at least three cards.
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownCnt = 3
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
                GoTo Spade_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthSpadesThree = "Y" Then
            ' A three without the four needs three or more cards to score 3.
            If DataVariables.NorthTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownCnt = 3
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
                GoTo Spade_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthSpadesFour = "Y" Then
            ' A four as the best low card needs four or more cards and scores 1. Anything less
            ' leaves the spade downtown values at zero.
            If DataVariables.NorthTotalSpadeCount >= 4 Then
                DataVariables.SpadeDowntownCnt = 1
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
            Else

            End If
        Else

        End If

' The spade downtown values are final here. The heart, club and diamond sections that follow
' repeat both chains with the same numbers, each on its own suit's flags and length.
Spade_HasBeenEvaluated_DOWN:
        '***************************************************

        '*** Revalue NORTH heart UPTOWN cnt ***
        If DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "Y" Then
            ' Same table as spades, read from the heart flags and NorthTotalHeartCount. Example: A
            ' K Q J of hearts in five hearts gives HeartUptownCnt 18, HeartUptownControlCnt 5, and
            ' keep and must-keep 4.
            DataVariables.HeartUptownCnt = 18
            DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 4
            DataVariables.MustKeepHeartUptownCnt = 4
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "" Then
            ' A K Q of hearts without the jack, four hearts long, gives score 17, control 4, and
            ' keep and must-keep 3.
            DataVariables.HeartUptownCnt = 17
            DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "" Then
            ' A K of hearts with no queen or jack, four hearts long, gives score 14, control 4,
            ' and keep and must-keep 2.
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "Y" Then
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "Y" Then
            ' A Q J of hearts without the king scores 13, with control equal to the heart length
            ' and keep 3; must-keep stays zero.
            DataVariables.HeartUptownCnt = 13
            DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "" Then
            ' A Q of hearts as a doubleton keeps control at 2, because two cards are under three,
            ' and its keep count is 2.
            DataVariables.HeartUptownCnt = 12
            DataVariables.HeartUptownControlCnt = 2
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartUptownControlCnt = 3
            End If
            DataVariables.KeepHeartUptownCnt = DataVariables.NorthTotalHeartCount
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "Y" Then
            ' A J of hearts in six hearts makes the score 11 and control 6. In four hearts the
            ' score stays 10 and control stays zero, with keep 1 either way.
            DataVariables.HeartUptownCnt = 10
            DataVariables.KeepHeartUptownCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 1
            If DataVariables.NorthTotalHeartCount >= 5 Then
                DataVariables.HeartUptownCnt = 11
                DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            End If
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsKing = "" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "" Then
            ' An ace of hearts without king, queen or jack scores 8 with zero control and keep.
            DataVariables.HeartUptownCnt = 8
            DataVariables.HeartUptownControlCnt = 0
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.HeartUptownCnt = 9
            ' K Q J of hearts without the ace scores 9, with keep equal to the heart length,
            ' must-keep 3 and control 2.
            DataVariables.KeepHeartUptownCnt = DataVariables.NorthTotalHeartCount
            DataVariables.MustKeepHeartUptownCnt = 3
            DataVariables.HeartUptownControlCnt = 2
        ElseIf DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "" Then
            ' K Q of hearts in three cards gives control 2, because three is not above three; in
            ' four hearts it would be 4.
            DataVariables.HeartUptownCnt = 8
            If DataVariables.NorthTotalHeartCount > 3 Then
                DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2
        ElseIf DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "Y" Then
            ' K J of hearts in four cards gives control 2, because four is not above four; in five
            ' hearts it would be 5.
            DataVariables.HeartUptownCnt = 6
            If DataVariables.NorthTotalHeartCount > 4 Then
                DataVariables.HeartUptownControlCnt = DataVariables.NorthTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
        ElseIf DataVariables.NorthHeartsKing = "Y" And DataVariables.NorthHeartsQueen = "" And DataVariables.NorthHeartsJack = "" Then
            ' A singleton king of hearts scores 4 with control and keep both zero.
            DataVariables.HeartUptownCnt = 4
            If DataVariables.NorthTotalHeartCount > 1 Then
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "Y" And DataVariables.NorthHeartsTen = "Y" Then
            ' Q J 10 of hearts without ace or king scores 4, with keep 3 and control 3.
            DataVariables.HeartUptownCnt = 4
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.HeartUptownControlCnt = 3
        ElseIf DataVariables.NorthHeartsQueen = "Y" And DataVariables.NorthHeartsJack = "Y" Then
            ' Q J of hearts in three or more cards scores 3 with no control or keep. The GoTo
            ' lands on the label right after this chain.
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartUptownCnt = 3
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
                GoTo Heart_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthHeartsQueen = "Y" Then
            ' A heart queen without the jack also needs three or more hearts to score 3.
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartUptownCnt = 3
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
                GoTo Heart_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthHeartsJack = "Y" Then
            ' A jack of hearts with four or more hearts scores 1. Fewer hearts leave every heart
            ' uptown value at zero.
            If DataVariables.NorthTotalHeartCount >= 4 Then
                DataVariables.HeartUptownCnt = 1
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
            Else

            End If
        Else

        End If

' The heart uptown values are final here.
Heart_HasBeenEvaluated_UP:
        '*******************************************

        '*** Revalue NORTH heart DOWNTOWN cnt ***
        If DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "Y" Then
            ' Heart downtown uses the same table on the ace, two, three, four and five of hearts.
            ' Example: A 2 3 of hearts without the four, four hearts long, gives score 17, control
            ' 4, and keep and must-keep 3.
            DataVariables.HeartDowntownCnt = 18
            DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 4
            DataVariables.MustKeepHeartDowntownCnt = 4
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 17
            DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "" Then
            ' A 2 of hearts without three or four, in six hearts, gives score 14, control 6, and
            ' keep and must-keep 2.
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "Y" Then
            ' A 3 4 of hearts without the two scores 13, with control equal to the length and keep
            ' 3.
            DataVariables.HeartDowntownCnt = 13
            DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "" Then
            ' A 3 of hearts without two or four, in exactly two hearts, gives control 2 and keep
            ' 2.
            DataVariables.HeartDowntownCnt = 12
            DataVariables.HeartDowntownControlCnt = 2
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownControlCnt = 3
            End If
            DataVariables.KeepHeartDowntownCnt = DataVariables.NorthTotalHeartCount
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "Y" Then
            ' A 4 of hearts only, in five hearts, gives score 11 and control 5; in three hearts it
            ' gives score 10 and control zero.
            DataVariables.HeartDowntownCnt = 10
            DataVariables.KeepHeartDowntownCnt = DataVariables.NorthTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 1
            If DataVariables.NorthTotalHeartCount >= 5 Then
                DataVariables.HeartDowntownCnt = 11
                DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            End If
        ElseIf DataVariables.NorthHeartsAce = "Y" And DataVariables.NorthHeartsTwo = "" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 8
            DataVariables.HeartDowntownControlCnt = 0
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.HeartDowntownCnt = 9
            ' 2 3 4 of hearts without the ace scores 9, with keep equal to the length, must-keep 3
            ' and control 2.
            DataVariables.KeepHeartDowntownCnt = DataVariables.NorthTotalHeartCount
            DataVariables.MustKeepHeartDowntownCnt = 3
            DataVariables.HeartDowntownControlCnt = 2
        ElseIf DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "" Then
            ' 2 3 of hearts in four cards gives control 4; in three cards it gives 2.
            DataVariables.HeartDowntownCnt = 8
            If DataVariables.NorthTotalHeartCount > 3 Then
                DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2
        ElseIf DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "Y" Then
            ' 2 4 of hearts gives full-length control only from five cards up.
            DataVariables.HeartDowntownCnt = 6
            If DataVariables.NorthTotalHeartCount > 4 Then
                DataVariables.HeartDowntownControlCnt = DataVariables.NorthTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
        ElseIf DataVariables.NorthHeartsTwo = "Y" And DataVariables.NorthHeartsThree = "" And DataVariables.NorthHeartsFour = "" Then
            ' A lone two among the low cards of hearts scores 4, and gives control 2 unless it is
            ' a singleton.
            DataVariables.HeartDowntownCnt = 4
            If DataVariables.NorthTotalHeartCount > 1 Then
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "Y" And DataVariables.NorthHeartsFive = "Y" Then
            ' 3 4 5 of hearts scores 4 with keep and control 3.
            DataVariables.HeartDowntownCnt = 4
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.HeartDowntownControlCnt = 3
        ElseIf DataVariables.NorthHeartsThree = "Y" And DataVariables.NorthHeartsFour = "Y" Then
            ' 3 4 of hearts, or a 3 of hearts below, needs three or more hearts to score 3.
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownCnt = 3
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
                GoTo Heart_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthHeartsThree = "Y" Then
            If DataVariables.NorthTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownCnt = 3
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
                GoTo Heart_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthHeartsFour = "Y" Then
            ' A 4 as the best low heart needs four or more hearts and scores 1.
            If DataVariables.NorthTotalHeartCount >= 4 Then
                DataVariables.HeartDowntownCnt = 1
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
            Else

            End If
        Else

        End If

' The heart downtown values are final here.
Heart_HasBeenEvaluated_DOWN:
        '*****************************************************

        '*** Revalue NORTH club UPTOWN cnt ***
        If DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "Y" Then
            ' Clubs use the same table. Example: A K Q J of clubs in four clubs gives score 18,
            ' control 4, and keep and must-keep 4.
            DataVariables.ClubUptownCnt = 18
            DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 4
            DataVariables.MustKeepClubUptownCnt = 4
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "" Then
            ' A K Q of clubs without the jack, in six clubs, gives score 17, control 6, and keep
            ' and must-keep 3.
            DataVariables.ClubUptownCnt = 17
            DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "" Then
            ' A K of clubs without queen or jack, in two clubs, gives score 14, control 2, and
            ' keep and must-keep 2.
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "Y" Then
            ' A K J of clubs without the queen scores 14, with keep and must-keep 3.
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "Y" Then
            ' A Q J of clubs without the king, in five clubs, gives score 13, control 5 and keep
            ' 3, with must-keep left at zero.
            DataVariables.ClubUptownCnt = 13
            DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "" Then
            ' A Q of clubs in three clubs gives score 12, control 3 and keep 3.
            DataVariables.ClubUptownCnt = 12
            DataVariables.ClubUptownControlCnt = 2
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubUptownControlCnt = 3
            End If
            DataVariables.KeepClubUptownCnt = DataVariables.NorthTotalClubCount
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "Y" Then
            ' A J of clubs scores 10 with keep 1, or 11 with control equal to the length once
            ' there are five or more clubs.
            DataVariables.ClubUptownCnt = 10
            DataVariables.KeepClubUptownCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubUptownCnt = 1
            If DataVariables.NorthTotalClubCount >= 5 Then
                DataVariables.ClubUptownCnt = 11
                DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            End If
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsKing = "" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "" Then
            ' A lone ace among the club honours scores 8 with zero control and keep.
            DataVariables.ClubUptownCnt = 8
            DataVariables.ClubUptownControlCnt = 0
            DataVariables.KeepClubUptownCnt = 0
        ElseIf DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.ClubUptownCnt = 9
            ' K Q J of clubs in five clubs gives score 9, keep 5, must-keep 3 and control 2.
            DataVariables.KeepClubUptownCnt = DataVariables.NorthTotalClubCount
            DataVariables.MustKeepClubUptownCnt = 3
            DataVariables.ClubUptownControlCnt = 2
        ElseIf DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "" Then
            ' K Q of clubs in four clubs gives control 4, because four is above three.
            DataVariables.ClubUptownCnt = 8
            If DataVariables.NorthTotalClubCount > 3 Then
                DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2
        ElseIf DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "Y" Then
            ' K J of clubs in five clubs gives control 5; in four clubs it gives control 2.
            DataVariables.ClubUptownCnt = 6
            If DataVariables.NorthTotalClubCount > 4 Then
                DataVariables.ClubUptownControlCnt = DataVariables.NorthTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
        ElseIf DataVariables.NorthClubsKing = "Y" And DataVariables.NorthClubsQueen = "" And DataVariables.NorthClubsJack = "" Then
            ' A king of clubs as a doubleton scores 4 with control 2 and keep zero.
            DataVariables.ClubUptownCnt = 4
            If DataVariables.NorthTotalClubCount > 1 Then
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 0
        ElseIf DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "Y" And DataVariables.NorthClubsTen = "Y" Then
            ' Q J 10 of clubs scores 4 with keep and control 3.
            DataVariables.ClubUptownCnt = 4
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.ClubUptownControlCnt = 3
        ElseIf DataVariables.NorthClubsQueen = "Y" And DataVariables.NorthClubsJack = "Y" Then
            ' Q J of clubs as a doubleton does not reach three cards, so every club uptown value
            ' stays zero.
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubUptownCnt = 3
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
                GoTo Club_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthClubsQueen = "Y" Then
            ' A club queen without the jack needs three or more clubs to score 3.
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubUptownCnt = 3
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
                GoTo Club_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthClubsJack = "Y" Then
            ' A jack of clubs with five clubs scores 1; with three clubs it scores nothing.
            If DataVariables.NorthTotalClubCount >= 4 Then
                DataVariables.ClubUptownCnt = 1
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
            Else

            End If
        Else

        End If

' The club uptown values are final here.
Club_HasBeenEvaluated_UP:
        '*********************************

        '*** Revalue NORTH club DOWNTOWN cnt ***
        If DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "Y" Then
            ' Club downtown uses the low-card table. Example: A 2 3 4 of clubs in five clubs gives
            ' score 18, control 5, and keep and must-keep 4.
            DataVariables.ClubDowntownCnt = 18
            DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 4
            DataVariables.MustKeepClubDowntownCnt = 4
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "" Then
            ' A 2 3 of clubs without the four scores 17, with full-length control and keep and
            ' must-keep 3.
            DataVariables.ClubDowntownCnt = 17
            DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "" Then
            ' A 2 of clubs without three or four, in four clubs, gives score 14, control 4, and
            ' keep and must-keep 2.
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "Y" Then
            ' A 2 4 of clubs without the three scores 14, with keep and must-keep 3.
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "Y" Then
            ' A 3 4 of clubs without the two scores 13, with full-length control and keep 3.
            DataVariables.ClubDowntownCnt = 13
            DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "" Then
            ' A 3 of clubs without two or four, in three clubs, gives control 3 and keep 3.
            DataVariables.ClubDowntownCnt = 12
            DataVariables.ClubDowntownControlCnt = 2
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubDowntownControlCnt = 3
            End If
            DataVariables.KeepClubDowntownCnt = DataVariables.NorthTotalClubCount
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "Y" Then
            ' A 4 of clubs only scores 10, or 11 with control equal to the length from five clubs
            ' up.
            DataVariables.ClubDowntownCnt = 10
            DataVariables.KeepClubDowntownCnt = DataVariables.NorthTotalClubCount
            DataVariables.KeepClubDowntownCnt = 1
            If DataVariables.NorthTotalClubCount >= 5 Then
                DataVariables.ClubDowntownCnt = 11
                DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            End If
        ElseIf DataVariables.NorthClubsAce = "Y" And DataVariables.NorthClubsTwo = "" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "" Then
            ' An ace of clubs with no two, three or four scores 8 with zero control and keep.
            DataVariables.ClubDowntownCnt = 8
            DataVariables.ClubDowntownControlCnt = 0
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.ClubDowntownCnt = 9
            ' 2 3 4 of clubs without the ace scores 9, with keep equal to the length, must-keep 3
            ' and control 2.
            DataVariables.KeepClubDowntownCnt = DataVariables.NorthTotalClubCount
            DataVariables.MustKeepClubDowntownCnt = 3
            DataVariables.ClubDowntownControlCnt = 2
        ElseIf DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "" Then
            ' 2 3 of clubs in three clubs gives control 2, because three is not above three.
            DataVariables.ClubDowntownCnt = 8
            If DataVariables.NorthTotalClubCount > 3 Then
                DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2
        ElseIf DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "Y" Then
            ' 2 4 of clubs in five clubs gives control 5.
            DataVariables.ClubDowntownCnt = 6
            If DataVariables.NorthTotalClubCount > 4 Then
                DataVariables.ClubDowntownControlCnt = DataVariables.NorthTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
        ElseIf DataVariables.NorthClubsTwo = "Y" And DataVariables.NorthClubsThree = "" And DataVariables.NorthClubsFour = "" Then
            ' A singleton two of clubs scores 4 with control and keep zero.
            DataVariables.ClubDowntownCnt = 4
            If DataVariables.NorthTotalClubCount > 1 Then
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "Y" And DataVariables.NorthClubsFive = "Y" Then
            ' 3 4 5 of clubs scores 4 with keep and control 3.
            DataVariables.ClubDowntownCnt = 4
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.ClubDowntownControlCnt = 3
        ElseIf DataVariables.NorthClubsThree = "Y" And DataVariables.NorthClubsFour = "Y" Then
            ' 3 4 of clubs as a doubleton is under three cards, so nothing is assigned.
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubDowntownCnt = 3
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
                GoTo Club_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthClubsThree = "Y" Then
            If DataVariables.NorthTotalClubCount >= 3 Then
                DataVariables.ClubDowntownCnt = 3
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
                GoTo Club_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthClubsFour = "Y" Then
            ' A four of clubs with three clubs scores nothing; with four or more clubs it scores
            ' 1.
            If DataVariables.NorthTotalClubCount >= 4 Then
                DataVariables.ClubDowntownCnt = 1
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
            Else

            End If
        Else

        End If

' The club downtown values are final here.
Club_HasBeenEvaluated_DOWN:
        '*************************************************

        '*** Revalue NORTH diamond UPTOWN cnt ***
        If DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "Y" Then
            ' Diamonds use the same uptown table. Example: A K Q J of diamonds in seven diamonds
            ' gives score 18, control 7, and keep and must-keep 4.
            DataVariables.DiamondUptownCnt = 18
            DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 4
            DataVariables.MustKeepDiamondUptownCnt = 4
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "" Then
            ' A K Q of diamonds without the jack scores 17, with full-length control and keep and
            ' must-keep 3.
            DataVariables.DiamondUptownCnt = 17
            DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "" Then
            ' A K of diamonds without queen or jack, in five diamonds, gives score 14, control 5,
            ' and keep and must-keep 2.
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "Y" Then
            ' A K J of diamonds without the queen scores 14, with keep and must-keep 3.
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "Y" Then
            ' A Q J of diamonds without the king scores 13, with control equal to the length and
            ' keep 3.
            DataVariables.DiamondUptownCnt = 13
            DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "" Then
            ' A Q of diamonds in five diamonds gives score 12, control 3 and keep 5.
            DataVariables.DiamondUptownCnt = 12
            DataVariables.DiamondUptownControlCnt = 2
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondUptownControlCnt = 3
            End If
            DataVariables.KeepDiamondUptownCnt = DataVariables.NorthTotalDiamondCount
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "Y" Then
            ' A J of diamonds in four diamonds gives score 10, keep 1 and no control; in five it
            ' gives 11 with control 5.
            DataVariables.DiamondUptownCnt = 10
            DataVariables.KeepDiamondUptownCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 1
            If DataVariables.NorthTotalDiamondCount >= 5 Then
                DataVariables.DiamondUptownCnt = 11
                DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            End If
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsKing = "" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "" Then
            ' A lone ace among the diamond honours scores 8 with no control or keep.
            DataVariables.DiamondUptownCnt = 8
            DataVariables.DiamondUptownControlCnt = 0
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.DiamondUptownCnt = 9
            ' K Q J of diamonds without the ace scores 9, with keep equal to the length, must-keep
            ' 3 and control 2.
            DataVariables.KeepDiamondUptownCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.MustKeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 2
        ElseIf DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "" Then
            ' K Q of diamonds in two cards gives control 2; in four or more it gives the length.
            DataVariables.DiamondUptownCnt = 8
            If DataVariables.NorthTotalDiamondCount > 3 Then
                DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2
        ElseIf DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "Y" Then
            ' K J of diamonds in six cards gives control 6, because six is above four.
            DataVariables.DiamondUptownCnt = 6
            If DataVariables.NorthTotalDiamondCount > 4 Then
                DataVariables.DiamondUptownControlCnt = DataVariables.NorthTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
        ElseIf DataVariables.NorthDiamondsKing = "Y" And DataVariables.NorthDiamondsQueen = "" And DataVariables.NorthDiamondsJack = "" Then
            ' A king of diamonds with no queen or jack scores 4, and gives control 2 unless it is
            ' a singleton.
            DataVariables.DiamondUptownCnt = 4
            If DataVariables.NorthTotalDiamondCount > 1 Then
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "Y" And DataVariables.NorthDiamondsTen = "Y" Then
            ' Q J 10 of diamonds scores 4 with keep and control 3.
            DataVariables.DiamondUptownCnt = 4
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 3
        ElseIf DataVariables.NorthDiamondsQueen = "Y" And DataVariables.NorthDiamondsJack = "Y" Then
            ' Q J of diamonds in three or more cards scores 3 with no control or keep.
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondUptownCnt = 3
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
                GoTo Diamond_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthDiamondsQueen = "Y" Then
            ' A diamond queen without the jack needs three diamonds to score 3.
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondUptownCnt = 3
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
                GoTo Diamond_HasBeenEvaluated_UP
            End If
        ElseIf DataVariables.NorthDiamondsJack = "Y" Then
            ' A jack of diamonds with four or more diamonds scores 1.
            If DataVariables.NorthTotalDiamondCount >= 4 Then
                DataVariables.DiamondUptownCnt = 1
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
            Else

            End If
        Else

        End If

' The diamond uptown values are final here.
Diamond_HasBeenEvaluated_UP:
        '*********************************

        '*** Revalue NORTH diamond DOWNTOWN cnt ***
        If DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "Y" Then
            ' Diamond downtown uses the low-card table. Example: A 2 3 4 of diamonds in four
            ' diamonds gives score 18, control 4, and keep and must-keep 4.
            DataVariables.DiamondDowntownCnt = 18
            DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 4
            DataVariables.MustKeepDiamondDowntownCnt = 4
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "" Then
            ' A 2 3 of diamonds without the four scores 17, with full-length control and keep and
            ' must-keep 3.
            DataVariables.DiamondDowntownCnt = 17
            DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "" Then
            ' A 2 of diamonds without three or four, in three diamonds, gives score 14, control 3,
            ' and keep and must-keep 2.
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "Y" Then
            ' A 2 4 of diamonds without the three scores 14, with keep and must-keep 3.
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "Y" Then
            ' A 3 4 of diamonds without the two scores 13, with full-length control and keep 3.
            DataVariables.DiamondDowntownCnt = 13
            DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "" Then
            ' A 3 of diamonds as a doubleton gives score 12, control 2 and keep 2.
            DataVariables.DiamondDowntownCnt = 12
            DataVariables.DiamondDowntownControlCnt = 2
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondDowntownControlCnt = 3
            End If
            DataVariables.KeepDiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "Y" Then
            ' A 4 of diamonds only, in six diamonds, gives score 11 and control 6.
            DataVariables.DiamondDowntownCnt = 10
            DataVariables.KeepDiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 1
            If DataVariables.NorthTotalDiamondCount >= 5 Then
                DataVariables.DiamondDowntownCnt = 11
                DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            End If
        ElseIf DataVariables.NorthDiamondsAce = "Y" And DataVariables.NorthDiamondsTwo = "" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "" Then
            ' An ace of diamonds with none of two, three or four scores 8 with zero control and
            ' keep.
            DataVariables.DiamondDowntownCnt = 8
            DataVariables.DiamondDowntownControlCnt = 0
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "Y" Then
            'now we are dealing with either a 2 or a 3 length suit
            DataVariables.DiamondDowntownCnt = 9
            ' 2 3 4 of diamonds without the ace scores 9, with keep equal to the length, must-keep
            ' 3 and control 2.
            DataVariables.KeepDiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
            DataVariables.MustKeepDiamondDowntownCnt = 3
            DataVariables.DiamondDowntownControlCnt = 2
        ElseIf DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "" Then
            ' 2 3 of diamonds in four diamonds gives control 4.
            DataVariables.DiamondDowntownCnt = 8
            If DataVariables.NorthTotalDiamondCount > 3 Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2
        ElseIf DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "Y" Then
            ' 2 4 of diamonds in four diamonds gives control 2, because four is not above four.
            DataVariables.DiamondDowntownCnt = 6
            If DataVariables.NorthTotalDiamondCount > 4 Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.NorthTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
        ElseIf DataVariables.NorthDiamondsTwo = "Y" And DataVariables.NorthDiamondsThree = "" And DataVariables.NorthDiamondsFour = "" Then
            ' A two of diamonds with no three or four scores 4.
            DataVariables.DiamondDowntownCnt = 4
            If DataVariables.NorthTotalDiamondCount > 1 Then
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "Y" And DataVariables.NorthDiamondsFive = "Y" Then
            ' 3 4 5 of diamonds scores 4 with keep and control 3.
            DataVariables.DiamondDowntownCnt = 4
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.DiamondDowntownControlCnt = 3
        ElseIf DataVariables.NorthDiamondsThree = "Y" And DataVariables.NorthDiamondsFour = "Y" Then
            ' 3 4 of diamonds, or a 3 of diamonds below, needs three or more diamonds to score 3.
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondDowntownCnt = 3
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
                GoTo Diamond_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthDiamondsThree = "Y" Then
            If DataVariables.NorthTotalDiamondCount >= 3 Then
                DataVariables.DiamondDowntownCnt = 3
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
                GoTo Diamond_HasBeenEvaluated_DOWN
            End If
        ElseIf DataVariables.NorthDiamondsFour = "Y" Then
            ' A four of diamonds with four or more diamonds scores 1; shorter holdings leave the
            ' diamond downtown values at zero.
            If DataVariables.NorthTotalDiamondCount >= 4 Then
                DataVariables.DiamondDowntownCnt = 1
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
            Else

            End If
        Else

        End If

' All eight scores and their control and keep counts are now set. Everything after this point only
' reads and reorders them.
Diamond_HasBeenEvaluated_DOWN:
        '************************************************

        'Store strength before re-evaluating because east's bidding may change the strength of the suit for North
        DataVariables.HoldDiamondDowntownCnt = DataVariables.DiamondDowntownCnt
        ' The four lengths are saved before the parking step sets the trump suit's length to -1.
        ' The Hold totals therefore keep the real length of every suit, trump included.
        DataVariables.HoldNorthTotalSpadeCount = DataVariables.NorthTotalSpadeCount
        DataVariables.HoldNorthTotalHeartCount = DataVariables.NorthTotalHeartCount
        DataVariables.HoldNorthTotalClubCount = DataVariables.NorthTotalClubCount
        DataVariables.HoldNorthTotalDiamondCount = DataVariables.NorthTotalDiamondCount

        'Park the trump suit (no cards, top counts) while the other suits are ranked
        If DataVariables.SelectedNorthTrumpSuit = "S" Then
            ' With spades as trump, its two control counts, two scores and length go into locals.
            ' The scores and controls become 100, above the 18 that is the highest any branch
            ' assigns. The length becomes -1, below any real length, so spades loses every strict
            ' length comparison in the longest-suit search.
            HoldUpControlCnt = DataVariables.SpadeUptownControlCnt
            HoldDownControlCnt = DataVariables.SpadeDowntownControlCnt
            HoldUpCnt = DataVariables.SpadeUptownCnt
            HoldDownCnt = DataVariables.SpadeDowntownCnt
            HoldTrumpCount = DataVariables.NorthTotalSpadeCount
            DataVariables.SpadeUptownControlCnt = 100
            DataVariables.SpadeDowntownControlCnt = 100
            DataVariables.SpadeUptownCnt = 100
            DataVariables.SpadeDowntownCnt = 100
            DataVariables.NorthTotalSpadeCount = -1
        ElseIf DataVariables.SelectedNorthTrumpSuit = "H" Then
            ' Hearts is parked the same way. The matching restore block is chosen by the same
            ' SelectedNorthTrumpSuit test, so that field must not change between here and the
            ' restore.
            HoldUpControlCnt = DataVariables.HeartUptownControlCnt
            HoldDownControlCnt = DataVariables.HeartDowntownControlCnt
            HoldUpCnt = DataVariables.HeartUptownCnt
            HoldDownCnt = DataVariables.HeartDowntownCnt
            HoldTrumpCount = DataVariables.NorthTotalHeartCount
            DataVariables.HeartUptownControlCnt = 100
            DataVariables.HeartDowntownControlCnt = 100
            DataVariables.HeartUptownCnt = 100
            DataVariables.HeartDowntownCnt = 100
            DataVariables.NorthTotalHeartCount = -1
        ElseIf DataVariables.SelectedNorthTrumpSuit = "C" Then
            ' Clubs is parked the same way, with NorthTotalClubCount set to -1.
            HoldUpControlCnt = DataVariables.ClubUptownControlCnt
            HoldDownControlCnt = DataVariables.ClubDowntownControlCnt
            HoldUpCnt = DataVariables.ClubUptownCnt
            HoldDownCnt = DataVariables.ClubDowntownCnt
            HoldTrumpCount = DataVariables.NorthTotalClubCount
            DataVariables.ClubUptownControlCnt = 100
            DataVariables.ClubDowntownControlCnt = 100
            DataVariables.ClubUptownCnt = 100
            DataVariables.ClubDowntownCnt = 100
            DataVariables.NorthTotalClubCount = -1
        ElseIf DataVariables.SelectedNorthTrumpSuit = "D" Then
            ' Diamonds is parked the same way. Any other value of SelectedNorthTrumpSuit, empty
            ' included, parks nothing, and all four suits then compete in the length search with
            ' real lengths.
            HoldUpControlCnt = DataVariables.DiamondUptownControlCnt
            HoldDownControlCnt = DataVariables.DiamondDowntownControlCnt
            HoldUpCnt = DataVariables.DiamondUptownCnt
            HoldDownCnt = DataVariables.DiamondDowntownCnt
            HoldTrumpCount = DataVariables.NorthTotalDiamondCount
            DataVariables.DiamondUptownControlCnt = 100
            DataVariables.DiamondDowntownControlCnt = 100
            DataVariables.DiamondUptownCnt = 100
            DataVariables.DiamondDowntownCnt = 100
            DataVariables.NorthTotalDiamondCount = -1
        Else

        End If

        '****************************
        'Get the north strongest Suit
        '****************************
        '*** NORTH Strongest Suit -- Hand Direction UP ***
        If DataVariables.NorthHandDirection = "D" Then
            GoTo Research_Down
        End If
        ' The longest-suit search works as a knockout: spades against hearts, the winner against
        ' clubs, and the survivor against diamonds. A longer suit wins outright. On equal length
        ' the earlier suit wins only if its uptown keep count is at least the other's. Example
        ' with diamonds parked at -1: spades 3, hearts 4, clubs 4, with heart keep 2 and club keep
        ' 0. Hearts beats clubs, then beats diamonds at -1, so the result is H.
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalHeartCount Then
            HoldSelectedNorthTrumpSuit = "S"
        Else
            ' For equal spade and heart lengths, with both Current counters at zero, spades wins
            ' when KeepSpadeUptownCnt is at least KeepHeartUptownCnt. It then only has to get past
            ' clubs and diamonds.
            If DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalHeartCount Then
                If CurrentSpades >= CurrentHearts Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        HoldSelectedNorthTrumpSuit = "S"
                        GoTo AnalyzeSpadeClub
                    End If
                End If
            End If
            ' Spades did not win, so hearts meets clubs. A heart win goes straight to the
            ' heart-diamond comparison, because spades is already behind hearts.
            If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalClubCount Then
                HoldSelectedNorthTrumpSuit = "H"
                GoTo AnalyzeHeartDiamond
            ElseIf DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalClubCount Then
                If CurrentHearts >= CurrentClubs Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        HoldSelectedNorthTrumpSuit = "H"
                        GoTo AnalyzeHeartDiamond
                    End If
                Else
                End If
            End If
            ' Clubs at least matched hearts and won any tie, so clubs goes on against diamonds.
            GoTo AnalyzeClubDiamond
        End If
' Spades beat hearts and now meets clubs. If clubs is longer, or equal with a larger keep count,
' control falls through into the club-diamond comparison below.
AnalyzeSpadeClub:
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalClubCount Then
            HoldSelectedNorthTrumpSuit = "S"
            GoTo AnalyzeSpadeDiamond
        ElseIf DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalClubCount Then
            If CurrentSpades >= CurrentClubs Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    HoldSelectedNorthTrumpSuit = "S"
                    GoTo AnalyzeSpadeDiamond
                End If
            Else
            End If
        End If
' Clubs is the surviving suit. It beats diamonds by greater length, or by equal length with a keep
' count at least the diamonds' keep count; otherwise diamonds is taken.
AnalyzeClubDiamond:
        If DataVariables.NorthTotalClubCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "C"
            GoTo EstablishNorthStrongestSuit
        ElseIf DataVariables.NorthTotalClubCount = DataVariables.NorthTotalDiamondCount Then
            If CurrentClubs >= CurrentDiamonds Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    HoldSelectedNorthTrumpSuit = "C"
                    GoTo EstablishNorthStrongestSuit
                End If
            Else
            End If
        End If
        ' Clubs lost to diamonds, so D is the longest-suit result.
        HoldSelectedNorthTrumpSuit = "D"
        GoTo EstablishNorthStrongestSuit
' Spades has beaten hearts and clubs. It stays the result only with greater length than diamonds,
' or equal length and a keep count at least the diamonds'.
AnalyzeSpadeDiamond:
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "S"
            GoTo EstablishNorthStrongestSuit
        ElseIf DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalDiamondCount Then
            If CurrentSpades >= CurrentDiamonds Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    HoldSelectedNorthTrumpSuit = "S"
                    GoTo EstablishNorthStrongestSuit
                End If
            Else
            End If
        End If
        HoldSelectedNorthTrumpSuit = "D"
        GoTo EstablishNorthStrongestSuit
' Hearts has beaten spades and clubs. The same length-then-keep rule against diamonds decides
' between H and D.
AnalyzeHeartDiamond:
        If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "H"
        Else
            If DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalDiamondCount Then
                If CurrentHearts >= CurrentDiamonds Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        HoldSelectedNorthTrumpSuit = "H"
                        GoTo EstablishNorthStrongestSuit
                    End If
                Else
                End If
            End If
            HoldSelectedNorthTrumpSuit = "D"
        End If
' StrongestSuit is copied from SelectedNorthTrumpSuit, not from the longest-suit result just
' computed. H, C and S map to themselves; anything else, empty included, gives D and the
' diamond-trump ranking. Each trump value then leads to the section that ranks the other three
' suits by uptown score.
EstablishNorthStrongestSuit:
        If DataVariables.SelectedNorthTrumpSuit = "H" Then
            DataVariables.StrongestSuit = "H"
        Else
            ' Clubs as trump jumps to the club section at TrumpC_UP, past the spade and heart
            ' sections that follow.
            If DataVariables.SelectedNorthTrumpSuit = "C" Then
                DataVariables.StrongestSuit = "C"
                GoTo TrumpC_UP
            End If
            If DataVariables.SelectedNorthTrumpSuit = "S" Then
                DataVariables.StrongestSuit = "S"
            Else
                DataVariables.StrongestSuit = "D"

                '***************************************
                'establish 2nd and 3rd strongest suits
                '***************************************
                If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
                    If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo TrumpD_SecondSpade_UP
                    End If
                End If
                If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
                    If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpD_SecondHeart_UP
                    End If
                End If
                If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
                    If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo TrumpD_SecondClub_UP
                    End If
                End If
                ' No suit leads outright, so at least two share the top score. Each tie test needs
                ' a score at least the other's and a keep count at least the other's; the Current
                ' test always passes at zero. Spades passing against hearts must still pass
                ' against clubs at TrumpD_SpadeOverClub_UP.
                If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                    If CurrentSpades >= CurrentHearts Then
                        If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                            GoTo TrumpD_SpadeOverClub_UP
                        End If
                    End If
                End If
                ' Hearts becomes second if it matches clubs in score and keep count, even when it
                ' has not been compared with spades on keep.
                If DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
                    If CurrentHearts >= CurrentClubs Then
                        If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "H"
                            GoTo TrumpD_SecondHeart_UP
                        End If
                    End If
                End If
                ' Clubs becomes second if it matches spades in score and keep count.
                If DataVariables.ClubUptownCnt >= DataVariables.SpadeUptownCnt Then
                    If CurrentClubs >= CurrentSpades Then
                        If DataVariables.KeepClubUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "C"
                            GoTo TrumpD_SecondClub_UP
                        End If
                    End If
                End If
                ' None of the tie tests settled the second suit, so the keep-count fallback
                ' decides.
                GoTo TrumpD_ByLength_UP
' Spades is taken as second only if it also matches clubs in score and keep count. Otherwise
' control drops into the fallback below.
TrumpD_SpadeOverClub_UP:
                If DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
                    If CurrentSpades >= CurrentClubs Then
                        If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "S"
                            GoTo TrumpD_SecondSpade_UP
                        End If
                    End If
                End If
' The fallback ignores the scores. With the Current tests all true, it takes spades if its keep
' count is at least the hearts', else hearts if its keep count is at least the clubs', else clubs.
' Example: keep counts spades 0, hearts 2, clubs 3 give clubs, even if clubs has the lowest score
' of the three.
TrumpD_ByLength_UP:
                If CurrentSpades >= CurrentHearts And CurrentSpades >= CurrentClubs Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo TrumpD_SecondSpade_UP
                    End If
                End If
                If CurrentHearts >= CurrentSpades And CurrentHearts >= CurrentClubs Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpD_SecondHeart_UP
                    End If
                End If
                ' Clubs is the last resort when neither keep test above passes.
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpD_SecondClub_UP
            End If

            '*** Spade is trump: rank hearts, clubs and diamonds
            If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "H"
                    GoTo TrumpS_SecondHeart_UP
                End If
            End If
            If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpS_SecondClub_UP
                End If
            End If
            If DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt Then
                If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpS_SecondDiamond_UP
                End If
            End If
            ' Hearts matching clubs in score and keep count must still meet diamonds at
            ' TrumpS_HeartOverDiamond_UP. Failing that, the club and diamond tie tests run next.
            If DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
                If CurrentHearts >= CurrentClubs Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        GoTo TrumpS_HeartOverDiamond_UP
                    End If
                End If
            End If
            If DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
                If CurrentClubs >= CurrentDiamonds Then
                    If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo TrumpS_SecondClub_UP
                    End If
                End If
            End If
            If DataVariables.DiamondUptownCnt >= DataVariables.HeartUptownCnt Then
                If CurrentDiamonds >= CurrentHearts Then
                    If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "D"
                        GoTo TrumpS_SecondDiamond_UP
                    End If
                End If
            End If
            ' No tie test chose a second suit, so the fallback at TrumpS_ByLength_UP decides.
            GoTo TrumpS_ByLength_UP
' Hearts becomes second only if it also matches diamonds in score and keep count. Otherwise
' control continues into the fallback.
TrumpS_HeartOverDiamond_UP:
            If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
                If CurrentHearts >= CurrentDiamonds Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpS_SecondHeart_UP
                    End If
                End If
            End If
TrumpS_ByLength_UP:
            ' This fallback checks no keep counts. Its first test compares only Current counters,
            ' which are all zero, so it holds and hearts is taken, continuing into the section
            ' right below.
            If CurrentHearts >= CurrentClubs And CurrentHearts >= CurrentDiamonds Then
                DataVariables.NorthSecondStrongestSuit = "H"
            Else
                If CurrentClubs >= CurrentHearts And CurrentClubs >= CurrentDiamonds Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpS_SecondClub_UP
                End If
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpS_SecondDiamond_UP
            End If
' With hearts second, clubs and diamonds are ordered into third and weakest. Clubs takes third if
' its score is higher, or equal with a keep count at least the diamonds'. Failing both, a third
' check repeats the keep test without the score. Example: clubs 3 and diamonds 8, both keeps 0,
' give clubs third and diamonds weakest.
TrumpS_SecondHeart_UP:
            If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "C"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            ElseIf DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
                If CurrentClubs >= CurrentDiamonds Then
                    If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "C"
                        DataVariables.NorthWeakestSuit = "D"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                    End If
                End If
            End If
            ' This test ignores the scores. Clubs takes third whenever its keep count is at least
            ' the diamonds', whatever the two scores are.
            If CurrentClubs >= CurrentDiamonds Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "C"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
            ' Only when the diamonds' keep count is strictly larger does diamonds become third and
            ' clubs weakest.
            DataVariables.NorthWeakestSuit = "C"
            DataVariables.NorthThirdStrongestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With clubs second, hearts and diamonds are ordered by the same three tests, hearts first.
' Example: hearts 4 and diamonds 8, with heart keep 3 and diamond keep 0, put hearts third through
' the score-free keep test.
TrumpS_SecondClub_UP:
            If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            ElseIf DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
                If CurrentHearts >= CurrentDiamonds Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "H"
                        DataVariables.NorthWeakestSuit = "D"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                    End If
                End If
            End If
            If CurrentHearts >= CurrentDiamonds Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "H"
            DataVariables.NorthThirdStrongestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With diamonds second, hearts and clubs are ordered the same way. Clubs becomes third only when
' hearts does not score higher and clubs has the strictly larger keep count.
TrumpS_SecondDiamond_UP:
            If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            ElseIf DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
                If CurrentHearts >= CurrentClubs Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "H"
                        DataVariables.NorthWeakestSuit = "C"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                    End If
                End If
            End If
            If CurrentHearts >= CurrentClubs Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "H"
            DataVariables.NorthThirdStrongestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        End If

        '*** Heart is trump: rank spades, clubs and diamonds
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpH_SecondSpade_UP
            End If
        End If
        If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpH_SecondClub_UP
            End If
        End If
        If DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpH_SecondDiamond_UP
            End If
        End If
        ' Here a spade tie is not tested against diamonds. Passing against clubs sends control
        ' straight to the keep-count fallback at TrumpH_ByLength_UP.
        If DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            If CurrentSpades >= CurrentClubs Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    GoTo TrumpH_ByLength_UP
                End If
            End If
        End If
        If DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentClubs >= CurrentDiamonds Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpH_SecondClub_UP
                End If
            End If
        End If
        If DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt Then
            If CurrentDiamonds >= CurrentSpades Then
                If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpH_SecondDiamond_UP
                End If
            End If
        End If
' The fallback works on keep counts: spades if its keep count is at least the clubs', then clubs
' if at least the diamonds', else diamonds. The spade test looks at the club keep count only.
' Example: keeps spades 2, clubs 1, diamonds 4 give spades.
TrumpH_ByLength_UP:
        If CurrentSpades >= CurrentClubs And CurrentSpades >= CurrentDiamonds Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpH_SecondSpade_UP
            End If
        End If
        If CurrentClubs >= CurrentSpades And CurrentClubs >= CurrentDiamonds Then
            If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpH_SecondClub_UP
            End If
        End If
        DataVariables.NorthSecondStrongestSuit = "D"
        GoTo TrumpH_SecondDiamond_UP
' With spades second, clubs and diamonds are ordered into third and weakest by the same score, tie
' and score-free keep tests used in the other sections.
TrumpH_SecondSpade_UP:
        If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "C"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentClubs >= CurrentDiamonds Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "C"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentClubs >= CurrentDiamonds Then
            If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "C"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "C"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With clubs second, spades and diamonds are ordered. Spades is third unless it does not score
' higher and diamonds has the strictly larger keep count.
TrumpH_SecondClub_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentSpades >= CurrentDiamonds Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentSpades >= CurrentDiamonds Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With diamonds second, spades and clubs are ordered the same way, spades first.
TrumpH_SecondDiamond_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            If CurrentSpades >= CurrentClubs Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentSpades >= CurrentClubs Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN

' With clubs as trump, spades, hearts and diamonds are ranked. After a spade-heart tie, spades is
' tested against diamonds at TrumpC_SpadeOverDiamond_UP.
TrumpC_UP:
        '*** Club is trump: rank spades, hearts and diamonds
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpC_SecondSpade_UP
            End If
        End If
        If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "H"
                GoTo TrumpC_SecondHeart_UP
            End If
        End If
        If DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpC_SecondDiamond_UP
            End If
        End If
        ' Example: spades 8, hearts 8, diamonds 4, with spade keep 2, heart keep 2 and diamond
        ' keep 0. Spades passes against hearts, then 8 >= 4 and 2 >= 0 against diamonds, so spades
        ' is second.
        If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
            If CurrentSpades >= CurrentHearts Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    GoTo TrumpC_SpadeOverDiamond_UP
                End If
            End If
        End If
        If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentHearts >= CurrentDiamonds Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "H"
                    GoTo TrumpC_SecondHeart_UP
                End If
            End If
        End If
        If DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt Then
            If CurrentDiamonds >= CurrentSpades Then
                If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpC_SecondDiamond_UP
                End If
            End If
        End If
        GoTo TrumpC_ByLength_UP
' Spades is second only if it also matches diamonds in score and keep count; otherwise control
' continues into the fallback.
TrumpC_SpadeOverDiamond_UP:
        If DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentSpades >= CurrentDiamonds Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "S"
                    GoTo TrumpC_SecondSpade_UP
                End If
            End If
        End If
' The keep-count fallback for clubs as trump takes spades if its keep count is at least the
' hearts', hearts if at least the diamonds', else diamonds.
TrumpC_ByLength_UP:
        If CurrentSpades >= CurrentHearts And CurrentSpades >= CurrentDiamonds Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpC_SecondSpade_UP
            End If
        End If
        If CurrentHearts >= CurrentSpades And CurrentHearts >= CurrentDiamonds Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthSecondStrongestSuit = "H"
                GoTo TrumpC_SecondHeart_UP
            End If
        End If
        DataVariables.NorthSecondStrongestSuit = "D"
        GoTo TrumpC_SecondDiamond_UP
' With spades second, hearts and diamonds are ordered into third and weakest.
TrumpC_SecondSpade_UP:
        If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "H"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentHearts >= CurrentDiamonds Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentHearts >= CurrentDiamonds Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "H"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With hearts second, spades and diamonds are ordered, spades first.
TrumpC_SecondHeart_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            If CurrentSpades >= CurrentDiamonds Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentSpades >= CurrentDiamonds Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' With diamonds second, spades and hearts are ordered, spades first.
TrumpC_SecondDiamond_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "H"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
            If CurrentSpades >= CurrentHearts Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "H"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentSpades >= CurrentHearts Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "H"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "H"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' Diamonds as trump with spades second: hearts and clubs are ordered. These diamond-trump sections
' sit at the end and are reached only by GoTo from the diamond block above.
TrumpD_SecondSpade_UP:
        If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "H"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
            If CurrentHearts >= CurrentClubs Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentHearts >= CurrentClubs Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "H"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' Diamonds as trump with hearts second: spades and clubs are ordered, spades first.
TrumpD_SecondHeart_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            If CurrentSpades >= CurrentClubs Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
        End If
        If CurrentSpades >= CurrentClubs Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
' Diamonds as trump with clubs second: spades and hearts are ordered. The strict branch sets both
' suits without a GoTo and reaches the label below by leaving the If block.
TrumpD_SecondClub_UP:
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "H"
        Else
            If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                If CurrentSpades >= CurrentHearts Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "S"
                        DataVariables.NorthWeakestSuit = "H"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                    End If
                End If
            End If
            If CurrentSpades >= CurrentHearts Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "H"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_UPTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "S"
            DataVariables.NorthThirdStrongestSuit = "H"
        End If

' Every uptown ranking path meets here with NorthSecondStrongestSuit, NorthThirdStrongestSuit and
' NorthWeakestSuit all assigned. The trump suit's saved controls, scores and real length are
' written back, chosen by the same SelectedNorthTrumpSuit test used when parking.
North_StrongestSuits_Have_Been_Established_Control_UPTOWN:
        If DataVariables.SelectedNorthTrumpSuit = "S" Then
            DataVariables.SpadeUptownControlCnt = HoldUpControlCnt
            DataVariables.SpadeDowntownControlCnt = HoldDownControlCnt
            DataVariables.SpadeUptownCnt = HoldUpCnt
            DataVariables.SpadeDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalSpadeCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "H" Then
            DataVariables.HeartUptownControlCnt = HoldUpControlCnt
            DataVariables.HeartDowntownControlCnt = HoldDownControlCnt
            DataVariables.HeartUptownCnt = HoldUpCnt
            DataVariables.HeartDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalHeartCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "C" Then
            DataVariables.ClubUptownControlCnt = HoldUpControlCnt
            DataVariables.ClubDowntownControlCnt = HoldDownControlCnt
            DataVariables.ClubUptownCnt = HoldUpCnt
            DataVariables.ClubDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalClubCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "D" Then
            DataVariables.DiamondUptownControlCnt = HoldUpControlCnt
            DataVariables.DiamondDowntownControlCnt = HoldDownControlCnt
            DataVariables.DiamondUptownCnt = HoldUpCnt
            DataVariables.DiamondDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalDiamondCount = HoldTrumpCount
        Else

        End If

        ' From here the uptown score fields no longer hold scores. Each becomes that suit's uptown
        ' control count, and the second-ranked suit's becomes its length; the trump suit's value
        ' becomes its control count too. Example: hearts K alone in three hearts has control 2,
        ' but if hearts is second, HeartUptownCnt becomes 3. The downtown scores are left as
        ' computed.
        DataVariables.SpadeUptownCnt = DataVariables.SpadeUptownControlCnt
        DataVariables.HeartUptownCnt = DataVariables.HeartUptownControlCnt
        DataVariables.ClubUptownCnt = DataVariables.ClubUptownControlCnt
        DataVariables.DiamondUptownCnt = DataVariables.DiamondUptownControlCnt
        If DataVariables.NorthSecondStrongestSuit = "S" Then
            DataVariables.SpadeUptownCnt = DataVariables.NorthTotalSpadeCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "H" Then
            DataVariables.HeartUptownCnt = DataVariables.NorthTotalHeartCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "C" Then
            DataVariables.ClubUptownCnt = DataVariables.NorthTotalClubCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "D" Then
            DataVariables.DiamondUptownCnt = DataVariables.NorthTotalDiamondCount
        End If

        ' This second pass works on the longest non-trump suit found earlier. The suit moves up to
        ' second place when its new uptown value beats its downtown score, when the two are equal
        ' and it holds the ace, or when both are zero. Moving up sets its uptown value to its
        ' length. From third it swaps with the second suit; from weakest, the second and third
        ' suits each drop one place.
        Select Case HoldSelectedNorthTrumpSuit
            Case "S"
                HoldUpTrumpCnt = DataVariables.SpadeUptownCnt
                ' Example: hearts trump and spades longest, holding K Q in five spades with no ace
                ' or low cards. Uptown control 5 beats downtown score 0, so the order C second, D
                ' third, S weakest becomes S, C, D.
                If DataVariables.SpadeUptownCnt > DataVariables.SpadeDowntownCnt Then
                    DataVariables.SpadeUptownCnt = DataVariables.NorthTotalSpadeCount
                    ' Spades is already second, so nothing moves and the branch exits to the
                    ' result copy.
                    If DataVariables.NorthSecondStrongestSuit = "S" Then
                        GoTo Exit_Spade_Reevaluation_UP
                    End If
                    ' From third place, spades and the suit in second swap places.
                    If DataVariables.NorthThirdStrongestSuit = "S" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo Exit_Spade_Reevaluation_UP
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "S"
                    End If
                End If
                ' Equal uptown and downtown values move spades up only when the ace is held.
                ' Example: A K in eight spades with no two, three or four gives uptown control 8
                ' and downtown score 8, so spades moves up.
                If DataVariables.SpadeUptownCnt = DataVariables.SpadeDowntownCnt Then
                    If DataVariables.NorthSpadesAce = "Y" Then
                        DataVariables.SpadeUptownCnt = DataVariables.NorthTotalSpadeCount
                        If DataVariables.NorthSecondStrongestSuit = "S" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "S" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                            GoTo Exit_Spade_Reevaluation_UP
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        End If
                    End If
                End If
                ' When both values are zero, the comparison of CurrentSpades with
                ' CurrentDownSpades holds while both are zero, so spades moves up. Example: three
                ' spades headed by the queen, with no ace and no low cards, give uptown control 0
                ' and downtown score 0.
                If DataVariables.SpadeUptownCnt = 0 And DataVariables.SpadeDowntownCnt = 0 Then
                    If CurrentSpades >= CurrentDownSpades Then
                        DataVariables.SpadeUptownCnt = DataVariables.NorthTotalSpadeCount
                        If DataVariables.NorthSecondStrongestSuit = "S" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "S" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        End If
                    End If
                End If
            ' Hearts as the longest suit: the same three tests on the heart values, with the same
            ' moves.
            Case "H"
                HoldUpTrumpCnt = DataVariables.HeartUptownCnt
                If DataVariables.HeartUptownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.HeartUptownCnt = DataVariables.NorthTotalHeartCount
                    If DataVariables.NorthSecondStrongestSuit = "H" Then
                        GoTo Exit_Spade_Reevaluation_UP
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "H" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo Exit_Spade_Reevaluation_UP
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "H"
                    End If
                End If
                If DataVariables.HeartUptownCnt = DataVariables.HeartDowntownCnt Then
                    If DataVariables.NorthHeartsAce = "Y" Then
                        DataVariables.HeartUptownCnt = DataVariables.NorthTotalHeartCount
                        If DataVariables.NorthSecondStrongestSuit = "H" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "H" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                            GoTo Exit_Spade_Reevaluation_UP
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        End If
                    End If
                End If
                If DataVariables.HeartUptownCnt = 0 And DataVariables.HeartDowntownCnt = 0 Then
                    If CurrentHearts >= CurrentDownHearts Then
                        DataVariables.HeartUptownCnt = DataVariables.NorthTotalHeartCount
                        If DataVariables.NorthSecondStrongestSuit = "H" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "H" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        End If
                    End If
                End If
            ' Clubs as the longest suit: the same three tests on the club values.
            Case "C"
                HoldUpTrumpCnt = DataVariables.ClubUptownCnt
                If DataVariables.ClubUptownCnt > DataVariables.ClubDowntownCnt Then
                    DataVariables.ClubUptownCnt = DataVariables.NorthTotalClubCount
                    If DataVariables.NorthSecondStrongestSuit = "C" Then
                        GoTo Exit_Spade_Reevaluation_UP
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "C" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo Exit_Spade_Reevaluation_UP
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "C"
                    End If
                End If
                If DataVariables.ClubUptownCnt = DataVariables.ClubDowntownCnt Then
                    If DataVariables.NorthClubsAce = "Y" Then
                        DataVariables.ClubUptownCnt = DataVariables.NorthTotalClubCount
                        If DataVariables.NorthSecondStrongestSuit = "C" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "C" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                            GoTo Exit_Spade_Reevaluation_UP
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        End If
                    End If
                End If
                If DataVariables.ClubUptownCnt = 0 And DataVariables.ClubDowntownCnt = 0 Then
                    If CurrentClubs >= CurrentDownClubs Then
                        DataVariables.ClubUptownCnt = DataVariables.NorthTotalClubCount
                        If DataVariables.NorthSecondStrongestSuit = "C" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "C" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        End If
                    End If
                End If
            ' Diamonds as the longest suit: the same three tests on the diamond values.
            Case "D"
                HoldUpTrumpCnt = DataVariables.DiamondUptownCnt
                If DataVariables.DiamondUptownCnt > DataVariables.DiamondDowntownCnt Then
                    DataVariables.DiamondUptownCnt = DataVariables.NorthTotalDiamondCount
                    If DataVariables.NorthSecondStrongestSuit = "D" Then
                        GoTo Exit_Spade_Reevaluation_UP
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "D" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "D"
                        GoTo Exit_Spade_Reevaluation_UP
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "D"
                    End If
                End If
                If DataVariables.DiamondUptownCnt = DataVariables.DiamondDowntownCnt Then
                    If DataVariables.NorthDiamondsAce = "Y" Then
                        DataVariables.DiamondUptownCnt = DataVariables.NorthTotalDiamondCount
                        If DataVariables.NorthSecondStrongestSuit = "D" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "D" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                            GoTo Exit_Spade_Reevaluation_UP
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        End If
                    End If
                End If
                If DataVariables.DiamondUptownCnt = 0 And DataVariables.DiamondDowntownCnt = 0 Then
                    If CurrentDiamonds >= CurrentDownDiamonds Then
                        DataVariables.DiamondUptownCnt = DataVariables.NorthTotalDiamondCount
                        If DataVariables.NorthSecondStrongestSuit = "D" Then
                            GoTo Exit_Spade_Reevaluation_UP
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "D" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        End If
                    End If
                End If
            Case Else
        End Select
' All four suit cases and the Case Else end here.
Exit_Spade_Reevaluation_UP:
        ' Only the uptown result fields are written. The downtown result fields keep whatever an
        ' earlier call left in them.
        DataVariables.SelectedNorthUptownSecondSuit = DataVariables.NorthSecondStrongestSuit
        DataVariables.SelectedNorthUptownThirdSuit = DataVariables.NorthThirdStrongestSuit
        DataVariables.SelectedNorthUptownFourthSuit = DataVariables.NorthWeakestSuit
        ' Exit Sub stops the uptown branch from running on into Research_Down.
        Exit Sub
' The downtown branch repeats the uptown steps using downtown scores, downtown keep counts and the
' CurrentDown counters, and ends in the SelectedNorthDowntown fields.
Research_Down:

        '****************************
        'Get the north strongest Suit
        '****************************
        '*** NORTH Strongest Suit -- Hand Direction DOWN ***
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalHeartCount Then
            HoldSelectedNorthTrumpSuit = "S"
        Else
            ' For equal spade and heart lengths, spades wins when its downtown keep count is at
            ' least the hearts'.
            If DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalHeartCount Then
                If CurrentDownSpades >= CurrentDownHearts Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        HoldSelectedNorthTrumpSuit = "S"
                        GoTo AnalyzeSpadeClub_DOWN
                    End If
                End If
            End If
            ' Spades did not win, so hearts meets clubs by length, then by downtown keep count on
            ' a tie.
            If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalClubCount Then
                HoldSelectedNorthTrumpSuit = "H"
                GoTo AnalyzeHeartDiamond_DOWN
            ElseIf DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalClubCount Then
                If CurrentDownHearts >= CurrentDownClubs Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        HoldSelectedNorthTrumpSuit = "H"
                        GoTo AnalyzeHeartDiamond_DOWN
                    End If
                Else
                End If
            End If
            ' Clubs at least matched hearts, so clubs goes on against diamonds.
            GoTo AnalyzeClubDiamond_DOWN
        End If
' Spades beat hearts and now meets clubs. A loss falls through into the club-diamond comparison.
AnalyzeSpadeClub_DOWN:
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalClubCount Then
            HoldSelectedNorthTrumpSuit = "S"
            GoTo AnalyzeSpadeDiamond_DOWN
        ElseIf DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalClubCount Then
            If CurrentDownSpades >= CurrentDownClubs Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    HoldSelectedNorthTrumpSuit = "S"
                    GoTo AnalyzeSpadeDiamond_DOWN
                End If
            Else
            End If
        End If
' The surviving clubs meets diamonds; a loss, or a tie with the smaller keep count, gives D.
AnalyzeClubDiamond_DOWN:
        If DataVariables.NorthTotalClubCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "C"
            GoTo EstablishNorthStrongestSuit_DOWN_TOWN
        ElseIf DataVariables.NorthTotalClubCount = DataVariables.NorthTotalDiamondCount Then
            If CurrentDownClubs >= CurrentDownDiamonds Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    HoldSelectedNorthTrumpSuit = "C"
                    GoTo EstablishNorthStrongestSuit_DOWN_TOWN
                End If
            Else
            End If
        End If
        HoldSelectedNorthTrumpSuit = "D"
        GoTo EstablishNorthStrongestSuit_DOWN_TOWN
' Spades has beaten hearts and clubs and now needs to beat or tie diamonds on downtown keep.
AnalyzeSpadeDiamond_DOWN:
        If DataVariables.NorthTotalSpadeCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "S"
            GoTo EstablishNorthStrongestSuit_DOWN_TOWN
        ElseIf DataVariables.NorthTotalSpadeCount = DataVariables.NorthTotalDiamondCount Then
            If CurrentDownSpades >= CurrentDownDiamonds Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    HoldSelectedNorthTrumpSuit = "S"
                    GoTo EstablishNorthStrongestSuit_DOWN_TOWN
                End If
            Else
            End If
        End If
        HoldSelectedNorthTrumpSuit = "D"
        GoTo EstablishNorthStrongestSuit_DOWN_TOWN
' Hearts has beaten spades and clubs; the same rule against diamonds decides between H and D.
AnalyzeHeartDiamond_DOWN:
        If DataVariables.NorthTotalHeartCount > DataVariables.NorthTotalDiamondCount Then
            HoldSelectedNorthTrumpSuit = "H"
        Else
            If DataVariables.NorthTotalHeartCount = DataVariables.NorthTotalDiamondCount Then
                If CurrentDownHearts >= CurrentDownDiamonds Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        HoldSelectedNorthTrumpSuit = "H"
                        GoTo EstablishNorthStrongestSuit_DOWN_TOWN
                    End If
                Else
                End If
            End If
            HoldSelectedNorthTrumpSuit = "D"
        End If
' As in the uptown branch, StrongestSuit follows SelectedNorthTrumpSuit, with D for any value
' other than H, C or S.
EstablishNorthStrongestSuit_DOWN_TOWN:
        If DataVariables.SelectedNorthTrumpSuit = "H" Then
            DataVariables.StrongestSuit = "H"
        Else
            If DataVariables.SelectedNorthTrumpSuit = "C" Then
                DataVariables.StrongestSuit = "C"
                GoTo TrumpC_DOWN
            End If
            If DataVariables.SelectedNorthTrumpSuit = "S" Then
                DataVariables.StrongestSuit = "S"
            Else
                DataVariables.StrongestSuit = "D"

                '***************************************
                'establish 2nd and 3rd strongest suits
                '***************************************
                If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
                    If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo TrumpD_SecondSpade_DOWN
                    End If
                End If
                If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
                    If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpD_SecondHeart_DOWN
                    End If
                End If
                If DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt Then
                    If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo TrumpD_SecondClub_DOWN
                    End If
                End If
                ' With no strict leader, the tie tests compare downtown scores and downtown keep
                ' counts. Spades passing against hearts must also pass against clubs at
                ' TrumpD_SpadeOverClub_DOWN.
                If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
                    If CurrentDownSpades >= CurrentDownHearts Then
                        If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                            GoTo TrumpD_SpadeOverClub_DOWN
                        End If
                    End If
                End If
                If DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
                    If CurrentDownHearts >= CurrentDownClubs Then
                        If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "H"
                            GoTo TrumpD_SecondHeart_DOWN
                        End If
                    End If
                End If
                If DataVariables.ClubDowntownCnt >= DataVariables.SpadeDowntownCnt Then
                    If CurrentDownClubs >= CurrentDownSpades Then
                        If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "C"
                            GoTo TrumpD_SecondClub_DOWN
                        End If
                    End If
                End If
                ' No tie test decided, so the downtown keep-count fallback runs.
                GoTo TrumpD_ByLength_DOWN
' Spades is second only if it also matches clubs in downtown score and keep count.
TrumpD_SpadeOverClub_DOWN:
                If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
                    If CurrentDownSpades >= CurrentDownClubs Then
                        If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                            DataVariables.NorthSecondStrongestSuit = "S"
                            GoTo TrumpD_SecondSpade_DOWN
                        End If
                    End If
                End If
' The fallback ignores the scores: spades if its downtown keep count is at least the hearts',
' hearts if at least the clubs', else clubs.
TrumpD_ByLength_DOWN:
                If CurrentDownSpades >= CurrentDownHearts And CurrentDownSpades >= CurrentDownClubs Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo TrumpD_SecondSpade_DOWN
                    End If
                End If
                If CurrentDownHearts >= CurrentDownSpades And CurrentDownHearts >= CurrentDownClubs Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpD_SecondHeart_DOWN
                    End If
                End If
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpD_SecondClub_DOWN
            End If

            '*** Spade is trump: rank hearts, clubs and diamonds
            If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "H"
                    GoTo TrumpS_SecondHeart_DOWN
                End If
            End If
            If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
                If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpS_SecondClub_DOWN
                End If
            End If
            If DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt Then
                If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpS_SecondDiamond_DOWN
                End If
            End If
            ' Hearts matching clubs must still meet diamonds at TrumpS_HeartOverDiamond_DOWN.
            If DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
                If CurrentDownHearts >= CurrentDownClubs Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        GoTo TrumpS_HeartOverDiamond_DOWN
                    End If
                End If
            End If
            If DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If CurrentDownClubs >= CurrentDownDiamonds Then
                    If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo TrumpS_SecondClub_DOWN
                    End If
                End If
            End If
            If DataVariables.DiamondDowntownCnt >= DataVariables.HeartDowntownCnt Then
                If CurrentDownDiamonds >= CurrentDownHearts Then
                    If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "D"
                        GoTo TrumpS_SecondDiamond_DOWN
                    End If
                End If
            End If
            GoTo TrumpS_ByLength_DOWN
' Hearts is second only if it also matches diamonds in downtown score and keep count.
TrumpS_HeartOverDiamond_DOWN:
            If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If CurrentDownHearts >= CurrentDownDiamonds Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo TrumpS_SecondHeart_DOWN
                    End If
                End If
            End If
TrumpS_ByLength_DOWN:
            ' As in the uptown version, the first test compares only zero counters and holds, so
            ' hearts is taken and control continues into the section below.
            If CurrentDownHearts >= CurrentDownClubs And CurrentDownHearts >= CurrentDownDiamonds Then
                DataVariables.NorthSecondStrongestSuit = "H"
            Else
                If CurrentDownClubs >= CurrentDownHearts And CurrentDownClubs >= CurrentDownDiamonds Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpS_SecondClub_DOWN
                End If
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpS_SecondDiamond_DOWN
            End If
' With hearts second, clubs and diamonds are ordered. Clubs is third on a higher downtown score,
' on an equal score with a keep count at least the diamonds', or on keep count alone. Example:
' clubs 0 and diamonds 4, both keeps 0, give clubs third.
TrumpS_SecondHeart_DOWN:
            If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "C"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            ElseIf DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If CurrentDownClubs >= CurrentDownDiamonds Then
                    If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "C"
                        DataVariables.NorthWeakestSuit = "D"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                    End If
                End If
            End If
            If CurrentDownClubs >= CurrentDownDiamonds Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "C"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "C"
            DataVariables.NorthThirdStrongestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With clubs second, hearts and diamonds are ordered, hearts first.
TrumpS_SecondClub_DOWN:
            If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            ElseIf DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If CurrentDownHearts >= CurrentDownDiamonds Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "H"
                        DataVariables.NorthWeakestSuit = "D"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                    End If
                End If
            End If
            If CurrentDownHearts >= CurrentDownDiamonds Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "H"
            DataVariables.NorthThirdStrongestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With diamonds second, hearts and clubs are ordered, hearts first.
TrumpS_SecondDiamond_DOWN:
            If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            ElseIf DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
                If CurrentDownHearts >= CurrentDownClubs Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "H"
                        DataVariables.NorthWeakestSuit = "C"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                    End If
                End If
            End If
            If CurrentDownHearts >= CurrentDownClubs Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "H"
            DataVariables.NorthThirdStrongestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        End If

        '*** Heart is trump: rank spades, clubs and diamonds
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpH_SecondSpade_DOWN
            End If
        End If
        If DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpH_SecondClub_DOWN
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpH_SecondDiamond_DOWN
            End If
        End If
        ' As uptown, a spade tie with clubs goes straight to the fallback without a test against
        ' diamonds.
        If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If CurrentDownSpades >= CurrentDownClubs Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    GoTo TrumpH_ByLength_DOWN
                End If
            End If
        End If
        If DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownClubs >= CurrentDownDiamonds Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "C"
                    GoTo TrumpH_SecondClub_DOWN
                End If
            End If
        End If
        If DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt Then
            If CurrentDownDiamonds >= CurrentDownSpades Then
                If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpH_SecondDiamond_DOWN
                End If
            End If
        End If
' The fallback takes spades if its downtown keep count is at least the clubs', clubs if at least
' the diamonds', else diamonds.
TrumpH_ByLength_DOWN:
        If CurrentDownSpades >= CurrentDownClubs And CurrentDownSpades >= CurrentDownDiamonds Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpH_SecondSpade_DOWN
            End If
        End If
        If CurrentDownClubs >= CurrentDownSpades And CurrentDownClubs >= CurrentDownDiamonds Then
            If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "C"
                GoTo TrumpH_SecondClub_DOWN
            End If
        End If
        DataVariables.NorthSecondStrongestSuit = "D"
        GoTo TrumpH_SecondDiamond_DOWN
' With spades second, clubs and diamonds are ordered into third and weakest.
TrumpH_SecondSpade_DOWN:
        If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "C"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownClubs >= CurrentDownDiamonds Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "C"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownClubs >= CurrentDownDiamonds Then
            If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "C"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "C"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With clubs second, spades and diamonds are ordered, spades first.
TrumpH_SecondClub_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownSpades >= CurrentDownDiamonds Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownSpades >= CurrentDownDiamonds Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With diamonds second, spades and clubs are ordered, spades first.
TrumpH_SecondDiamond_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If CurrentDownSpades >= CurrentDownClubs Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownSpades >= CurrentDownClubs Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN

' With clubs as trump, spades, hearts and diamonds are ranked by downtown score.
TrumpC_DOWN:
        '*** Club is trump: rank spades, hearts and diamonds
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpC_SecondSpade_DOWN
            End If
        End If
        If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "H"
                GoTo TrumpC_SecondHeart_DOWN
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "D"
                GoTo TrumpC_SecondDiamond_DOWN
            End If
        End If
        ' A spade-heart tie passed here must also pass against diamonds at
        ' TrumpC_SpadeOverDiamond_DOWN.
        If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
            If CurrentDownSpades >= CurrentDownHearts Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    GoTo TrumpC_SpadeOverDiamond_DOWN
                End If
            End If
        End If
        If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownHearts >= CurrentDownDiamonds Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "H"
                    GoTo TrumpC_SecondHeart_DOWN
                End If
            End If
        End If
        If DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt Then
            If CurrentDownDiamonds >= CurrentDownSpades Then
                If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "D"
                    GoTo TrumpC_SecondDiamond_DOWN
                End If
            End If
        End If
        GoTo TrumpC_ByLength_DOWN
TrumpC_SpadeOverDiamond_DOWN:
        If DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownSpades >= CurrentDownDiamonds Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthSecondStrongestSuit = "S"
                    GoTo TrumpC_SecondSpade_DOWN
                End If
            End If
        End If
' The fallback takes spades if its downtown keep count is at least the hearts', hearts if at least
' the diamonds', else diamonds.
TrumpC_ByLength_DOWN:
        If CurrentDownSpades >= CurrentDownHearts And CurrentDownSpades >= CurrentDownDiamonds Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "S"
                GoTo TrumpC_SecondSpade_DOWN
            End If
        End If
        If CurrentDownHearts >= CurrentDownSpades And CurrentDownHearts >= CurrentDownDiamonds Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthSecondStrongestSuit = "H"
                GoTo TrumpC_SecondHeart_DOWN
            End If
        End If
        DataVariables.NorthSecondStrongestSuit = "D"
        GoTo TrumpC_SecondDiamond_DOWN
' With spades second, hearts and diamonds are ordered.
TrumpC_SecondSpade_DOWN:
        If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "H"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownHearts >= CurrentDownDiamonds Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownHearts >= CurrentDownDiamonds Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "H"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With hearts second, spades and diamonds are ordered.
TrumpC_SecondHeart_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "D"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If CurrentDownSpades >= CurrentDownDiamonds Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "D"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownSpades >= CurrentDownDiamonds Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "D"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "D"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' With diamonds second, spades and hearts are ordered.
TrumpC_SecondDiamond_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "H"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
            If CurrentDownSpades >= CurrentDownHearts Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "H"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownSpades >= CurrentDownHearts Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "H"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "H"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' Diamonds as trump with spades second: hearts and clubs are ordered.
TrumpD_SecondSpade_DOWN:
        If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "H"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If CurrentDownHearts >= CurrentDownClubs Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "H"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownHearts >= CurrentDownClubs Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "H"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "H"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' Diamonds as trump with hearts second: spades and clubs are ordered.
TrumpD_SecondHeart_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "C"
            GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If CurrentDownSpades >= CurrentDownClubs Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "C"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
        End If
        If CurrentDownSpades >= CurrentDownClubs Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.NorthThirdStrongestSuit = "S"
                DataVariables.NorthWeakestSuit = "C"
                GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
            End If
        End If
        DataVariables.NorthWeakestSuit = "S"
        DataVariables.NorthThirdStrongestSuit = "C"
        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
' Diamonds as trump with clubs second: spades and hearts are ordered. The strict branch reaches
' the label below by leaving the If block.
TrumpD_SecondClub_DOWN:
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            DataVariables.NorthThirdStrongestSuit = "S"
            DataVariables.NorthWeakestSuit = "H"
        Else
            If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
                If CurrentDownSpades >= CurrentDownHearts Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        DataVariables.NorthThirdStrongestSuit = "S"
                        DataVariables.NorthWeakestSuit = "H"
                        GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                    End If
                End If
            End If
            If CurrentDownSpades >= CurrentDownHearts Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.NorthThirdStrongestSuit = "S"
                    DataVariables.NorthWeakestSuit = "H"
                    GoTo North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN
                End If
            End If
            DataVariables.NorthWeakestSuit = "S"
            DataVariables.NorthThirdStrongestSuit = "H"
        End If

' Every downtown ranking path meets here with all three ranking fields set. The trump suit's saved
' values are written back as in the uptown branch.
North_StrongestSuits_Have_Been_Established_Control_DOWNTOWN:
        If DataVariables.SelectedNorthTrumpSuit = "S" Then
            DataVariables.SpadeUptownControlCnt = HoldUpControlCnt
            DataVariables.SpadeDowntownControlCnt = HoldDownControlCnt
            DataVariables.SpadeUptownCnt = HoldUpCnt
            DataVariables.SpadeDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalSpadeCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "H" Then
            DataVariables.HeartUptownControlCnt = HoldUpControlCnt
            DataVariables.HeartDowntownControlCnt = HoldDownControlCnt
            DataVariables.HeartUptownCnt = HoldUpCnt
            DataVariables.HeartDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalHeartCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "C" Then
            DataVariables.ClubUptownControlCnt = HoldUpControlCnt
            DataVariables.ClubDowntownControlCnt = HoldDownControlCnt
            DataVariables.ClubUptownCnt = HoldUpCnt
            DataVariables.ClubDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalClubCount = HoldTrumpCount
        ElseIf DataVariables.SelectedNorthTrumpSuit = "D" Then
            DataVariables.DiamondUptownControlCnt = HoldUpControlCnt
            DataVariables.DiamondDowntownControlCnt = HoldDownControlCnt
            DataVariables.DiamondUptownCnt = HoldUpCnt
            DataVariables.DiamondDowntownCnt = HoldDownCnt
            DataVariables.NorthTotalDiamondCount = HoldTrumpCount
        Else

        End If

        ' Downtown score fields now become control counts, and the second suit's becomes its
        ' length. The uptown scores stay as computed, so the Select Case below compares downtown
        ' control against the uptown score.
        DataVariables.SpadeDowntownCnt = DataVariables.SpadeDowntownControlCnt
        DataVariables.HeartDowntownCnt = DataVariables.HeartDowntownControlCnt
        DataVariables.ClubDowntownCnt = DataVariables.ClubDowntownControlCnt
        DataVariables.DiamondDowntownCnt = DataVariables.DiamondDowntownControlCnt
        If DataVariables.NorthSecondStrongestSuit = "S" Then
            DataVariables.SpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "H" Then
            DataVariables.HeartDowntownCnt = DataVariables.NorthTotalHeartCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "C" Then
            DataVariables.ClubDowntownCnt = DataVariables.NorthTotalClubCount
        End If
        If DataVariables.NorthSecondStrongestSuit = "D" Then
            DataVariables.DiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
        End If

        ' The same promotion pass as uptown, with the two directions swapped. The longest suit
        ' moves up when its downtown value beats its uptown score, when the two are equal and it
        ' holds the ace, or when both are zero.
        Select Case HoldSelectedNorthTrumpSuit
            Case "S"
                HoldDownTrumpCnt = DataVariables.SpadeDowntownCnt
                ' Example: spades longest with 2 3 in five spades and no ace or top honours.
                ' Downtown control 5 beats uptown score 0, so spades moves up to second.
                If DataVariables.SpadeDowntownCnt > DataVariables.SpadeUptownCnt Then
                    DataVariables.SpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
                    If DataVariables.NorthSecondStrongestSuit = "S" Then
                        GoTo Exit_Spade_Reevaluation_DOWN
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "S" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "S"
                        GoTo Exit_Spade_Reevaluation_DOWN
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "S"
                    End If
                End If
                ' Equal values need the ace. Example: A 2 in eight spades gives downtown control
                ' 8, and the ace alone among the spade honours gives uptown score 8.
                If DataVariables.SpadeDowntownCnt = DataVariables.SpadeUptownCnt Then
                    If DataVariables.NorthSpadesAce = "Y" Then
                        DataVariables.SpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
                        If DataVariables.NorthSecondStrongestSuit = "S" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "S" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                            GoTo Exit_Spade_Reevaluation_DOWN
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        End If
                    End If
                End If
                ' Both values zero moves spades up, because the CurrentDown and Current counters
                ' are both zero. Example: three spades headed by the three give downtown control
                ' 0, and with no honours the uptown score is 0.
                If DataVariables.SpadeDowntownCnt = 0 And DataVariables.SpadeUptownCnt = 0 Then
                    If CurrentDownSpades >= CurrentSpades Then
                        DataVariables.SpadeDowntownCnt = DataVariables.NorthTotalSpadeCount
                        If DataVariables.NorthSecondStrongestSuit = "S" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "S" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "S"
                        End If
                    End If
                End If
            ' Hearts as the longest suit: the same three downtown tests and moves.
            Case "H"
                HoldDownTrumpCnt = DataVariables.HeartDowntownCnt
                If DataVariables.HeartDowntownCnt > DataVariables.HeartUptownCnt Then
                    DataVariables.HeartDowntownCnt = DataVariables.NorthTotalHeartCount
                    If DataVariables.NorthSecondStrongestSuit = "H" Then
                        GoTo Exit_Spade_Reevaluation_DOWN
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "H" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "H"
                        GoTo Exit_Spade_Reevaluation_DOWN
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "H"
                    End If
                End If
                If DataVariables.HeartDowntownCnt = DataVariables.HeartUptownCnt Then
                    If DataVariables.NorthHeartsAce = "Y" Then
                        DataVariables.HeartDowntownCnt = DataVariables.NorthTotalHeartCount
                        If DataVariables.NorthSecondStrongestSuit = "H" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "H" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                            GoTo Exit_Spade_Reevaluation_DOWN
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        End If
                    End If
                End If
                If DataVariables.HeartDowntownCnt = 0 And DataVariables.HeartUptownCnt = 0 Then
                    If CurrentDownHearts >= CurrentHearts Then
                        DataVariables.HeartDowntownCnt = DataVariables.NorthTotalHeartCount
                        If DataVariables.NorthSecondStrongestSuit = "H" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "H" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "H"
                        End If
                    End If
                End If
            ' Clubs as the longest suit: the same three downtown tests and moves.
            Case "C"
                HoldDownTrumpCnt = DataVariables.ClubDowntownCnt
                If DataVariables.ClubDowntownCnt > DataVariables.ClubUptownCnt Then
                    DataVariables.ClubDowntownCnt = DataVariables.NorthTotalClubCount
                    If DataVariables.NorthSecondStrongestSuit = "C" Then
                        GoTo Exit_Spade_Reevaluation_DOWN
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "C" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "C"
                        GoTo Exit_Spade_Reevaluation_DOWN
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "C"
                    End If
                End If
                If DataVariables.ClubDowntownCnt = DataVariables.ClubUptownCnt Then
                    If DataVariables.NorthClubsAce = "Y" Then
                        DataVariables.ClubDowntownCnt = DataVariables.NorthTotalClubCount
                        If DataVariables.NorthSecondStrongestSuit = "C" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "C" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                            GoTo Exit_Spade_Reevaluation_DOWN
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        End If
                    End If
                End If
                If DataVariables.ClubDowntownCnt = 0 And DataVariables.ClubUptownCnt = 0 Then
                    If CurrentDownClubs >= CurrentClubs Then
                        DataVariables.ClubDowntownCnt = DataVariables.NorthTotalClubCount
                        If DataVariables.NorthSecondStrongestSuit = "C" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "C" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "C"
                        End If
                    End If
                End If
            ' Diamonds as the longest suit: the same three downtown tests and moves.
            Case "D"
                HoldDownTrumpCnt = DataVariables.DiamondDowntownCnt
                If DataVariables.DiamondDowntownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.DiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
                    If DataVariables.NorthSecondStrongestSuit = "D" Then
                        GoTo Exit_Spade_Reevaluation_DOWN
                    End If
                    If DataVariables.NorthThirdStrongestSuit = "D" Then
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "D"
                        GoTo Exit_Spade_Reevaluation_DOWN
                    Else
                        DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                        DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                        DataVariables.NorthSecondStrongestSuit = "D"
                    End If
                End If
                If DataVariables.DiamondDowntownCnt = DataVariables.DiamondUptownCnt Then
                    If DataVariables.NorthDiamondsAce = "Y" Then
                        DataVariables.DiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
                        If DataVariables.NorthSecondStrongestSuit = "D" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "D" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                            GoTo Exit_Spade_Reevaluation_DOWN
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        End If
                    End If
                End If
                If DataVariables.DiamondDowntownCnt = 0 And DataVariables.DiamondUptownCnt = 0 Then
                    If CurrentDownDiamonds >= CurrentDiamonds Then
                        DataVariables.DiamondDowntownCnt = DataVariables.NorthTotalDiamondCount
                        If DataVariables.NorthSecondStrongestSuit = "D" Then
                            GoTo Exit_Spade_Reevaluation_DOWN
                        End If
                        If DataVariables.NorthThirdStrongestSuit = "D" Then
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        Else
                            DataVariables.NorthWeakestSuit = DataVariables.NorthThirdStrongestSuit
                            DataVariables.NorthThirdStrongestSuit = DataVariables.NorthSecondStrongestSuit
                            DataVariables.NorthSecondStrongestSuit = "D"
                        End If
                    End If
                End If
            Case Else
        End Select
' All four suit cases and the Case Else end here.
Exit_Spade_Reevaluation_DOWN:
        ' Only the downtown result fields are written, and the method ends. The uptown result
        ' fields keep their earlier values.
        DataVariables.SelectedNorthDowntownSecondSuit = DataVariables.NorthSecondStrongestSuit
        DataVariables.SelectedNorthDowntownThirdSuit = DataVariables.NorthThirdStrongestSuit
        DataVariables.SelectedNorthDowntownFourthSuit = DataVariables.NorthWeakestSuit

    End Sub

End Module
