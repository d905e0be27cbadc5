' Scores each of West's four suits twice, once from the ace, king, queen and jack flags (uptown)
' and once from the ace, two, three and four flags (downtown), and stores a score, a control
' count, a keep count and a must-keep count per suit in shared DataVariables fields. It then takes
' West's selected trump suit out of the contest by saving its values and overwriting them. It
' ranks the other three suits by score, breaking ties with R comparisons and keep counts, and
' restores the trump values. WestHandDirection selects the uptown or downtown ranking, and West's
' longest non-trump suit may be moved into second place. The resulting second, third and fourth
' suits go to the matching SelectedWestUptown or SelectedWestDowntown fields, so the West card
' flags, suit lengths, trump letter and direction must be set before the call.
Partial Module Suits
    ''' <summary>
    ''' Takes no arguments and works only through DataVariables: it reads West's per-card flags, the
    ''' four suit lengths, SelectedWestTrumpSuit and WestHandDirection, and overwrites scores,
    ''' counts and suit-order fields. Each call writes only one of the two result groups. The uptown
    ''' path ends in Exit Sub after filling SelectedWestUptownSecondSuit to
    ''' SelectedWestUptownFourthSuit. A downtown direction jumps past that path and fills the
    ''' SelectedWestDowntown fields instead, so the group not chosen keeps whatever an earlier call
    ''' left in it.
    ''' </summary>
    Public Sub ReAssessWestHand()
        'Date Written: 11/28/10
        'Just as in the EastHand, West already picked his strongest suit.  But examine suits that are material (not lower or upper)

        Dim tTrumpCount As Integer
        ' Letter of West's longest non-trump suit by card count, set by the length tournament
        ' after the trump length has been masked; it decides which suit the promotion step near
        ' the end of each path may move into second place.
        Dim WestMaxSuit As String = ""
        'uptown ranks (spades, hearts, clubs, diamonds), downtown ranks (spades, hearts, clubs, diamonds) and the max suit holds
        Dim R6 As Integer = 0, R7 As Integer = 0, R8 As Integer = 0, R9 As Integer = 0, R11 As Integer = 0, R10 As Integer = 0, R12 As Integer = 0, R13 As Integer = 0, R1 As Integer = 0, R5 As Integer = 0
        'here we begin revised evaluation
        DataVariables.SpadeUptownCnt = 0
        ' All eight scores are zeroed first, including the spade uptown score just above. A
        ' holding that matches no branch assigns nothing and must read as 0 rather than as the
        ' previous hand's value; for example, a spade suit of 9-8-7 with no ace, king, queen,
        ' jack, ten, two, three or four leaves both spade scores at 0.
        DataVariables.SpadeDowntownCnt = 0
        DataVariables.HeartUptownCnt = 0
        DataVariables.HeartDowntownCnt = 0
        DataVariables.ClubUptownCnt = 0
        DataVariables.ClubDowntownCnt = 0
        DataVariables.DiamondUptownCnt = 0
        DataVariables.DiamondDowntownCnt = 0
        DataVariables.KeepSpades = ""
        DataVariables.KeepHearts = ""
        DataVariables.KeepClubs = ""
        DataVariables.KeepDiamonds = ""
        ' Control counts need the same reset, because several branches write them only when a
        ' length threshold is met. The lone-king branch, for instance, writes 2 only when the suit
        ' has more than one card, so a singleton king keeps the 0 written here.
        DataVariables.SpadeDowntownControlCnt = 0
        DataVariables.HeartDowntownControlCnt = 0
        DataVariables.ClubDowntownControlCnt = 0
        DataVariables.DiamondDowntownControlCnt = 0
        DataVariables.SpadeUptownControlCnt = 0
        DataVariables.HeartUptownControlCnt = 0
        DataVariables.ClubUptownControlCnt = 0
        DataVariables.DiamondUptownControlCnt = 0
        'holds for the trump suit counts
        Dim t1 As Integer = 0, t5 As Integer = 0, t2 As Integer = 0, t6 As Integer = 0
        'initialize my keep counts
        DataVariables.KeepSpadeUptownCnt = 0
        ' Keep counts serve as tie-breakers in almost every ranking comparison below, so a stale
        ' value from an earlier hand would change the suit order; resetting them here keeps the
        ' ranking dependent on this hand alone.
        DataVariables.KeepSpadeDowntownCnt = 0
        DataVariables.KeepHeartUptownCnt = 0
        DataVariables.KeepHeartDowntownCnt = 0
        DataVariables.KeepClubUptownCnt = 0
        DataVariables.KeepClubDowntownCnt = 0
        DataVariables.KeepDiamondUptownCnt = 0
        DataVariables.KeepDiamondDowntownCnt = 0
        '==========Reinitialize Keep Counts
        DataVariables.MustKeepSpadeUptownCnt = 0
        ' Must-keep counts are assigned only by the ace-king, ace-king-jack, ace-king-queen,
        ' ace-king-queen-jack, king-queen and king-queen-jack branches and their downtown
        ' counterparts. Every other holding, ace-queen-jack included, leaves the 0 written here.
        DataVariables.MustKeepSpadeDowntownCnt = 0
        DataVariables.MustKeepHeartUptownCnt = 0
        DataVariables.MustKeepHeartDowntownCnt = 0
        DataVariables.MustKeepClubUptownCnt = 0
        DataVariables.MustKeepClubDowntownCnt = 0
        DataVariables.MustKeepDiamondUptownCnt = 0
        DataVariables.MustKeepDiamondDowntownCnt = 0
        'reinitialize second east holds
        DataVariables.ReevaluatedEastSecondSuit = ""
        DataVariables.ReevaluatedEastThirdSuit = ""
        DataVariables.ReevaluatedEastFourthSuit = ""
        '=================    Uptown Stuff    ==============
        If (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "Y") Then
            ' In the uptown spade ladder, ace, king, queen and jack are tested from the richest
            ' holding down and the first match wins, so the order of the branches matters. A full
            ' ace-king-queen-jack earns the top score of 18, control over every spade held, and a
            ' keep and must-keep of 4, one for each honour. For example, A K Q J 6 gives score 18,
            ' control 5 and keep 4.
            DataVariables.SpadeUptownCnt = 18
            DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 4
            DataVariables.MustKeepSpadeUptownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "") Then
            ' Ace-king-queen without the jack drops one point to 17 but still controls the whole
            ' suit; keep and must-keep fall to 3 for the three honours held.
            DataVariables.SpadeUptownCnt = 17
            DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "") Then
            ' Ace-king alone scores 14 with control over the full length and two honours kept, so
            ' a four-card A K 7 5 gets control 4 and keep 2.
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "Y") Then
            ' Ace-king-jack scores the same 14 as ace-king, so the score cannot separate them.
            ' Only the keep count differs (3 here against 2 there), and keep counts are what the
            ' ranking tie-breakers compare when scores are equal.
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "Y") Then
            ' Ace-queen-jack lacks the king and scores 13. Control still spans the suit and keep
            ' is 3, but no must-keep is written, so that count stays at its reset value.
            DataVariables.SpadeUptownCnt = 13
            DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "") Then
            ' Ace-queen scores 12. Control starts at 2 for the two honours and rises to 3 once the
            ' suit has three or more cards: A Q doubleton gives 2 and A Q 7 gives 3. Keep takes
            ' the whole suit length rather than an honour count.
            DataVariables.SpadeUptownCnt = 12
            DataVariables.SpadeUptownControlCnt = 2
            If (DataVariables.WestTotalSpadeCount >= 3) Then
                DataVariables.SpadeUptownControlCnt = 3
            End If
            DataVariables.KeepSpadeUptownCnt = DataVariables.WestTotalSpadeCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "Y") Then
            DataVariables.SpadeUptownCnt = 10
            DataVariables.KeepSpadeUptownCnt = DataVariables.WestTotalSpadeCount  'if the long suit, then West wants length
            DataVariables.KeepSpadeUptownCnt = 1  'smaller hand
            ' An ace-jack suit of five or more spades is raised from 10 to 11 and given control
            ' over the whole suit; with four or fewer cards the control count keeps its reset 0.
            ' For example, A J 8 6 5 gives 11 with control 5, while A J 8 6 gives 10 with control
            ' 0. Keep ends at 1 either way.
            If DataVariables.WestTotalSpadeCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.SpadeUptownCnt = 11
                DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            End If
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesKing = "" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "") Then
            ' A bare ace with no king, queen or jack scores 8 and is explicitly given no control
            ' and nothing to keep.
            DataVariables.SpadeUptownCnt = 8
            DataVariables.SpadeUptownControlCnt = 0
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf (DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "Y") Then
            ' When every flag is either "Y" or empty, all eight ace combinations are matched
            ' above, so the king branches see only hands without the spade ace. King-queen-jack
            ' scores 9, one above a bare ace; keep covers the whole suit, must-keep is fixed at 3
            ' and control at 2.
            DataVariables.SpadeUptownCnt = 9
            DataVariables.KeepSpadeUptownCnt = DataVariables.WestTotalSpadeCount
            DataVariables.MustKeepSpadeUptownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.SpadeUptownControlCnt = 2
        ElseIf (DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "") Then
            ' King-queen scores 8. Control covers the whole suit only when it has more than three
            ' cards and is 2 otherwise, so K Q 7 5 gets 4 and K Q 7 gets 2. Both honours are kept
            ' and must be kept.
            DataVariables.SpadeUptownCnt = 8
            If DataVariables.WestTotalSpadeCount > 3 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "Y") Then
            ' King-jack scores 6, and its length threshold is one card higher than king-queen's:
            ' control covers the suit only from five cards up, so K J 7 5 gets 2 while K J 7 5 3
            ' gets 5.
            DataVariables.SpadeUptownCnt = 6
            If DataVariables.WestTotalSpadeCount > 4 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.WestTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 2
        ElseIf (DataVariables.WestSpadesKing = "Y" And DataVariables.WestSpadesQueen = "" And DataVariables.WestSpadesJack = "") Then
            ' A king without queen or jack scores 4 and is not kept. Control is written only when
            ' the suit has a second card, so K 5 gets 2 and a singleton king keeps the reset 0.
            DataVariables.SpadeUptownCnt = 4
            If DataVariables.WestTotalSpadeCount > 1 Then
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf (DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "Y" And DataVariables.WestSpadesTen = "Y") Then
            ' Queen-jack-ten without ace or king scores 4, the same as a guarded king, with
            ' control and keep both 3 for the sequence.
            DataVariables.SpadeUptownCnt = 4
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.SpadeUptownControlCnt = 3
        Else
            ' Holdings that reach this block match none of the ace, king or queen-jack-ten
            ' patterns. Each test that scores jumps to OutOfUptownSpades, so a weaker test further
            ' down cannot overwrite it. Queen-jack and a queen alone both score 3 but need three
            ' or more cards, and a jack needs four. Q J doubleton therefore fails all three tests
            ' and stays at 0, while J 8 7 6 scores 1.
            If (DataVariables.WestSpadesQueen = "Y" And DataVariables.WestSpadesJack = "Y") Then
                If (DataVariables.WestTotalSpadeCount >= 3) Then
                    DataVariables.SpadeUptownCnt = 3
                    DataVariables.KeepSpadeUptownCnt = 0
                    DataVariables.SpadeUptownControlCnt = 0
                    GoTo OutOfUptownSpades
                End If
            End If
            If (DataVariables.WestSpadesQueen = "Y") Then
                If (DataVariables.WestTotalSpadeCount >= 3) Then
                    DataVariables.SpadeUptownCnt = 3
                    DataVariables.KeepSpadeUptownCnt = 0
                    DataVariables.SpadeUptownControlCnt = 0
                    GoTo OutOfUptownSpades
                End If
            End If
            '=================    Jack only      =============
            If (DataVariables.WestSpadesJack = "Y") Then
                If (DataVariables.WestTotalSpadeCount >= 4) Then
                    DataVariables.SpadeUptownCnt = 1
                    DataVariables.KeepSpadeUptownCnt = 0
                    DataVariables.SpadeUptownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
' Jump target for the queen-jack and queen tests above; from here, scoring moves to the low end of
' the spade suit.
OutOfUptownSpades:     '=================    Downtown Stuff    ==============
        ' The downtown spade ladder mirrors the uptown one, with the two, three and four in the
        ' places of king, queen and jack. The same ace flag heads both ladders, so one ace counts
        ' toward both scores. A 2 3 4 in a seven-card suit scores 18 here, with control 7 and keep
        ' and must-keep 4.
        If (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "Y") Then
            DataVariables.SpadeDowntownCnt = 18
            DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 4
            DataVariables.MustKeepSpadeDowntownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "") Then
            ' Ace-two-three without the four scores 17, with control over all spades and three
            ' cards kept and must-kept.
            DataVariables.SpadeDowntownCnt = 17
            DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "") Then
            ' Ace-two scores 14, the counterpart of ace-king uptown; A 2 with three other spades
            ' gets control 5 and keep 2.
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "Y") Then
            ' Ace-two-four ties ace-two at 14 and differs only in keeping three cards, which
            ' matters when the ranking falls back on keep counts.
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "Y") Then
            ' Ace-three-four scores 13 with control over the suit and keep 3; must-keep is not
            ' written, so it stays 0.
            DataVariables.SpadeDowntownCnt = 13
            DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "") Then
            ' Ace-three scores 12. Control is 2 in a two-card suit and 3 from three cards up, and
            ' keep equals the suit length, so A 3 9 8 gets control 3 and keep 4.
            DataVariables.SpadeDowntownCnt = 12
            DataVariables.SpadeDowntownControlCnt = 2
            If DataVariables.WestTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownControlCnt = 3
            End If
            DataVariables.KeepSpadeDowntownCnt = DataVariables.WestTotalSpadeCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "Y") Then
            DataVariables.SpadeDowntownCnt = 10
            DataVariables.KeepSpadeDowntownCnt = DataVariables.WestTotalSpadeCount  'if the long suit, then West wants length
            DataVariables.KeepSpadeDowntownCnt = 1  'smaller hand
            ' An ace-four suit is lifted from 10 to 11, with control over every card, only when it
            ' holds five or more spades; a shorter suit keeps control 0 and keep 1.
            If DataVariables.WestTotalSpadeCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.SpadeDowntownCnt = 11
                DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            End If
        ElseIf (DataVariables.WestSpadesAce = "Y" And DataVariables.WestSpadesTwo = "" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "") Then
            ' An ace with none of the two, three or four scores 8 with no control and nothing
            ' kept, matching the bare-ace rule uptown.
            DataVariables.SpadeDowntownCnt = 8
            DataVariables.SpadeDowntownControlCnt = 0
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf (DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "Y") Then
            ' Without the ace, two-three-four scores 9, keeps the whole suit, and gets must-keep 3
            ' and control 2.
            DataVariables.SpadeDowntownCnt = 9
            DataVariables.KeepSpadeDowntownCnt = DataVariables.WestTotalSpadeCount
            DataVariables.MustKeepSpadeDowntownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.SpadeDowntownControlCnt = 2
        ElseIf (DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "") Then
            ' Two-three scores 8. Control rises to the full length above three cards, so 2 3 7 9
            ' gets 4 and 2 3 7 gets 2.
            DataVariables.SpadeDowntownCnt = 8
            If (DataVariables.WestTotalSpadeCount > 3) Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "Y") Then
            ' Two-four scores 6 and needs more than four cards for full control: 2 4 6 8 gets 2,
            ' and 2 4 6 8 9 gets 5.
            DataVariables.SpadeDowntownCnt = 6
            If (DataVariables.WestTotalSpadeCount > 4) Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.WestTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
        ElseIf (DataVariables.WestSpadesTwo = "Y" And DataVariables.WestSpadesThree = "" And DataVariables.WestSpadesFour = "") Then
            ' A two without the three or four scores 4. Control 2 is written only when the suit
            ' has a second card, so a singleton two leaves 0.
            DataVariables.SpadeDowntownCnt = 4
            If (DataVariables.WestTotalSpadeCount > 1) Then
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf (DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "Y" And DataVariables.WestSpadesFive = "Y") Then
            ' Three-four-five scores 4 with keep and control 3, the counterpart of queen-jack-ten
            ' uptown.
            DataVariables.SpadeDowntownCnt = 4
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.SpadeDowntownControlCnt = 3
        Else
            ' For the remaining low holdings, three-four or a three alone scores 3 from three
            ' cards up, and a four without a scoring three scores 1 from four cards up. Each
            ' success jumps past the later tests. A 3 4 doubleton fails everything and stays 0.
            If (DataVariables.WestSpadesThree = "Y" And DataVariables.WestSpadesFour = "Y") Then
                If (DataVariables.WestTotalSpadeCount >= 3) Then
                    DataVariables.SpadeDowntownCnt = 3
                    DataVariables.KeepSpadeDowntownCnt = 0
                    DataVariables.SpadeDowntownControlCnt = 0
                    GoTo OutOfDowntownSpades
                End If
            End If
            If (DataVariables.WestSpadesThree = "Y") Then
                If (DataVariables.WestTotalSpadeCount >= 3) Then
                    DataVariables.SpadeDowntownCnt = 3
                    DataVariables.KeepSpadeDowntownCnt = 0
                    DataVariables.SpadeDowntownControlCnt = 0
                    GoTo OutOfDowntownSpades
                End If
            End If
            If (DataVariables.WestSpadesFour = "Y") Then
                If DataVariables.WestTotalSpadeCount >= 4 Then
                    DataVariables.SpadeDowntownCnt = 1
                    DataVariables.KeepSpadeDowntownCnt = 0
                    DataVariables.SpadeDowntownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
' Jump target for the three-four and three tests above; the same two ladders now run for hearts.
OutOfDowntownSpades:   '***************************************************************************
        ' Hearts follow the spade uptown rules test for test, reading the West heart flags and
        ' WestTotalHeartCount and writing the Heart fields. For example, A K Q J 9 of hearts
        ' scores 18 with control 5 and keep 4.
        If (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "Y") Then
            DataVariables.HeartUptownCnt = 18
            DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 4
            DataVariables.MustKeepHeartUptownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "") Then
            ' A K Q 5 of hearts scores 17 with control 4, and three honours are kept and
            ' must-kept.
            DataVariables.HeartUptownCnt = 17
            DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "") Then
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "Y") Then
            ' A K J 9 4 of hearts ties ace-king at 14 with control 5, but keeps and must-keeps 3
            ' instead of 2.
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "Y") Then
            ' A Q J of hearts scores 13; control equals the heart count and keep is 3.
            DataVariables.HeartUptownCnt = 13
            DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "") Then
            ' A Q 6 3 of hearts scores 12 with control 3 and keep 4, because keep takes the suit
            ' length.
            DataVariables.HeartUptownCnt = 12
            DataVariables.HeartUptownControlCnt = 2
            If (DataVariables.WestTotalHeartCount >= 3) Then
                DataVariables.HeartUptownControlCnt = 3
            End If
            DataVariables.KeepHeartUptownCnt = DataVariables.WestTotalHeartCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "Y") Then
            DataVariables.HeartUptownCnt = 10
            DataVariables.KeepHeartUptownCnt = DataVariables.WestTotalHeartCount  'if the long suit, then West wants length
            DataVariables.KeepHeartUptownCnt = 1  'smaller hand
            ' A J 9 7 5 of hearts reaches the five-card threshold and scores 11 with control 5; A
            ' J 9 7 stays at 10 with control 0.
            If DataVariables.WestTotalHeartCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.HeartUptownCnt = 11
                DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            End If
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsKing = "" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "") Then
            ' A bare heart ace scores 8 and earns no control or keep.
            DataVariables.HeartUptownCnt = 8
            DataVariables.HeartUptownControlCnt = 0
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf (DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "Y") Then
            ' K Q J of hearts, reached only without the ace, scores 9 with control 2, must-keep 3
            ' and keep equal to the heart count.
            DataVariables.HeartUptownCnt = 9
            DataVariables.KeepHeartUptownCnt = DataVariables.WestTotalHeartCount
            DataVariables.MustKeepHeartUptownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.HeartUptownControlCnt = 2
        ElseIf (DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "") Then
            DataVariables.HeartUptownCnt = 8
            ' K Q 8 6 of hearts has more than three cards, so control is 4; K Q 8 gets 2.
            If (DataVariables.WestTotalHeartCount > 3) Then
                DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "Y") Then
            DataVariables.HeartUptownCnt = 6
            ' K J 8 6 3 of hearts passes the more-than-four test and controls 5; K J 8 6 controls
            ' only 2.
            If (DataVariables.WestTotalHeartCount > 4) Then
                DataVariables.HeartUptownControlCnt = DataVariables.WestTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
        ElseIf (DataVariables.WestHeartsKing = "Y" And DataVariables.WestHeartsQueen = "" And DataVariables.WestHeartsJack = "") Then
            DataVariables.HeartUptownCnt = 4
            ' K 7 of hearts writes control 2; a singleton heart king writes nothing, so control
            ' stays 0.
            If (DataVariables.WestTotalHeartCount > 1) Then
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf (DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "Y" And DataVariables.WestHeartsTen = "Y") Then
            ' Q J 10 of hearts scores 4 with control and keep 3.
            DataVariables.HeartUptownCnt = 4  'so we keep them over 4 card suits
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.HeartUptownControlCnt = 3
        Else
            ' The same fallback as for spades applies: Q 8 7 of hearts scores 3 and jumps out, J 9
            ' 8 7 scores 1, and J 9 8 scores nothing because a lone jack needs four cards.
            If (DataVariables.WestHeartsQueen = "Y" And DataVariables.WestHeartsJack = "Y") Then
                If (DataVariables.WestTotalHeartCount >= 3) Then
                    DataVariables.HeartUptownCnt = 3
                    DataVariables.KeepHeartUptownCnt = 0
                    DataVariables.HeartUptownControlCnt = 0
                    GoTo OutOfUptownHearts
                End If
            End If
            If (DataVariables.WestHeartsQueen = "Y") Then
                If (DataVariables.WestTotalHeartCount >= 3) Then
                    DataVariables.HeartUptownCnt = 3
                    DataVariables.KeepHeartUptownCnt = 0
                    DataVariables.HeartUptownControlCnt = 0
                    GoTo OutOfUptownHearts
                End If
            End If
            If (DataVariables.WestHeartsJack = "Y") Then
                If DataVariables.WestTotalHeartCount >= 4 Then
                    DataVariables.HeartUptownCnt = 1
                    DataVariables.KeepHeartUptownCnt = 0
                    DataVariables.HeartUptownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
OutOfUptownHearts:     '=================    Downtown Stuff    ==============
        ' Hearts downtown apply the spade downtown rules. A 2 3 9 8 of hearts with no four scores
        ' 17, with control 5 and keep and must-keep 3.
        If (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "Y") Then
            DataVariables.HeartDowntownCnt = 18
            DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 4
            DataVariables.MustKeepHeartDowntownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "") Then
            DataVariables.HeartDowntownCnt = 17
            DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "") Then
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "Y") Then
            ' A 2 4 of hearts scores 14 with control 3, and keep and must-keep 3.
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "Y") Then
            DataVariables.HeartDowntownCnt = 13
            DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "") Then
            ' A 3 7 6 of hearts scores 12 with control 3 and keep 4.
            DataVariables.HeartDowntownCnt = 12
            DataVariables.HeartDowntownControlCnt = 2
            If DataVariables.WestTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownControlCnt = 3
            End If
            DataVariables.KeepHeartDowntownCnt = DataVariables.WestTotalHeartCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "Y") Then
            DataVariables.HeartDowntownCnt = 10
            DataVariables.KeepHeartDowntownCnt = DataVariables.WestTotalHeartCount  'if the long suit, then West wants length
            DataVariables.KeepHeartDowntownCnt = 1  'smaller hand
            ' A 4 in a five-card heart suit scores 11 with control 5; in four cards it stays at 10
            ' with control 0.
            If DataVariables.WestTotalHeartCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.HeartDowntownCnt = 11
                DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            End If
        ElseIf (DataVariables.WestHeartsAce = "Y" And DataVariables.WestHeartsTwo = "" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "") Then
            DataVariables.HeartDowntownCnt = 8
            DataVariables.HeartDowntownControlCnt = 0
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf (DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "Y") Then
            ' 2 3 4 of hearts without the ace scores 9 with control 2, must-keep 3, and keep equal
            ' to the heart count.
            DataVariables.HeartDowntownCnt = 9
            DataVariables.KeepHeartDowntownCnt = DataVariables.WestTotalHeartCount
            DataVariables.MustKeepHeartDowntownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.HeartDowntownControlCnt = 2
        ElseIf (DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "") Then
            DataVariables.HeartDowntownCnt = 8
            ' 2 3 8 7 of hearts gets control 4 because it has more than three cards; 2 3 8 gets 2.
            If (DataVariables.WestTotalHeartCount > 3) Then
                DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "Y") Then
            DataVariables.HeartDowntownCnt = 6
            ' 2 4 in a five-card heart suit controls all 5 cards; in four cards it controls 2.
            If (DataVariables.WestTotalHeartCount > 4) Then
                DataVariables.HeartDowntownControlCnt = DataVariables.WestTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
        ElseIf (DataVariables.WestHeartsTwo = "Y" And DataVariables.WestHeartsThree = "" And DataVariables.WestHeartsFour = "") Then
            DataVariables.HeartDowntownCnt = 4
            ' A heart two with at least one more heart scores 4 with control 2; a singleton two
            ' scores 4 with no control.
            If (DataVariables.WestTotalHeartCount > 1) Then
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf (DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "Y" And DataVariables.WestHeartsFive = "Y") Then
            DataVariables.HeartDowntownCnt = 4
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.HeartDowntownControlCnt = 3
        Else
            ' A 3 4 doubleton of hearts scores 0 because both three tests need three cards and the
            ' four test needs four; 4 9 8 7 with no three scores 1.
            If (DataVariables.WestHeartsThree = "Y" And DataVariables.WestHeartsFour = "Y") Then
                If (DataVariables.WestTotalHeartCount >= 3) Then
                    DataVariables.HeartDowntownCnt = 3
                    DataVariables.KeepHeartDowntownCnt = 0
                    DataVariables.HeartDowntownControlCnt = 0
                    GoTo OutOfDowntownHearts
                End If
            End If
            If (DataVariables.WestHeartsThree = "Y") Then
                If (DataVariables.WestTotalHeartCount >= 3) Then
                    DataVariables.HeartDowntownCnt = 3
                    DataVariables.KeepHeartDowntownCnt = 0
                    DataVariables.HeartDowntownControlCnt = 0
                    GoTo OutOfDowntownHearts
                End If
            End If
            If (DataVariables.WestHeartsFour = "Y") Then
                If DataVariables.WestTotalHeartCount >= 4 Then
                    DataVariables.HeartDowntownCnt = 1
                    DataVariables.KeepHeartDowntownCnt = 0
                    DataVariables.HeartDowntownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
OutOfDowntownHearts:   '***************************************************************************
        ' Clubs are scored by the same uptown rules, using the West club flags and
        ' WestTotalClubCount; A K Q J 5 of clubs scores 18 with control 5.
        If (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "Y") Then
            DataVariables.ClubUptownCnt = 18
            DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubUptownCnt = 4
            DataVariables.MustKeepClubUptownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "") Then
            DataVariables.ClubUptownCnt = 17
            DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "") Then
            ' An A K doubleton of clubs scores 14 with control 2 and keep and must-keep 2.
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "Y") Then
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "Y") Then
            ' A Q J 8 of clubs scores 13 with control 4 and keep 3; no must-keep is written.
            DataVariables.ClubUptownCnt = 13
            DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "") Then
            ' A Q 4 of clubs scores 12 with control 3 and keep 3.
            DataVariables.ClubUptownCnt = 12
            DataVariables.ClubUptownControlCnt = 2
            If (DataVariables.WestTotalClubCount >= 3) Then
                DataVariables.ClubUptownControlCnt = 3
            End If
            DataVariables.KeepClubUptownCnt = DataVariables.WestTotalClubCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "Y") Then
            DataVariables.ClubUptownCnt = 10
            DataVariables.KeepClubUptownCnt = DataVariables.WestTotalClubCount  'if the long suit, then West wants length
            DataVariables.KeepClubUptownCnt = 1  'smaller hand
            ' A J 5 4 3 of clubs passes the five-card test and scores 11 with control 5; with one
            ' card fewer it scores 10 and control stays 0.
            If DataVariables.WestTotalClubCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.ClubUptownCnt = 11
                DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            End If
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsKing = "" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "") Then
            DataVariables.ClubUptownCnt = 8
            DataVariables.ClubUptownControlCnt = 0
            DataVariables.KeepClubUptownCnt = 0
        ElseIf (DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "Y") Then
            ' K Q J 7 of clubs scores 9 with keep 4, must-keep 3 and control 2.
            DataVariables.ClubUptownCnt = 9
            DataVariables.KeepClubUptownCnt = DataVariables.WestTotalClubCount
            DataVariables.MustKeepClubUptownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.ClubUptownControlCnt = 2
        ElseIf (DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "") Then
            DataVariables.ClubUptownCnt = 8
            ' K Q 6 5 of clubs has more than three cards, so control is 4; K Q 6 gets 2.
            If (DataVariables.WestTotalClubCount > 3) Then
                DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2
        ElseIf (DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "Y") Then
            DataVariables.ClubUptownCnt = 6
            ' K J 6 5 of clubs is not longer than four cards, so control is 2; K J 6 5 4 would get
            ' 5.
            If (DataVariables.WestTotalClubCount > 4) Then
                DataVariables.ClubUptownControlCnt = DataVariables.WestTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
        ElseIf (DataVariables.WestClubsKing = "Y" And DataVariables.WestClubsQueen = "" And DataVariables.WestClubsJack = "") Then
            DataVariables.ClubUptownCnt = 4
            ' K 3 of clubs writes control 2 and scores 4 with nothing kept.
            If (DataVariables.WestTotalClubCount > 1) Then
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 0
        ElseIf (DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "Y" And DataVariables.WestClubsTen = "Y") Then
            DataVariables.ClubUptownCnt = 4
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.ClubUptownControlCnt = 3
        Else
            ' Q J 4 of clubs scores 3 and jumps to OutOfUptownClubs; a Q 4 doubleton scores
            ' nothing.
            If (DataVariables.WestClubsQueen = "Y" And DataVariables.WestClubsJack = "Y") Then
                If (DataVariables.WestTotalClubCount >= 3) Then
                    DataVariables.ClubUptownCnt = 3
                    DataVariables.KeepClubUptownCnt = 0
                    DataVariables.ClubUptownControlCnt = 0
                    GoTo OutOfUptownClubs
                End If
            End If
            If (DataVariables.WestClubsQueen = "Y") Then
                If (DataVariables.WestTotalClubCount >= 3) Then
                    DataVariables.ClubUptownCnt = 3
                    DataVariables.KeepClubUptownCnt = 0
                    DataVariables.ClubUptownControlCnt = 0
                    GoTo OutOfUptownClubs
                End If
            End If
            If (DataVariables.WestClubsJack = "Y") Then
                If DataVariables.WestTotalClubCount >= 4 Then
                    DataVariables.ClubUptownCnt = 1
                    DataVariables.KeepClubUptownCnt = 0
                    DataVariables.ClubUptownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
OutOfUptownClubs:     '=================    Downtown Stuff    ==============
        ' Clubs downtown use the spade downtown rules. A 2 3 in a five-card club suit with no four
        ' scores 17 with control 5.
        If (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "Y") Then
            DataVariables.ClubDowntownCnt = 18
            DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubDowntownCnt = 4
            DataVariables.MustKeepClubDowntownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "") Then
            DataVariables.ClubDowntownCnt = 17
            DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "") Then
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "Y") Then
            ' A 2 4 of clubs scores 14 with keep and must-keep 3.
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "Y") Then
            DataVariables.ClubDowntownCnt = 13
            DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "") Then
            ' An A 3 doubleton of clubs scores 12 with control 2 and keep 2.
            DataVariables.ClubDowntownCnt = 12
            DataVariables.ClubDowntownControlCnt = 2
            If (DataVariables.WestTotalClubCount >= 3) Then
                DataVariables.ClubDowntownControlCnt = 3
            End If
            DataVariables.KeepClubDowntownCnt = DataVariables.WestTotalClubCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "Y") Then
            DataVariables.ClubDowntownCnt = 10
            DataVariables.KeepClubDowntownCnt = DataVariables.WestTotalClubCount  'if the long suit, then West wants length
            DataVariables.KeepClubDowntownCnt = 1  'smaller hand
            ' A 4 9 of clubs stays at 10 with control 0, because the raise to 11 needs five clubs.
            If DataVariables.WestTotalClubCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.ClubDowntownCnt = 11
                DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            End If
        ElseIf (DataVariables.WestClubsAce = "Y" And DataVariables.WestClubsTwo = "" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "") Then
            DataVariables.ClubDowntownCnt = 8
            DataVariables.ClubDowntownControlCnt = 0
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf (DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "Y") Then
            ' 2 3 4 of clubs without the ace scores 9 with keep equal to the club count.
            DataVariables.ClubDowntownCnt = 9
            DataVariables.KeepClubDowntownCnt = DataVariables.WestTotalClubCount
            DataVariables.MustKeepClubDowntownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.ClubDowntownControlCnt = 2
        ElseIf (DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "") Then
            DataVariables.ClubDowntownCnt = 8
            ' 2 3 9 8 of clubs has more than three cards, so control is 4.
            If (DataVariables.WestTotalClubCount > 3) Then
                DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2
        ElseIf (DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "Y") Then
            DataVariables.ClubDowntownCnt = 6
            ' 2 4 9 8 7 of clubs has more than four cards, so control is 5; with four clubs it
            ' would be 2.
            If (DataVariables.WestTotalClubCount > 4) Then
                DataVariables.ClubDowntownControlCnt = DataVariables.WestTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
        ElseIf (DataVariables.WestClubsTwo = "Y" And DataVariables.WestClubsThree = "" And DataVariables.WestClubsFour = "") Then
            DataVariables.ClubDowntownCnt = 4
            ' A club two with a second club writes control 2; a singleton two writes none.
            If (DataVariables.WestTotalClubCount > 1) Then
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf (DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "Y" And DataVariables.WestClubsFive = "Y") Then
            DataVariables.ClubDowntownCnt = 4
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.ClubDowntownControlCnt = 3
        Else
            ' 3 4 7 of clubs scores 3 with nothing kept; a club three in a doubleton without the
            ' four scores 0.
            If (DataVariables.WestClubsThree = "Y" And DataVariables.WestClubsFour = "Y") Then
                If (DataVariables.WestTotalClubCount >= 3) Then
                    DataVariables.ClubDowntownCnt = 3
                    DataVariables.KeepClubDowntownCnt = 0
                    DataVariables.ClubDowntownControlCnt = 0
                    GoTo OutOfDowntownClubs
                End If
            End If
            If (DataVariables.WestClubsThree = "Y") Then
                If (DataVariables.WestTotalClubCount >= 3) Then
                    DataVariables.ClubDowntownCnt = 3
                    DataVariables.KeepClubDowntownCnt = 0
                    DataVariables.ClubDowntownControlCnt = 0
                    GoTo OutOfDowntownClubs
                End If
            End If
            If (DataVariables.WestClubsFour = "Y") Then
                If DataVariables.WestTotalClubCount >= 4 Then
                    DataVariables.ClubDowntownCnt = 1
                    DataVariables.KeepClubDowntownCnt = 0
                    DataVariables.ClubDowntownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
OutOfDowntownClubs:   '***************************************************************************
        ' Diamond uptown scoring repeats the spade rules, reading the West diamond flags and
        ' writing the Diamond fields; a four-card A K Q J of diamonds scores 18 with control 4.
        If (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "Y") Then
            DataVariables.DiamondUptownCnt = 18
            DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 4
            DataVariables.MustKeepDiamondUptownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "") Then
            DataVariables.DiamondUptownCnt = 17
            DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "") Then
            ' A K 7 3 2 of diamonds scores 14 with control 5 and keep and must-keep 2.
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "Y") Then
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "Y") Then
            DataVariables.DiamondUptownCnt = 13
            DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "") Then
            ' An A Q doubleton of diamonds scores 12 with control 2 and keep 2.
            DataVariables.DiamondUptownCnt = 12
            DataVariables.DiamondUptownControlCnt = 2
            If (DataVariables.WestTotalDiamondCount >= 3) Then
                DataVariables.DiamondUptownControlCnt = 3
            End If
            DataVariables.KeepDiamondUptownCnt = DataVariables.WestTotalDiamondCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "Y") Then
            DataVariables.DiamondUptownCnt = 10
            DataVariables.KeepDiamondUptownCnt = DataVariables.WestTotalDiamondCount  'if the long suit, then West wants length
            DataVariables.KeepDiamondUptownCnt = 1  'smaller hand
            ' A J 9 8 4 3 of diamonds has six cards, so it scores 11 with control 6.
            If DataVariables.WestTotalDiamondCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.DiamondUptownCnt = 11
                DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            End If
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsKing = "" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "") Then
            DataVariables.DiamondUptownCnt = 8
            DataVariables.DiamondUptownControlCnt = 0
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf (DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "Y") Then
            DataVariables.DiamondUptownCnt = 9
            DataVariables.KeepDiamondUptownCnt = DataVariables.WestTotalDiamondCount
            DataVariables.MustKeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 2
        ElseIf (DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "") Then
            ' K Q in a three-card diamond suit scores 8 with control 2; K Q 5 4 gets control 4.
            DataVariables.DiamondUptownCnt = 8
            If (DataVariables.WestTotalDiamondCount > 3) Then
                DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2
        ElseIf (DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "Y") Then
            ' K J 4 3 of diamonds scores 6 with control 2.
            DataVariables.DiamondUptownCnt = 6
            If (DataVariables.WestTotalDiamondCount > 4) Then
                DataVariables.DiamondUptownControlCnt = DataVariables.WestTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
        ElseIf (DataVariables.WestDiamondsKing = "Y" And DataVariables.WestDiamondsQueen = "" And DataVariables.WestDiamondsJack = "") Then
            DataVariables.DiamondUptownCnt = 4
            ' K 9 of diamonds scores 4 with control 2 and keep 0.
            If (DataVariables.WestTotalDiamondCount > 1) Then
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf (DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "Y" And DataVariables.WestDiamondsTen = "Y") Then
            ' Q J 10 of diamonds scores 4 with keep and control 3.
            DataVariables.DiamondUptownCnt = 4
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 3
        Else
            ' Q 7 5 of diamonds scores 3 and jumps to OutOfUptownDiamonds; J 6 5 scores nothing
            ' because a lone jack needs four diamonds.
            If (DataVariables.WestDiamondsQueen = "Y" And DataVariables.WestDiamondsJack = "Y") Then
                If (DataVariables.WestTotalDiamondCount >= 3) Then
                    DataVariables.DiamondUptownCnt = 3
                    DataVariables.KeepDiamondUptownCnt = 0
                    DataVariables.DiamondUptownControlCnt = 0
                    GoTo OutOfUptownDiamonds
                End If
            End If
            If (DataVariables.WestDiamondsQueen = "Y") Then
                If (DataVariables.WestTotalDiamondCount >= 3) Then
                    DataVariables.DiamondUptownCnt = 3
                    DataVariables.KeepDiamondUptownCnt = 0
                    DataVariables.DiamondUptownControlCnt = 0
                    GoTo OutOfUptownDiamonds
                End If
            End If
            If (DataVariables.WestDiamondsJack = "Y") Then
                If DataVariables.WestTotalDiamondCount >= 4 Then
                    DataVariables.DiamondUptownCnt = 1
                    DataVariables.KeepDiamondUptownCnt = 0
                    DataVariables.DiamondUptownControlCnt = 0
                Else

                End If
            Else

            End If
        End If
OutOfUptownDiamonds:     '=================    Downtown Stuff    ==============
        ' Diamonds downtown use the spade downtown rules. A 2 3 4 in an eight-card diamond suit
        ' scores 18 with control 8, and keep and must-keep 4.
        If (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "Y") Then
            DataVariables.DiamondDowntownCnt = 18
            DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 4
            DataVariables.MustKeepDiamondDowntownCnt = 4 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "") Then
            DataVariables.DiamondDowntownCnt = 17
            DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "") Then
            ' A 2 9 of diamonds scores 14 with control 3 and keep 2.
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "Y") Then
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3 'added to force a keep that West will pick to play
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "Y") Then
            DataVariables.DiamondDowntownCnt = 13
            DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "") Then
            ' A 3 with two other diamonds scores 12 with control 3 and keep 4.
            DataVariables.DiamondDowntownCnt = 12
            DataVariables.DiamondDowntownControlCnt = 2
            If (DataVariables.WestTotalDiamondCount >= 3) Then
                DataVariables.DiamondDowntownControlCnt = 3
            End If
            DataVariables.KeepDiamondDowntownCnt = DataVariables.WestTotalDiamondCount  'if the long suit, then West wants length
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "Y") Then
            DataVariables.DiamondDowntownCnt = 10
            DataVariables.KeepDiamondDowntownCnt = DataVariables.WestTotalDiamondCount  'if the long suit, then West wants length
            DataVariables.KeepDiamondDowntownCnt = 1  'smaller hand
            ' A 4 8 7 6 of diamonds has five cards, so it scores 11 with control 5.
            If DataVariables.WestTotalDiamondCount >= 5 Then  'moved from reevaluateifnomajorvaluable
                DataVariables.DiamondDowntownCnt = 11
                DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            End If
        ElseIf (DataVariables.WestDiamondsAce = "Y" And DataVariables.WestDiamondsTwo = "" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "") Then
            DataVariables.DiamondDowntownCnt = 8
            DataVariables.DiamondDowntownControlCnt = 0
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf (DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "Y") Then
            DataVariables.DiamondDowntownCnt = 9
            DataVariables.KeepDiamondDowntownCnt = DataVariables.WestTotalDiamondCount
            DataVariables.MustKeepDiamondDowntownCnt = 3 'added to force a keep that West will pick to play
            DataVariables.DiamondDowntownControlCnt = 2
        ElseIf (DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "") Then
            ' 2 3 with two other diamonds scores 8 with control 4; 2 3 with one other diamond gets
            ' control 2.
            DataVariables.DiamondDowntownCnt = 8
            If (DataVariables.WestTotalDiamondCount > 3) Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2
        ElseIf (DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "Y") Then
            ' 2 4 8 9 10 of diamonds scores 6 with control 5.
            DataVariables.DiamondDowntownCnt = 6
            If (DataVariables.WestTotalDiamondCount > 4) Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.WestTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
        ElseIf (DataVariables.WestDiamondsTwo = "Y" And DataVariables.WestDiamondsThree = "" And DataVariables.WestDiamondsFour = "") Then
            DataVariables.DiamondDowntownCnt = 4
            ' A diamond two with at least one more diamond scores 4 with control 2.
            If (DataVariables.WestTotalDiamondCount > 1) Then
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf (DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "Y" And DataVariables.WestDiamondsFive = "Y") Then
            DataVariables.DiamondDowntownCnt = 4
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.DiamondDowntownControlCnt = 3
        Else
            ' 3 4 8 of diamonds scores 3 with nothing kept; 4 8 9 scores nothing because a four
            ' without a scoring three needs four cards.
            If (DataVariables.WestDiamondsThree = "Y" And DataVariables.WestDiamondsFour = "Y") Then
                If (DataVariables.WestTotalDiamondCount >= 3) Then
                    DataVariables.DiamondDowntownCnt = 3
                    DataVariables.KeepDiamondDowntownCnt = 0
                    DataVariables.DiamondDowntownControlCnt = 0
                    GoTo OutOfDowntownDiamonds
                End If
            End If
            If (DataVariables.WestDiamondsThree = "Y") Then
                If (DataVariables.WestTotalDiamondCount >= 3) Then
                    DataVariables.DiamondDowntownCnt = 3
                    DataVariables.KeepDiamondDowntownCnt = 0
                    DataVariables.DiamondDowntownControlCnt = 0
                    GoTo OutOfDowntownDiamonds
                End If
            End If
            If (DataVariables.WestDiamondsFour = "Y") Then
                If DataVariables.WestTotalDiamondCount >= 4 Then
                    DataVariables.DiamondDowntownCnt = 1
                    DataVariables.KeepDiamondDowntownCnt = 0
                    DataVariables.DiamondDowntownControlCnt = 0
                Else

                End If
            Else

            End If
        End If

OutOfDowntownDiamonds:
        ' The diamond downtown score is saved before trump masking, which replaces it with 100
        ' when diamonds are trump, so HoldDiamondDowntownCnt carries the ladder score either way.
        DataVariables.HoldDiamondDowntownCnt = DataVariables.DiamondDowntownCnt
        ' Suit lengths are copied into the Hold fields before the trump length is set to -1, so
        ' the Hold copies carry the real count for the trump suit as well.
        DataVariables.HoldWestTotalSpadeCount = DataVariables.WestTotalSpadeCount
        DataVariables.HoldWestTotalHeartCount = DataVariables.WestTotalHeartCount
        DataVariables.HoldWestTotalClubCount = DataVariables.WestTotalClubCount
        DataVariables.HoldWestTotalDiamondCount = DataVariables.WestTotalDiamondCount
        ' The selected trump suit is taken out of the ranking. Its two control counts, two scores
        ' and length are saved in t1, t5, t2, t6 and tTrumpCount, then overwritten. With a trump
        ' letter other than S, H, C or D, nothing is saved or masked and the t locals stay 0.
        If DataVariables.SelectedWestTrumpSuit = "S" Then
            t1 = DataVariables.SpadeUptownControlCnt
            t5 = DataVariables.SpadeDowntownControlCnt
            t2 = DataVariables.SpadeUptownCnt
            t6 = DataVariables.SpadeDowntownCnt
            tTrumpCount = DataVariables.WestTotalSpadeCount
            ' The 100 values stay in the trump fields only while the ranking runs. The ranking
            ' section for a given trump never reads that suit's scores, and the saved values are
            ' written back before either path reads them again.
            DataVariables.SpadeUptownControlCnt = 100
            DataVariables.SpadeDowntownControlCnt = 100
            DataVariables.SpadeUptownCnt = 100
            DataVariables.SpadeDowntownCnt = 100
            ' A length of -1 loses every length comparison against a suit with zero or more cards,
            ' so the WestMaxSuit tournament cannot pick the trump suit. For example, with spades
            ' trump and no hearts, -1 > 0 and -1 = 0 both fail, so spades drop out at the first
            ' test.
            DataVariables.WestTotalSpadeCount = -1
        ElseIf DataVariables.SelectedWestTrumpSuit = "H" Then
            t1 = DataVariables.HeartUptownControlCnt
            t5 = DataVariables.HeartDowntownControlCnt
            t2 = DataVariables.HeartUptownCnt
            t6 = DataVariables.HeartDowntownCnt
            tTrumpCount = DataVariables.WestTotalHeartCount
            DataVariables.HeartUptownControlCnt = 100
            DataVariables.HeartDowntownControlCnt = 100
            DataVariables.HeartUptownCnt = 100
            DataVariables.HeartDowntownCnt = 100
            DataVariables.WestTotalHeartCount = -1
        ElseIf DataVariables.SelectedWestTrumpSuit = "C" Then
            t1 = DataVariables.ClubUptownControlCnt
            t5 = DataVariables.ClubDowntownControlCnt
            t2 = DataVariables.ClubUptownCnt
            t6 = DataVariables.ClubDowntownCnt
            tTrumpCount = DataVariables.WestTotalClubCount
            DataVariables.ClubUptownControlCnt = 100
            DataVariables.ClubDowntownControlCnt = 100
            DataVariables.ClubUptownCnt = 100
            DataVariables.ClubDowntownCnt = 100
            DataVariables.WestTotalClubCount = -1
        ElseIf DataVariables.SelectedWestTrumpSuit = "D" Then
            t1 = DataVariables.DiamondUptownControlCnt
            t5 = DataVariables.DiamondDowntownControlCnt
            t2 = DataVariables.DiamondUptownCnt
            t6 = DataVariables.DiamondDowntownCnt
            tTrumpCount = DataVariables.WestTotalDiamondCount
            DataVariables.DiamondUptownControlCnt = 100
            DataVariables.DiamondDowntownControlCnt = 100
            DataVariables.DiamondUptownCnt = 100
            DataVariables.DiamondDowntownCnt = 100
            DataVariables.WestTotalDiamondCount = -1
        End If

        ' A downtown direction jumps straight to the downtown tournament. Any other value runs the
        ' uptown ranking in this Else block, which ends in Exit Sub, so the downtown code is never
        ' reached from it.
        If (DataVariables.WestHandDirection = "D") Then
            GoTo StartHereIfDowntownTrumpSelected
        Else
            'here we get the highest count based on totals
            If DataVariables.WestTotalSpadeCount > DataVariables.WestTotalHeartCount Then
                ' In the length tournament for WestMaxSuit, spades meet hearts first, the winner
                ' meets clubs, and the survivor meets diamonds. When spades are longer than
                ' hearts, this assignment stands and control drops out of the If into
                ' SpadesOverClubs. For example, with hearts trump at -1 and S 5, C 2, D 3, spades
                ' win each round, so WestMaxSuit is S.
                WestMaxSuit = "S"
            Else
                If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalHeartCount Then
                    ' When spade and heart lengths are equal, spades advance only if R6 >= R7 and
                    ' spades have at least as many uptown keep cards as hearts; otherwise hearts
                    ' continue against clubs. With four spades A K 7 5 (keep 2) and four hearts K
                    ' Q J 6 (keep 4), the keep test fails and hearts go on whatever R6 and R7
                    ' hold.
                    If (R6 >= R7) Then
                        If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                            WestMaxSuit = "S"
                            GoTo SpadesOverClubs
                        End If
                    End If
                End If
                ' Spades have lost to hearts. Hearts that outnumber clubs move on to face
                ' diamonds, and equal lengths use the same R and keep tie-break, here R7 >= R8
                ' with heart keep at least club keep.
                If (DataVariables.WestTotalHeartCount > DataVariables.WestTotalClubCount) Then
                    WestMaxSuit = "H"
                    GoTo HeartsOverDiamonds
                End If
                If DataVariables.WestTotalHeartCount = DataVariables.WestTotalClubCount Then
                    If (R7 >= R8) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                            WestMaxSuit = "H"
                            GoTo HeartsOverDiamonds
                        End If
                    Else

                    End If
                End If
                ' Clubs are at least as long as hearts here, or won the tie, and spades are no
                ' longer than hearts, so clubs go straight to the final against diamonds.
                GoTo ClubsOverDiamonds
            End If
' Spades beat hearts and now meet clubs. A longer spade suit, or an equal one that wins the R6 >=
' R8 and keep tie-break, goes on to face diamonds; otherwise control falls through into
' ClubsOverDiamonds.
SpadesOverClubs:
            If (DataVariables.WestTotalSpadeCount > DataVariables.WestTotalClubCount) Then
                WestMaxSuit = "S"
                GoTo SpadesOverDiamonds
            End If
            If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalClubCount Then
                If (R6 >= R8) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        WestMaxSuit = "S"
                        GoTo SpadesOverDiamonds
                    End If
                Else

                End If
            End If
' Clubs against diamonds decides the tournament: more clubs, or equal lengths with R8 >= R9 and
' club keep at least diamond keep, picks C; otherwise diamonds win just below.
ClubsOverDiamonds:
            If (DataVariables.WestTotalClubCount > DataVariables.WestTotalDiamondCount) Then
                WestMaxSuit = "C"
                GoTo PickSecondSuit
            End If
            If DataVariables.WestTotalClubCount = DataVariables.WestTotalDiamondCount Then
                If (R8 >= R9) Then
                    If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        WestMaxSuit = "C"
                        GoTo PickSecondSuit
                    End If
                Else

                End If
            End If
            ' Diamonds win by default whenever clubs neither outnumbered them nor won the tie; for
            ' example, clubs 3 against diamonds 4 gives D.
            WestMaxSuit = "D"
            GoTo PickSecondSuit
' This is the final for a spade survivor: longer spades, or equal length won on the R6 >= R9 and
' keep tie-break, gives S, and anything else gives D.
SpadesOverDiamonds:
            If (DataVariables.WestTotalSpadeCount > DataVariables.WestTotalDiamondCount) Then
                WestMaxSuit = "S"
                GoTo PickSecondSuit
            End If
            If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalDiamondCount Then
                If (R6 >= R9) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        WestMaxSuit = "S"
                        GoTo PickSecondSuit
                    End If
                Else

                End If
            End If
            WestMaxSuit = "D"
            GoTo PickSecondSuit
' This is the final for a heart survivor. A strict length win sets H and falls through to
' PickSecondSuit, and a tie that hearts do not win leaves D.
HeartsOverDiamonds:
            If (DataVariables.WestTotalHeartCount > DataVariables.WestTotalDiamondCount) Then
                WestMaxSuit = "H"
            Else
                If DataVariables.WestTotalHeartCount = DataVariables.WestTotalDiamondCount Then
                    If (R7 >= R9) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                            WestMaxSuit = "H"
                            GoTo PickSecondSuit
                        End If
                    Else

                    End If
                End If
                WestMaxSuit = "D"
            End If
' The second-suit ranking branches on the trump letter. Hearts fall past this If/Else into the
' hearts-are-trump section, clubs jump to ClubTrump, spades run the section after the diamond
' block, and any other letter runs the diamond block. StrongestSuit records the trump letter, or D
' for an unrecognised letter, and each section orders the three other suits by uptown score.
PickSecondSuit:
            'Now decide the rest based on more specificity in the count
            If (DataVariables.SelectedWestTrumpSuit = "H") Then
                DataVariables.StrongestSuit = "H"
            Else
                If DataVariables.SelectedWestTrumpSuit = "C" Then
                    DataVariables.StrongestSuit = "C"
                    GoTo ClubTrump
                End If
                If DataVariables.SelectedWestTrumpSuit = "S" Then
                    DataVariables.StrongestSuit = "S"
                Else
                    DataVariables.StrongestSuit = "D"
                    ' With diamonds trump, a suit whose uptown score is strictly higher than both
                    ' others becomes second, and the remaining pair is ordered at its helper
                    ' label. For example, spades 14, hearts 8 and clubs 4 make spades second, and
                    ' DTrumpHeartsOrClubs then puts hearts third and clubs weakest.
                    If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
                        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
                            DataVariables.WestSecondStrongestSuit = "S"
                            GoTo DTrumpHeartsOrClubs
                        End If
                    End If
                    If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
                        If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                            DataVariables.WestSecondStrongestSuit = "H"
                            GoTo DTrumpSpadesOrClubs
                        End If
                    End If
                    If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
                        If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                            DataVariables.WestSecondStrongestSuit = "C"
                            GoTo DTrumpSpadesOrHearts
                        End If
                    End If
                    ' No suit leads strictly, so at least two top scores are equal. Spades are
                    ' tried first: if they reach hearts' score, R6 >= R7, and their keep is at
                    ' least hearts', DTrumpTryS checks them against clubs. Otherwise hearts are
                    ' tried against clubs, then clubs against spades. For example, spades 8 with
                    ' keep 2, hearts 8 with keep 4 and clubs 4 skip spades, and hearts become
                    ' second if R7 >= R8.
                    If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                        If (R6 >= R7) Then
                            If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                                GoTo DTrumpTryS
                            End If
                        End If
                    End If
                    If (DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt) Then
                        If (R7 >= R8) Then
                            If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                                DataVariables.WestSecondStrongestSuit = "H"
                                GoTo DTrumpSpadesOrClubs
                            End If
                        End If
                    End If
                    If (DataVariables.ClubUptownCnt >= DataVariables.SpadeUptownCnt) Then
                        If (R8 >= R6) Then
                            If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepSpadeUptownCnt) Then
                                DataVariables.WestSecondStrongestSuit = "C"
                                GoTo DTrumpSpadesOrHearts
                            End If
                        End If
                    End If
                    ' No pairwise test chose a suit, so DTrumpMoreChecking decides using only R
                    ' values and keep counts, without the scores.
                    GoTo DTrumpMoreChecking
' Spades matched or beat hearts; they become second only if they also reach clubs' score and win
' the R6 >= R8 and keep comparison. Otherwise control falls into DTrumpMoreChecking.
DTrumpTryS:
                    If DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
                        If (R6 >= R8) Then
                            If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                                DataVariables.WestSecondStrongestSuit = "S"
                                GoTo DTrumpHeartsOrClubs
                            End If
                        End If
                    End If
' As a fallback, spades become second when R6 is at least R7 and R8 and spade keep is at least
' heart keep. Hearts become second when R7 leads and heart keep is at least club keep. Otherwise
' clubs take second place on the last lines.
DTrumpMoreChecking:
                    If ((R6 >= R7) And (R6 >= R8)) Then
                        If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "S"
                            GoTo DTrumpHeartsOrClubs
                        End If
                    End If
                    If ((R7 >= R6) And (R7 >= R8)) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "H"
                            GoTo DTrumpSpadesOrClubs
                        End If
                    End If
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo DTrumpSpadesOrHearts
                End If
                '----------spades are trump
                If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                    If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo STrumpClubsOrDiamonds
                    End If
                End If
                If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                    If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo STrumpHeartsOrDiamonds
                    End If
                End If
                If DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt Then
                    If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo STrumpHeartsOrClubs
                    End If
                End If
                ' If hearts match the club score and win R7 >= R8 and the keep test, STrumpTryH
                ' checks them against diamonds. Otherwise clubs and then diamonds receive the same
                ' kind of test.
                If DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
                    If (R7 >= R8) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                            GoTo STrumpTryH
                        End If
                    End If
                End If
                If DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
                    If (R8 >= R9) Then
                        If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "C"
                            GoTo STrumpHeartsOrDiamonds
                        End If
                    End If
                End If
                If DataVariables.DiamondUptownCnt >= DataVariables.HeartUptownCnt Then
                    If (R9 >= R7) Then
                        If (DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "D"
                            GoTo STrumpHeartsOrClubs
                        End If
                    End If
                End If
                ' None of the tie-break chains settled second place, so STrumpMoreChecking picks
                ' by R values alone, with no keep comparison, unlike the other trump sections.
                GoTo STrumpMoreChecking
' Hearts won their test against clubs; they need the same against diamonds (score, R7 >= R9 and
' keep) to become second, otherwise STrumpMoreChecking decides.
STrumpTryH:
                If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
                    If (R7 >= R9) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "H"
                            GoTo STrumpClubsOrDiamonds
                        End If
                    End If
                End If
STrumpMoreChecking:
                If ((R7 >= R8) And (R7 >= R9)) Then
                    ' Hearts chosen here reach STrumpClubsOrDiamonds by falling through, because
                    ' that label follows this If block.
                    DataVariables.WestSecondStrongestSuit = "H"
                Else
                    If ((R8 >= R7) And (R8 >= R9)) Then
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo STrumpHeartsOrDiamonds
                    End If
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo STrumpHeartsOrClubs
                End If
' This helper orders clubs and diamonds after second place. A higher club score settles it, and an
' equal score goes to the R8 >= R9 and keep test. The third test drops the score comparison, so
' clubs still rank third over a higher diamond score when R8 >= R9 and club keep is at least
' diamond keep. For example, clubs K 5 (score 4, keep 0) against a bare diamond ace (score 8, keep
' 0) turns only on R8 >= R9.
STrumpClubsOrDiamonds:
                If (DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "C"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
                If (DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt) Then
                    If (R8 >= R9) Then
                        If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                            DataVariables.WestThirdStrongestSuit = "C"
                            DataVariables.WestWeakestSuit = "D"
                            GoTo TotalSuitOrder2
                        End If
                    End If
                End If
                If (R8 >= R9) Then
                    If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "C"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
                ' Diamonds rank third and clubs last only when every club test failed, for example
                ' with diamonds scoring higher and club keep 2 against diamond keep 3.
                DataVariables.WestWeakestSuit = "C"
                DataVariables.WestThirdStrongestSuit = "D"
                GoTo TotalSuitOrder2
' The same three-step ordering applies to hearts and diamonds when clubs took second place;
' diamonds go third only if hearts fail all three tests.
STrumpHeartsOrDiamonds:
                If (DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
                If (DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt) Then
                    If (R7 >= R9) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                            DataVariables.WestThirdStrongestSuit = "H"
                            DataVariables.WestWeakestSuit = "D"
                            GoTo TotalSuitOrder2
                        End If
                    End If
                End If
                If (R7 >= R9) Then
                    If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
                DataVariables.WestWeakestSuit = "H"
                DataVariables.WestThirdStrongestSuit = "D"
                GoTo TotalSuitOrder2
' The same ordering applies to hearts and clubs when diamonds took second place, and hearts go
' last only when all three heart tests fail.
STrumpHeartsOrClubs:
                If (DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2
                End If
                If (DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt) Then
                    If (R7 >= R8) Then
                        If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                            DataVariables.WestThirdStrongestSuit = "H"
                            DataVariables.WestWeakestSuit = "C"
                            GoTo TotalSuitOrder2
                        End If
                    End If
                End If
                If (R7 >= R8) Then
                    If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "C"
                        GoTo TotalSuitOrder2
                    End If
                End If
                DataVariables.WestWeakestSuit = "H"
                DataVariables.WestThirdStrongestSuit = "C"
                GoTo TotalSuitOrder2
            End If
            '----------hearts are trump
            If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
                ' With hearts trump, spades, clubs and diamonds are ranked, and a strict leader by
                ' uptown score becomes second. For example, spades 12, clubs 6 and diamonds 4 make
                ' spades second, then clubs third and diamonds weakest.
                If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo HTrumpClubsOrDiamonds
                End If
            End If
            If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
                If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo HTrumpSpadesOrDiamonds
                End If
            End If
            If (DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt) Then
                If (DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo HTrumpSpadesOrClubs
                End If
            End If
            If (DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt) Then
                If (R6 >= R8) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        ' Unlike the other trump sections, spades that match clubs and win the
                        ' tie-break jump straight to HTrumpMoreChecking instead of being tested
                        ' against diamonds first; that step can still name spades, clubs or
                        ' diamonds second.
                        GoTo HTrumpMoreChecking
                    End If
                End If
            End If
            ' When spades did not pass their test, clubs and then diamonds are tried; if neither
            ' passes, control falls through into HTrumpMoreChecking.
            If (DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt) Then
                If (R8 >= R9) Then
                    If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo HTrumpSpadesOrDiamonds
                    End If
                End If
            End If
            If (DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt) Then
                If (R9 >= R6) Then
                    If (DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo HTrumpSpadesOrClubs
                    End If
                End If
            End If
' Spades become second when R6 is at least R8 and R9 and spade keep is at least club keep. Clubs
' become second when R8 leads and club keep is at least diamond keep. Otherwise diamonds take
' second place.
HTrumpMoreChecking:
            If (R6 >= R8) And (R6 >= R9) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo HTrumpClubsOrDiamonds
                End If
            End If
            If ((R8 >= R6) And (R8 >= R9)) Then
                If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo HTrumpSpadesOrDiamonds
                End If
            End If
            DataVariables.WestSecondStrongestSuit = "D"
            GoTo HTrumpSpadesOrClubs
' The hearts-trump helpers mirror the spades-trump ones. A higher score is tested first, then the
' equal-score R and keep test, then the R and keep test alone, and the second-named suit ranks
' third only when all three fail.
HTrumpClubsOrDiamonds:
            If (DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "C"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt) Then
                If (R8 >= R9) Then
                    If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "C"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R8 >= R9) Then
                If (DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "C"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "C"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2
' This helper orders spades against diamonds after clubs took second place; for example, spades 9
' and diamonds 4 give third S and weakest D at the first test.
HTrumpSpadesOrDiamonds:
            If (DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2
            End If
            If DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
                If (R6 >= R9) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R6 >= R9) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2
' This helper orders spades against clubs after diamonds took second place; spades go last only if
' all three spade tests fail.
HTrumpSpadesOrClubs:
            If (DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt) Then
                If (R6 >= R8) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "C"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R6 >= R8) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "C"
            GoTo TotalSuitOrder2
' With clubs trump, spades, hearts and diamonds are ranked. This section is entered only by the
' GoTo from PickSecondSuit, because every path through the hearts section above leaves by a GoTo
' to TotalSuitOrder2.
ClubTrump:
            '----------clubs are trump
            If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
                ' A strict uptown leader among spades, hearts and diamonds takes second place; for
                ' example, spades 17 over hearts 4 and diamonds 8 gives second S, then diamonds
                ' third and hearts weakest.
                If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo CTrumpHeartsOrDiamonds
                End If
            End If
            If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
                If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                    DataVariables.WestSecondStrongestSuit = "H"
                    GoTo CTrumpSpadesOrDiamonds
                End If
            End If
            If DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt Then
                If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo CTrumpSpadesOrHearts
                End If
            End If
            ' If spades match hearts and win R6 >= R7 and the keep test, CTrumpTryS tests them
            ' against diamonds. Otherwise hearts are tried against diamonds, then diamonds against
            ' spades, and failing all of these, CTrumpMoreChecking decides.
            If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                If (R6 >= R7) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                        GoTo CTrumpTryS
                    End If
                End If
            End If
            If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
                If (R7 >= R9) Then
                    If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo CTrumpSpadesOrDiamonds
                    End If
                End If
            End If
            If DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt Then
                If (R9 >= R6) Then
                    If (DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo CTrumpSpadesOrHearts
                    End If
                End If
            End If
            GoTo CTrumpMoreChecking
' Spades become second only if they also reach diamonds' score and win R6 >= R9 and the keep
' comparison; otherwise control falls into CTrumpMoreChecking.
CTrumpTryS:
            If DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
                If (R6 >= R9) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "S"
                        GoTo CTrumpHeartsOrDiamonds
                    End If
                End If
            End If
' As a fallback, spades become second when R6 is at least R7 and R9 and spade keep is at least
' heart keep. Hearts become second when R7 leads and heart keep is at least diamond keep.
' Otherwise diamonds take second place.
CTrumpMoreChecking:
            If ((R6 >= R7) And (R6 >= R9)) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo CTrumpHeartsOrDiamonds
                End If
            End If
            If ((R7 >= R6) And (R7 >= R9)) Then
                If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "H"
                    GoTo CTrumpSpadesOrDiamonds
                End If
            End If
            DataVariables.WestSecondStrongestSuit = "D"
            GoTo CTrumpSpadesOrHearts
' This helper orders hearts and diamonds after spades took second place with clubs trump, using
' the usual higher-score, equal-score and R-and-keep sequence.
CTrumpHeartsOrDiamonds:
            If (DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt) Then
                If (R7 >= R9) Then
                    If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R7 >= R9) Then
                If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "H"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2
' This helper orders spades and diamonds after hearts took second place; diamonds go third only
' when every spade test fails.
CTrumpSpadesOrDiamonds:
            If (DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt) Then
                If (R6 >= R9) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R6 >= R9) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2
' This helper orders spades and hearts after diamonds took second place; for example, spades 6
' over hearts 4 gives third S and weakest H at once.
CTrumpSpadesOrHearts:
            If (DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "H"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt) Then
                If (R6 >= R7) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "H"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R6 >= R7) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "H"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "H"
            GoTo TotalSuitOrder2
' The diamonds-trump helpers sit here, after the clubs section, and are entered only by GoTo. This
' one orders hearts and clubs once spades are second.
DTrumpHeartsOrClubs:
            If (DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt) Then
                If (R7 >= R8) Then
                    If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "C"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R7 >= R8) Then
                If (DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "H"
            DataVariables.WestThirdStrongestSuit = "C"
            GoTo TotalSuitOrder2
' This helper orders spades and clubs once hearts are second with diamonds trump.
DTrumpSpadesOrClubs:
            If (DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2
            End If
            If (DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt) Then
                If (R6 >= R8) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "C"
                        GoTo TotalSuitOrder2
                    End If
                End If
            End If
            If (R6 >= R8) Then
                If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "C"
            GoTo TotalSuitOrder2
' This last helper needs no GoTo, because both branches of its If fall through into
' TotalSuitOrder2.
DTrumpSpadesOrHearts:
            If (DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "H"
            Else
                If (DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt) Then
                    If (R6 >= R7) Then
                        If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                            DataVariables.WestThirdStrongestSuit = "S"
                            DataVariables.WestWeakestSuit = "H"
                            GoTo TotalSuitOrder2
                        End If
                    End If
                End If
                If (R6 >= R7) Then
                    If (DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "H"
                        GoTo TotalSuitOrder2
                    End If
                End If
                DataVariables.WestWeakestSuit = "S"
                DataVariables.WestThirdStrongestSuit = "H"
            End If
' Every uptown ranking path arrives here. The trump suit's saved control counts, scores and length
' replace the masking values, so from this point the trump suit reads its real data again.
TotalSuitOrder2:
            '*****************************************************************
            ' here we assign upcnts back to their rightful suits
            If DataVariables.SelectedWestTrumpSuit = "S" Then
                DataVariables.SpadeUptownControlCnt = t1
                DataVariables.SpadeDowntownControlCnt = t5
                DataVariables.SpadeUptownCnt = t2
                DataVariables.SpadeDowntownCnt = t6
                DataVariables.WestTotalSpadeCount = tTrumpCount
            ElseIf DataVariables.SelectedWestTrumpSuit = "H" Then
                DataVariables.HeartUptownControlCnt = t1
                DataVariables.HeartDowntownControlCnt = t5
                DataVariables.HeartUptownCnt = t2
                DataVariables.HeartDowntownCnt = t6
                DataVariables.WestTotalHeartCount = tTrumpCount
            ElseIf DataVariables.SelectedWestTrumpSuit = "C" Then
                DataVariables.ClubUptownControlCnt = t1
                DataVariables.ClubDowntownControlCnt = t5
                DataVariables.ClubUptownCnt = t2
                DataVariables.ClubDowntownCnt = t6
                DataVariables.WestTotalClubCount = tTrumpCount
            ElseIf DataVariables.SelectedWestTrumpSuit = "D" Then
                DataVariables.DiamondUptownControlCnt = t1
                DataVariables.DiamondDowntownControlCnt = t5
                DataVariables.DiamondUptownCnt = t2
                DataVariables.DiamondDowntownCnt = t6
                DataVariables.WestTotalDiamondCount = tTrumpCount
            End If

            ' Uptown scores are replaced by uptown control counts for all four suits, trump
            ' included. After this routine, SpadeUptownCnt and the others hold control counts, not
            ' the ladder scores used for ranking; for example, A K in a five-card spade suit had
            ' score 14 and now holds 5.
            DataVariables.SpadeUptownCnt = DataVariables.SpadeUptownControlCnt
            DataVariables.HeartUptownCnt = DataVariables.HeartUptownControlCnt
            DataVariables.ClubUptownCnt = DataVariables.ClubUptownControlCnt
            DataVariables.DiamondUptownCnt = DataVariables.DiamondUptownControlCnt

            ' The second-ranked suit's uptown count is then raised to its full length; for
            ' example, with hearts second, six hearts and control 2, HeartUptownCnt becomes 6.
            If DataVariables.WestSecondStrongestSuit = "S" Then DataVariables.SpadeUptownCnt = DataVariables.WestTotalSpadeCount
            If DataVariables.WestSecondStrongestSuit = "H" Then DataVariables.HeartUptownCnt = DataVariables.WestTotalHeartCount
            If DataVariables.WestSecondStrongestSuit = "C" Then DataVariables.ClubUptownCnt = DataVariables.WestTotalClubCount
            If DataVariables.WestSecondStrongestSuit = "D" Then DataVariables.DiamondUptownCnt = DataVariables.WestTotalDiamondCount
            '----------------start here
            If WestMaxSuit = "S" Then
                R1 = DataVariables.SpadeUptownCnt
                ' This step promotes West's longest suit. If its uptown count now beats its
                ' downtown score (downtown counts are not replaced on this path), its uptown count
                ' becomes its length and it moves to second place. For example, spades K Q 9 8 7
                ' have uptown control 5 and downtown score 0, so spades are promoted.
                If (DataVariables.SpadeUptownCnt > DataVariables.SpadeDowntownCnt) Then
                    DataVariables.SpadeUptownCnt = DataVariables.WestTotalSpadeCount
                    ' The suit is already second, so nothing moves.
                    If DataVariables.WestSecondStrongestSuit = "S" Then
                        GoTo RestOfSuitOrder
                    End If
                    ' A third-placed suit swaps with the current second suit, and the weakest suit
                    ' is untouched.
                    If DataVariables.WestThirdStrongestSuit = "S" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "S"
                        GoTo RestOfSuitOrder
                    End If
                    ' From any other place, the suits below second shift down one step. With
                    ' second H, third C and weakest S, this gives second S, third H and weakest C.
                    ' Control then continues into the tests below, but spades are now second, so
                    ' any test that matches leaves at once.
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "S"
                End If
                ' When the uptown and downtown counts are equal, the suit is promoted only if West
                ' holds the spade ace.
                If DataVariables.SpadeUptownCnt = DataVariables.SpadeDowntownCnt Then
                    If (DataVariables.WestSpadesAce = "Y") Then
                        DataVariables.SpadeUptownCnt = DataVariables.WestTotalSpadeCount
                        If DataVariables.WestSecondStrongestSuit = "S" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "S" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "S"
                            GoTo RestOfSuitOrder
                        End If
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "S"
                    End If
                End If
                ' When both counts are 0, the suit is promoted only if R6 >= R11. This test
                ' reorders without jumping and then reaches RestOfSuitOrder by falling out of the
                ' If chain.
                If DataVariables.SpadeUptownCnt = 0 And DataVariables.SpadeDowntownCnt = 0 Then
                    If (R6 >= R11) Then
                        DataVariables.SpadeUptownCnt = DataVariables.WestTotalSpadeCount
                        If DataVariables.WestSecondStrongestSuit = "S" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "S" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "S"
                        Else
                            DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "S"
                        End If
                    End If
                End If
            ElseIf WestMaxSuit = "H" Then
                ' Hearts as the longest suit follow the spade promotion rules exactly; for
                ' example, K Q 9 8 7 6 of hearts with no ace, two, three or four has control 6
                ' against downtown 0 and moves hearts to second.
                R1 = DataVariables.HeartUptownCnt
                If (DataVariables.HeartUptownCnt > DataVariables.HeartDowntownCnt) Then
                    DataVariables.HeartUptownCnt = DataVariables.WestTotalHeartCount
                    If DataVariables.WestSecondStrongestSuit = "H" Then
                        GoTo RestOfSuitOrder
                    End If
                    If DataVariables.WestThirdStrongestSuit = "H" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo RestOfSuitOrder
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "H"
                End If
                If DataVariables.HeartUptownCnt = DataVariables.HeartDowntownCnt Then
                    ' When the two heart counts are equal, only the heart ace promotes the suit.
                    If (DataVariables.WestHeartsAce = "Y") Then
                        DataVariables.HeartUptownCnt = DataVariables.WestTotalHeartCount
                        If DataVariables.WestSecondStrongestSuit = "H" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "H" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "H"
                            GoTo RestOfSuitOrder
                        End If
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "H"
                    End If
                End If
                If DataVariables.HeartUptownCnt = 0 And DataVariables.HeartDowntownCnt = 0 Then
                    If (R7 >= R10) Then
                        DataVariables.HeartUptownCnt = DataVariables.WestTotalHeartCount
                        If DataVariables.WestSecondStrongestSuit = "H" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "H" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "H"
                        Else
                            DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "H"
                        End If
                    End If
                End If
            ElseIf WestMaxSuit = "C" Then
                ' Clubs as the longest suit use the same three promotion tests against
                ' ClubDowntownCnt, with the club ace deciding equal counts and R8 >= R12 deciding
                ' a pair of zeros.
                R1 = DataVariables.ClubUptownCnt
                If (DataVariables.ClubUptownCnt > DataVariables.ClubDowntownCnt) Then
                    DataVariables.ClubUptownCnt = DataVariables.WestTotalClubCount
                    If DataVariables.WestSecondStrongestSuit = "C" Then
                        GoTo RestOfSuitOrder
                    End If
                    If DataVariables.WestThirdStrongestSuit = "C" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo RestOfSuitOrder
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "C"
                End If
                If (DataVariables.ClubUptownCnt = DataVariables.ClubDowntownCnt) Then
                    If (DataVariables.WestClubsAce = "Y") Then
                        DataVariables.ClubUptownCnt = DataVariables.WestTotalClubCount
                        If DataVariables.WestSecondStrongestSuit = "C" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "C" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "C"
                            GoTo RestOfSuitOrder
                        End If
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "C"
                    End If
                End If
                If (DataVariables.ClubUptownCnt = 0 And DataVariables.ClubDowntownCnt = 0) Then
                    If (R8 >= R12) Then
                        DataVariables.ClubUptownCnt = DataVariables.WestTotalClubCount
                        If DataVariables.WestSecondStrongestSuit = "C" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "C" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "C"
                        Else
                            DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "C"
                        End If
                    End If
                End If
            ElseIf WestMaxSuit = "D" Then
                ' Diamonds as the longest suit use the same tests, with the diamond ace deciding
                ' equal counts and R9 >= R13 deciding a pair of zeros.
                R1 = DataVariables.DiamondUptownCnt
                If (DataVariables.DiamondUptownCnt > DataVariables.DiamondDowntownCnt) Then
                    DataVariables.DiamondUptownCnt = DataVariables.WestTotalDiamondCount
                    If DataVariables.WestSecondStrongestSuit = "D" Then
                        GoTo RestOfSuitOrder
                    End If
                    If DataVariables.WestThirdStrongestSuit = "D" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo RestOfSuitOrder
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "D"
                End If
                If (DataVariables.DiamondUptownCnt = DataVariables.DiamondDowntownCnt) Then
                    If (DataVariables.WestDiamondsAce = "Y") Then
                        DataVariables.DiamondUptownCnt = DataVariables.WestTotalDiamondCount
                        If DataVariables.WestSecondStrongestSuit = "D" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "D" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "D"
                            GoTo RestOfSuitOrder
                        End If
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "D"
                    End If
                End If
                If (DataVariables.DiamondUptownCnt = 0 And DataVariables.DiamondDowntownCnt = 0) Then
                    If (R9 >= R13) Then
                        DataVariables.DiamondUptownCnt = DataVariables.WestTotalDiamondCount
                        If DataVariables.WestSecondStrongestSuit = "D" Then
                            GoTo RestOfSuitOrder
                        End If
                        If DataVariables.WestThirdStrongestSuit = "D" Then
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "D"
                        Else
                            DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                            DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                            DataVariables.WestSecondStrongestSuit = "D"
                        End If
                    End If
                End If
            End If
' The uptown order is published here: the second, third and weakest suit letters go to the
' SelectedWestUptown fields, and the trump letter itself is in StrongestSuit.
RestOfSuitOrder:
            DataVariables.SelectedWestUptownSecondSuit = DataVariables.WestSecondStrongestSuit
            DataVariables.SelectedWestUptownThirdSuit = DataVariables.WestThirdStrongestSuit
            DataVariables.SelectedWestUptownFourthSuit = DataVariables.WestWeakestSuit

            ' This ends the uptown path. The downtown scores keep their ladder values, and the
            ' SelectedWestDowntown fields keep their earlier contents.
            Exit Sub
        End If

        '....DOWNTOWN.....................Here we begin revised downtown evaluation
        ' here we begin calulating which is the strongest suit based on total suit length rather than trump length
StartHereIfDowntownTrumpSelected:
        ' The downtown tournament for WestMaxSuit uses the same bracket as the uptown one, spades
        ' against hearts and then clubs and diamonds. Ties are broken by comparing R10 to R13
        ' (hearts, spades, clubs, diamonds) and the downtown keep counts.
        If DataVariables.WestTotalSpadeCount > DataVariables.WestTotalHeartCount Then
            WestMaxSuit = "S"
        Else
            If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalHeartCount Then
                ' When spade and heart lengths are equal, spades advance if R11 >= R10 and they
                ' keep at least as many downtown cards. For example, four spades A 2 3 x (keep 3)
                ' against four hearts A 2 x x (keep 2) keep spades in play when R11 >= R10 holds.
                If (R11 >= R10) Then
                    If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                        WestMaxSuit = "S"
                        GoTo SpadesOverClubsDowntown
                    End If
                End If
            End If
            ' Hearts that beat spades and outnumber clubs go to the heart final; equal heart and
            ' club lengths need R10 >= R12 and heart keep at least club keep.
            If (DataVariables.WestTotalHeartCount > DataVariables.WestTotalClubCount) Then
                WestMaxSuit = "H"
                GoTo HeartsOverDiamondsDowntown
            End If
            If DataVariables.WestTotalHeartCount = DataVariables.WestTotalClubCount Then
                If (R10 >= R12) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                        WestMaxSuit = "H"
                        GoTo HeartsOverDiamondsDowntown
                    End If
                Else

                End If
            End If
            ' Clubs are at least as long as hearts here, so they go to the final against diamonds.
            GoTo ClubsOverDiamondsDowntown
        End If
' Spades beat hearts and now face clubs; a loss falls through into the club final.
SpadesOverClubsDowntown:
        If (DataVariables.WestTotalSpadeCount > DataVariables.WestTotalClubCount) Then
            WestMaxSuit = "S"
            GoTo SpadesOverDiamondsDowntown
        End If
        If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalClubCount Then
            If (R11 >= R12) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    WestMaxSuit = "S"
                    GoTo SpadesOverDiamondsDowntown
                End If
            Else

            End If
        End If
' A longer club suit, or equal length won on R12 >= R13 and downtown keep, makes WestMaxSuit C;
' otherwise it becomes D.
ClubsOverDiamondsDowntown:
        If (DataVariables.WestTotalClubCount > DataVariables.WestTotalDiamondCount) Then
            WestMaxSuit = "C"
            GoTo TotalSuitOrderDowntown
        End If
        If DataVariables.WestTotalClubCount = DataVariables.WestTotalDiamondCount Then
            If (R12 >= R13) Then
                If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    WestMaxSuit = "C"
                    GoTo TotalSuitOrderDowntown
                End If
            Else

            End If
        End If
        WestMaxSuit = "D"
        GoTo TotalSuitOrderDowntown
' This is the spade final against diamonds, with R11 >= R13 and downtown keep breaking equal
' lengths.
SpadesOverDiamondsDowntown:
        If (DataVariables.WestTotalSpadeCount > DataVariables.WestTotalDiamondCount) Then
            WestMaxSuit = "S"
            GoTo TotalSuitOrderDowntown
        End If
        If DataVariables.WestTotalSpadeCount = DataVariables.WestTotalDiamondCount Then
            If (R11 >= R13) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    WestMaxSuit = "S"
                    GoTo TotalSuitOrderDowntown
                End If
            Else

            End If
        End If
        WestMaxSuit = "D"
        GoTo TotalSuitOrderDowntown
' This is the heart final against diamonds; a strict win falls through to TotalSuitOrderDowntown
' with H.
HeartsOverDiamondsDowntown:
        If (DataVariables.WestTotalHeartCount > DataVariables.WestTotalDiamondCount) Then
            WestMaxSuit = "H"
        Else
            If DataVariables.WestTotalHeartCount = DataVariables.WestTotalDiamondCount Then
                If (R10 >= R13) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                        WestMaxSuit = "H"
                        GoTo TotalSuitOrderDowntown
                    End If
                Else

                End If
            End If
            WestMaxSuit = "D"
        End If
' The downtown second-suit ranking starts here. It mirrors PickSecondSuit but compares downtown
' scores and downtown keep counts, with R10 to R13 in place of R6 to R9.
TotalSuitOrderDowntown:
        '*****************HERE WE REORDER THE SUIT ORDER FOR DOWNTOWN
        If (DataVariables.SelectedWestTrumpSuit = "H") Then
            ' With hearts trump, control skips the whole Else block and goes to the hearts section
            ' after it.
            DataVariables.StrongestSuit = "H"
        Else
            If DataVariables.SelectedWestTrumpSuit = "C" Then
                DataVariables.StrongestSuit = "C"
                GoTo ClubTrumpDowntown
            End If
            If DataVariables.SelectedWestTrumpSuit = "S" Then
                DataVariables.StrongestSuit = "S"
            Else
                DataVariables.StrongestSuit = "D"
                ' With diamonds trump downtown, a strictly highest downtown score among spades,
                ' hearts and clubs takes second place. For example, spades A 2 3 (17), hearts 2 3
                ' (8) and a four-card club suit holding only the four among ace to four (1) give
                ' spades second, hearts third and clubs weakest.
                If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
                    If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
                        DataVariables.WestSecondStrongestSuit = "S"
                        GoTo DTrumpHeartsOrClubsDowntown
                    End If
                End If
                If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
                    If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo DTrumpSpadesOrClubsDowntown
                    End If
                End If
                If DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt Then
                    If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo DTrumpSpadesOrHeartsDowntown
                    End If
                End If
                ' For equal top scores, spades are tried first: if they match hearts and win R11
                ' >= R10 and the keep test, DTrumpTrySDowntown checks them against clubs. Hearts
                ' are then tried against clubs and clubs against spades before the fallback.
                If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
                    If (R11 >= R10) Then
                        If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                            GoTo DTrumpTrySDowntown
                        End If
                    End If
                End If
                If (DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt) Then
                    If (R10 >= R12) Then
                        If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "H"
                            GoTo DTrumpSpadesOrClubsDowntown
                        End If
                    End If
                End If
                If (DataVariables.ClubDowntownCnt >= DataVariables.SpadeDowntownCnt) Then
                    If (R12 >= R11) Then
                        If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepSpadeDowntownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "C"
                            GoTo DTrumpSpadesOrHeartsDowntown
                        End If
                    End If
                End If
                ' No pairwise test chose a suit, so the fallback decides from R values and
                ' downtown keep counts.
                GoTo DTrumpMoreCheckingDowntown
' Spades need to match clubs' downtown score and win R11 >= R12 and the keep test to become
' second; otherwise control falls into DTrumpMoreCheckingDowntown.
DTrumpTrySDowntown:
                If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
                    If (R11 >= R12) Then
                        If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                            DataVariables.WestSecondStrongestSuit = "S"
                            GoTo DTrumpHeartsOrClubsDowntown
                        End If
                    End If
                End If
' Spades become second when R11 is at least R10 and R12 and spade keep is at least heart keep.
' Hearts become second when R10 leads and heart keep is at least club keep. Otherwise clubs take
' second place.
DTrumpMoreCheckingDowntown:
                If ((R11 >= R10) And (R11 >= R12)) Then
                    If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "S"
                        GoTo DTrumpHeartsOrClubsDowntown
                    End If
                End If
                If ((R10 >= R11) And (R10 >= R12)) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo DTrumpSpadesOrClubsDowntown
                    End If
                End If
                DataVariables.WestSecondStrongestSuit = "C"
                GoTo DTrumpSpadesOrHeartsDowntown
            End If
            '----------spades are trump
            If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                ' With spades trump downtown, hearts, clubs and diamonds are ranked by downtown
                ' score, and a strict leader becomes second; for example, hearts 14, clubs 4 and
                ' diamonds 9 give hearts second, then diamonds third and clubs weakest.
                If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                    DataVariables.WestSecondStrongestSuit = "H"
                    GoTo STrumpClubsOrDiamondsDowntown
                End If
            End If
            If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
                If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo STrumpHeartsOrDiamondsDowntown
                End If
            End If
            If DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt Then
                If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo STrumpHeartsOrClubsDowntown
                End If
            End If
            ' If hearts match clubs and win R10 >= R12 and the keep test, STrumpTryHDowntown tests
            ' them against diamonds. Otherwise clubs and then diamonds are tried.
            If DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
                If (R10 >= R12) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                        GoTo STrumpTryHDowntown
                    End If
                End If
            End If
            If DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If (R12 >= R13) Then
                    If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo STrumpHeartsOrDiamondsDowntown
                    End If
                End If
            End If
            If DataVariables.DiamondDowntownCnt >= DataVariables.HeartDowntownCnt Then
                If (R13 >= R10) Then
                    If (DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo STrumpHeartsOrClubsDowntown
                    End If
                End If
            End If
            GoTo STrumpMoreCheckingDowntown
' Hearts become second only if they also reach diamonds' score and win R10 >= R13 and the keep
' test; otherwise control falls into STrumpMoreCheckingDowntown.
STrumpTryHDowntown:
            If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
                If (R10 >= R13) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo STrumpClubsOrDiamondsDowntown
                    End If
                End If
            End If
' As in the uptown spades section, this fallback uses R values only: hearts win when R10 leads,
' clubs when R12 leads, and diamonds otherwise.
STrumpMoreCheckingDowntown:
            If ((R10 >= R12) And (R10 >= R13)) Then
                ' Hearts chosen here fall through into STrumpClubsOrDiamondsDowntown, which
                ' follows this If block.
                DataVariables.WestSecondStrongestSuit = "H"
            Else
                If ((R12 >= R10) And (R12 >= R13)) Then
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo STrumpHeartsOrDiamondsDowntown
                End If
                DataVariables.WestSecondStrongestSuit = "D"
                GoTo STrumpHeartsOrClubsDowntown
            End If
' This helper orders clubs and diamonds by downtown score. A higher club score settles it, an
' equal score uses R12 >= R13 and keep, and the last test uses R12 >= R13 and keep alone. Diamonds
' go third only when all three fail.
STrumpClubsOrDiamondsDowntown:
            If (DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "C"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
            If (DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
                If (R12 >= R13) Then
                    If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "C"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2Downtown
                    End If
                End If
            End If
            If (R12 >= R13) Then
                If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "C"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
            DataVariables.WestWeakestSuit = "C"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2Downtown
' This helper orders hearts against diamonds after clubs took second place with spades trump.
STrumpHeartsOrDiamondsDowntown:
            If (DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
            If (DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
                If (R10 >= R13) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "D"
                        GoTo TotalSuitOrder2Downtown
                    End If
                End If
            End If
            If (R10 >= R13) Then
                If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
            DataVariables.WestWeakestSuit = "H"
            DataVariables.WestThirdStrongestSuit = "D"
            GoTo TotalSuitOrder2Downtown
' This helper orders hearts against clubs after diamonds took second place; hearts go last only if
' every heart test fails.
STrumpHeartsOrClubsDowntown:
            If (DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2Downtown
            End If
            If (DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt) Then
                If (R10 >= R12) Then
                    If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "H"
                        DataVariables.WestWeakestSuit = "C"
                        GoTo TotalSuitOrder2Downtown
                    End If
                End If
            End If
            If (R10 >= R12) Then
                If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
            DataVariables.WestWeakestSuit = "H"
            DataVariables.WestThirdStrongestSuit = "C"
            GoTo TotalSuitOrder2Downtown
        End If
        '----------hearts are trump
        If (DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt) Then
            ' With hearts trump downtown, spades, clubs and diamonds are ranked, and a strict
            ' leader by downtown score becomes second.
            If (DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "S"
                GoTo HTrumpClubsOrDiamondsDowntown
            End If
        End If
        If (DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt) Then
            If (DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "C"
                GoTo HTrumpSpadesOrDiamondsDowntown
            End If
        End If
        If (DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt) Then
            If (DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "D"
                GoTo HTrumpSpadesOrClubsDowntown
            End If
        End If
        If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If (R11 >= R12) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    ' As uptown, spades that match clubs and win the tie-break jump straight to
                    ' HTrumpMoreCheckingDowntown without a separate test against diamonds.
                    GoTo HTrumpMoreCheckingDowntown
                End If
            End If
        End If
        ' When spades did not pass their test, clubs and then diamonds are tried; if neither
        ' passes, control falls through into the fallback.
        If (DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
            If (R12 >= R13) Then
                If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo HTrumpSpadesOrDiamondsDowntown
                End If
            End If
        End If
        If (DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt) Then
            If (R13 >= R11) Then
                If (DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo HTrumpSpadesOrClubsDowntown
                End If
            End If
        End If
' Spades become second when R11 is at least R12 and R13 and spade keep is at least club keep.
' Clubs become second when R12 leads and club keep is at least diamond keep. Otherwise diamonds
' take second place.
HTrumpMoreCheckingDowntown:
        If ((R11 >= R12) And (R11 >= R13)) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "S"
                GoTo HTrumpClubsOrDiamondsDowntown
            End If
        End If
        If ((R12 >= R11) And (R12 >= R13)) Then
            If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "C"
                GoTo HTrumpSpadesOrDiamondsDowntown
            End If
        End If
        DataVariables.WestSecondStrongestSuit = "D"
        GoTo HTrumpSpadesOrClubsDowntown
' This helper orders clubs and diamonds after spades took second place, using the higher-score,
' equal-score and R-and-keep tests in turn.
HTrumpClubsOrDiamondsDowntown:
        If (DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "C"
            DataVariables.WestWeakestSuit = "D"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
            If (R12 >= R13) Then
                If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "C"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R12 >= R13) Then
            If (DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "C"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "C"
        DataVariables.WestThirdStrongestSuit = "D"
        GoTo TotalSuitOrder2Downtown
' This helper orders spades and diamonds after clubs took second place.
HTrumpSpadesOrDiamondsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "D"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
            If (R11 >= R13) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R11 >= R13) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "S"
        DataVariables.WestThirdStrongestSuit = "D"
        GoTo TotalSuitOrder2Downtown
' This helper orders spades and clubs after diamonds took second place.
HTrumpSpadesOrClubsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "C"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt) Then
            If (R11 >= R12) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R11 >= R12) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "S"
        DataVariables.WestThirdStrongestSuit = "C"
        GoTo TotalSuitOrder2Downtown
' With clubs trump downtown, spades, hearts and diamonds are ranked. This section is entered only
' by the GoTo from the downtown ranking start, because the hearts section above always leaves by a
' GoTo.
ClubTrumpDowntown:
        '----------clubs are trump
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.WestSecondStrongestSuit = "S"
                GoTo CTrumpHeartsOrDiamondsDowntown
            End If
        End If
        If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.WestSecondStrongestSuit = "H"
                GoTo CTrumpSpadesOrDiamondsDowntown
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.WestSecondStrongestSuit = "D"
                GoTo CTrumpSpadesOrHeartsDowntown
            End If
        End If
        ' If spades match hearts and win R11 >= R10 and the keep test, CTrumpTrySDowntown checks
        ' them against diamonds. Otherwise hearts are tried against diamonds, then diamonds
        ' against spades.
        If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
            If (R11 >= R10) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                    GoTo CTrumpTrySDowntown
                End If
            End If
        End If
        If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If (R10 >= R13) Then
                If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "H"
                    GoTo CTrumpSpadesOrDiamondsDowntown
                End If
            End If
        End If
        If DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt Then
            If (R13 >= R11) Then
                If (DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo CTrumpSpadesOrHeartsDowntown
                End If
            End If
        End If
        GoTo CTrumpMoreCheckingDowntown
' Spades become second only if they also reach diamonds' downtown score and win R11 >= R13 and the
' keep test.
CTrumpTrySDowntown:
        If DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If (R11 >= R13) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo CTrumpHeartsOrDiamondsDowntown
                End If
            End If
        End If
' Spades become second when R11 is at least R10 and R13 and spade keep is at least heart keep.
' Hearts become second when R10 leads and heart keep is at least diamond keep. Otherwise diamonds
' take second place.
CTrumpMoreCheckingDowntown:
        If ((R11 >= R10) And (R11 >= R13)) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "S"
                GoTo CTrumpHeartsOrDiamondsDowntown
            End If
        End If
        If ((R10 >= R11) And (R10 >= R13)) Then
            If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestSecondStrongestSuit = "H"
                GoTo CTrumpSpadesOrDiamondsDowntown
            End If
        End If
        DataVariables.WestSecondStrongestSuit = "D"
        GoTo CTrumpSpadesOrHeartsDowntown
' This helper orders hearts against diamonds after spades took second place with clubs trump.
CTrumpHeartsOrDiamondsDowntown:
        If (DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "H"
            DataVariables.WestWeakestSuit = "D"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
            If (R10 >= R13) Then
                If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R10 >= R13) Then
            If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "H"
        DataVariables.WestThirdStrongestSuit = "D"
        GoTo TotalSuitOrder2Downtown
' This helper orders spades against diamonds after hearts took second place.
CTrumpSpadesOrDiamondsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "D"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt) Then
            If (R11 >= R13) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "D"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R11 >= R13) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "D"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "S"
        DataVariables.WestThirdStrongestSuit = "D"
        GoTo TotalSuitOrder2Downtown
' This helper orders spades against hearts after diamonds took second place.
CTrumpSpadesOrHeartsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "H"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt) Then
            If (R11 >= R10) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "H"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R11 >= R10) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "H"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "S"
        DataVariables.WestThirdStrongestSuit = "H"
        GoTo TotalSuitOrder2Downtown
' The diamonds-trump downtown helpers sit here and are entered only by GoTo. This one orders
' hearts and clubs once spades are second.
DTrumpHeartsOrClubsDowntown:
        If (DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "H"
            DataVariables.WestWeakestSuit = "C"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt) Then
            If (R10 >= R12) Then
                If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "H"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R10 >= R12) Then
            If (DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "H"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "H"
        DataVariables.WestThirdStrongestSuit = "C"
        GoTo TotalSuitOrder2Downtown
' This helper orders spades and clubs once hearts are second with diamonds trump.
DTrumpSpadesOrClubsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "C"
            GoTo TotalSuitOrder2Downtown
        End If
        If (DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt) Then
            If (R11 >= R12) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "C"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
        End If
        If (R11 >= R12) Then
            If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt) Then
                DataVariables.WestThirdStrongestSuit = "S"
                DataVariables.WestWeakestSuit = "C"
                GoTo TotalSuitOrder2Downtown
            End If
        End If
        DataVariables.WestWeakestSuit = "S"
        DataVariables.WestThirdStrongestSuit = "C"
        GoTo TotalSuitOrder2Downtown
' This last helper falls through into TotalSuitOrder2Downtown from both branches of its If.
DTrumpSpadesOrHeartsDowntown:
        If (DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt) Then
            DataVariables.WestThirdStrongestSuit = "S"
            DataVariables.WestWeakestSuit = "H"
        Else
            If (DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt) Then
                If (R11 >= R10) Then
                    If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                        DataVariables.WestThirdStrongestSuit = "S"
                        DataVariables.WestWeakestSuit = "H"
                        GoTo TotalSuitOrder2Downtown
                    End If
                End If
            End If
            If (R11 >= R10) Then
                If (DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt) Then
                    DataVariables.WestThirdStrongestSuit = "S"
                    DataVariables.WestWeakestSuit = "H"
                    GoTo TotalSuitOrder2Downtown
                End If
            End If
            DataVariables.WestWeakestSuit = "S"
            DataVariables.WestThirdStrongestSuit = "H"
        End If
' Every downtown ranking path arrives here, and the trump suit's saved counts, scores and length
' replace the masking values.
TotalSuitOrder2Downtown:
        If DataVariables.SelectedWestTrumpSuit = "S" Then
            DataVariables.SpadeUptownControlCnt = t1
            DataVariables.SpadeDowntownControlCnt = t5
            DataVariables.SpadeUptownCnt = t2
            DataVariables.SpadeDowntownCnt = t6
            DataVariables.WestTotalSpadeCount = tTrumpCount
        ElseIf DataVariables.SelectedWestTrumpSuit = "H" Then
            DataVariables.HeartUptownControlCnt = t1
            DataVariables.HeartDowntownControlCnt = t5
            DataVariables.HeartUptownCnt = t2
            DataVariables.HeartDowntownCnt = t6
            DataVariables.WestTotalHeartCount = tTrumpCount
        ElseIf DataVariables.SelectedWestTrumpSuit = "C" Then
            DataVariables.ClubUptownControlCnt = t1
            DataVariables.ClubDowntownControlCnt = t5
            DataVariables.ClubUptownCnt = t2
            DataVariables.ClubDowntownCnt = t6
            DataVariables.WestTotalClubCount = tTrumpCount
        ElseIf DataVariables.SelectedWestTrumpSuit = "D" Then
            DataVariables.DiamondUptownControlCnt = t1
            DataVariables.DiamondDowntownControlCnt = t5
            DataVariables.DiamondUptownCnt = t2
            DataVariables.DiamondDowntownCnt = t6
            DataVariables.WestTotalDiamondCount = tTrumpCount
        End If
        '************************************************
        DataVariables.SpadeDowntownCnt = DataVariables.SpadeDowntownControlCnt
        ' Downtown scores for all four suits, spades included on the line just above, are replaced
        ' by downtown control counts. After the call these fields hold control counts, while the
        ' uptown scores keep their ladder values on this path.
        DataVariables.HeartDowntownCnt = DataVariables.HeartDowntownControlCnt
        DataVariables.ClubDowntownCnt = DataVariables.ClubDowntownControlCnt
        DataVariables.DiamondDowntownCnt = DataVariables.DiamondDowntownControlCnt

        ' The downtown-second suit's downtown count is raised to its full length, so with clubs
        ' second in a five-card suit, ClubDowntownCnt becomes 5.
        If DataVariables.WestSecondStrongestSuit = "S" Then DataVariables.SpadeDowntownCnt = DataVariables.WestTotalSpadeCount
        If DataVariables.WestSecondStrongestSuit = "H" Then DataVariables.HeartDowntownCnt = DataVariables.WestTotalHeartCount
        If DataVariables.WestSecondStrongestSuit = "C" Then DataVariables.ClubDowntownCnt = DataVariables.WestTotalClubCount
        If DataVariables.WestSecondStrongestSuit = "D" Then DataVariables.DiamondDowntownCnt = DataVariables.WestTotalDiamondCount
        '------------------start here for downtown
        If WestMaxSuit = "S" Then
            R5 = DataVariables.SpadeDowntownCnt
            ' The longest suit is promoted when its downtown count beats its uptown ladder score.
            ' For example, spades 2 3 9 8 7 have downtown control 5 and uptown score 0, so spades
            ' move to second, with the same rotation as on the uptown path.
            If (DataVariables.SpadeDowntownCnt > DataVariables.SpadeUptownCnt) Then
                DataVariables.SpadeDowntownCnt = DataVariables.WestTotalSpadeCount
                If DataVariables.WestSecondStrongestSuit = "S" Then
                    GoTo RestOfSuitOrderDowntown
                End If
                If DataVariables.WestThirdStrongestSuit = "S" Then
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "S"
                    GoTo RestOfSuitOrderDowntown
                End If
                DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                DataVariables.WestSecondStrongestSuit = "S"
            End If
            ' When the downtown and uptown spade counts are equal, only the spade ace promotes the
            ' suit.
            If (DataVariables.SpadeDowntownCnt = DataVariables.SpadeUptownCnt) Then
                If (DataVariables.WestSpadesAce = "Y") Then
                    DataVariables.SpadeDowntownCnt = DataVariables.WestTotalSpadeCount
                    If DataVariables.WestSecondStrongestSuit = "S" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "S" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "S"
                        GoTo RestOfSuitOrderDowntown
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "S"
                End If
            End If
            ' When both spade counts are 0, the suit is promoted only if R11 >= R6, and control
            ' then reaches RestOfSuitOrderDowntown by falling out of the If chain.
            If (DataVariables.SpadeDowntownCnt = 0 And DataVariables.SpadeUptownCnt = 0) Then
                If (R11 >= R6) Then
                    DataVariables.SpadeDowntownCnt = DataVariables.WestTotalSpadeCount
                    If DataVariables.WestSecondStrongestSuit = "S" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "S" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "S"
                    Else
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "S"
                    End If
                End If
            End If
        ElseIf WestMaxSuit = "H" Then
            ' Hearts as the longest suit use the same three downtown promotion tests, with the
            ' heart ace deciding equal counts and R10 >= R7 deciding a pair of zeros.
            R5 = DataVariables.HeartDowntownCnt
            If (DataVariables.HeartDowntownCnt > DataVariables.HeartUptownCnt) Then
                DataVariables.HeartDowntownCnt = DataVariables.WestTotalHeartCount
                If DataVariables.WestSecondStrongestSuit = "H" Then
                    GoTo RestOfSuitOrderDowntown
                End If
                If DataVariables.WestThirdStrongestSuit = "H" Then
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "H"
                    GoTo RestOfSuitOrderDowntown
                End If
                DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                DataVariables.WestSecondStrongestSuit = "H"
            End If
            If DataVariables.HeartDowntownCnt = DataVariables.HeartUptownCnt Then
                If (DataVariables.WestHeartsAce = "Y") Then
                    DataVariables.HeartDowntownCnt = DataVariables.WestTotalHeartCount
                    If DataVariables.WestSecondStrongestSuit = "H" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "H" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "H"
                        GoTo RestOfSuitOrderDowntown
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "H"
                End If
            End If
            If (DataVariables.HeartDowntownCnt = 0 And DataVariables.HeartUptownCnt = 0) Then
                If (R10 >= R7) Then
                    DataVariables.HeartDowntownCnt = DataVariables.WestTotalHeartCount
                    If DataVariables.WestSecondStrongestSuit = "H" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "H" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "H"
                    Else
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "H"
                    End If
                End If
            End If
        ElseIf WestMaxSuit = "C" Then
            ' Clubs as the longest suit use the same tests, with the club ace deciding equal
            ' counts and R12 >= R8 deciding a pair of zeros.
            R5 = DataVariables.ClubDowntownCnt
            If (DataVariables.ClubDowntownCnt > DataVariables.ClubUptownCnt) Then
                DataVariables.ClubDowntownCnt = DataVariables.WestTotalClubCount
                If DataVariables.WestSecondStrongestSuit = "C" Then
                    GoTo RestOfSuitOrderDowntown
                End If
                If DataVariables.WestThirdStrongestSuit = "C" Then
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "C"
                    GoTo RestOfSuitOrderDowntown
                End If
                DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                DataVariables.WestSecondStrongestSuit = "C"
            End If
            If (DataVariables.ClubDowntownCnt = DataVariables.ClubUptownCnt) Then
                If (DataVariables.WestClubsAce = "Y") Then
                    DataVariables.ClubDowntownCnt = DataVariables.WestTotalClubCount
                    If DataVariables.WestSecondStrongestSuit = "C" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "C" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "C"
                        GoTo RestOfSuitOrderDowntown
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "C"
                End If
            End If
            If (DataVariables.ClubDowntownCnt = 0 And DataVariables.ClubUptownCnt = 0) Then
                If (R12 >= R8) Then
                    DataVariables.ClubDowntownCnt = DataVariables.WestTotalClubCount
                    If DataVariables.WestSecondStrongestSuit = "C" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "C" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "C"
                    Else
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "C"
                    End If
                End If
            End If
        ElseIf WestMaxSuit = "D" Then
            ' Diamonds as the longest suit use the same tests, with the diamond ace deciding equal
            ' counts and R13 >= R9 deciding a pair of zeros.
            R5 = DataVariables.DiamondDowntownCnt
            If (DataVariables.DiamondDowntownCnt > DataVariables.DiamondUptownCnt) Then
                DataVariables.DiamondDowntownCnt = DataVariables.WestTotalDiamondCount
                If DataVariables.WestSecondStrongestSuit = "D" Then
                    GoTo RestOfSuitOrderDowntown
                End If
                If DataVariables.WestThirdStrongestSuit = "D" Then
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "D"
                    GoTo RestOfSuitOrderDowntown
                End If
                DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                DataVariables.WestSecondStrongestSuit = "D"
            End If
            If (DataVariables.DiamondDowntownCnt = DataVariables.DiamondUptownCnt) Then
                If (DataVariables.WestDiamondsAce = "Y") Then
                    DataVariables.DiamondDowntownCnt = DataVariables.WestTotalDiamondCount
                    If DataVariables.WestSecondStrongestSuit = "D" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "D" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "D"
                        GoTo RestOfSuitOrderDowntown
                    End If
                    DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                    DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                    DataVariables.WestSecondStrongestSuit = "D"
                End If
            End If
            If (DataVariables.DiamondDowntownCnt = 0 And DataVariables.DiamondUptownCnt = 0) Then
                If (R13 >= R9) Then
                    DataVariables.DiamondDowntownCnt = DataVariables.WestTotalDiamondCount
                    If DataVariables.WestSecondStrongestSuit = "D" Then
                        GoTo RestOfSuitOrderDowntown
                    End If
                    If DataVariables.WestThirdStrongestSuit = "D" Then
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "D"
                    Else
                        DataVariables.WestWeakestSuit = DataVariables.WestThirdStrongestSuit
                        DataVariables.WestThirdStrongestSuit = DataVariables.WestSecondStrongestSuit
                        DataVariables.WestSecondStrongestSuit = "D"
                    End If
                End If
            End If
        End If
' The downtown order is published to the SelectedWestDowntown fields; the SelectedWestUptown
' fields are not written on this path.
RestOfSuitOrderDowntown:
        DataVariables.SelectedWestDowntownSecondSuit = DataVariables.WestSecondStrongestSuit
        DataVariables.SelectedWestDowntownThirdSuit = DataVariables.WestThirdStrongestSuit
        DataVariables.SelectedWestDowntownFourthSuit = DataVariables.WestWeakestSuit

    End Sub
End Module
