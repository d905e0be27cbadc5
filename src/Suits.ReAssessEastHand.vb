Option Strict Off
Option Explicit On
Partial Module Suits

    ''' <summary>
    ''' Scores each of East's four suits twice, once on high cards (A K Q J, with the 10) and once
    ''' on low cards (A 2 3 4, with the 5), from the shared card flags and suit lengths. It then
    ''' masks the selected trump suit and picks the longest remaining suit by a knockout. Next it
    ''' ranks three suits on either the high-card or the low-card scores, leaving out the trump suit
    ''' (or diamonds when no trump letter matches). Finally it restores the trump suit's values, may
    ''' lift the longest suit into second place, and publishes the order.
    ''' </summary>
    Public Sub ReAssessEastHand()
        ' S10, H10, C10 and D10 are the tens values used in every high-card tie test, and S8, H8,
        ' C8 and D8 play the same part in the low-card half. Within one suit, the zero-score lift
        ' compares the two: S10 >= S8 in the high-card half and S8 >= S10 in the low-card half.
        Dim S10, H10, C10, D10, S8, H8, C8, D8, ZB, ZD As Integer
        ' These locals carry the trump suit's real counts and length across the ranking while its
        ' shared fields hold the 100 and -1 masks. One set is enough because at most one suit is
        ' masked per call.
        Dim HoldUptownControlCnt, HoldDowntownControlCnt, HoldUptownCnt, HoldDowntownCnt, HoldTotalCount As Integer
        ' Local winner of the length knockout. Both halves set it before ranking begins, and only
        ' the lift step after the restore reads it.
        Dim StrongestSuit As String = ""
        '******************************************************************************************
        '******************************************************************************************
        'EVALUATE HAND
        '******************************************************************************************
        '******************************************************************************************
        'EAST EVAL
        '------------------------------------------------------------
        S10 = 0 : H10 = 0 : C10 = 0 : D10 = 0 : S8 = 0 : H8 = 0 : C8 = 0 : D8 = 0 : ZB = 0 : ZD = 0
        ' Every score, control and keep field is reset first, because each ladder below writes
        ' only the fields its matched row names. Fields a row leaves out, and holdings that match
        ' no row, must read 0 rather than the previous hand's values.
        DataVariables.SpadeUptownCnt = 0 : DataVariables.SpadeDowntownCnt = 0 : DataVariables.HeartUptownCnt = 0 : DataVariables.HeartDowntownCnt = 0
        DataVariables.ClubUptownCnt = 0 : DataVariables.ClubDowntownCnt = 0 : DataVariables.DiamondUptownCnt = 0 : DataVariables.DiamondDowntownCnt = 0
        ' Nothing later in this method writes the four Keep strings, so they are empty when it
        ' returns.
        DataVariables.KeepSpades = "" : DataVariables.KeepHearts = "" : DataVariables.KeepClubs = "" : DataVariables.KeepDiamonds = ""
        ' Control counts must start at 0 because several rows set them only for some lengths, such
        ' as A J in under five cards, a singleton K, or short Q and J holdings. Each half later
        ' copies these control counts into the score fields, so a stale count would carry into the
        ' lift test.
        DataVariables.SpadeDowntownControlCnt = 0 : DataVariables.HeartDowntownControlCnt = 0 : DataVariables.ClubDowntownControlCnt = 0 : DataVariables.DiamondDowntownControlCnt = 0
        DataVariables.SpadeUptownControlCnt = 0 : DataVariables.HeartUptownControlCnt = 0 : DataVariables.ClubUptownControlCnt = 0 : DataVariables.DiamondUptownControlCnt = 0
        HoldUptownControlCnt = 0 : HoldDowntownControlCnt = 0 : HoldUptownCnt = 0 : HoldDowntownCnt = 0 'CONTROL COUNTERS
        ' The Keep counts settle ties in the length knockout and in every ranking block of both
        ' halves, so a stale value from an earlier hand would change the order.
        DataVariables.KeepSpadeUptownCnt = 0 : DataVariables.KeepSpadeDowntownCnt = 0 : DataVariables.KeepHeartUptownCnt = 0 : DataVariables.KeepHeartDowntownCnt = 0
        DataVariables.KeepClubUptownCnt = 0 : DataVariables.KeepClubDowntownCnt = 0 : DataVariables.KeepDiamondUptownCnt = 0 : DataVariables.KeepDiamondDowntownCnt = 0
        ' MustKeep counts are written by some ladder rows but are not compared anywhere in this
        ' method.
        DataVariables.MustKeepSpadeUptownCnt = 0 : DataVariables.MustKeepSpadeDowntownCnt = 0 : DataVariables.MustKeepHeartUptownCnt = 0 : DataVariables.MustKeepHeartDowntownCnt = 0
        DataVariables.MustKeepClubUptownCnt = 0 : DataVariables.MustKeepClubDowntownCnt = 0 : DataVariables.MustKeepDiamondUptownCnt = 0 : DataVariables.MustKeepDiamondDowntownCnt = 0 '08/2008

        ' These three are cleared on each call. This method does not set them again.
        DataVariables.ReevaluatedEastSecondSuit = ""
        DataVariables.ReevaluatedEastThirdSuit = ""
        DataVariables.ReevaluatedEastFourthSuit = ""
        'EAST'S BEST SPADE UPTOWN BID WITH NO HEARTS
        If DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "Y" Then
            ' High-card ladder for spades. Assuming each flag is "Y" or "", the first eight rows
            ' cover every king, queen and jack combination with the ace. So the king rows are
            ' reached only without the ace, and the queen rows only without ace and king. Scores
            ' run from 18 for A K Q J down to 1 for a jack in four or more cards. This row gives
            ' control equal to the whole length, so six spades give 6.
            DataVariables.SpadeUptownCnt = 18
            DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            ' Keep counts follow the run of touching honours held, 4 for A K Q J and 3 for A K Q.
            ' In this method they act only as tie-breakers when two suits match on length or
            ' score.
            DataVariables.KeepSpadeUptownCnt = 4
            DataVariables.MustKeepSpadeUptownCnt = 4
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "" Then
            DataVariables.SpadeUptownCnt = 17
            DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "" Then
            ' A K bare and A K J both score 14 with full-length control. Only the keep count, 2
            ' here and 3 in the next row, tells them apart in a tie test.
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "Y" Then
            DataVariables.SpadeUptownCnt = 14
            DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.MustKeepSpadeUptownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "Y" Then
            DataVariables.SpadeUptownCnt = 13
            DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            ' Unlike the ace rows above it, this one sets no MustKeep count, so that value stays
            ' 0.
            DataVariables.KeepSpadeUptownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "" Then
            DataVariables.SpadeUptownCnt = 12
            ' Control starts at 2 and rises to 3 from three cards up. A Q doubleton gives 2; A Q x
            ' x gives 3.
            DataVariables.SpadeUptownControlCnt = 2
            If DataVariables.EastTotalSpadeCount >= 3 Then DataVariables.SpadeUptownControlCnt = 3
            ' Keep equals the length here, so A Q x x x gets keep 5, more than the 3 given to A K
            ' Q. In a keep comparison the longer A Q suit therefore comes out ahead.
            DataVariables.KeepSpadeUptownCnt = DataVariables.EastTotalSpadeCount
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "Y" Then
            DataVariables.SpadeUptownCnt = 10
            DataVariables.KeepSpadeUptownCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeUptownCnt = 1
            ' With five or more cards the score rises from 10 to 11 and control becomes the
            ' length. Shorter holdings leave control at 0.
            If DataVariables.EastTotalSpadeCount >= 5 Then
                DataVariables.SpadeUptownCnt = 11
                DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            End If
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesKing = "" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "" Then
            ' An ace with none of K, Q, J scores 8 but gets no control or keep credit.
            DataVariables.SpadeUptownCnt = 8
            DataVariables.SpadeUptownControlCnt = 0
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "Y" Then
            ' King rows are reached only without the ace.
            DataVariables.SpadeUptownCnt = 9
            ' K Q J keeps the whole length, but its control is fixed at 2 whatever the length. So
            ' K Q J x x gives score 9, keep 5 and control 2.
            DataVariables.KeepSpadeUptownCnt = DataVariables.EastTotalSpadeCount
            DataVariables.MustKeepSpadeUptownCnt = 3
            DataVariables.SpadeUptownControlCnt = 2
        ElseIf DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "" Then
            DataVariables.SpadeUptownCnt = 8
            ' Control counts the whole suit only above three cards. K Q x x x gives 5; K Q x gives
            ' 2.
            If DataVariables.EastTotalSpadeCount > 3 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            ' K Q gets keep 2 at any length, against the full-length keep that K Q J receives in
            ' the row above.
            DataVariables.KeepSpadeUptownCnt = 2
            DataVariables.MustKeepSpadeUptownCnt = 2
        ElseIf DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "Y" Then
            DataVariables.SpadeUptownCnt = 6
            ' Here the whole-suit control needs more than four cards. K J x x x gives 5; K J x x
            ' gives 2.
            If DataVariables.EastTotalSpadeCount > 4 Then
                DataVariables.SpadeUptownControlCnt = DataVariables.EastTotalSpadeCount
            Else
                DataVariables.SpadeUptownControlCnt = 2
            End If
            ' K J has keep 2 but, unlike K Q, no MustKeep count.
            DataVariables.KeepSpadeUptownCnt = 2
        ElseIf DataVariables.EastSpadesKing = "Y" And DataVariables.EastSpadesQueen = "" And DataVariables.EastSpadesJack = "" Then
            DataVariables.SpadeUptownCnt = 4
            ' A singleton king leaves control at 0; two or more cards give 2.
            If DataVariables.EastTotalSpadeCount > 1 Then
                DataVariables.SpadeUptownControlCnt = 2
            End If
            DataVariables.KeepSpadeUptownCnt = 0
        ElseIf DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "Y" And DataVariables.EastSpadesTen = "Y" Then
            ' Reached only without ace and king. The ten counts only in this row.
            DataVariables.SpadeUptownCnt = 4
            ' Q J 10 scores 4 with keep and control 3 at any length. A bare Q J x scores only 3,
            ' with keep and control 0.
            DataVariables.KeepSpadeUptownCnt = 3
            DataVariables.SpadeUptownControlCnt = 3
        ElseIf DataVariables.EastSpadesQueen = "Y" And DataVariables.EastSpadesJack = "Y" Then
            ' Q J with fewer than three cards leaves every spade uptown value at 0.
            If DataVariables.EastTotalSpadeCount >= 3 Then
                DataVariables.SpadeUptownCnt = 3
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastSpadesQueen = "Y" Then
            ' A queen without the jack gives the same result as Q J, and also only from three
            ' cards up.
            If DataVariables.EastTotalSpadeCount >= 3 Then
                DataVariables.SpadeUptownCnt = 3
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastSpadesJack = "Y" Then
            ' A jack counts only in four or more cards. Anything shorter, and any holding matching
            ' no row, stays at 0.
            If DataVariables.EastTotalSpadeCount >= 4 Then
                DataVariables.SpadeUptownCnt = 1
                DataVariables.KeepSpadeUptownCnt = 0
                DataVariables.SpadeUptownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST SPADE DOWNTOWN BID WITH NO HEARTS
        If DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "Y" Then
            ' Low-card ladder for spades. It has the same shape and scores as the high-card one,
            ' with the two, three and four in place of K, Q and J, and the five in place of the
            ' ten. The ace counts in both ladders.
            DataVariables.SpadeDowntownCnt = 18
            ' Example: A K 2 3 scores 17 here (A 2 3 without the 4) and 14 in the high-card ladder
            ' (A K without Q or J), with control equal to the length in both.
            DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 4
            DataVariables.MustKeepSpadeDowntownCnt = 4
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "" Then
            DataVariables.SpadeDowntownCnt = 17
            DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "" Then
            ' An A 2 doubleton scores 14 with control 2, matching an A K doubleton in the
            ' high-card ladder.
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "Y" Then
            DataVariables.SpadeDowntownCnt = 14
            DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.MustKeepSpadeDowntownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "Y" Then
            DataVariables.SpadeDowntownCnt = 13
            DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            ' A 3 4 without the 2 sets keep 3 but no MustKeep count, mirroring A Q J in the
            ' high-card ladder.
            DataVariables.KeepSpadeDowntownCnt = 3
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "" Then
            DataVariables.SpadeDowntownCnt = 12
            DataVariables.SpadeDowntownControlCnt = 2
            ' As in the high-card rows, control is 2 and rises to 3 from three cards up.
            If DataVariables.EastTotalSpadeCount >= 3 Then DataVariables.SpadeDowntownControlCnt = 3
            ' Keep equals the length here, so A 3 x x x keeps 5.
            DataVariables.KeepSpadeDowntownCnt = DataVariables.EastTotalSpadeCount
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "Y" Then
            DataVariables.SpadeDowntownCnt = 10
            DataVariables.KeepSpadeDowntownCnt = DataVariables.EastTotalSpadeCount
            DataVariables.KeepSpadeDowntownCnt = 1
            ' Five or more cards lift the score to 11 and give control equal to the length.
            If DataVariables.EastTotalSpadeCount >= 5 Then
                DataVariables.SpadeDowntownCnt = 11
                DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            End If
        ElseIf DataVariables.EastSpadesAce = "Y" And DataVariables.EastSpadesTwo = "" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "" Then
            DataVariables.SpadeDowntownCnt = 8
            DataVariables.SpadeDowntownControlCnt = 0
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "Y" Then
            DataVariables.SpadeDowntownCnt = 9
            ' 2 3 4 without the ace keeps the whole length, with control fixed at 2.
            DataVariables.KeepSpadeDowntownCnt = DataVariables.EastTotalSpadeCount
            DataVariables.MustKeepSpadeDowntownCnt = 3
            DataVariables.SpadeDowntownControlCnt = 2
        ElseIf DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "" Then
            DataVariables.SpadeDowntownCnt = 8
            ' Control counts the whole suit only above three cards, so 2 3 x x gives 4 and 2 3 x
            ' gives 2.
            If DataVariables.EastTotalSpadeCount > 3 Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
            DataVariables.MustKeepSpadeDowntownCnt = 2
        ElseIf DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "Y" Then
            ' 2 4 without the 3 needs five or more cards for full-length control; 2 4 x x gives
            ' control 2.
            DataVariables.SpadeDowntownCnt = 6
            If DataVariables.EastTotalSpadeCount > 4 Then
                DataVariables.SpadeDowntownControlCnt = DataVariables.EastTotalSpadeCount
            Else
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 2
        ElseIf DataVariables.EastSpadesTwo = "Y" And DataVariables.EastSpadesThree = "" And DataVariables.EastSpadesFour = "" Then
            ' A bare 2 scores 4, and it gets control 2 only in two or more cards.
            DataVariables.SpadeDowntownCnt = 4
            If DataVariables.EastTotalSpadeCount > 1 Then
                DataVariables.SpadeDowntownControlCnt = 2
            End If
            DataVariables.KeepSpadeDowntownCnt = 0
        ElseIf DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "Y" And DataVariables.EastSpadesFive = "Y" Then
            ' 3 4 5 scores 4 with keep and control 3. This is the only downtown row where the five
            ' counts.
            DataVariables.SpadeDowntownCnt = 4
            DataVariables.KeepSpadeDowntownCnt = 3
            DataVariables.SpadeDowntownControlCnt = 3
        ElseIf DataVariables.EastSpadesThree = "Y" And DataVariables.EastSpadesFour = "Y" Then
            ' 3 4 and a bare 3 both need three cards to score 3. Shorter holdings leave every
            ' spade downtown value at 0.
            If DataVariables.EastTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownCnt = 3
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastSpadesThree = "Y" Then
            If DataVariables.EastTotalSpadeCount >= 3 Then
                DataVariables.SpadeDowntownCnt = 3
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastSpadesFour = "Y" Then
            ' A 4 without the 2 and 3 counts only in four or more cards, for a score of 1.
            If DataVariables.EastTotalSpadeCount >= 4 Then
                DataVariables.SpadeDowntownCnt = 1
                DataVariables.KeepSpadeDowntownCnt = 0
                DataVariables.SpadeDowntownControlCnt = 0
            Else
            End If
        Else
        End If

        'EAST'S BEST HEART UPTOWN BID WITH NO SPADES
        If DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "Y" Then
            ' Same ladder as spades. It reads only the heart flags and the heart length; no other
            ' suit's cards are looked at.
            DataVariables.HeartUptownCnt = 18
            ' Example: hearts A Q J x x score 13 with control 5 and keep 3. Hearts A J x x score
            ' 10 with keep 1 and no control, because that control needs five cards.
            DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 4
            DataVariables.MustKeepHeartUptownCnt = 4
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 17
            DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "Y" Then
            DataVariables.HeartUptownCnt = 14
            DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.MustKeepHeartUptownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "Y" Then
            DataVariables.HeartUptownCnt = 13
            DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 12
            DataVariables.HeartUptownControlCnt = 2
            If DataVariables.EastTotalHeartCount >= 3 Then DataVariables.HeartUptownControlCnt = 3
            DataVariables.KeepHeartUptownCnt = DataVariables.EastTotalHeartCount
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "Y" Then
            DataVariables.HeartUptownCnt = 10
            DataVariables.KeepHeartUptownCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartUptownCnt = 1
            If DataVariables.EastTotalHeartCount >= 5 Then
                DataVariables.HeartUptownCnt = 11
                DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            End If
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsKing = "" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 8
            DataVariables.HeartUptownControlCnt = 0
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "Y" Then
            ' Hearts K Q J x score 9, keep 4 and control 2.
            DataVariables.HeartUptownCnt = 9
            DataVariables.KeepHeartUptownCnt = DataVariables.EastTotalHeartCount
            DataVariables.MustKeepHeartUptownCnt = 3
            DataVariables.HeartUptownControlCnt = 2
        ElseIf DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 8
            If DataVariables.EastTotalHeartCount > 3 Then
                DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
            DataVariables.MustKeepHeartUptownCnt = 2
        ElseIf DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "Y" Then
            DataVariables.HeartUptownCnt = 6
            ' Hearts K J x x score 6 with control 2; one more card raises the control to 5.
            If DataVariables.EastTotalHeartCount > 4 Then
                DataVariables.HeartUptownControlCnt = DataVariables.EastTotalHeartCount
            Else
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 2
        ElseIf DataVariables.EastHeartsKing = "Y" And DataVariables.EastHeartsQueen = "" And DataVariables.EastHeartsJack = "" Then
            DataVariables.HeartUptownCnt = 4
            ' Hearts K x give control 2; a singleton heart king gives 0.
            If DataVariables.EastTotalHeartCount > 1 Then
                DataVariables.HeartUptownControlCnt = 2
            End If
            DataVariables.KeepHeartUptownCnt = 0
        ElseIf DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "Y" And DataVariables.EastHeartsTen = "Y" Then
            DataVariables.HeartUptownCnt = 4
            DataVariables.KeepHeartUptownCnt = 3
            DataVariables.HeartUptownControlCnt = 3
        ElseIf DataVariables.EastHeartsQueen = "Y" And DataVariables.EastHeartsJack = "Y" Then
            ' A Q J heart doubleton matches this row but scores nothing, because the length test
            ' needs three cards.
            If DataVariables.EastTotalHeartCount >= 3 Then
                DataVariables.HeartUptownCnt = 3
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastHeartsQueen = "Y" Then
            If DataVariables.EastTotalHeartCount >= 3 Then
                DataVariables.HeartUptownCnt = 3
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastHeartsJack = "Y" Then
            ' Hearts J x x x score 1; J x x scores nothing.
            If DataVariables.EastTotalHeartCount >= 4 Then
                DataVariables.HeartUptownCnt = 1
                DataVariables.KeepHeartUptownCnt = 0
                DataVariables.HeartUptownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST HEART DOWNTOWN BID WITH NO SPADES
        If DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "Y" Then
            ' Same low-card ladder as spades, reading only heart flags and heart length.
            DataVariables.HeartDowntownCnt = 18
            ' Example: hearts A 2 4 x score 14 (A 2 4 without the 3), with control 4, keep 3 and
            ' MustKeep 3.
            DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 4
            DataVariables.MustKeepHeartDowntownCnt = 4
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 17
            DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 14
            DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.MustKeepHeartDowntownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 13
            DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 3
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 12
            DataVariables.HeartDowntownControlCnt = 2
            If DataVariables.EastTotalHeartCount >= 3 Then DataVariables.HeartDowntownControlCnt = 3
            DataVariables.KeepHeartDowntownCnt = DataVariables.EastTotalHeartCount
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 10
            DataVariables.KeepHeartDowntownCnt = DataVariables.EastTotalHeartCount
            DataVariables.KeepHeartDowntownCnt = 1
            If DataVariables.EastTotalHeartCount >= 5 Then
                DataVariables.HeartDowntownCnt = 11
                DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            End If
        ElseIf DataVariables.EastHeartsAce = "Y" And DataVariables.EastHeartsTwo = "" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 8
            DataVariables.HeartDowntownControlCnt = 0
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 9
            ' Hearts 2 3 4 x x score 9, with keep 5 and control 2.
            DataVariables.KeepHeartDowntownCnt = DataVariables.EastTotalHeartCount
            DataVariables.MustKeepHeartDowntownCnt = 3
            DataVariables.HeartDowntownControlCnt = 2
        ElseIf DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 8
            If DataVariables.EastTotalHeartCount > 3 Then
                DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
            DataVariables.MustKeepHeartDowntownCnt = 2
        ElseIf DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "Y" Then
            DataVariables.HeartDowntownCnt = 6
            ' Hearts 2 4 x x x score 6 with control 5.
            If DataVariables.EastTotalHeartCount > 4 Then
                DataVariables.HeartDowntownControlCnt = DataVariables.EastTotalHeartCount
            Else
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 2
        ElseIf DataVariables.EastHeartsTwo = "Y" And DataVariables.EastHeartsThree = "" And DataVariables.EastHeartsFour = "" Then
            DataVariables.HeartDowntownCnt = 4
            If DataVariables.EastTotalHeartCount > 1 Then
                DataVariables.HeartDowntownControlCnt = 2
            End If
            DataVariables.KeepHeartDowntownCnt = 0
        ElseIf DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "Y" And DataVariables.EastHeartsFive = "Y" Then
            ' Hearts 3 4 5 score 4 here, with keep and control 3.
            DataVariables.HeartDowntownCnt = 4
            DataVariables.KeepHeartDowntownCnt = 3
            DataVariables.HeartDowntownControlCnt = 3
        ElseIf DataVariables.EastHeartsThree = "Y" And DataVariables.EastHeartsFour = "Y" Then
            If DataVariables.EastTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownCnt = 3
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastHeartsThree = "Y" Then
            If DataVariables.EastTotalHeartCount >= 3 Then
                DataVariables.HeartDowntownCnt = 3
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastHeartsFour = "Y" Then
            If DataVariables.EastTotalHeartCount >= 4 Then
                DataVariables.HeartDowntownCnt = 1
                DataVariables.KeepHeartDowntownCnt = 0
                DataVariables.HeartDowntownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST CLUB UPTOWN BID WITH NO SPADES OR HEARTS
        If DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "Y" Then
            ' Same ladder as spades, reading only club flags and club length.
            DataVariables.ClubUptownCnt = 18
            ' Example: clubs A K Q x x x score 17, with control 6 and keep 3.
            DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 4
            DataVariables.MustKeepClubUptownCnt = 4
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "" Then
            DataVariables.ClubUptownCnt = 17
            DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "" Then
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "Y" Then
            DataVariables.ClubUptownCnt = 14
            DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.MustKeepClubUptownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "Y" Then
            DataVariables.ClubUptownCnt = 13
            DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "" Then
            DataVariables.ClubUptownCnt = 12
            DataVariables.ClubUptownControlCnt = 2
            If DataVariables.EastTotalClubCount >= 3 Then DataVariables.ClubUptownControlCnt = 3
            DataVariables.KeepClubUptownCnt = DataVariables.EastTotalClubCount
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "Y" Then
            DataVariables.ClubUptownCnt = 10
            DataVariables.KeepClubUptownCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubUptownCnt = 1
            If DataVariables.EastTotalClubCount >= 5 Then
                ' Clubs A J x x x reach this step: score 11, control 5, keep 1.
                DataVariables.ClubUptownCnt = 11
                DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            End If
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsKing = "" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "" Then
            DataVariables.ClubUptownCnt = 8
            DataVariables.ClubUptownControlCnt = 0
            DataVariables.KeepClubUptownCnt = 0
        ElseIf DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "Y" Then
            DataVariables.ClubUptownCnt = 9
            DataVariables.KeepClubUptownCnt = DataVariables.EastTotalClubCount
            DataVariables.MustKeepClubUptownCnt = 3
            DataVariables.ClubUptownControlCnt = 2
        ElseIf DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "" Then
            ' Clubs K Q x score 8 with control 2; K Q x x keeps the score and raises the control
            ' to 4.
            DataVariables.ClubUptownCnt = 8
            If DataVariables.EastTotalClubCount > 3 Then
                DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
            DataVariables.MustKeepClubUptownCnt = 2
        ElseIf DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "Y" Then
            DataVariables.ClubUptownCnt = 6
            If DataVariables.EastTotalClubCount > 4 Then
                DataVariables.ClubUptownControlCnt = DataVariables.EastTotalClubCount
            Else
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 2
        ElseIf DataVariables.EastClubsKing = "Y" And DataVariables.EastClubsQueen = "" And DataVariables.EastClubsJack = "" Then
            ' A singleton club king scores 4 with control 0.
            DataVariables.ClubUptownCnt = 4
            If DataVariables.EastTotalClubCount > 1 Then
                DataVariables.ClubUptownControlCnt = 2
            End If
            DataVariables.KeepClubUptownCnt = 0
        ElseIf DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "Y" And DataVariables.EastClubsTen = "Y" Then
            DataVariables.ClubUptownCnt = 4
            DataVariables.KeepClubUptownCnt = 3
            DataVariables.ClubUptownControlCnt = 3
        ElseIf DataVariables.EastClubsQueen = "Y" And DataVariables.EastClubsJack = "Y" Then
            If DataVariables.EastTotalClubCount >= 3 Then
                DataVariables.ClubUptownCnt = 3
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastClubsQueen = "Y" Then
            If DataVariables.EastTotalClubCount >= 3 Then
                DataVariables.ClubUptownCnt = 3
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastClubsJack = "Y" Then
            If DataVariables.EastTotalClubCount >= 4 Then
                DataVariables.ClubUptownCnt = 1
                DataVariables.KeepClubUptownCnt = 0
                DataVariables.ClubUptownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST CLUB DOWNTOWN BID WITH NO SPADES OR HEARTS
        If DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "Y" Then
            ' Same low-card ladder as spades, reading only club flags and club length.
            DataVariables.ClubDowntownCnt = 18
            ' Example: clubs A 3 x x score 12 here, with control 3 and keep 4.
            DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 4
            DataVariables.MustKeepClubDowntownCnt = 4
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 17
            DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "Y" Then
            DataVariables.ClubDowntownCnt = 14
            DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.MustKeepClubDowntownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "Y" Then
            DataVariables.ClubDowntownCnt = 13
            DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 3
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 12
            DataVariables.ClubDowntownControlCnt = 2
            If DataVariables.EastTotalClubCount >= 3 Then DataVariables.ClubDowntownControlCnt = 3
            DataVariables.KeepClubDowntownCnt = DataVariables.EastTotalClubCount
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "Y" Then
            DataVariables.ClubDowntownCnt = 10
            DataVariables.KeepClubDowntownCnt = DataVariables.EastTotalClubCount
            DataVariables.KeepClubDowntownCnt = 1
            If DataVariables.EastTotalClubCount >= 5 Then
                DataVariables.ClubDowntownCnt = 11
                DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            End If
        ElseIf DataVariables.EastClubsAce = "Y" And DataVariables.EastClubsTwo = "" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 8
            DataVariables.ClubDowntownControlCnt = 0
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "Y" Then
            ' Clubs 2 3 4 x score 9 with keep 4 and control 2.
            DataVariables.ClubDowntownCnt = 9
            DataVariables.KeepClubDowntownCnt = DataVariables.EastTotalClubCount
            DataVariables.MustKeepClubDowntownCnt = 3
            DataVariables.ClubDowntownControlCnt = 2
        ElseIf DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 8
            If DataVariables.EastTotalClubCount > 3 Then
                DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
            DataVariables.MustKeepClubDowntownCnt = 2
        ElseIf DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "Y" Then
            DataVariables.ClubDowntownCnt = 6
            If DataVariables.EastTotalClubCount > 4 Then
                DataVariables.ClubDowntownControlCnt = DataVariables.EastTotalClubCount
            Else
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 2
        ElseIf DataVariables.EastClubsTwo = "Y" And DataVariables.EastClubsThree = "" And DataVariables.EastClubsFour = "" Then
            DataVariables.ClubDowntownCnt = 4
            If DataVariables.EastTotalClubCount > 1 Then
                DataVariables.ClubDowntownControlCnt = 2
            End If
            DataVariables.KeepClubDowntownCnt = 0
        ElseIf DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "Y" And DataVariables.EastClubsFive = "Y" Then
            DataVariables.ClubDowntownCnt = 4
            DataVariables.KeepClubDowntownCnt = 3
            DataVariables.ClubDowntownControlCnt = 3
        ElseIf DataVariables.EastClubsThree = "Y" And DataVariables.EastClubsFour = "Y" Then
            If DataVariables.EastTotalClubCount >= 3 Then
                DataVariables.ClubDowntownCnt = 3
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastClubsThree = "Y" Then
            If DataVariables.EastTotalClubCount >= 3 Then
                DataVariables.ClubDowntownCnt = 3
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastClubsFour = "Y" Then
            If DataVariables.EastTotalClubCount >= 4 Then
                DataVariables.ClubDowntownCnt = 1
                DataVariables.KeepClubDowntownCnt = 0
                DataVariables.ClubDowntownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST DIAMOND BID WITH NO SPADES OR HEARTS OR CLUBS
        If DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "Y" Then
            ' Same ladder as spades, reading only diamond flags and diamond length.
            DataVariables.DiamondUptownCnt = 18
            DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 4
            DataVariables.MustKeepDiamondUptownCnt = 4
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 17
            DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "Y" Then
            DataVariables.DiamondUptownCnt = 14
            DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.MustKeepDiamondUptownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "Y" Then
            DataVariables.DiamondUptownCnt = 13
            DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 12
            DataVariables.DiamondUptownControlCnt = 2
            If DataVariables.EastTotalDiamondCount >= 3 Then DataVariables.DiamondUptownControlCnt = 3
            DataVariables.KeepDiamondUptownCnt = DataVariables.EastTotalDiamondCount
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "Y" Then
            DataVariables.DiamondUptownCnt = 10
            DataVariables.KeepDiamondUptownCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondUptownCnt = 1
            If DataVariables.EastTotalDiamondCount >= 5 Then
                DataVariables.DiamondUptownCnt = 11
                DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            End If
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsKing = "" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 8
            DataVariables.DiamondUptownControlCnt = 0
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "Y" Then
            DataVariables.DiamondUptownCnt = 9
            DataVariables.KeepDiamondUptownCnt = DataVariables.EastTotalDiamondCount
            DataVariables.MustKeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 2
        ElseIf DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 8
            If DataVariables.EastTotalDiamondCount > 3 Then
                DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
            DataVariables.MustKeepDiamondUptownCnt = 2
        ElseIf DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "Y" Then
            DataVariables.DiamondUptownCnt = 6
            If DataVariables.EastTotalDiamondCount > 4 Then
                DataVariables.DiamondUptownControlCnt = DataVariables.EastTotalDiamondCount
            Else
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 2
        ElseIf DataVariables.EastDiamondsKing = "Y" And DataVariables.EastDiamondsQueen = "" And DataVariables.EastDiamondsJack = "" Then
            DataVariables.DiamondUptownCnt = 4
            If DataVariables.EastTotalDiamondCount > 1 Then
                DataVariables.DiamondUptownControlCnt = 2
            End If
            DataVariables.KeepDiamondUptownCnt = 0
        ElseIf DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "Y" And DataVariables.EastDiamondsTen = "Y" Then
            DataVariables.DiamondUptownCnt = 4
            DataVariables.KeepDiamondUptownCnt = 3
            DataVariables.DiamondUptownControlCnt = 3
        ElseIf DataVariables.EastDiamondsQueen = "Y" And DataVariables.EastDiamondsJack = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 3 Then
                DataVariables.DiamondUptownCnt = 3
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastDiamondsQueen = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 3 Then
                DataVariables.DiamondUptownCnt = 3
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
            End If
        ElseIf DataVariables.EastDiamondsJack = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 4 Then
                DataVariables.DiamondUptownCnt = 1
                DataVariables.KeepDiamondUptownCnt = 0
                DataVariables.DiamondUptownControlCnt = 0
            Else
            End If
        Else
        End If
        'EAST'S BEST DIAMOND DOWNTOWN BID WITH NO SPADES OR HEARTS OR CLUBS
        If DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "Y" Then
            ' Same low-card ladder as spades, reading only diamond flags and diamond length.
            DataVariables.DiamondDowntownCnt = 18
            ' Example: diamonds 2 3 x x score 8 with control 4 and keep 2.
            DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 4
            DataVariables.MustKeepDiamondDowntownCnt = 4
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 17
            DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "Y" Then
            DataVariables.DiamondDowntownCnt = 14
            DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.MustKeepDiamondDowntownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "Y" Then
            DataVariables.DiamondDowntownCnt = 13
            DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 3
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 12
            DataVariables.DiamondDowntownControlCnt = 2
            If DataVariables.EastTotalDiamondCount >= 3 Then DataVariables.DiamondDowntownControlCnt = 3
            DataVariables.KeepDiamondDowntownCnt = DataVariables.EastTotalDiamondCount
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "Y" Then
            DataVariables.DiamondDowntownCnt = 10
            DataVariables.KeepDiamondDowntownCnt = DataVariables.EastTotalDiamondCount
            DataVariables.KeepDiamondDowntownCnt = 1
            If DataVariables.EastTotalDiamondCount >= 5 Then
                DataVariables.DiamondDowntownCnt = 11
                DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            End If
        ElseIf DataVariables.EastDiamondsAce = "Y" And DataVariables.EastDiamondsTwo = "" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 8
            DataVariables.DiamondDowntownControlCnt = 0
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "Y" Then
            DataVariables.DiamondDowntownCnt = 9
            DataVariables.KeepDiamondDowntownCnt = DataVariables.EastTotalDiamondCount
            DataVariables.MustKeepDiamondDowntownCnt = 3
            DataVariables.DiamondDowntownControlCnt = 2
        ElseIf DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 8
            If DataVariables.EastTotalDiamondCount > 3 Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
            DataVariables.MustKeepDiamondDowntownCnt = 2
        ElseIf DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "Y" Then
            DataVariables.DiamondDowntownCnt = 6
            If DataVariables.EastTotalDiamondCount > 4 Then
                DataVariables.DiamondDowntownControlCnt = DataVariables.EastTotalDiamondCount
            Else
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 2
        ElseIf DataVariables.EastDiamondsTwo = "Y" And DataVariables.EastDiamondsThree = "" And DataVariables.EastDiamondsFour = "" Then
            DataVariables.DiamondDowntownCnt = 4
            If DataVariables.EastTotalDiamondCount > 1 Then
                DataVariables.DiamondDowntownControlCnt = 2
            End If
            DataVariables.KeepDiamondDowntownCnt = 0
        ElseIf DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "Y" And DataVariables.EastDiamondsFive = "Y" Then
            DataVariables.DiamondDowntownCnt = 4
            DataVariables.KeepDiamondDowntownCnt = 3
            DataVariables.DiamondDowntownControlCnt = 3
        ElseIf DataVariables.EastDiamondsThree = "Y" And DataVariables.EastDiamondsFour = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 3 Then
                DataVariables.DiamondDowntownCnt = 3
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastDiamondsThree = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 3 Then
                DataVariables.DiamondDowntownCnt = 3
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
            End If
        ElseIf DataVariables.EastDiamondsFour = "Y" Then
            If DataVariables.EastTotalDiamondCount >= 4 Then
                DataVariables.DiamondDowntownCnt = 1
                DataVariables.KeepDiamondDowntownCnt = 0
                DataVariables.DiamondDowntownControlCnt = 0
            Else
            End If
        Else
        End If

        ' This copy is taken before the trump masking, so it keeps the real diamond low-card score
        ' even when diamonds are trump and DiamondDowntownCnt is later set to 100.
        DataVariables.HoldDiamondDowntownCnt = DataVariables.DiamondDowntownCnt

        ' The lengths are copied before one of the live lengths is set to -1, so these four always
        ' hold the true card counts.
        DataVariables.HoldEastTotalSpadeCount = DataVariables.EastTotalSpadeCount
        DataVariables.HoldEastTotalHeartCount = DataVariables.EastTotalHeartCount
        DataVariables.HoldEastTotalClubCount = DataVariables.EastTotalClubCount
        DataVariables.HoldEastTotalDiamondCount = DataVariables.EastTotalDiamondCount
        ' The trump suit is taken out of the comparisons: its four counts are set to 100 and its
        ' length to -1. A length of -1 is below every real card count, so the trump suit loses
        ' every length test in the strongest-suit pick. The real values are kept in the Hold
        ' locals and written back at 933 or 960, and every path after this point passes through
        ' one of those restore blocks. If the trump letter is none of S, H, C or D, nothing is
        ' masked and the Hold locals stay at zero.
        If DataVariables.SelectedEastTrumpSuit = "S" Then
            ' Each letter saves into the same five Hold locals, and only the restore branch for
            ' that letter reads them back. The mask tests and both restore blocks must therefore
            ' name the same letters.
            HoldUptownControlCnt = DataVariables.SpadeUptownControlCnt
            HoldDowntownControlCnt = DataVariables.SpadeDowntownControlCnt
            HoldUptownCnt = DataVariables.SpadeUptownCnt
            HoldDowntownCnt = DataVariables.SpadeDowntownCnt
            HoldTotalCount = DataVariables.EastTotalSpadeCount
            ' 100 is above the top ladder score of 18. No ranking block reached with this trump
            ' letter compares spade scores, so these values are never read before the restore.
            DataVariables.SpadeUptownControlCnt = 100
            DataVariables.SpadeDowntownControlCnt = 100
            DataVariables.SpadeUptownCnt = 100
            DataVariables.SpadeDowntownCnt = 100
            ' A length of -1 keeps the trump suit below even a void, whose length is 0.
            DataVariables.EastTotalSpadeCount = -1
        ElseIf DataVariables.SelectedEastTrumpSuit = "H" Then
            HoldUptownControlCnt = DataVariables.HeartUptownControlCnt
            HoldDowntownControlCnt = DataVariables.HeartDowntownControlCnt
            HoldUptownCnt = DataVariables.HeartUptownCnt
            HoldDowntownCnt = DataVariables.HeartDowntownCnt
            HoldTotalCount = DataVariables.EastTotalHeartCount
            ' Heart trump is ranked later in a block that leaves hearts out, so these 100 values
            ' are never compared.
            DataVariables.HeartUptownControlCnt = 100
            DataVariables.HeartDowntownControlCnt = 100
            DataVariables.HeartUptownCnt = 100
            DataVariables.HeartDowntownCnt = 100
            DataVariables.EastTotalHeartCount = -1
        ElseIf DataVariables.SelectedEastTrumpSuit = "C" Then
            HoldUptownControlCnt = DataVariables.ClubUptownControlCnt
            HoldDowntownControlCnt = DataVariables.ClubDowntownControlCnt
            HoldUptownCnt = DataVariables.ClubUptownCnt
            HoldDowntownCnt = DataVariables.ClubDowntownCnt
            HoldTotalCount = DataVariables.EastTotalClubCount
            DataVariables.ClubUptownControlCnt = 100
            DataVariables.ClubDowntownControlCnt = 100
            DataVariables.ClubUptownCnt = 100
            DataVariables.ClubDowntownCnt = 100
            DataVariables.EastTotalClubCount = -1
        ElseIf DataVariables.SelectedEastTrumpSuit = "D" Then
            HoldUptownControlCnt = DataVariables.DiamondUptownControlCnt
            HoldDowntownControlCnt = DataVariables.DiamondDowntownControlCnt
            HoldUptownCnt = DataVariables.DiamondUptownCnt
            HoldDowntownCnt = DataVariables.DiamondDowntownCnt
            HoldTotalCount = DataVariables.EastTotalDiamondCount
            DataVariables.DiamondUptownControlCnt = 100
            DataVariables.DiamondDowntownControlCnt = 100
            DataVariables.DiamondUptownCnt = 100
            DataVariables.DiamondDowntownCnt = 100
            DataVariables.EastTotalDiamondCount = -1
        Else
        End If

        '******************************************************************************************
        '******************************************************************************************
        'COMPARE SUITS IN EAST HAND
        '******************************************************************************************
        '******************************************************************************************
        'DETERMINE STRONGEST SUIT
        If DataVariables.EastHandDirection = "D" Then GoTo 900

        ' The strongest suit is picked by length as a knockout: spades against hearts, the winner
        ' against clubs, and that winner against diamonds. On equal length the earlier suit goes
        ' on only when its tens value (S10, H10, C10) and its uptown keep count are both at least
        ' the other's. Diamonds win whenever every earlier challenger falls short. Because the
        ' trump length is -1 here, the local StrongestSuit is never the trump suit. For example,
        ' with lengths S4 H4 C3 D2, spades go on if they pass the tie tests, then beat clubs 4 to
        ' 3 and diamonds 4 to 2.
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalHeartCount Then
            StrongestSuit = "S"
        Else
            ' Spades reach this branch only when they are no longer than hearts. On equal length,
            ' passing both tie tests sends spades on to meet clubs. Otherwise hearts go on, which
            ' includes the case where spades are simply shorter. Example: spades A K x x and
            ' hearts Q J x x are both four long; spades go on if S10 >= H10 and their keep 2 is at
            ' least the hearts' 0.
            If DataVariables.EastTotalSpadeCount = DataVariables.EastTotalHeartCount Then
                If S10 >= H10 Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        StrongestSuit = "S" : GoTo 908
                    End If
                End If
            End If
            ' Hearts have beaten or tied spades and now meet clubs. Greater heart length sends
            ' hearts straight to the diamond match. For example, lengths S3 H5 C4 D1 give hearts
            ' here and then against diamonds.
            If DataVariables.EastTotalHeartCount > DataVariables.EastTotalClubCount Then
                StrongestSuit = "H" : GoTo 911
            ElseIf DataVariables.EastTotalHeartCount = DataVariables.EastTotalClubCount Then
                ' On equal heart and club length, hearts need both the tens test and the keep
                ' test. If either fails, control reaches the jump below and clubs go on to meet
                ' diamonds.
                If H10 >= C10 Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        StrongestSuit = "H" : GoTo 911
                    End If
                Else
                End If
            End If
            ' Reached when hearts lose to clubs on length or on the tie tests. Spades are already
            ' out, so clubs go straight to the diamond match.
            GoTo 909
        End If
908:
        ' Spades meet clubs here after beating or tying hearts. If spades lose, clubs move on to
        ' meet diamonds at 909.
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalClubCount Then
            StrongestSuit = "S" : GoTo 910
        ElseIf DataVariables.EastTotalSpadeCount = DataVariables.EastTotalClubCount Then
            If S10 >= C10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    StrongestSuit = "S" : GoTo 910
                End If
            Else
            End If
        End If
909:
        ' Clubs meet diamonds. Diamonds win on greater length or when the tie tests fail.
        If DataVariables.EastTotalClubCount > DataVariables.EastTotalDiamondCount Then
            StrongestSuit = "C" : GoTo 912
        ElseIf DataVariables.EastTotalClubCount = DataVariables.EastTotalDiamondCount Then
            ' Example: with lengths S2 H3 C4 D4, hearts lose to clubs on length and clubs tie
            ' diamonds. Clubs stay strongest only if C10 >= D10 and KeepClubUptownCnt >=
            ' KeepDiamondUptownCnt; otherwise diamonds are strongest.
            If C10 >= D10 Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    StrongestSuit = "C" : GoTo 912
                End If
            Else
            End If
        End If
        ' Clubs reach this point either shorter than diamonds or having failed a tie test.
        StrongestSuit = "D"
        GoTo 912
910:
        ' Spades, having come through hearts and clubs, meet diamonds.
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalDiamondCount Then
            StrongestSuit = "S" : GoTo 912
        ElseIf DataVariables.EastTotalSpadeCount = DataVariables.EastTotalDiamondCount Then
            If S10 >= D10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    StrongestSuit = "S" : GoTo 912
                End If
            Else
            End If
        End If
        ' Spades lose to diamonds only on shorter length or on a failed tie test.
        StrongestSuit = "D"
        GoTo 912
911:
        ' Hearts, having come through spades and clubs, meet diamonds.
        If DataVariables.EastTotalHeartCount > DataVariables.EastTotalDiamondCount Then
            StrongestSuit = "H"
        Else
            If DataVariables.EastTotalHeartCount = DataVariables.EastTotalDiamondCount Then
                If H10 >= D10 Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                        StrongestSuit = "H" : GoTo 912
                    End If
                Else
                End If
            End If
            ' Hearts shorter than diamonds, or failing the tie tests against them, leave diamonds
            ' strongest.
            StrongestSuit = "D"
        End If

912:
        ' DataVariables.StrongestSuit receives the trump letter here, not the local StrongestSuit
        ' found above, and the rest of this method reads only the local one. Each trump then goes
        ' to a block that ranks only the three other suits. Hearts go to 901 and clubs to 924.
        ' Spades fall out of this If into the block after it. Any other value, including "D",
        ' ranks spades, hearts and clubs in the Else.
        If DataVariables.SelectedEastTrumpSuit = "H" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "H"
            ' The heart ranking path ends at the same restore step as every other path, so leaving
            ' here does not skip the unmasking of the heart fields.
            GoTo 901
        ElseIf DataVariables.SelectedEastTrumpSuit = "C" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "C"
            GoTo 924
        ElseIf DataVariables.SelectedEastTrumpSuit = "S" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "S"
        Else
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "D"
            ' Every ranking block from here on follows one pattern. A suit scoring strictly above
            ' both rivals is second. Otherwise ties are tried pair by pair, and a pair wins only
            ' if score (>=), tens value and keep count all pass. If no pair passes, the tens
            ' values decide, with a keep-count check. The two suits left are then ordered the same
            ' way into third and weakest. For example, with spades 14, hearts 9 and clubs 9,
            ' spades are second at once; hearts then go third only if H10 >= C10 and
            ' KeepHeartUptownCnt >= KeepClubUptownCnt, and otherwise clubs do.
            If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
                If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 930
                End If
            End If
            ' At most one of these three strict tests can pass, since each needs its suit above
            ' both others. All three fail when the top score is shared, for example spades and
            ' hearts both at 14 with clubs at 9.
            If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
                If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 931
                End If
            End If
            ' Example: clubs A K Q (17) against spades A K (14) and hearts K Q J (9) take second
            ' here. The final ordering then puts spades third on 14 against 9, leaving hearts
            ' weakest.
            If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
                If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 932
                End If
            End If
            ' The tie tests run in a cycle: spades against hearts, hearts against clubs, clubs
            ' against spades. Only spades need a second test, against clubs; hearts and clubs win
            ' second on their single test.
            If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                If S10 >= H10 Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        ' Spades tie with or lead hearts, so they must also pass against clubs at
                        ' 913. If they don't, the tens fallback at 914 decides.
                        GoTo 913
                    End If
                End If
            End If
            ' Reached when spades fall short of hearts or fail a tie test. Example: spades A K
            ' (14, keep 2) and hearts A K J (14, keep 3) top clubs K Q J in three cards (9, keep
            ' 3). Spades fail keep 2 >= 3, so hearts take second here if H10 >= C10, since their
            ' keep of 3 matches the clubs' 3.
            If DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
                If H10 >= C10 Then
                    If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        DataVariables.EastSecondStrongestSuit = "H"
                        GoTo 931
                    End If
                End If
            End If
            ' When this score test passes, clubs share the top score with at least one rival,
            ' because a clear top score would already have been taken by a strict test.
            If DataVariables.ClubUptownCnt >= DataVariables.SpadeUptownCnt Then
                If C10 >= S10 Then
                    If DataVariables.KeepClubUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                        DataVariables.EastSecondStrongestSuit = "C"
                        GoTo 932
                    End If
                End If
            End If
            ' No tie rule fired, so the tens values decide at 914.
            GoTo 914
913:
            ' Spades, having passed against hearts, must also hold up against clubs on score, tens
            ' and keep. Failing here does not give second place to hearts or clubs directly; the
            ' tens fallback decides.
            If DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
                If S10 >= C10 Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                        DataVariables.EastSecondStrongestSuit = "S"
                        GoTo 930
                    End If
                End If
            End If
914:
            If S10 >= H10 And S10 >= C10 Then
                ' Spades go second on the highest tens value if their keep count is at least
                ' hearts'. Clubs are the default.
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 930
                End If
            End If
            ' Hearts are tried only after spades fail, and their keep count is compared with the
            ' clubs', not the spades'.
            If H10 >= S10 And H10 >= C10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 931
                End If
            End If
            ' Clubs land here whatever their score, because the fallback compares only tens and
            ' keep values.
            DataVariables.EastSecondStrongestSuit = "C"
            GoTo 932
        End If

        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
            ' Spade trump reaches this block by falling out of the If above, so hearts, clubs and
            ' diamonds are ranked here.
            If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 917
            End If
        End If
        If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
            If DataVariables.ClubUptownCnt > DataVariables.HeartUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 918
            End If
        End If
        ' Diamonds take second outright only with a score above both hearts and clubs.
        If DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt Then
            If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 919
            End If
        End If
        ' With spades as trump the tie cycle runs hearts against clubs, clubs against diamonds,
        ' then diamonds against hearts. Hearts alone get a second test, against diamonds.
        If DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
            If H10 >= C10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    ' Hearts that match or beat clubs must still hold up against diamonds before
                    ' taking second.
                    GoTo 915
                End If
            End If
        End If
        ' Reached when hearts score below clubs or fail against them. Clubs now need to match
        ' diamonds on score, tens and keep.
        If DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            If C10 >= D10 Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 918
                End If
            End If
        End If
        ' Diamonds win second here when they match or beat hearts on score, tens and keep.
        If DataVariables.DiamondUptownCnt >= DataVariables.HeartUptownCnt Then
            If D10 >= H10 Then
                If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 919
                End If
            End If
        End If
        ' No tie rule fired, so the tens values decide at 916.
        GoTo 916
915:
        ' Hearts that passed against clubs are checked against diamonds. Failing here sends
        ' control to the tens fallback, not to diamonds.
        If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            If H10 >= D10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 917
                End If
            End If
        End If
916:
        If H10 >= C10 And H10 >= D10 Then
            ' In this fallback hearts win on tens alone, with no keep check. They reach 917 by
            ' falling through, since 917 comes directly after.
            DataVariables.EastSecondStrongestSuit = "H"
        ElseIf C10 >= H10 And C10 >= D10 Then
            ' Clubs also take second on the top tens value alone. As in its low-card counterpart,
            ' this fallback has no keep tests, unlike the fallbacks used for the other trump
            ' suits.
            DataVariables.EastSecondStrongestSuit = "C" : GoTo 918
        Else
            ' This Else runs only when D10 is strictly above both H10 and C10.
            DataVariables.EastSecondStrongestSuit = "D" : GoTo 919
        End If

917:
        ' Hearts are second, so clubs and diamonds are ordered. The ElseIf is reached only on
        ' equal scores, because the strict test has already failed.
        If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 933
        ElseIf DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            ' When club and diamond scores are equal, clubs go third only if C10 >= D10 and their
            ' keep count is at least the diamonds'. Example: clubs A K and diamonds A K J both
            ' score 14, and keep 2 >= 3 fails, so diamonds go third.
            If C10 >= D10 Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 933
                End If
            End If
        End If
        ' This is reached after a lower club score or a failed tie test. The tens and keep test is
        ' tried once more, and only if it fails are diamonds placed third.
        If C10 >= D10 Then
            If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 933
            End If
        End If
        ' Reaching here means clubs scored no more than diamonds and failed the tens or keep test.
        DataVariables.EastWeakestSuit = "C" : DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
918:
        ' Clubs are second, so hearts and diamonds are ordered.
        If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 933
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            If H10 >= D10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 933
                End If
            End If
        End If
        ' Second chance that ignores the scores. Example: hearts A Q x x x (12, keep 5) miss
        ' diamonds A K Q (17, keep 3) on score but pass keep 5 >= 3, so hearts go third if H10 >=
        ' D10.
        If H10 >= D10 Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 933
            End If
        End If
        ' Diamonds go third only after hearts fail both the score test and the tens-and-keep test.
        DataVariables.EastWeakestSuit = "H" : DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
919:
        ' Diamonds are second, so hearts and clubs are ordered.
        If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 933
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
            If H10 >= C10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 933
                End If
            End If
        End If
        ' Example: hearts K Q (score 8, keep 2) against clubs K Q J x (score 9, keep 4) lose on
        ' score, and the keep test 2 >= 4 fails as well. Clubs therefore go third and hearts are
        ' weakest.
        If H10 >= C10 Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "H" : DataVariables.EastThirdStrongestSuit = "C"
        GoTo 933

901:
        ' Heart trump, so spades, clubs and diamonds are ranked here.
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 921
            End If
        End If
        If DataVariables.ClubUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 922
            End If
        End If
        If DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.DiamondUptownCnt > DataVariables.ClubUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 923
            End If
        End If
        If DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            If S10 >= C10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    ' A spade tie with clubs goes straight to the tens fallback at 920.
                    GoTo 920
                End If
            End If
        End If
        ' Reached when spades score below clubs or fail the tens or keep test against them. With
        ' hearts as trump the cycle runs spades against clubs, clubs against diamonds, then
        ' diamonds against spades.
        If DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            If C10 >= D10 Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 922
                End If
            End If
        End If
        ' Diamonds win here when they match or beat spades on score, tens and keep. A clear
        ' diamond lead would already have been taken by the strict test.
        If DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt Then
            If D10 >= S10 Then
                If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 923
                End If
            End If
        End If
920:
        ' This is reached from the spade tie at 1151, or by falling through when no tie rule
        ' fired. Diamonds are the default.
        If S10 >= C10 And S10 >= D10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 921
            End If
        End If
        ' In this fallback the clubs' keep count is compared with the diamonds', not the spades'.
        If C10 >= S10 And C10 >= D10 Then
            If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 922
            End If
        End If
        ' Diamonds take second by default when neither spades nor clubs pass the fallback.
        DataVariables.EastSecondStrongestSuit = "D"
        GoTo 923
921:
        ' Spades are second under heart trump, so clubs and diamonds are ordered.
        If DataVariables.ClubUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "C"
            DataVariables.EastWeakestSuit = "D"
            GoTo 933
        ElseIf DataVariables.ClubUptownCnt >= DataVariables.DiamondUptownCnt Then
            ' Only equal scores reach this test, since a higher club score was taken just above.
            If C10 >= D10 Then
                If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "C"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 933
                End If
            End If
        End If
        ' Example of the second chance: clubs K J (6, keep 2) score below a bare diamond ace (8,
        ' keep 0), yet keep 2 >= 0 passes, so clubs go third if C10 >= D10.
        If C10 >= D10 Then
            If DataVariables.KeepClubUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "C"
                DataVariables.EastWeakestSuit = "D"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "C"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
922:
        ' Clubs are second, so spades and diamonds are ordered.
        If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "D"
            GoTo 933
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            ' When neither suit holds a scoring holding, both scores and both keep counts are 0,
            ' so S10 >= D10 alone decides.
            If S10 >= D10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 933
                End If
            End If
        End If
        ' Example: spades A J x x (10, keep 1) against diamonds A K J (14, keep 3) miss on score
        ' and fail keep 1 >= 3, so diamonds go third.
        If S10 >= D10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "D"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
923:
        ' Diamonds are second, so spades and clubs are ordered.
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "C"
            GoTo 933
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            ' Example of equal scores: a bare spade king (4, keep 0) against clubs Q J 10 (4, keep
            ' 3) fails keep 0 >= 3 here and again below, so clubs go third.
            If S10 >= C10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 933
                End If
            End If
        End If
        ' Example: spades A K J (14, keep 3) trail clubs A K Q (17, keep 3) on score, but the
        ' keeps tie, so S10 >= C10 decides.
        If S10 >= C10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "C"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 933

924:
        ' Club trump, so spades, hearts and diamonds are ranked here.
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 927
            End If
        End If
        If DataVariables.HeartUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 928
            End If
        End If
        If DataVariables.DiamondUptownCnt > DataVariables.SpadeUptownCnt Then
            If DataVariables.DiamondUptownCnt > DataVariables.HeartUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 929
            End If
        End If
        ' With clubs as trump the cycle runs spades against hearts (spades then also against
        ' diamonds), hearts against diamonds, then diamonds against spades.
        If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
            If S10 >= H10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    GoTo 925
                End If
            End If
        End If
        ' Reached when spades fall short of hearts or fail the tens or keep test against them.
        If DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            If H10 >= D10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 928
                End If
            End If
        End If
        ' Diamonds win here when they match or beat spades on score, tens and keep.
        If DataVariables.DiamondUptownCnt >= DataVariables.SpadeUptownCnt Then
            If D10 >= S10 Then
                If DataVariables.KeepDiamondUptownCnt >= DataVariables.KeepSpadeUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 929
                End If
            End If
        End If
        ' No tie rule fired, so the tens fallback decides.
        GoTo 926

925:
        ' Spades that matched hearts must also match diamonds on score, tens and keep. Otherwise
        ' the fallback decides, where spades can still win on tens.
        If DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            If S10 >= D10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 927
                End If
            End If
        End If
926:
        ' Tens fallback: spades, then hearts, with diamonds as the default.
        If S10 >= H10 And S10 >= D10 Then
            ' Spades compare keep counts with hearts in this fallback, and hearts compare theirs
            ' with diamonds.
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 927
            End If
        End If
        If H10 >= S10 And H10 >= D10 Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 928
            End If
        End If
        DataVariables.EastSecondStrongestSuit = "D"
        GoTo 929
927:
        ' Spades are second under club trump, so hearts and diamonds are ordered.
        If DataVariables.HeartUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "H"
            DataVariables.EastWeakestSuit = "D"
            GoTo 933
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.DiamondUptownCnt Then
            ' On equal scores, such as hearts K Q J x and diamonds K Q J x (9 each, keep 4 each),
            ' the keeps tie and H10 >= D10 decides.
            If H10 >= D10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 933
                End If
            End If
        End If
        ' Example: hearts A J x x (10, keep 1) trail diamonds A K (14, keep 2) and fail keep 1 >=
        ' 2, so diamonds go third.
        If H10 >= D10 Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "H"
                DataVariables.EastWeakestSuit = "D"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "H"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
928:
        ' Hearts are second, so spades and diamonds are ordered.
        If DataVariables.SpadeUptownCnt > DataVariables.DiamondUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "D"
            GoTo 933
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.DiamondUptownCnt Then
            ' Equal spade and diamond scores need both the tens and the keep test before spades go
            ' third.
            If S10 >= D10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 933
                End If
            End If
        End If
        ' Example: spades J x x x (1, keep 0) trail diamonds Q x x (3, keep 0), but keep 0 >= 0
        ' passes, so spades go third if S10 >= D10.
        If S10 >= D10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepDiamondUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "D"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 933
929:
        ' Diamonds are second, so spades and hearts are ordered.
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "H"
            GoTo 933
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
            ' Equal scores, for example spades A K and hearts A K at 14 with keep 2 each, leave
            ' S10 >= H10 to decide.
            If S10 >= H10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "H"
                    GoTo 933
                End If
            End If
        End If
        ' Example: spades A Q x (12, keep 3) trail hearts A K Q J (18, keep 4) and fail keep 3 >=
        ' 4, so hearts go third.
        If S10 >= H10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "H"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "H"
        GoTo 933
930:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.HeartUptownCnt > DataVariables.ClubUptownCnt Then
            ' Spades are second under diamond trump, so hearts and clubs are ordered.
            DataVariables.EastThirdStrongestSuit = "H"
            DataVariables.EastWeakestSuit = "C"
            GoTo 933
        ElseIf DataVariables.HeartUptownCnt >= DataVariables.ClubUptownCnt Then
            ' Equal heart and club scores need H10 >= C10 and a heart keep at least the clubs'.
            If H10 >= C10 Then
                If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 933
                End If
            End If
        End If
        ' Example: hearts K Q J x x (9, keep 5) trail clubs A K Q (17, keep 3) on score but pass
        ' keep 5 >= 3, so hearts go third if H10 >= C10.
        If H10 >= C10 Then
            If DataVariables.KeepHeartUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "H"
                DataVariables.EastWeakestSuit = "C"
                GoTo 933
            End If
        End If
        ' Clubs go third only after hearts fail both the score test and the tens-and-keep test.
        DataVariables.EastWeakestSuit = "H"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 933
931:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.SpadeUptownCnt > DataVariables.ClubUptownCnt Then
            ' Hearts are second, so spades and clubs are ordered.
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "C"
            GoTo 933
        ElseIf DataVariables.SpadeUptownCnt >= DataVariables.ClubUptownCnt Then
            ' Equal spade and club scores need S10 >= C10 and a spade keep at least the clubs'.
            If S10 >= C10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 933
                End If
            End If
        End If
        ' Example: spades K Q (8, keep 2) trail clubs A K (14, keep 2); the keeps tie, so S10 >=
        ' C10 decides.
        If S10 >= C10 Then
            If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepClubUptownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "C"
                GoTo 933
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 933
932:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.SpadeUptownCnt > DataVariables.HeartUptownCnt Then
            ' Clubs are second. This branch needs no GoTo, because 933 comes directly after the
            ' End If.
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "H"
        Else
            ' Reached with spades scoring no more than hearts. Equal scores still need the tens
            ' and keep tests.
            If DataVariables.SpadeUptownCnt >= DataVariables.HeartUptownCnt Then
                If S10 >= H10 Then
                    If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                        DataVariables.EastThirdStrongestSuit = "S"
                        DataVariables.EastWeakestSuit = "H"
                        GoTo 933
                    End If
                End If
            End If
            ' Example: a bare spade king (4, keep 0) trails a bare heart ace (8, keep 0), but the
            ' keeps tie at 0, so S10 >= H10 decides.
            If S10 >= H10 Then
                If DataVariables.KeepSpadeUptownCnt >= DataVariables.KeepHeartUptownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "H"
                    GoTo 933
                End If
            End If
            ' This branch, like the one above, reaches the restore by falling out of the If.
            DataVariables.EastWeakestSuit = "S"
            DataVariables.EastThirdStrongestSuit = "H"
        End If

933:
        ' This writes the trump suit's real counts and length back from the Hold locals. It has to
        ' run before the score fields are overwritten with control counts below. For an
        ' unrecognised trump letter it does nothing, because nothing was masked.
        If DataVariables.SelectedEastTrumpSuit = "S" Then
            ' The trump suit's downtown field gets its real low-card score back here and keeps it
            ' when this half returns. Its uptown field is restored only to be replaced by its
            ' control count just below.
            DataVariables.SpadeUptownControlCnt = HoldUptownControlCnt
            DataVariables.SpadeDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.SpadeUptownCnt = HoldUptownCnt
            DataVariables.SpadeDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalSpadeCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "H" Then
            DataVariables.HeartUptownControlCnt = HoldUptownControlCnt
            DataVariables.HeartDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.HeartUptownCnt = HoldUptownCnt
            DataVariables.HeartDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalHeartCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "C" Then
            DataVariables.ClubUptownControlCnt = HoldUptownControlCnt
            DataVariables.ClubDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.ClubUptownCnt = HoldUptownCnt
            DataVariables.ClubDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalClubCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "D" Then
            ' With diamonds as trump, the score restored to DiamondDowntownCnt equals
            ' HoldDiamondDowntownCnt, since both copy the same ladder score.
            DataVariables.DiamondUptownControlCnt = HoldUptownControlCnt
            DataVariables.DiamondDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.DiamondUptownCnt = HoldUptownCnt
            DataVariables.DiamondDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalDiamondCount = HoldTotalCount
        Else
        End If


        ' From here on the XxxUptownCnt fields stop holding the high-card ladder scores. Each one
        ' takes the suit's uptown control count, and the second suit's field then takes its
        ' length. For example, spades A K in five cards scored 14 with control 5, so
        ' SpadeUptownCnt becomes 5 here. The downtown fields still hold their ladder scores, and
        ' the lift test below compares the one against the other.
        DataVariables.SpadeUptownCnt = DataVariables.SpadeUptownControlCnt
        DataVariables.HeartUptownCnt = DataVariables.HeartUptownControlCnt
        DataVariables.ClubUptownCnt = DataVariables.ClubUptownControlCnt
        DataVariables.DiamondUptownCnt = DataVariables.DiamondUptownControlCnt

        ' Only the second-placed suit gets its length. Every other suit, including any suit left
        ' out of the three places, keeps its control count.
        If DataVariables.EastSecondStrongestSuit = "S" Then DataVariables.SpadeUptownCnt = DataVariables.EastTotalSpadeCount
        If DataVariables.EastSecondStrongestSuit = "H" Then DataVariables.HeartUptownCnt = DataVariables.EastTotalHeartCount
        If DataVariables.EastSecondStrongestSuit = "C" Then DataVariables.ClubUptownCnt = DataVariables.EastTotalClubCount
        If DataVariables.EastSecondStrongestSuit = "D" Then DataVariables.DiamondUptownCnt = DataVariables.EastTotalDiamondCount

        ' The local StrongestSuit (the longest suit other than trump) may be lifted to second
        ' place. It always sits at second, third or weakest, so the shifts below keep three
        ' different suits in the three places. Spades are lifted in three cases: when the
        ' control-based value beats the low-card score, when the two are equal and East holds the
        ' spade ace, or when both are zero and the tens test passes.
        If StrongestSuit = "S" Then
            ZB = DataVariables.SpadeUptownCnt
            ' The spade value is its control count, or its length if spades were ranked second. It
            ' is compared with the untouched spade low-card score. Example: K Q 9 8 7 gives
            ' control 5 against a low-card score of 0, so spades are lifted.
            If DataVariables.SpadeUptownCnt > DataVariables.SpadeDowntownCnt Then
                ' The lifted suit's field takes its length, just as the second-ranked suit's did
                ' above.
                DataVariables.SpadeUptownCnt = DataVariables.EastTotalSpadeCount
                ' Spades are already second, so nothing needs to move.
                If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 934
                ' From third place, spades swap with the second suit.
                If DataVariables.EastThirdStrongestSuit = "S" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "S" : GoTo 934
                End If
                ' From the weakest place, second and third each drop one place. For example,
                ' second H, third C, weakest S becomes second S, third H, weakest C.
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "S"
            End If
            ' After any lift spades are second, so each later check jumps straight to 934 and the
            ' order is never shifted twice.
            If DataVariables.SpadeUptownCnt = DataVariables.SpadeDowntownCnt Then
                ' With the ace and none of the 2, 3 or 4, the low-card score is 8, so equality
                ' needs a value of 8. A K 10 9 8 7 6 5 has control 8 and is lifted here.
                If DataVariables.EastSpadesAce = "Y" Then
                    DataVariables.SpadeUptownCnt = DataVariables.EastTotalSpadeCount
                    If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "S" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "S" : GoTo 934
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "S"
                End If
            End If
            ' Spades 9 8 7 6 5 hold nothing either ladder scores, since the five counts only
            ' beside 3 and 4. When spades are not second, both values are then 0 and S10 >= S8
            ' decides.
            If DataVariables.SpadeUptownCnt = 0 And DataVariables.SpadeDowntownCnt = 0 Then
                If S10 >= S8 Then
                    DataVariables.SpadeUptownCnt = DataVariables.EastTotalSpadeCount
                    If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "S" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        ' Unlike the earlier checks this branch has no jump; both arms reach the
                        ' publish step by falling out of the If blocks.
                        DataVariables.EastSecondStrongestSuit = "S"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "S"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "H" Then
            ' Same lift rules as for spades, applied to hearts.
            ZB = DataVariables.HeartUptownCnt
            ' Example: hearts K J x x x with no 2, 3 or 4 have control 5 against a low-card score
            ' of 0, so hearts are lifted.
            If DataVariables.HeartUptownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.HeartUptownCnt = DataVariables.EastTotalHeartCount
                If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 934
                If DataVariables.EastThirdStrongestSuit = "H" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "H" : GoTo 934
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "H"
            End If
            If DataVariables.HeartUptownCnt = DataVariables.HeartDowntownCnt Then
                ' Hearts holding A 2 3 4 score 18 low, which no control count or length can reach,
                ' so they are never lifted by these tests.
                If DataVariables.EastHeartsAce = "Y" Then
                    DataVariables.HeartUptownCnt = DataVariables.EastTotalHeartCount
                    If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "H" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H" : GoTo 934
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "H"
                End If
            End If
            ' Hearts 10 9 8 7 score nothing in either ladder, because the ten counts only beside Q
            ' J. When hearts are not second both values are 0, and H10 >= H8 decides.
            If DataVariables.HeartUptownCnt = 0 And DataVariables.HeartDowntownCnt = 0 Then
                If H10 >= H8 Then
                    DataVariables.HeartUptownCnt = DataVariables.EastTotalHeartCount
                    If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "H" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "C" Then
            ' Same lift rules as for spades, applied to clubs.
            ZB = DataVariables.ClubUptownCnt
            ' Example: clubs A K x x with no 2, 3 or 4 have control 4 against a low-card score of
            ' 8. That is neither greater, equal nor zero, so clubs stay where they were ranked.
            If DataVariables.ClubUptownCnt > DataVariables.ClubDowntownCnt Then
                DataVariables.ClubUptownCnt = DataVariables.EastTotalClubCount
                If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 934
                If DataVariables.EastThirdStrongestSuit = "C" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "C" : GoTo 934
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "C"
            End If
            If DataVariables.ClubUptownCnt = DataVariables.ClubDowntownCnt Then
                ' Example: clubs A Q 3 have control 3 but a low-card score of 12 (A 3 without the
                ' 2 or 4), so they are not equal and this test does not lift them.
                If DataVariables.EastClubsAce = "Y" Then
                    DataVariables.ClubUptownCnt = DataVariables.EastTotalClubCount
                    If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "C" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C" : GoTo 934
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "C"
                End If
            End If
            ' Clubs 10 9 8 7 6 score 0 in both ladders, so when clubs are not second C10 >= C8
            ' decides.
            If DataVariables.ClubUptownCnt = 0 And DataVariables.ClubDowntownCnt = 0 Then
                If C10 >= C8 Then
                    DataVariables.ClubUptownCnt = DataVariables.EastTotalClubCount
                    If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "C" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "D" Then
            ' Same lift rules as for spades, applied to diamonds.
            ZB = DataVariables.DiamondUptownCnt
            ' Example: diamonds Q J 10 9 have control 3 against a low-card score of 0, so diamonds
            ' are lifted.
            If DataVariables.DiamondUptownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.DiamondUptownCnt = DataVariables.EastTotalDiamondCount
                If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 934
                If DataVariables.EastThirdStrongestSuit = "D" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "D" : GoTo 934
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "D"
            End If
            If DataVariables.DiamondUptownCnt = DataVariables.DiamondDowntownCnt Then
                ' Diamonds reach this block only when they are not trump, because a trump length
                ' of -1 loses the knockout. The diamond low-card score here is therefore the
                ' unmasked ladder value.
                If DataVariables.EastDiamondsAce = "Y" Then
                    DataVariables.DiamondUptownCnt = DataVariables.EastTotalDiamondCount
                    If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "D" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D"
                        GoTo 934
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "D"
                End If
            End If
            ' Diamonds with no scoring card in either ladder rely on D10 >= D8 here.
            If DataVariables.DiamondUptownCnt = 0 And DataVariables.DiamondDowntownCnt = 0 Then
                If D10 >= D8 Then
                    DataVariables.DiamondUptownCnt = DataVariables.EastTotalDiamondCount
                    If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 934
                    If DataVariables.EastThirdStrongestSuit = "D" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D"
                    End If
                End If
            End If
        Else
        End If
934:
        ' The high-card order is published here. This path never touches the SelectedEastDowntown
        ' fields, so they keep whatever they held before the call.
        DataVariables.SelectedEastUptownSecondSuit = DataVariables.EastSecondStrongestSuit
        DataVariables.SelectedEastUptownThirdSuit = DataVariables.EastThirdStrongestSuit
        DataVariables.SelectedEastUptownFourthSuit = DataVariables.EastWeakestSuit
        ' Only one half runs per call. A direction of "D" jumps to 900 and writes only the
        ' downtown fields. Any other value runs the high-card half and leaves here, so it never
        ' falls into the low-card section.
        Exit Sub

900:
        'COMPARE SUITS IN EAST HAND
        '******************************************************************************************
        '******************************************************************************************
        'DETERMINE STRONGEST SUIT
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalHeartCount Then
            ' This is the same knockout as the high-card pick, but the ties are settled by the S8,
            ' H8, C8 and D8 values and the downtown keep counts.
            StrongestSuit = "S"
        Else
            ' Length ties here use downtown keep counts. Example: spades A 2 3 x (keep 3) and
            ' hearts K Q J x with no 2, 3 or 4 (downtown keep 0) are both four long, so spades go
            ' on if S8 >= H8.
            If DataVariables.EastTotalSpadeCount = DataVariables.EastTotalHeartCount Then
                If S8 >= H8 Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        StrongestSuit = "S" : GoTo 935
                    End If
                End If
            End If
            ' Hearts that beat or tied spades meet clubs. Greater heart length goes straight to
            ' the diamond match.
            If DataVariables.EastTotalHeartCount > DataVariables.EastTotalClubCount Then
                StrongestSuit = "H" : GoTo 938
            ElseIf DataVariables.EastTotalHeartCount = DataVariables.EastTotalClubCount Then
                If H8 >= C8 Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        StrongestSuit = "H" : GoTo 938
                    End If
                Else
                End If
            End If
            ' Reached when hearts lose to clubs on length or on the tie tests, so clubs go on to
            ' meet diamonds.
            GoTo 936
        End If
935:
        ' Spades meet clubs. If spades lose, clubs move on to meet diamonds at 936.
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalClubCount Then
            StrongestSuit = "S" : GoTo 937
        ElseIf DataVariables.EastTotalSpadeCount = DataVariables.EastTotalClubCount Then
            If S8 >= C8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    StrongestSuit = "S" : GoTo 937
                End If
            Else
            End If
        End If
936:
        ' Clubs meet diamonds. Diamonds take it on greater length or a failed tie test.
        If DataVariables.EastTotalClubCount > DataVariables.EastTotalDiamondCount Then
            ' Example: with lengths S3 H3 C4 D3, clubs end up strongest whichever way the
            ' spade-heart tie goes, since both routes bring clubs here against three diamonds.
            StrongestSuit = "C" : GoTo 939
        ElseIf DataVariables.EastTotalClubCount = DataVariables.EastTotalDiamondCount Then
            If C8 >= D8 Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    StrongestSuit = "C" : GoTo 939
                End If
            Else
            End If
        End If
        ' Diamonds become strongest whenever clubs are shorter or fail the tie tests.
        StrongestSuit = "D"
        GoTo 939
937:
        ' Spades, having come through hearts and clubs, meet diamonds.
        If DataVariables.EastTotalSpadeCount > DataVariables.EastTotalDiamondCount Then
            ' Spades longer than diamonds finish as strongest.
            StrongestSuit = "S" : GoTo 939
        ElseIf DataVariables.EastTotalSpadeCount = DataVariables.EastTotalDiamondCount Then
            If S8 >= D8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    StrongestSuit = "S" : GoTo 939
                End If
            Else
            End If
        End If
        StrongestSuit = "D"
        GoTo 939
938:
        ' Hearts, having come through spades and clubs, meet diamonds.
        If DataVariables.EastTotalHeartCount > DataVariables.EastTotalDiamondCount Then
            ' Hearts longer than diamonds finish as strongest.
            StrongestSuit = "H"
        Else
            If DataVariables.EastTotalHeartCount = DataVariables.EastTotalDiamondCount Then
                If H8 >= D8 Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                        StrongestSuit = "H" : GoTo 939
                    End If
                Else
                End If
            End If
            ' Diamonds take the strongest place when hearts are shorter or fail the tie tests.
            StrongestSuit = "D"
        End If

939:
        ' DataVariables.StrongestSuit gets the trump letter, as in the high-card half. Hearts go
        ' to 902 and clubs to 951. Spades fall through to the next block, and every other value
        ' ranks spades, hearts and clubs here.
        If DataVariables.SelectedEastTrumpSuit = "H" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "H"
            ' The heart ranking path on low-card scores ends at the same restore step as every
            ' other path, so leaving here does not skip the unmasking.
            GoTo 902
        ElseIf DataVariables.SelectedEastTrumpSuit = "C" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "C"
            GoTo 951
        ElseIf DataVariables.SelectedEastTrumpSuit = "S" Then
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "S"
        Else
            'DETERMINE SECOND STRONGEST SUIT
            DataVariables.StrongestSuit = "D"
            ' Same ranking pattern as the high-card blocks, using downtown scores, the S8 family
            ' of values and the downtown keep counts.
            If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
                If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 957
                End If
            End If
            ' Example: hearts A 2 3 (17) against spades 2 3 4 (9) and a bare club ace (8) take
            ' second outright. The final ordering then puts spades third on 9 against 8.
            If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
                If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 958
                End If
            End If
            If DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt Then
                If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 959
                End If
            End If
            ' The cycle matches the high-card half: spades against hearts and then clubs, hearts
            ' against clubs, and clubs against spades.
            If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
                If S8 >= H8 Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        GoTo 940
                    End If
                End If
            End If
            ' Example: spades A 2 (14, keep 2) and hearts A 2 4 (14, keep 3) tie at the top and
            ' spades fail keep 2 >= 3. Hearts then take second here if they also match clubs on
            ' score, H8 and keep.
            If DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
                If H8 >= C8 Then
                    If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        DataVariables.EastSecondStrongestSuit = "H"
                        GoTo 958
                    End If
                End If
            End If
            ' Clubs pass here only when they share the top downtown score with at least one rival.
            If DataVariables.ClubDowntownCnt >= DataVariables.SpadeDowntownCnt Then
                If C8 >= S8 Then
                    If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                        DataVariables.EastSecondStrongestSuit = "C"
                        GoTo 959
                    End If
                End If
            End If
            ' No tie rule fired, so the S8, H8 and C8 fallback decides.
            GoTo 941
940:
            ' Spades that passed against hearts must also match clubs here; if they don't, the
            ' fallback decides.
            If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
                If S8 >= C8 Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                        DataVariables.EastSecondStrongestSuit = "S"
                        GoTo 957
                    End If
                End If
            End If
941:
            ' Fallback on the 8 values only, ignoring scores. Spades need the top or equal-top S8
            ' and a keep at least the hearts'.
            If S8 >= H8 And S8 >= C8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 957
                End If
            End If
            ' Hearts compare keep counts with clubs in this fallback.
            If H8 >= S8 And H8 >= C8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 958
                End If
            End If
            ' Clubs are the default whatever their downtown score.
            DataVariables.EastSecondStrongestSuit = "C"
            GoTo 959
        End If

        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
            ' Spade trump reaches this block by falling out of the If above, so hearts, clubs and
            ' diamonds are ranked on downtown scores.
            If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 944
            End If
        End If
        If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
            If DataVariables.ClubDowntownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 945
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 946
            End If
        End If
        ' With spades as trump the cycle runs hearts against clubs (hearts then also against
        ' diamonds), clubs against diamonds, then diamonds against hearts.
        If DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If H8 >= C8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    ' Hearts that tie or beat clubs go on to be checked against diamonds.
                    GoTo 942
                End If
            End If
        End If
        ' Reached when hearts score below clubs or fail the tests against them.
        If DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If C8 >= D8 Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 945
                End If
            End If
        End If
        ' Diamonds win here when they match or beat hearts on score, D8 and keep.
        If DataVariables.DiamondDowntownCnt >= DataVariables.HeartDowntownCnt Then
            If D8 >= H8 Then
                If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 946
                End If
            End If
        End If
        ' No tie rule fired, so the 8-value fallback decides.
        GoTo 943
942:
        ' Hearts that passed against clubs must also hold against diamonds; failing sends control
        ' to the fallback.
        If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If H8 >= D8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 944
                End If
            End If
        End If
943:
        If H8 >= C8 And H8 >= D8 Then
            ' In this fallback hearts win on tens alone. They reach 944 by falling through.
            DataVariables.EastSecondStrongestSuit = "H"
        ElseIf C8 >= H8 And C8 >= D8 Then
            ' Clubs also take second on the top value alone. Like its high-card counterpart, this
            ' fallback has no keep tests.
            DataVariables.EastSecondStrongestSuit = "C" : GoTo 945
        Else
            ' This Else runs only when D8 is strictly above both H8 and C8.
            DataVariables.EastSecondStrongestSuit = "D" : GoTo 946
        End If

944:
        ' Hearts are second, so clubs and diamonds are ordered. The ElseIf is reached only on
        ' equal scores.
        If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 960
        ElseIf DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Equal club and diamond downtown scores need C8 >= D8 and a club keep at least the
            ' diamonds'.
            If C8 >= D8 Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 960
                End If
            End If
        End If
        ' Example: clubs A 3 x x x (12, keep 5) trail diamonds A 2 3 (17, keep 3) but pass keep 5
        ' >= 3, so clubs go third if C8 >= D8.
        If C8 >= D8 Then
            If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "C" : DataVariables.EastWeakestSuit = "D" : GoTo 960
            End If
        End If
        ' Diamonds go third only after clubs fail both the score test and the tens-and-keep test.
        DataVariables.EastWeakestSuit = "C" : DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
945:
        ' Clubs are second, so hearts and diamonds are ordered.
        If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 960
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Equal heart and diamond scores need H8 >= D8 and a heart keep at least the
            ' diamonds'.
            If H8 >= D8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 960
                End If
            End If
        End If
        ' Example: hearts 2 3 4 x (9, keep 4) trail diamonds A 2 (14, keep 2) but pass keep 4 >=
        ' 2, so hearts go third if H8 >= D8.
        If H8 >= D8 Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "D" : GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "H" : DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
946:
        ' Diamonds are second, so hearts and clubs are ordered.
        If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 960
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
            ' Equal heart and club scores need H8 >= C8 and a heart keep at least the clubs'.
            If H8 >= C8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 960
                End If
            End If
        End If
        ' Example: hearts 3 4 x (3, keep 0) trail clubs 2 x (4, keep 0), but the keeps tie at 0,
        ' so hearts go third whenever H8 >= C8.
        If H8 >= C8 Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "H" : DataVariables.EastWeakestSuit = "C" : GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "H" : DataVariables.EastThirdStrongestSuit = "C"
        GoTo 960

902:
        ' Heart trump, so spades, clubs and diamonds are ranked on downtown scores.
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            ' Spades take second outright only with a downtown score above both clubs and
            ' diamonds.
            If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 948
            End If
        End If
        If DataVariables.ClubDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 949
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.ClubDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 950
            End If
        End If
        ' With hearts as trump, a spade tie with clubs goes straight to the fallback, with no
        ' separate test against diamonds. The cycle then runs clubs against diamonds and diamonds
        ' against spades.
        If DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            If S8 >= C8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    GoTo 947
                End If
            End If
        End If
        ' Reached when spades score below clubs or fail the tests against them.
        If DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If C8 >= D8 Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "C"
                    GoTo 949
                End If
            End If
        End If
        ' Diamonds win here when they match or beat spades on score, D8 and keep.
        If DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt Then
            If D8 >= S8 Then
                If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 950
                End If
            End If
        End If
947:
        ' Fallback on S8, C8 and D8, reached from the spade tie or when no tie rule fired. Spades
        ' compare keep counts with clubs.
        If S8 >= C8 And S8 >= D8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 948
            End If
        End If
        ' Clubs compare keep counts with diamonds in this fallback.
        If C8 >= S8 And C8 >= D8 Then
            If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "C"
                GoTo 949
            End If
        End If
        ' Diamonds are the default when neither spades nor clubs pass the fallback.
        DataVariables.EastSecondStrongestSuit = "D"
        GoTo 950
948:
        ' Spades are second, so clubs and diamonds are ordered.
        If DataVariables.ClubDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "C"
            DataVariables.EastWeakestSuit = "D"
            GoTo 960
        ElseIf DataVariables.ClubDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Only equal scores reach this test, since a higher club score was taken just above.
            If C8 >= D8 Then
                If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "C"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 960
                End If
            End If
        End If
        ' Example: clubs 2 4 (6, keep 2) trail a bare diamond ace (8, keep 0) but pass keep 2 >=
        ' 0, so clubs go third if C8 >= D8.
        If C8 >= D8 Then
            If DataVariables.KeepClubDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "C"
                DataVariables.EastWeakestSuit = "D"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "C"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
949:
        ' Clubs are second, so spades and diamonds are ordered.
        If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "D"
            GoTo 960
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Equal spade and diamond scores need S8 >= D8 and a spade keep at least the
            ' diamonds'.
            If S8 >= D8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 960
                End If
            End If
        End If
        ' Example: spades 3 4 x (3, keep 0) trail diamonds 3 4 5 (4, keep 3) and fail keep 0 >= 3,
        ' so diamonds go third.
        If S8 >= D8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "D"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
950:
        ' Diamonds are second, so spades and clubs are ordered.
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "C"
            GoTo 960
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            ' Equal spade and club scores need S8 >= C8 and a spade keep at least the clubs'.
            If S8 >= C8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 960
                End If
            End If
        End If
        ' When neither suit holds a scoring low holding, both scores and keeps are 0, so S8 >= C8
        ' alone decides.
        If S8 >= C8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "C"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 960
951:
        ' Club trump, so spades, hearts and diamonds are ranked on downtown scores.
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            ' Spades take second outright only with a downtown score above both hearts and
            ' diamonds.
            If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 954
            End If
        End If
        If DataVariables.HeartDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 955
            End If
        End If
        If DataVariables.DiamondDowntownCnt > DataVariables.SpadeDowntownCnt Then
            If DataVariables.DiamondDowntownCnt > DataVariables.HeartDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "D"
                GoTo 956
            End If
        End If
        ' With clubs as trump the cycle runs spades against hearts (spades then also against
        ' diamonds), hearts against diamonds, then diamonds against spades.
        If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
            If S8 >= H8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    GoTo 952
                End If
            End If
        End If
        ' Reached when spades fall short of hearts or fail the tests against them.
        If DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If H8 >= D8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "H"
                    GoTo 955
                End If
            End If
        End If
        ' Diamonds win here when they match or beat spades on score, D8 and keep.
        If DataVariables.DiamondDowntownCnt >= DataVariables.SpadeDowntownCnt Then
            If D8 >= S8 Then
                If DataVariables.KeepDiamondDowntownCnt >= DataVariables.KeepSpadeDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "D"
                    GoTo 956
                End If
            End If
        End If
        ' No tie rule fired, so the 8-value fallback decides.
        GoTo 953

952:
        ' Spades that matched hearts must also match diamonds; otherwise the fallback decides,
        ' where spades can still win on S8.
        If DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            If S8 >= D8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastSecondStrongestSuit = "S"
                    GoTo 954
                End If
            End If
        End If
953:
        ' In this fallback spades compare keep counts with hearts.
        If S8 >= H8 And S8 >= D8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "S"
                GoTo 954
            End If
        End If
        ' Hearts compare keep counts with diamonds in this fallback.
        If H8 >= S8 And H8 >= D8 Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastSecondStrongestSuit = "H"
                GoTo 955
            End If
        End If
        ' Diamonds are the default whatever their downtown score.
        DataVariables.EastSecondStrongestSuit = "D"
        GoTo 956
954:
        ' Spades are second, so hearts and diamonds are ordered.
        If DataVariables.HeartDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "H"
            DataVariables.EastWeakestSuit = "D"
            GoTo 960
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Equal heart and diamond scores need H8 >= D8 and a heart keep at least the
            ' diamonds'.
            If H8 >= D8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 960
                End If
            End If
        End If
        ' Example: hearts A 3 4 (13, keep 3) trail diamonds A 2 3 (17, keep 3); the keeps tie, so
        ' H8 >= D8 alone can put hearts third.
        If H8 >= D8 Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "H"
                DataVariables.EastWeakestSuit = "D"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "H"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
955:
        ' Hearts are second, so spades and diamonds are ordered.
        If DataVariables.SpadeDowntownCnt > DataVariables.DiamondDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "D"
            GoTo 960
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.DiamondDowntownCnt Then
            ' Equal spade and diamond scores need S8 >= D8 and a spade keep at least the
            ' diamonds'.
            If S8 >= D8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "D"
                    GoTo 960
                End If
            End If
        End If
        ' Example: spades A 4 x x x (11, keep 1) trail diamonds A 2 (14, keep 2) and fail keep 1
        ' >= 2, so diamonds go third.
        If S8 >= D8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepDiamondDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "D"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "D"
        GoTo 960
956:
        ' Diamonds are second, so spades and hearts are ordered.
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "H"
            GoTo 960
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
            ' Equal spade and heart scores need S8 >= H8 and a spade keep at least the hearts'.
            If S8 >= H8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "H"
                    GoTo 960
                End If
            End If
        End If
        ' Example: spades 2 3 x (8, keep 2) trail hearts 2 3 4 x x (9, keep 5) and fail keep 2 >=
        ' 5, so hearts go third.
        If S8 >= H8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "H"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "H"
        GoTo 960
957:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.HeartDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "H"
            DataVariables.EastWeakestSuit = "C"
            GoTo 960
        ElseIf DataVariables.HeartDowntownCnt >= DataVariables.ClubDowntownCnt Then
            ' Equal heart and club scores need H8 >= C8 and a heart keep at least the clubs'.
            If H8 >= C8 Then
                If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "H"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 960
                End If
            End If
        End If
        ' Example: a bare heart 2 (4, keep 0) trails a bare club ace (8, keep 0), but the keeps
        ' tie at 0, so hearts go third if H8 >= C8.
        If H8 >= C8 Then
            If DataVariables.KeepHeartDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "H"
                DataVariables.EastWeakestSuit = "C"
                GoTo 960
            End If
        End If
        ' Clubs go third only after hearts fail both the score test and the tens-and-keep test.
        DataVariables.EastWeakestSuit = "H"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 960
958:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.SpadeDowntownCnt > DataVariables.ClubDowntownCnt Then
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "C"
            GoTo 960
        ElseIf DataVariables.SpadeDowntownCnt >= DataVariables.ClubDowntownCnt Then
            ' Equal spade and club scores need S8 >= C8 and a spade keep at least the clubs'.
            If S8 >= C8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "C"
                    GoTo 960
                End If
            End If
        End If
        ' Example: spades A 2 4 (14, keep 3) trail clubs A 2 3 (17, keep 3); the keeps tie, so S8
        ' >= C8 decides.
        If S8 >= C8 Then
            If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepClubDowntownCnt Then
                DataVariables.EastThirdStrongestSuit = "S"
                DataVariables.EastWeakestSuit = "C"
                GoTo 960
            End If
        End If
        DataVariables.EastWeakestSuit = "S"
        DataVariables.EastThirdStrongestSuit = "C"
        GoTo 960
959:
        'DETERMINE THIRD AND FOURTH STRONGEST SUITS
        If DataVariables.SpadeDowntownCnt > DataVariables.HeartDowntownCnt Then
            ' Clubs are second under diamond trump. This branch falls through to 960 without a
            ' GoTo.
            DataVariables.EastThirdStrongestSuit = "S"
            DataVariables.EastWeakestSuit = "H"
        Else
            ' Reached with spades scoring no more than hearts. Equal scores still need the S8 and
            ' keep tests.
            If DataVariables.SpadeDowntownCnt >= DataVariables.HeartDowntownCnt Then
                If S8 >= H8 Then
                    If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                        DataVariables.EastThirdStrongestSuit = "S"
                        DataVariables.EastWeakestSuit = "H"
                        GoTo 960
                    End If
                End If
            End If
            ' Example: spades 4 x x x (1, keep 0) trail hearts 3 4 5 (4, keep 3) and fail keep 0
            ' >= 3, so hearts go third.
            If S8 >= H8 Then
                If DataVariables.KeepSpadeDowntownCnt >= DataVariables.KeepHeartDowntownCnt Then
                    DataVariables.EastThirdStrongestSuit = "S"
                    DataVariables.EastWeakestSuit = "H"
                    GoTo 960
                End If
            End If
            ' This branch reaches the restore by falling out of the If.
            DataVariables.EastWeakestSuit = "S"
            DataVariables.EastThirdStrongestSuit = "H"
        End If

960:
        ' This writes the trump suit's real counts and length back before the downtown score
        ' fields are overwritten with control counts below.
        If DataVariables.SelectedEastTrumpSuit = "S" Then
            ' The trump suit's uptown field gets its real high-card score back and keeps it when
            ' this half returns. Its downtown field is restored only to be replaced by its control
            ' count just below.
            DataVariables.SpadeUptownControlCnt = HoldUptownControlCnt
            DataVariables.SpadeDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.SpadeUptownCnt = HoldUptownCnt
            DataVariables.SpadeDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalSpadeCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "H" Then
            DataVariables.HeartUptownControlCnt = HoldUptownControlCnt
            DataVariables.HeartDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.HeartUptownCnt = HoldUptownCnt
            DataVariables.HeartDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalHeartCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "C" Then
            DataVariables.ClubUptownControlCnt = HoldUptownControlCnt
            DataVariables.ClubDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.ClubUptownCnt = HoldUptownCnt
            DataVariables.ClubDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalClubCount = HoldTotalCount
        ElseIf DataVariables.SelectedEastTrumpSuit = "D" Then
            ' With diamonds as trump, the score restored here equals HoldDiamondDowntownCnt. The
            ' field is then replaced by the control count, while HoldDiamondDowntownCnt keeps the
            ' ladder score.
            DataVariables.DiamondUptownControlCnt = HoldUptownControlCnt
            DataVariables.DiamondDowntownControlCnt = HoldDowntownControlCnt
            DataVariables.DiamondUptownCnt = HoldUptownCnt
            DataVariables.DiamondDowntownCnt = HoldDowntownCnt
            DataVariables.EastTotalDiamondCount = HoldTotalCount
        Else
        End If

        ' From here on the XxxDowntownCnt fields stop holding the low-card ladder scores. Each one
        ' takes the suit's downtown control count, and the second suit's field takes its length.
        ' The uptown fields still hold their high-card ladder scores, and the lift test below
        ' compares against them.
        DataVariables.SpadeDowntownCnt = DataVariables.SpadeDowntownControlCnt
        DataVariables.HeartDowntownCnt = DataVariables.HeartDowntownControlCnt
        DataVariables.ClubDowntownCnt = DataVariables.ClubDowntownControlCnt
        DataVariables.DiamondDowntownCnt = DataVariables.DiamondDowntownControlCnt

        ' Only the second-placed suit gets its length; every other suit keeps its downtown control
        ' count.
        If DataVariables.EastSecondStrongestSuit = "S" Then DataVariables.SpadeDowntownCnt = DataVariables.EastTotalSpadeCount
        If DataVariables.EastSecondStrongestSuit = "H" Then DataVariables.HeartDowntownCnt = DataVariables.EastTotalHeartCount
        If DataVariables.EastSecondStrongestSuit = "C" Then DataVariables.ClubDowntownCnt = DataVariables.EastTotalClubCount
        If DataVariables.EastSecondStrongestSuit = "D" Then DataVariables.DiamondDowntownCnt = DataVariables.EastTotalDiamondCount

        ' Same lift as in the high-card half, with the roles reversed. The suit is lifted when its
        ' downtown control value beats its high-card score, when the two are equal with the ace
        ' held, or when both are zero and the tens test passes.
        If StrongestSuit = "S" Then
            ZD = DataVariables.SpadeDowntownCnt
            ' Example: spades 2 3 9 8 7 with no A, K, Q or J have downtown control 5 against a
            ' high-card score of 0, so spades are lifted.
            If DataVariables.SpadeDowntownCnt > DataVariables.SpadeUptownCnt Then
                ' The lifted suit's field takes its length, as the second-ranked suit's did above.
                DataVariables.SpadeDowntownCnt = DataVariables.EastTotalSpadeCount
                ' The shifts match the high-card half: second stays put, third swaps with second,
                ' and weakest rotates the top three.
                If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 961
                If DataVariables.EastThirdStrongestSuit = "S" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "S" : GoTo 961
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "S"
            End If
            ' With the ace and none of K, Q or J the high-card score is 8, so equality needs a
            ' value of 8. A 2 10 9 8 7 6 5 has downtown control 8 and is lifted here.
            If DataVariables.SpadeDowntownCnt = DataVariables.SpadeUptownCnt Then
                If DataVariables.EastSpadesAce = "Y" Then
                    DataVariables.SpadeDowntownCnt = DataVariables.EastTotalSpadeCount
                    If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "S" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "S" : GoTo 961
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "S"
                End If
            End If
            ' Spades 10 9 8 7 6 score 0 in both ladders. When spades are not second, the lift then
            ' needs S8 >= S10, the reverse of the high-card test.
            If DataVariables.SpadeDowntownCnt = 0 And DataVariables.SpadeUptownCnt = 0 Then
                If S8 >= S10 Then
                    DataVariables.SpadeDowntownCnt = DataVariables.EastTotalSpadeCount
                    If DataVariables.EastSecondStrongestSuit = "S" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "S" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "S"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "S"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "H" Then
            ZD = DataVariables.HeartDowntownCnt
            ' Example: hearts A 2 3 x have downtown control 4 against a high-card score of 8 for
            ' the bare ace. They are neither greater, equal nor zero, so hearts stay where they
            ' were ranked.
            If DataVariables.HeartDowntownCnt > DataVariables.HeartUptownCnt Then
                DataVariables.HeartDowntownCnt = DataVariables.EastTotalHeartCount
                If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 961
                If DataVariables.EastThirdStrongestSuit = "H" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "H" : GoTo 961
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "H"
            End If
            If DataVariables.HeartDowntownCnt = DataVariables.HeartUptownCnt Then
                ' Hearts holding A K Q J score 18 high, which no control count or length reaches,
                ' so they are never lifted in this half.
                If DataVariables.EastHeartsAce = "Y" Then
                    DataVariables.HeartDowntownCnt = DataVariables.EastTotalHeartCount
                    If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "H" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H" : GoTo 961
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "H"
                End If
            End If
            ' Hearts with no scoring card in either ladder rely on H8 >= H10 when they are not
            ' second.
            If DataVariables.HeartDowntownCnt = 0 And DataVariables.HeartUptownCnt = 0 Then
                If H8 >= H10 Then
                    DataVariables.HeartDowntownCnt = DataVariables.EastTotalHeartCount
                    If DataVariables.EastSecondStrongestSuit = "H" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "H" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "H"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "C" Then
            ZD = DataVariables.ClubDowntownCnt
            ' Example: clubs 3 4 5 x with no honours have downtown control 3 against a high-card
            ' score of 0, so clubs are lifted.
            If DataVariables.ClubDowntownCnt > DataVariables.ClubUptownCnt Then
                DataVariables.ClubDowntownCnt = DataVariables.EastTotalClubCount
                If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 961
                If DataVariables.EastThirdStrongestSuit = "C" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "C" : GoTo 961
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "C"
            End If
            If DataVariables.ClubDowntownCnt = DataVariables.ClubUptownCnt Then
                ' As in the high-card half, the equality lift needs the club ace as well.
                If DataVariables.EastClubsAce = "Y" Then
                    DataVariables.ClubDowntownCnt = DataVariables.EastTotalClubCount
                    If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "C" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C" : GoTo 961
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "C"
                End If
            End If
            ' Clubs with no scoring card in either ladder rely on C8 >= C10 when they are not
            ' second.
            If DataVariables.ClubDowntownCnt = 0 And DataVariables.ClubUptownCnt = 0 Then
                If C8 >= C10 Then
                    DataVariables.ClubDowntownCnt = DataVariables.EastTotalClubCount
                    If DataVariables.EastSecondStrongestSuit = "C" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "C" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "C"
                    End If
                End If
            End If
        ElseIf StrongestSuit = "D" Then
            ZD = DataVariables.DiamondDowntownCnt
            ' Example: diamonds 2 7 6 with no A, 3 or 4 have downtown control 2 against a
            ' high-card score of 0, so diamonds are lifted.
            If DataVariables.DiamondDowntownCnt > DataVariables.DiamondUptownCnt Then
                DataVariables.DiamondDowntownCnt = DataVariables.EastTotalDiamondCount
                If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 961
                If DataVariables.EastThirdStrongestSuit = "D" Then
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "D" : GoTo 961
                End If
                DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                DataVariables.EastSecondStrongestSuit = "D"
            End If
            If DataVariables.DiamondDowntownCnt = DataVariables.DiamondUptownCnt Then
                ' With the diamond ace and no K, Q or J the high-card score is 8, so equality
                ' needs a value of 8.
                If DataVariables.EastDiamondsAce = "Y" Then
                    DataVariables.DiamondDowntownCnt = DataVariables.EastTotalDiamondCount
                    If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "D" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D" : GoTo 961
                    End If
                    DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                    DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                    DataVariables.EastSecondStrongestSuit = "D"
                End If
            End If
            ' Diamonds with no scoring card in either ladder rely on D8 >= D10 when they are not
            ' second.
            If DataVariables.DiamondDowntownCnt = 0 And DataVariables.DiamondUptownCnt = 0 Then
                If D8 >= D10 Then
                    DataVariables.DiamondDowntownCnt = DataVariables.EastTotalDiamondCount
                    If DataVariables.EastSecondStrongestSuit = "D" Then GoTo 961
                    If DataVariables.EastThirdStrongestSuit = "D" Then
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D"
                    Else
                        DataVariables.EastWeakestSuit = DataVariables.EastThirdStrongestSuit
                        DataVariables.EastThirdStrongestSuit = DataVariables.EastSecondStrongestSuit
                        DataVariables.EastSecondStrongestSuit = "D"
                    End If
                End If
            End If
        Else
        End If
961:
        ' The low-card order is published here. The SelectedEastUptown fields are not written on
        ' this path.
        DataVariables.SelectedEastDowntownSecondSuit = DataVariables.EastSecondStrongestSuit
        DataVariables.SelectedEastDowntownThirdSuit = DataVariables.EastThirdStrongestSuit
        DataVariables.SelectedEastDowntownFourthSuit = DataVariables.EastWeakestSuit
    End Sub

End Module
