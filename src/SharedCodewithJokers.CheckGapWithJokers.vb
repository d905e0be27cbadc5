Partial Module SharedCodewithJokers

    ''' <summary>
    ''' Cards are coded -1 for no card, 0 for a joker and 1 to 13 for ranks. Results go out through
    ''' Ans ("Y" or ""), the shared GapCount and TheirCardBetter ("Y" or ""). Ans is never cleared
    ''' on entry, so a path that does not assign it returns the caller's value, as the MyCard = -1
    ''' case does. Of the ByRef parameters, only Ans is written.
    ''' </summary>
    Public Sub CheckGapWithJokers(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, ByRef TheirCard As Integer, ByRef Ans As String)
        '===========================================================================
        '===========================================================================
        '05/11/2012 Including Gaps with Jokers: e.g., PG-Gap, PG-..J.0K.....PG
        '===========================================================================
        '===========================================================================
        Dim BetterCard As Integer
        Dim StartGapSearch As Integer
        Dim EndGapSearch As Integer
        Dim StopGapSearch As Integer

        ' With no opposing card, our side wins with a gap of one. TheirCardBetter is not written,
        ' so it keeps its earlier value.
        If TheirCard = -1 Then
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If

        ' With no card of ours, their side is better. GapCount 0 is returned as is, and Ans is not
        ' written.
        If MyCard = -1 Then
            TheirCardBetter = "Y"
            GapCount = 0
            Exit Sub
        End If
        ' No-trump play is handled wholly by CheckGap, and the declarer's own hand in a trump
        ' contract by CheckDeclarerGapWithJokers. Everything below deals only with the other three
        ' hands in a trump contract.
        If PlayTrumpSuit = "N" Then
            CheckGap(Hand, Suit, MyCard, TheirCard, Ans)
            Exit Sub
        Else  '** PlayTrumpSuit is de Deaclrer??
            If Hand = WinningBidder Then
                CheckDeclarerGapWithJokers(Hand, Suit, MyCard, TheirCard, Ans)
                Exit Sub
            End If
        End If

        'Checking with Jokers
        'There's a Card and I have a Joker!
        TheirCardBetter = "Y"
        ' These are provisional defaults; the simple cases below overwrite them.
        GapCount = 0

        '=====================================================================

        'Checking the simple cases first
        '===================================
        If MyCard = 0 Then
            ' Both hands hold a joker. A hand sitting opposite the bidder (N with S, E with W)
            ' leaves at once through Exit Sub, skipping the ExitSub floor and leaving Ans as
            ' passed in.
            If TheirCard = 0 Then
                '** There's also a gap if both Jokers are on play.
                '** We tentatively declare it a gap, unless we are the bidder!!
                GapCount = 1
                If WinningBidder = "S" And Hand = "N" Then
                    '** Gap is 0 in this case!!
                    Exit Sub
                Else
                    If WinningBidder = "N" And Hand = "S" Then
                        '** Gap is 0 in this case!!
                        Exit Sub
                    Else
                        If WinningBidder = "E" And Hand = "W" Then
                            '** Gap is 0 in this case!!
                            Exit Sub
                        Else
                            If WinningBidder = "W" And Hand = "E" Then
                                '** Gap is 0 in this case!!
                                Exit Sub
                            Else  '** In this case I'm the bidder.
                                ' Here Hand is neither the bidder, since that hand was routed out
                                ' at the top, nor the bidder's partner. Whether the bidder holds
                                ' the big joker decides which side is better. A flag other than "Y"
                                ' or "" matches none of these tests and falls through to the shared
                                ' settings below, which set Ans to "Y".
                                If WinningBidder = "E" And EastBigJoker = "Y" Then
                                    '** East Hand has the JOKER
                                    Ans = "Y"
                                    TheirCardBetter = ""
                                    StartGapSearch = TheirCard
                                    BetterCard = MyCard
                                    GoTo ExitSub
                                Else
                                    If WinningBidder = "W" And WestBigJoker = "Y" Then
                                        '** West Hand has the JOKER
                                        Ans = "Y"
                                        TheirCardBetter = ""
                                        StartGapSearch = TheirCard
                                        BetterCard = MyCard
                                        GoTo ExitSub
                                    Else
                                        If WinningBidder = "N" And NorthBigJoker = "Y" Or WinningBidder = "S" And SouthBigJoker = "Y" Then
                                            '** North or South Hand has the JOKER
                                            Ans = "Y"
                                            TheirCardBetter = ""
                                            StartGapSearch = TheirCard
                                            BetterCard = MyCard
                                            GoTo ExitSub
                                        Else
                                            If WinningBidder = "E" And EastBigJoker = "" Then
                                                '** East Hand Does Not have the JOKER???
                                                Ans = ""
                                                TheirCardBetter = "Y"
                                                StartGapSearch = TheirCard
                                                BetterCard = MyCard
                                                GoTo ExitSub
                                            Else
                                                If WinningBidder = "W" And WestBigJoker = "" Then
                                                    '** West Hand Does Not have the JOKER???
                                                    Ans = ""
                                                    TheirCardBetter = "Y"
                                                    StartGapSearch = TheirCard
                                                    BetterCard = MyCard
                                                    GoTo ExitSub
                                                Else
                                                    If WinningBidder = "N" And NorthBigJoker = "" Or WinningBidder = "S" And SouthBigJoker = "" Then
                                                        '** North or South Hand Does Not have the JOKER???
                                                        Ans = ""
                                                        TheirCardBetter = "Y"
                                                        StartGapSearch = TheirCard
                                                        BetterCard = MyCard
                                                        GoTo ExitSub
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Only N, E and W are tested.
            If TheirCard = 1 Then '** There's a Gap between our Small Trump Cert and their Jokers, only if Bidder is the only Hand with BH and SH Joker
                If Hand = "N" And NorthBigJoker = "Y" And DeclarerSmallJoker = "Y" Then GapCount = 1
                If Hand = "E" And EastBigJoker = "Y" And DeclarerSmallJoker = "Y" Then GapCount = 1
                If Hand = "W" And WestBigJoker = "Y" And DeclarerSmallJoker = "Y" Then GapCount = 1
            End If
            ' Any MyCard = 0 case not yet left marks our side as better.
            Ans = "Y"
            TheirCardBetter = ""
        End If

        ' MyCard 1 against a joker means their side is better with a gap of one. Against a card
        ' above 1, both outputs are cleared as a provisional state for the steps below.
        If MyCard = 1 Then  '** In this case, we should consider gap between their card and my Side Jokers
            If TheirCard = 0 Then
                GapCount = 1
                Ans = ""
                TheirCardBetter = "Y"
                GoTo ExitSub
            Else
                If TheirCard > 1 Then
                    Ans = ""
                    TheirCardBetter = ""
                End If
            End If
        End If

        ' Their card 1 against our joker means our side is better with a gap of one. In direction
        ' D, with our card above 1, their side is provisionally better.
        If TheirCard = 1 Then  '** In this case, we should consider gap between their Side Joker and  my card
            If MyCard = 0 Then
                GapCount = 1
                Ans = "Y"
                TheirCardBetter = ""
                GapCount = 1
                GoTo ExitSub
            Else
                If MyCard > 1 And PlayHandDirection = "D" Then
                    '** There's a teoretical gap, unless we choose it to be an ace Mugger. Only if  he plays up we should declare a gap 
                    Ans = ""
                    TheirCardBetter = "Y"
                End If
            End If
        End If

        ' In direction D only, our 1 against their 13 is a gap of one in our favour.
        If PlayHandDirection = "D" Then  'Only in this direction I can have an Ace Mugger
            If MyCard = 1 Then  '** In this case, we should consider gap between their ACE and my King
                If TheirCard = 13 Then
                    Ans = "Y"
                    TheirCardBetter = ""
                    GapCount = 1
                    GoTo ExitSub
                End If
            End If
        End If

        ' Our 13 against their 1 is in their favour. Outside "U" the gap is one; under "U" it is
        ' counted below.
        If MyCard = 13 Then  '** In this case, we should da gap check without a Joker! 1-13
            If TheirCard = 1 Then
                Ans = ""
                TheirCardBetter = "Y"
                If PlayHandDirection <> "U" Then
                    GapCount = 1
                    GoTo ExitSub
                End If
            End If
        End If

        ' TheirCard 1 has already left and -1 returned at the top, so TheirCard is above 1 here
        ' and GapCount starts at 1. It drops to 0 when Hand holds the big joker, the declarer
        ' holds the small one and Hand does not. Only N, E and W are tested.
        If MyCard = 0 And TheirCard <> 0 Then  'This means we have a Joker, but not them
            TheirCardBetter = ""
            Ans = "Y"
            If TheirCard > 1 Then
                GapCount = 1 'This means we Declare a Gap between them and the Joker
            End If
            If Hand = "N" And NorthBigJoker = "Y" And DeclarerSmallJoker = "Y" And NorthSmallJoker = "" Then
                GapCount = GapCount - 1  '** This means we have a Big Joker and they must have the Small Joker, 
            End If
            If Hand = "E" And EastBigJoker = "Y" And DeclarerSmallJoker = "Y" And EastSmallJoker = "" Then
                GapCount = GapCount - 1  '** This means we have a Big Joker and they must have the Small Joker, 
            End If
            If Hand = "W" And WestBigJoker = "Y" And DeclarerSmallJoker = "Y" And WestSmallJoker = "" Then
                GapCount = GapCount - 1  '** This means we have a Big Joker and they must have the Small Joker, 
            End If
            BetterCard = MyCard
            StartGapSearch = TheirCard
        Else
            ' Direction D with their card 1 and ours above it: their 1 becomes the end of the
            ' sweep and our card the start.
            If TheirCard = 1 And MyCard > 1 And PlayHandDirection = "D" Then
                '** There's a teoretical gap, unless we choose it to be an ace Mugger. Only if  he plays up we should declare a gap 
                BetterCard = TheirCard
                StartGapSearch = MyCard
            Else
                If PlayHandDirection = "U" Then
                    ' Only direction U. TheirCard 2 returns a gap of one with our side better. Any
                    ' other card sweeps with our card 1 as BetterCard, and in U Trying3 passes
                    ' straight on to Trying5.
                    If MyCard = 1 Then '** It is possible that we have the Jack and they the Ace 
                        '** Before analyzing other options we need to see is a possible tripples situation:
                        '** J0Q............AJ0K  or J0Q............AJ0K or J0Q.....0Q.....AJ0K are G3G!!!!
                        If TheirCard = 2 Then
                            GapCount = 1
                            Ans = "Y"
                            TheirCardBetter = ""
                            GoTo ExitSub
                        End If
                        Ans = "Y"
                        TheirCardBetter = ""
                        BetterCard = MyCard
                        StartGapSearch = TheirCard
                        GoTo Trying3
                    End If
                End If
                ' This is reached only in direction U, since D with TheirCard 1 and MyCard above 1
                ' is taken by the branch just above. TheirCardBetter keeps the "Y" set before the
                ' simple cases.
                If MyCard = 2 Then '** We need to consider the option that they have the ace and therefore we don't have a gap.
                    If TheirCard = 1 Then
                        GapCount = 1
                        Ans = ""
                        GoTo ExitSub
                    End If
                End If
                ' Both cards are from 1 to 13 and ours is lower. Direction D gives their side the
                ' better card and sweeps from ours up to theirs; U does the reverse. In U the
                ' values set here are set again the same way in the last else branch below before
                ' reaching Trying3.
                If MyCard < TheirCard And MyCard <> 0 And TheirCard <> 0 Then
                    If MyCard < TheirCard And MyCard <> 1 Then 'Normal Situation
                        If PlayHandDirection = "D" Then
                            TheirCardBetter = "Y"
                            BetterCard = TheirCard
                            StartGapSearch = MyCard
                            GoTo Trying3
                        Else
                            If PlayHandDirection = "U" Then
                                TheirCardBetter = ""
                                BetterCard = MyCard
                                StartGapSearch = TheirCard
                                Ans = "Y"
                            End If
                        End If
                    Else '** Special Ace Mugger Situations.
                        If PlayHandDirection = "D" Then
                            TheirCardBetter = ""
                            BetterCard = MyCard
                            StartGapSearch = TheirCard
                            Ans = "Y"
                        End If
                        If PlayHandDirection = "U" Then
                            TheirCardBetter = "Y"
                            BetterCard = MyCard
                            StartGapSearch = TheirCard
                            GoTo Trying3
                        End If
                    End If
                End If
                ' MyCard 1 always skips the comparisons below. In direction D its side was just
                ' marked better.
                If MyCard = 1 And TheirCard <> 0 Then GoTo Trying3
                If MyCard > TheirCard And MyCard <> 0 And TheirCard <> 0 Then
                    If PlayHandDirection = "U" Then
                        TheirCardBetter = "Y"
                        BetterCard = TheirCard
                        StartGapSearch = MyCard
                    Else
                        If PlayHandDirection = "D" Then
                            TheirCardBetter = ""
                            BetterCard = MyCard
                            StartGapSearch = TheirCard
                            Ans = "Y"
                        End If
                    End If
                Else
                    ' This branch also takes equal cards, and their joker (TheirCard 0) against
                    ' our card above 1.
                    If PlayHandDirection = "U" Then
                        If TheirCard = 0 Then
                            TheirCardBetter = "Y"
                            BetterCard = TheirCard
                            StartGapSearch = MyCard
                            Ans = ""
                        Else
                            TheirCardBetter = ""
                            BetterCard = MyCard
                            StartGapSearch = TheirCard
                            Ans = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        TheirCardBetter = "Y"
                        BetterCard = MyCard
                        StartGapSearch = TheirCard
                    Else
                        '** For ex. North&South Hookups!!!
                    End If
                End If
            End If
        End If


Trying3:
        If MyCard = 0 And TheirCard <> 0 Then TheirCardBetter = ""
        ' Direction U skips the per-suit downward sweeps and uses only the upward sweep at
        ' Trying5. Every other direction continues below.
        If PlayHandDirection = "U" Then
            GoTo Trying5
        End If
        ' This is the default start for the forward sweep; branches that sweep downward reset it
        ' to 13.
        EndGapSearch = StartGapSearch
        '===================================
        '===================================
        'Spade Suit Section
        '===================================
        '===================================
        If Suit <> "S" Then
            GoTo TryHearts
        End If
        ' We hold a joker and they hold a card. Ans becomes "Y" only when the total passes 1. With
        ' 1 carried in from the joker step, the increment alone does it. After the big-joker
        ' reduction to 0, at least one unplayed rank from 13 down is needed.
        If MyCard = 0 And TheirCard <> 0 Then 'This means we have a Joker, my pard has a card
            If TheirCard = 1 Then
                ' PlayTrumpSuit is never "N" here, because no-trump play returned at the top, so
                ' only the declarer's joker flags decide.
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            EndGapSearch = 13
            GapCount = GapCount + 1
            ' With TheirCard 13 there is no rank above it to sweep, so only the increment above
            ' counts.
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            ' This counts down from 13, adding one for each rank not marked "P", and stops on
            ' reaching TheirCard without checking it. The stopping card must lie below 13, or the
            ' index runs below 0. Example: TheirCard 10 with GapCount 1 on entry becomes 2 from
            ' the increment above; ranks 13, 12 and 11 are checked, and if only 12 is played,
            ' GapCount ends at 4 and Ans is "Y".
            Do
                If PlaySpadesStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                EndGapSearch = EndGapSearch - 1
                If EndGapSearch = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        Else
            ' Their joker outranks our card, so Ans stays "" on every exit of this branch and only
            ' GapCount varies.
            If TheirCard = 0 And MyCard <> 0 Then  'This means they have a Joker, my pard has a card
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
                EndGapSearch = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If PlaySpadesStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                    EndGapSearch = EndGapSearch - 1
                    If EndGapSearch = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            Else
                ' Our card 1: ranks from 13 down to just above TheirCard are counted.
                If MyCard = 1 Then '** There's a Gap for their card!!!
                    EndGapSearch = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                    Do
                        If PlaySpadesStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                        EndGapSearch = EndGapSearch - 1
                        If EndGapSearch = TheirCard Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    Loop
                Else
                    ' Their card 1: ranks from 13 down to just above MyCard are counted.
                    If TheirCard = 1 Then '** There's a Gap for my card!!!

                        EndGapSearch = 13
                        If MyCard = 13 Then
                            GapCount = GapCount + 1
                            If GapCount > 1 Then
                                Ans = ""
                            End If
                            Exit Sub
                        End If
                        Do
                            If PlaySpadesStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                            EndGapSearch = EndGapSearch - 1
                            If EndGapSearch = MyCard Then
                                If GapCount > 1 Then
                                    Ans = ""
                                End If
                                Exit Sub
                            End If
                        Loop
                    Else
                        If BetterCard = 1 Then
                            EndGapSearch = 13
                            If StartGapSearch = 13 Then
                                GapCount = GapCount + 1
                                If GapCount > 1 Then
                                    Ans = "Y"
                                End If
                                Exit Sub
                            End If
                            Do
                                If PlaySpadesStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                                EndGapSearch = EndGapSearch - 1
                                If EndGapSearch = StartGapSearch Then
                                    If GapCount > 1 Then
                                        Ans = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Loop
                        End If
                        ' Cards one rank apart leave no room between them, so the count is set to
                        ' exactly one, whatever was counted before, and Ans follows TheirCardBetter.
                        If BetterCard - StartGapSearch = 1 Then
                            GapCount = 1
                            If TheirCardBetter = "" Then
                                Ans = "Y"
                            Else
                                Ans = ""
                            End If
                            Exit Sub
                        End If


                        ' This counts from StartGapSearch up to and including BetterCard, adding
                        ' one for each rank not marked "P". Both end ranks are checked: for
                        ' StartGapSearch 5 and BetterCard 9, ranks 5 to 9 are looked at.
                        Do
                            If PlaySpadesStatus(EndGapSearch) = "P" Then
                            Else
                                GapCount = GapCount + 1
                            End If
                            If EndGapSearch = BetterCard Then
                                If TheirCardBetter = "" Then Ans = "Y"
                                Exit Sub
                            End If
                            EndGapSearch = EndGapSearch + 1
                            ' The sweep wraps from 13 to 0. So for StartGapSearch 12 and
                            ' BetterCard 2 it checks 12, 13, 0, 1 and 2. After the wrap the Loop
                            ' While test is always true, so the only way out is reaching
                            ' BetterCard, which must lie from 0 to 13.
                            If EndGapSearch = 14 Then EndGapSearch = 0
                        Loop While EndGapSearch < 14
                    End If
                End If
            End If
        End If
        Exit Sub

        '===================================
        '===================================
        'Hearts Suit Section
        '===================================
        '===================================
TryHearts:
        '
        If Suit <> "H" Then
            GoTo TryClubs
        End If
        ' This mirrors the Spades section using PlayHeartsStatus.
        If MyCard = 0 And TheirCard <> 0 Then 'This means we have a Joker, my pard has a card
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            EndGapSearch = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then
                    Ans = "Y"
                End If
                Exit Sub
            End If
            Do
                If PlayHeartsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                EndGapSearch = EndGapSearch - 1
                If EndGapSearch = TheirCard Then
                    If GapCount > 1 Then
                        Ans = "Y"
                    End If
                    Exit Sub
                End If
            Loop
        Else
            If TheirCard = 0 And MyCard <> 0 Then  'This means they have a Joker, my pard has a card
                Ans = ""
                TheirCardBetter = "Y"
                If MyCard = 1 Then
                    If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    Exit Sub
                End If
                EndGapSearch = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If PlayHeartsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                    EndGapSearch = EndGapSearch - 1
                    If EndGapSearch = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            Else
                If MyCard = 1 Then '** There's a Gap for their card!!!
                    EndGapSearch = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                    Do
                        If PlayHeartsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                        EndGapSearch = EndGapSearch - 1
                        If EndGapSearch = TheirCard Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    Loop
                Else
                    If TheirCard = 1 Then '** There's a Gap for my card!!!

                        EndGapSearch = 13
                        If MyCard = 13 Then
                            GapCount = GapCount + 1
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                        Do
                            If PlayHeartsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                            EndGapSearch = EndGapSearch - 1
                            If EndGapSearch = MyCard Then
                                If GapCount > 1 Then
                                    Ans = ""
                                End If
                                Exit Sub
                            End If
                        Loop
                    Else
                        If BetterCard = 1 Then
                            EndGapSearch = 13
                            GapCount = GapCount + 1
                            If StartGapSearch = 13 Then
                                If BetterCard = 1 Then
                                    If GapCount > 1 Then Ans = "Y"
                                    Exit Sub
                                End If
                                Do
                                    If PlayHeartsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                                    EndGapSearch = EndGapSearch - 1
                                    If EndGapSearch = StartGapSearch Then
                                        If GapCount > 1 Then Ans = "Y"
                                        Exit Sub
                                    End If
                                Loop
                            End If
                        End If
                        If BetterCard - StartGapSearch = 1 Then
                            GapCount = 1
                            If TheirCardBetter = "" Then
                                Ans = "Y"
                            Else
                                Ans = ""
                            End If
                            Exit Sub
                        End If


                        Do
                            If PlayHeartsStatus(EndGapSearch) = "P" Then
                            Else
                                GapCount = GapCount + 1
                            End If
                            If EndGapSearch = BetterCard Then
                                If TheirCardBetter = "" Then Ans = "Y"
                                Exit Sub
                            End If
                            EndGapSearch = EndGapSearch + 1
                            If EndGapSearch = 14 Then EndGapSearch = 0
                        Loop While EndGapSearch < 14

                    End If
                End If
            End If
        End If
        Exit Sub

        '===================================
        '===================================
        'Clubs Suit Section
        '===================================
        '===================================
TryClubs:
        '
        If Suit <> "C" Then
            GoTo TryDiamonds
        End If
        ' This mirrors the Spades section using PlayClubsStatus.
        If MyCard = 0 And TheirCard <> 0 Then 'This means we have a Joker, my pard has a card
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            EndGapSearch = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If
            Do
                If PlayClubsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                EndGapSearch = EndGapSearch - 1
                If EndGapSearch = TheirCard Then
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                End If
            Loop
        Else
            If TheirCard = 0 And MyCard <> 0 Then  'This means they have a Joker, my pard has a card
                Ans = ""
                TheirCardBetter = "Y"
                If MyCard = 1 Then
                    If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    Exit Sub
                End If
                EndGapSearch = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If PlayClubsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                    EndGapSearch = EndGapSearch - 1
                    If EndGapSearch = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            Else
                If MyCard = 1 Then '** There's a Gap for their card!!!
                    EndGapSearch = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                    Do
                        If PlayClubsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                        EndGapSearch = EndGapSearch - 1
                        If EndGapSearch = TheirCard Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    Loop
                Else
                    If TheirCard = 1 Then '** There's a Gap for my card!!!

                        EndGapSearch = 13
                        If MyCard = 13 Then
                            GapCount = GapCount + 1
                            If GapCount > 1 Then
                                Ans = ""
                            End If
                            Exit Sub
                        End If
                        Do
                            If PlayClubsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                            EndGapSearch = EndGapSearch - 1
                            If EndGapSearch = MyCard Then
                                If GapCount > 1 Then
                                    Ans = ""
                                End If
                                Exit Sub
                            End If
                        Loop
                    Else
                        If BetterCard = 1 Then
                            EndGapSearch = 13
                            If StartGapSearch = 13 Then
                                GapCount = GapCount + 1
                                If GapCount > 1 Then
                                    Ans = "Y"
                                End If
                                Exit Sub
                            End If
                            Do
                                If PlayClubsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                                EndGapSearch = EndGapSearch - 1
                                If EndGapSearch = StartGapSearch Then
                                    If GapCount > 1 Then
                                        Ans = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Loop
                        End If
                        If BetterCard - StartGapSearch = 1 Then
                            GapCount = 1
                            If TheirCardBetter = "" Then
                                Ans = "Y"
                            Else
                                Ans = ""
                            End If
                            Exit Sub
                        End If

                        Do
                            If PlayClubsStatus(EndGapSearch) = "P" Then
                            Else
                                GapCount = GapCount + 1
                            End If
                            If EndGapSearch = BetterCard Then
                                If TheirCardBetter = "" Then Ans = "Y"
                                Exit Sub
                            End If
                            EndGapSearch = EndGapSearch + 1
                            If EndGapSearch = 14 Then EndGapSearch = 0
                        Loop While EndGapSearch < 14
                    End If
                End If
            End If
        End If
        Exit Sub

        '===================================
        '===================================
        'Diamonds Suit Section
        '===================================
        '===================================
TryDiamonds:
        '
        If Suit <> "D" Then
            ' A suit other than S, H, C or D sweeps nothing and goes straight to the floor at
            ' ExitSub.
            GoTo ExitSub
        End If
        ' This mirrors the Spades section using PlayDiamondsStatus.
        If MyCard = 0 And TheirCard <> 0 Then 'This means we have a Joker, my pard has a card
            If TheirCard = 1 Then
                If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then
                    GapCount = GapCount + 1
                End If
                Exit Sub
            End If
            EndGapSearch = 13
            GapCount = GapCount + 1
            If TheirCard = 13 Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If
            Do
                If PlayDiamondsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                EndGapSearch = EndGapSearch - 1
                If EndGapSearch = TheirCard Then
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                End If
            Loop
        Else
            If TheirCard = 0 And MyCard <> 0 Then  'This means they have a Joker, my pard has a card
                Ans = ""
                TheirCardBetter = "Y"
                If MyCard = 1 Then
                    If DeclarerBigJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    If DeclarerSmallJoker = "Y" And PlayTrumpSuit <> "N" Then GapCount = GapCount + 1
                    Exit Sub
                End If
                EndGapSearch = 13
                If MyCard = 13 Then
                    GapCount = GapCount + 1
                    If GapCount > 1 Then
                        Ans = ""
                    End If
                    Exit Sub
                End If
                Do
                    If PlayDiamondsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                    EndGapSearch = EndGapSearch - 1
                    If EndGapSearch = MyCard Then
                        If GapCount > 1 Then
                            Ans = ""
                        End If
                        Exit Sub
                    End If
                Loop
            Else
                If MyCard = 1 Then '** There's a Gap for their card!!!
                    EndGapSearch = 13
                    If TheirCard = 13 Then
                        GapCount = GapCount + 1
                        If GapCount > 1 Then
                            Ans = "Y"
                        End If
                        Exit Sub
                    End If
                    Do
                        If PlayDiamondsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                        EndGapSearch = EndGapSearch - 1
                        If EndGapSearch = TheirCard Then
                            If GapCount > 1 Then
                                Ans = "Y"
                            End If
                            Exit Sub
                        End If
                    Loop
                Else
                    If TheirCard = 1 Then
                        '** There's a Gap for my card
                        EndGapSearch = 13
                        If MyCard = 13 Then
                            GapCount = GapCount + 1
                            If GapCount > 1 Then
                                Ans = ""
                            End If
                            Exit Sub
                        End If
                        Do
                            If PlayDiamondsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                            EndGapSearch = EndGapSearch - 1
                            If EndGapSearch = MyCard Then
                                If GapCount > 1 Then
                                    Ans = ""
                                End If
                                Exit Sub
                            End If
                        Loop
                    Else
                        If BetterCard = 1 Then
                            EndGapSearch = 13
                            If StartGapSearch = 13 Then
                                GapCount = GapCount + 1
                                If GapCount > 1 Then
                                    Ans = "Y"
                                End If
                                Exit Sub
                            End If
                            Do
                                If PlayDiamondsStatus(EndGapSearch) <> "P" Then GapCount = GapCount + 1
                                EndGapSearch = EndGapSearch - 1
                                If EndGapSearch = StartGapSearch Then
                                    If GapCount > 1 Then
                                        Ans = "Y"
                                    End If
                                    Exit Sub
                                End If
                            Loop
                        End If


                        If BetterCard - StartGapSearch = 1 Then
                            GapCount = 1
                            If TheirCardBetter = "" Then
                                Ans = "Y"
                            Else
                                Ans = ""
                            End If
                            Exit Sub
                        End If
                        Do
                            If PlayDiamondsStatus(EndGapSearch) = "P" Then
                            Else
                                GapCount = GapCount + 1
                            End If
                            If EndGapSearch = BetterCard Then
                                If TheirCardBetter = "" Then Ans = "Y"
                                Exit Sub

                            End If
                            EndGapSearch = EndGapSearch + 1
                            If EndGapSearch = 14 Then EndGapSearch = 0
                        Loop While EndGapSearch < 14
                    End If
                End If
            End If
        End If

Trying5:
        '===================================
        '===================================
        'Adding the Case of Jokers X Joker
        '===================================
        '===================================
        If BetterCard + 1 = StartGapSearch Then GoTo ExitSub
        '===================================
        '===================================
        'Both Hands have cards in this Suit
        '===================================
        '===================================

        EndGapSearch = BetterCard
        ' Value 0 is the joker, so the sweep then starts at rank 1. For two distinct cards from 1
        ' to 13, the U branches above leave the lower card in BetterCard and the higher in
        ' StartGapSearch. For example, 3 and 7 check ranks 3, 4, 5 and 6, adding one for each rank
        ' not marked "P".
        If EndGapSearch = 0 Then EndGapSearch = EndGapSearch + 1
        StopGapSearch = StartGapSearch
        '===================================
        '===================================
        'Spadess Suit Section with Jokers in play
        '===================================
        '===================================
        If Suit <> "S" Then
            GoTo TryVHeartsWithJokers
        End If
TryS: 'This is the No-Corner-Addition calculation
        If PlaySpadesStatus(EndGapSearch) = "P" Then
        Else
            GapCount = GapCount + 1  'Checking Gap for the True G2G Case only
        End If
        EndGapSearch = EndGapSearch + 1
        ' The test comes after the first step, so at least one rank is always checked, even when
        ' BetterCard is not below StartGapSearch.
        If EndGapSearch < StopGapSearch Then GoTo TryS
        GoTo ExitSub

        '===================================
        '===================================
        'Hearts Suit Section
        '===================================
        '===================================
TryVHeartsWithJokers:
        If Suit <> "H" Then
            GoTo TryVCubsWithJokers
        End If

TryH: 'This is the No-Corner-Addition calculation
        If PlayHeartsStatus(EndGapSearch) = "P" Then
        Else
            GapCount = GapCount + 1  'Checking Gap for the True G2G Case only
        End If
        EndGapSearch = EndGapSearch + 1
        If EndGapSearch < StopGapSearch Then GoTo TryH
        GoTo ExitSub

        '===================================
        '===================================
        'Clubs Suit Section
        '===================================
        '===================================
TryVCubsWithJokers:
        ' Any suit other than S, H or C ends up in the Diamonds sweep, because no check for D is
        ' made there.
        If Suit <> "C" Then
            GoTo TryVDiamondsWithJokers
        End If
TryC: 'This is the No-Corner-Addition calculation
        If PlayClubsStatus(EndGapSearch) = "P" Then
        Else
            GapCount = GapCount + 1  'Checking Gap for the True G2G Case only
        End If
        EndGapSearch = EndGapSearch + 1
        If EndGapSearch < StopGapSearch Then GoTo TryC
        GoTo ExitSub

        '===================================
        '===================================
        'Diamonds Suit Section
        '===================================
        '===================================
TryVDiamondsWithJokers:
TryD: 'This is the No-Corner-Addition calculation
        If PlayDiamondsStatus(EndGapSearch) = "P" Then
        Else
            GapCount = GapCount + 1  'Checking Gap for the True G2G Case only
        End If
        EndGapSearch = EndGapSearch + 1
        If EndGapSearch < StopGapSearch Then GoTo TryD

ExitSub:
        ' Only paths that reach this label get the floor of one. Every direct Exit Sub returns
        ' GapCount as it stands, which is how the MyCard = -1 case can return 0.
        If GapCount = 0 Then GapCount = 1
End Sub

End Module
