' Decides, for a hand other than the winning bidder in a trump contract, whether the card MyCard
' beats the card TheirCard in Suit. It also counts how many ranks between the two cards are not
' marked "P" in that suit's status array. The results go into Ans ("Y" when MyCard wins), the
' shared TheirCardBetter ("Y" when TheirCard wins) and the shared GapCount. No-trump play is
' handed to CheckGap and the winning bidder's own hand to CheckDeclarerGapWithJokers. Under
' PlayHandDirection "D" higher ranks win, with 1 above 13; under "U" lower ranks win; rank 0 beats
' any nonzero rank. Special rank pairs exit early; other pairs are reordered into
' TempMyCard/TempTheirCard, counted either by the suit's downward scan or by New_Logic under "U",
' and then ST_Done raises a GapCount of 0 to 1.
Partial Module SharedCodewithJokers

    ''' <summary>
    ''' MyCard and TheirCard are only read, never changed. Ans is the only argument written, and on
    ''' some paths it is only ever set to "Y", so a value passed in can survive the call.
    ''' </summary>
    Public Sub CheckGapCountWithJokers(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, ByRef TheirCard As Integer, ByRef Ans As String)

        Dim I As Integer, TempMyCard As Integer, TempTheirCard As Integer

        ' A TheirCard of -1 is checked before every other rule and counts as a win for this hand
        ' with a gap of 1.
        If TheirCard = -1 Then
            '- May Not be possible
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If
        ' With no trump suit the joker rules below do not apply, so CheckGap alone sets Ans and
        ' the shared results.
        If PlayTrumpSuit = "N" Then
            CheckGap(Hand, Suit, MyCard, TheirCard, Ans)
            Exit Sub
        End If
        ' The winning bidder's own comparisons are handled by CheckDeclarerGapWithJokers, so
        ' everything below runs only for the other hands.
        If Hand = WinningBidder Then
            CheckDeclarerGapWithJokers(Hand, Suit, MyCard, TheirCard, Ans)
            Exit Sub
        End If
        ' When both ranks are 0, the small-joker flag of this hand decides: "Y" gives the trick to
        ' their card, anything else gives it to this hand. These exits leave GapCount at 0 because
        ' they bypass the floor at ST_Done. A Hand other than W, N or E falls through to the
        ' winning bidder's big-joker test below.
        If TheirCard = 0 And MyCard = 0 Then
            If Hand = "W" Then
                If WestSmallJoker = "Y" Then
                    TheirCardBetter = "Y"
                    Ans = ""
                    GapCount = 0
                    Exit Sub
                Else
                    TheirCardBetter = ""
                    Ans = "Y"
                    GapCount = 0
                    Exit Sub
                End If
            ElseIf Hand = "N" Then
                If NorthSmallJoker = "Y" Then
                    TheirCardBetter = "Y"
                    Ans = ""
                    GapCount = 0
                    Exit Sub
                Else
                    TheirCardBetter = ""
                    Ans = "Y"
                    GapCount = 0
                    Exit Sub
                End If
            ElseIf Hand = "E" Then
                If EastSmallJoker = "Y" Then
                    TheirCardBetter = "Y"
                    Ans = ""
                    GapCount = 0
                    Exit Sub
                Else
                    TheirCardBetter = ""
                    Ans = "Y"
                    GapCount = 0
                    Exit Sub
                End If
            End If
        End If
        ' These defaults assume their card is better and start the gap count at 0. Every later
        ' branch that decides otherwise overwrites them.
        TheirCardBetter = "Y"
        GapCount = 0
        ' This block is reached with both ranks 0 only for a hand other than W, N or E. Here the
        ' winning bidder's big-joker flag decides: "Y" gives this hand the win and "" gives it to
        ' theirs, each with a gap of 1. A bidder of "S", or a flag holding any other value,
        ' continues into the rules below with GapCount already 1.
        If MyCard = 0 Then

            If TheirCard = 0 Then
                GapCount = 1
                If WinningBidder = "E" And EastBigJoker = "Y" Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                ElseIf WinningBidder = "W" And WestBigJoker = "Y" Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                ElseIf WinningBidder = "N" And NorthBigJoker = "Y" Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                ElseIf WinningBidder = "E" And EastBigJoker = "" Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                ElseIf WinningBidder = "W" And WestBigJoker = "" Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                ElseIf WinningBidder = "N" And NorthBigJoker = "" Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    TempTheirCard = TheirCard
                    TempMyCard = MyCard
                    GoTo ST_Done
                End If
            End If
        End If
        ' A zero TheirCard beats any nonzero MyCard. The exit keeps GapCount at 0, with no floor
        ' applied.
        If TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            Exit Sub
        End If
        If MyCard = 1 Then
            If TheirCard = 0 Then
                GapCount = 1

                Ans = ""
                TheirCardBetter = "Y"
                GoTo ST_Done
            End If
        End If
        ' A MyCard of 0 beats a TheirCard of 1, the top card, with a gap of exactly one step.
        If TheirCard = 1 Then
            If MyCard = 0 Then
                GapCount = 1

                Ans = "Y"
                TheirCardBetter = ""
                GapCount = 1
                GoTo ST_Done
            End If
        End If
        ' Under "D" a 1 ranks above 13. Against 13 it wins by one step; against any other nonzero
        ' rank it still wins, and the gap is counted later by the suit loop's MyCard-is-1 branch.
        If PlayHandDirection = "D" Then
            If MyCard = 1 Then
                If TheirCard = 13 Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    GapCount = 1
                    GoTo ST_Done
                Else
                    If TheirCard <> 13 Then
                        TheirCardBetter = ""
                        Ans = "Y"
                    End If
                End If
            End If
        End If
        ' 13 against their 1 always loses. Outside "U" the gap is 1; under "U" it is counted below.
        If MyCard = 13 Then
            If TheirCard = 1 Then
                Ans = ""
                TheirCardBetter = "Y"
                If PlayHandDirection <> "U" Then
                    GapCount = 1
                    GoTo ST_Done
                End If
            End If
        End If
        ' Rank 0 beats any nonzero rank in either direction. The count for this case is still done
        ' further down.
        If MyCard = 0 And TheirCard <> 0 Then
            TheirCardBetter = ""
            Ans = "Y"
        End If
        ' Under "U" a 1 is the best rank. Against 2 the gap is one step; otherwise the code jumps
        ' straight to New_Logic with the pair unchanged, so MyCard 1 against TheirCard 6 checks
        ' ranks 1 to 5.
        If PlayHandDirection = "U" Then
            If MyCard = 1 Then
                If TheirCard = 2 Then
                    GapCount = 1
                    Ans = "Y"
                    TheirCardBetter = ""
                    GoTo ST_Done
                Else
                    Ans = "Y"
                    TheirCardBetter = ""
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    GoTo L1
                End If
            End If
        End If
        ' A 2 against a 1 loses by one step in either direction. TheirCardBetter keeps the "Y" set
        ' by the defaults above.
        If MyCard = 2 Then
            If TheirCard = 1 Then
                GapCount = 1
                Ans = ""
                GoTo ST_Done
            End If
        End If
        ' Both ranks are nonzero here and MyCard is the lower one. Under "D" the higher rank wins,
        ' so the pair is swapped and TempMyCard holds the higher rank the scan climbs to. Under
        ' "U" the lower rank wins, so the order is kept and this hand wins.
        If MyCard < TheirCard And MyCard <> 0 And TheirCard <> 0 Then
            If MyCard < TheirCard And MyCard <> 1 Then
                If PlayHandDirection = "D" Then
                    TheirCardBetter = "Y"
                    TempMyCard = TheirCard
                    TempTheirCard = MyCard
                    GoTo L1
                ElseIf PlayHandDirection = "U" Then
                    TheirCardBetter = ""
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    Ans = "Y"
                End If
            Else
                ' A MyCard of 1 outranks everything under "D", so the order is kept and Ans is "Y"
                ' even though MyCard is numerically lower.
                If PlayHandDirection = "D" Then
                    TheirCardBetter = ""
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    Ans = "Y"
                End If
                If PlayHandDirection = "U" Then
                    TheirCardBetter = "Y"
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    GoTo L1
                End If
            End If
        End If
        ' A MyCard of 1 skips the ordering below, because the suit loop has its own branch that
        ' counts down from 13 to TheirCard.
        If MyCard = 1 And TheirCard <> 0 Then
            GoTo L1
        End If
        ' When MyCard is higher, under "U" their card wins and the pair is swapped so TempMyCard
        ' holds the lower rank for New_Logic. Under "D" this hand wins unless TheirCard is 1,
        ' which outranks 13.
        If MyCard > TheirCard And MyCard <> 0 And TheirCard <> 0 Then
            If PlayHandDirection = "U" Then
                TheirCardBetter = "Y"
                TempMyCard = TheirCard
                TempTheirCard = MyCard
            Else
                If PlayHandDirection = "D" Then
                    TheirCardBetter = ""
                    TempMyCard = MyCard
                    TempTheirCard = TheirCard
                    Ans = "Y"
                    If TheirCard = 1 Then
                        TheirCardBetter = "Y"
                        Ans = ""
                    End If
                End If
            End If
        Else
            ' This branch covers MyCard being lower, or one of the ranks being 0. Under "D" it is
            ' reached mainly with MyCard 0, where it marks their card better; the check just after
            ' L1 reverses that.
            If PlayHandDirection = "U" Then
                TheirCardBetter = ""
                TempMyCard = MyCard
                TempTheirCard = TheirCard
                Ans = "Y"
            End If
            If PlayHandDirection = "D" Then
                TheirCardBetter = "Y"
                TempMyCard = MyCard
                TempTheirCard = TheirCard
            End If
        End If
' From here on, "U" counts upward from TempMyCard in New_Logic. Every other direction scans the
' suit status array starting one rank above TempTheirCard.
L1:
        ' This restores TheirCardBetter to "" for rank 0 against a nonzero rank, undoing the "Y"
        ' set by the "D" branch just above.
        If MyCard = 0 And TheirCard <> 0 Then
            TheirCardBetter = ""
        End If
        If PlayHandDirection = "U" Then
            GoTo New_Logic
        End If
        ' The general scan starts one rank above the lower card, so the lower card itself is never
        ' counted.
        I = TempTheirCard + 1
        ' The suits are tried in the order S, H, C, D. Any other suit value reaches ST_Done
        ' without counting, and the floor there reports a gap of 1.
        If Suit <> "S" Then GoTo ST_Hearts

' Each step of the scan re-enters at this label, so the special cases below are tested again on
' every pass. They depend only on the inputs and the reordered pair, which never change in the
' loop, so either the first pass takes one of them or none of them ever fires.
ST_SpadesLoop:
        ' For rank 0 against a nonzero card, the 0 card counts as one, plus each rank from 13 down
        ' to just above TheirCard that is not "P". For example, TheirCard 10 with 12 marked "P"
        ' checks 13, 12 and 11, giving 1 + 2 = 3.
        If MyCard = 0 And TheirCard <> 0 Then
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlaySpadesStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlaySpadesStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        ' When MyCard is 1, the top rank under "D", the count covers ranks from 13 down to just
        ' above TheirCard. TheirCard 10 checks 13, 12 and 11. Exit Sub here bypasses ST_Done, so
        ' GapCount ends at 0 if every checked rank is "P".
        If MyCard = 1 Then
            I = 13
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlaySpadesStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        ' When TheirCard is 1, the count mirrors the MyCard case: ranks from 13 down to just above
        ' MyCard. MyCard 9 checks 13, 12, 11 and 10, and Ans stays "" when more than one of them
        ' is unplayed.
        If TheirCard = 1 Then
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlaySpadesStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        ' This repeats the count from 13 downward using the reordered pair, for the case where
        ' TempMyCard is 1.
        If TempMyCard = 1 Then
            I = 13
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlaySpadesStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        ' Adjacent ranks, such as 9 over 8, always give a gap of 1, and Ans follows TheirCardBetter.
        If TempMyCard - TempTheirCard = 1 Then
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If
        If PlaySpadesStatus(I) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        ' Ans is only ever set to "Y" at this point. When their card is better, Ans keeps whatever
        ' value was passed in, as in the 5-against-9 example.
        If I = TempMyCard Then
            If TheirCardBetter = "" Then
                Ans = "Y"
            End If
            GoTo ST_Done
        End If
        ' After 13 the index restarts at 0, so a TempMyCard below TempTheirCard is reached by
        ' wrapping round.
        I = I + 1
        If I < 14 Then
            GoTo ST_SpadesLoop
        End If
        I = 0
        GoTo ST_SpadesLoop

' The hearts scan repeats the spades logic exactly, reading PlayHeartsStatus.
ST_Hearts:
        If Suit <> "H" Then GoTo ST_Cards
ST_HeartsLoop:
        If MyCard = 0 And TheirCard <> 0 Then
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If MyCard = 1 Then
            I = 13
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 1 Then
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard = 1 Then
            I = 13
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard - TempTheirCard = 1 Then
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If
        If PlayHeartsStatus(I) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        If I = TempMyCard Then
            If TheirCardBetter = "" Then
                Ans = "Y"
            End If
            GoTo ST_Done
        End If
        I = I + 1
        If I < 14 Then
            GoTo ST_HeartsLoop
        End If
        I = 0
        GoTo ST_HeartsLoop

' The clubs scan repeats the spades logic, reading PlayClubsStatus.
ST_Cards:
        If Suit <> "C" Then GoTo ST_Diamonds
ST_CardsLoop:
        If MyCard = 0 And TheirCard <> 0 Then
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayClubsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayClubsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If MyCard = 1 Then
            I = 13
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayClubsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 1 Then
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayClubsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard = 1 Then
            I = 13
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayClubsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard - TempTheirCard = 1 Then
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If
        If PlayClubsStatus(I) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        If I = TempMyCard Then
            If TheirCardBetter = "" Then
                Ans = "Y"
            End If
            GoTo ST_Done
        End If
        I = I + 1
        If I < 14 Then
            GoTo ST_CardsLoop
        End If
        I = 0
        GoTo ST_CardsLoop

' The diamonds scan repeats the spades logic, reading PlayDiamondsStatus. A suit matching none of
' the four letters ends at ST_Done.
ST_Diamonds:
        If Suit <> "D" Then GoTo ST_Done
ST_DiamondsLoop:
        If MyCard = 0 And TheirCard <> 0 Then
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 0 And MyCard <> 0 Then
            Ans = ""
            TheirCardBetter = "Y"
            If MyCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If MyCard = 1 Then
            I = 13
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TheirCard = 1 Then
            I = 13
            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = ""
                End If
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = MyCard Then
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard = 1 Then
            I = 13
            If TempTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(I) <> "P" Then
                    GapCount = GapCount + 1
                End If
                I = I - 1
                If I = TempTheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        End If
        If TempMyCard - TempTheirCard = 1 Then
            GapCount = 1
            If TheirCardBetter = "" Then
                Ans = "Y"
            Else
                Ans = ""
            End If
            Exit Sub
        End If
        If PlayDiamondsStatus(I) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        If I = TempMyCard Then
            If TheirCardBetter = "" Then
                Ans = "Y"
            End If
            GoTo ST_Done
        End If
        I = I + 1
        If I < 14 Then
            GoTo ST_DiamondsLoop
        End If
        I = 0
        GoTo ST_DiamondsLoop

        '''''''''''''''' New Logic '''''''''''''''''
New_Logic:
        ' Under "U", TempMyCard holds the lower rank and TempTheirCard the higher. Neighbouring
        ' ranks go straight to ST_Done, where a GapCount of 0 becomes 1.
        If TempMyCard + 1 = TempTheirCard Then
            GoTo ST_Done
        End If
        ' The count starts at the lower rank itself. Rank 0 starts at 1 instead, so MyCard 0
        ' against TheirCard 5 under "U" checks ranks 1 to 4.
        I = TempMyCard
        If I = 0 Then

            I = I + 1
        End If
        ' MaxI is an exclusive bound, so the higher rank's own status is never counted.
        Dim MaxI As Integer

        MaxI = TempTheirCard

        ' New_Logic tests only S, H and C. Any other suit value, not only "D", is counted against
        ' PlayDiamondsStatus.
        If Suit <> "S" Then GoTo NL_Hearts
ST_Spades1:
        ' The status is read before the bound is tested, so at least one rank is checked. For
        ' example, "U" with MyCard 3 and TheirCard 8 checks ranks 3 to 7; with 5 marked "P" the
        ' gap is 4. The same holds for MyCard 13 against TheirCard 1, which checks ranks 1 to 12.
        If PlaySpadesStatus(I) = "P" Then
        Else

            GapCount = GapCount + 1
        End If
        I = I + 1
        If I < MaxI Then
            GoTo ST_Spades1
        End If
        ' Each suit's count in New_Logic goes to ST_Done afterwards, so the floor there applies.
        GoTo ST_Done
NL_Hearts:
        If Suit <> "H" Then GoTo NL_Cards
ST_Hearts1:
        If PlayHeartsStatus(I) = "P" Then
        Else

            GapCount = GapCount + 1
        End If
        I = I + 1
        If I < MaxI Then
            GoTo ST_Hearts1
        End If
        GoTo ST_Done
NL_Cards:
        If Suit <> "C" Then GoTo ST_Diamonds1
ST_Cards1:
        If PlayClubsStatus(I) = "P" Then
        Else

            GapCount = GapCount + 1
        End If
        I = I + 1
        If I < MaxI Then
            GoTo ST_Cards1
        End If
        GoTo ST_Done
ST_Diamonds1:

        If PlayDiamondsStatus(I) = "P" Then
        Else

            GapCount = GapCount + 1
        End If
        I = I + 1
        If I < MaxI Then
            GoTo ST_Diamonds1
        End If

        '============================================================
ST_Done:
        ' Every path through ST_Done reports a gap of at least 1. Paths that leave through Exit
        ' Sub keep their own count, which can be 0.
        If GapCount = 0 Then
            GapCount = 1
        End If
    End Sub
End Module
