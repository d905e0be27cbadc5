' Decides which seat wins the current trick when a trump suit is set, and updates shared module
' state about discards, trumping and the declarer's play. The big joker ranks highest, then the
' small joker, then the trump ace, then other cards. When PlayTrumpSuit is "N" the decision is
' handed to DetermineWhoIsWinnningTheHand instead. Otherwise the leader's card seeds the winner, a
' top-trump search runs, and the seats are processed in the fixed order S, W, N, E, after which a
' closing cascade lets the joker and ace markers override the result. Two final passes record how
' the declarer and the other seats followed suit.
Partial Module SharedCodewithJokers

    ''' <summary>
    ''' Takes no arguments and returns nothing. It reads the four seats' CardSuitPlayed and
    ''' CardValuePlayed globals, together with PlayLead, LeadCardSuitPlayed, PlayTrumpSuit,
    ''' PlayHandDirection and WinningBidder. It writes WinningHand, WinningCardValue, WasTrumped,
    ''' WinningTrumpBy, LastTrumpWinnerWas and many per-seat flags. An empty suit string marks a
    ''' seat with no card yet, and that seat's classification block is then skipped. A joker is a
    ''' trump-suit card with value 0, told apart by the seat's PlayedBigJoker or PlayedSmallJoker
    ''' flag. Value 1 is handled as the ace.
    ''' </summary>
    Sub DetermineWhoIsWinnningTheHandWithJokers()
        ' The "N" branch only delegates, but control still falls through to SkipToDeclarerChecks
        ' at the end of the If. The declarer-follow passes are then switched off by their
        ' PlayTrumpSuit <> "N" guard. The boss-winner passes at the bottom have no such guard, so
        ' they still run against the current WinningHand.
        If PlayTrumpSuit = "N" Then
            DetermineWhoIsWinnningTheHand()
        Else
            ' WinningValue is a local that is replaced by the leader's card just below. If
            ' PlayLead names none of S, W, N, E, it stays -1 and WinningHand stays empty. Under
            ' "D", the first follower of the lead suit then wins with any value above -1. Under
            ' any other direction no value is below -1, so no follower takes over.
            Dim WinningSuit As String = ""
            Dim WinningValue As Integer = -1
            ' These per-trick outputs and each seat's CardIsADiscard/DiscardSuit pair live at
            ' module level, so they are cleared here or they would still hold the previous trick's
            ' result. This routine never clears the cumulative flags (HasDiscardedOn...,
            ' OutOfTrump, FirstThrowaway..., PlayedTrump) or the PlayTrump...PlayedThisRound
            ' markers.
            WinningHand = ""
            WasTrumped = ""
            SouthCardIsADiscard = ""
            SouthDiscardSuit = ""
            EastCardIsADiscard = ""
            EastDiscardSuit = ""
            NorthCardIsADiscard = ""
            NorthDiscardSuit = ""
            WestCardIsADiscard = ""
            WestDiscardSuit = ""
            WinningTrumpBy = ""
            ' WinningCardValue is reassigned on every path through this branch once the seats have
            ' been processed. TrumpCardValue keeps the -1 set here, because nothing later in this
            ' routine writes it.
            TrumpCardValue = -1
            WinningCardValue = -1
            ' TrumpOutOfLead becomes "Y" only when the top-trump search finds a flagged joker or a
            ' trump ace. Each seat block then stops after its discard bookkeeping and before any
            ' trump or follow-suit comparison, so no later seat can displace that card.
            Dim TrumpOutOfLead As String = ""
            ' Only the branch for the seat named in PlayLead runs. It makes the leader's card the
            ' starting winner, which followers must beat in the comparisons below.
            If PlayLead = "S" Then
                WinningValue = SouthCardValuePlayed
                WinningSuit = SouthCardSuitPlayed
                WinningHand = "S"
                'Begin determining if the lead is anything other than a trump and who led it for contract bid
                If WinningBidder = "S" And WinningSuit <> PlayTrumpSuit And DeclarerLeadOtherThanTrump = "" Then
                    ' DeclarerLeadOtherThanTrump is latched once: the = "" test keeps later
                    ' non-trump leads by the declarer from overwriting it.
                    ' DeclarerLeadOtherThanTrumpThisRound therefore keeps the PlayRound of the
                    ' first such lead. This routine never clears the latch, and the same rule
                    ' repeats for the other three leaders.
                    DeclarerLeadOtherThanTrump = "Y"
                    DeclarerLeadOtherThanTrumpThisRound = PlayRound
                End If
                'End determining if the lead is anything other than a trump and who led it for contract bid
            ElseIf PlayLead = "W" Then
                WinningValue = WestCardValuePlayed
                WinningSuit = WestCardSuitPlayed
                WinningHand = "W"
                'Begin determining if the lead is anything other than a trump and who led it for contract bid
                If WinningBidder = "W" And WinningSuit <> PlayTrumpSuit And DeclarerLeadOtherThanTrump = "" Then
                    DeclarerLeadOtherThanTrump = "Y"
                    DeclarerLeadOtherThanTrumpThisRound = PlayRound
                End If
                'End determining if the lead is anything other than a trump and who led it for contract bid
            ElseIf PlayLead = "N" Then
                WinningValue = NorthCardValuePlayed
                WinningSuit = NorthCardSuitPlayed
                WinningHand = "N"
                'Begin determining if the lead is anything other than a trump and who led it for contract bid
                If WinningBidder = "N" And WinningSuit <> PlayTrumpSuit And DeclarerLeadOtherThanTrump = "" Then
                    DeclarerLeadOtherThanTrump = "Y"
                    DeclarerLeadOtherThanTrumpThisRound = PlayRound
                End If
                'End determining if the lead is anything other than a trump and who led it for contract bid
            ElseIf PlayLead = "E" Then
                WinningValue = EastCardValuePlayed
                WinningSuit = EastCardSuitPlayed
                WinningHand = "E"
                'Begin determining if the lead is anything other than a trump and who led it for contract bid
                If WinningBidder = "E" And WinningSuit <> PlayTrumpSuit And DeclarerLeadOtherThanTrump = "" Then
                    DeclarerLeadOtherThanTrump = "Y"
                    DeclarerLeadOtherThanTrumpThisRound = PlayRound
                End If
                'End determining if the lead is anything other than a trump and who led it for contract bid
            End If

            'Begin determining winning hand when TRUMP IS PLAYED
            If SouthCardSuitPlayed = PlayTrumpSuit Then
                ' The top-trump search looks for the big joker first in seat order S, E, N, W,
                ' then the small joker in the same order, then a trump ace (value 1) in order S,
                ' W, N, E. The first hit takes the trick and sets its seat's PlayedTrump,
                ' WasTrumped, LastTrumpWinnerWas, the matching PlayTrump...PlayedThisRound marker
                ' and TrumpOutOfLead. It then jumps past the rest of the search, so at most one
                ' marker is written per call.
                If SouthCardValuePlayed = 0 Then
                    ' A value-0 trump card counts as the big joker only when the seat's
                    ' PlayedBigJoker flag is "Y". Without that flag the card falls through to the
                    ' small-joker tests further down.
                    If SouthPlayedBigJoker = "Y" Then
                        WinningHand = "S"
                        WinningTrumpBy = "S"
                        SouthPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpBigJokerPlayedThisRound = "S"
                        LastTrumpWinnerWas = "S"
                        TrumpOutOfLead = "Y"
                        ' The jump skips every remaining test, so a small joker or trump ace held
                        ' by another seat gets no marker in this call. The closing cascade checks
                        ' big-joker markers before the others, so the result agrees either way.
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If EastCardSuitPlayed = PlayTrumpSuit Then
                If EastCardValuePlayed = 0 Then
                    If EastPlayedBigJoker = "Y" Then
                        WinningHand = "E"
                        WinningTrumpBy = "E"
                        EastPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpBigJokerPlayedThisRound = "E"
                        LastTrumpWinnerWas = "E"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If NorthCardSuitPlayed = PlayTrumpSuit Then
                If NorthCardValuePlayed = 0 Then
                    If NorthPlayedBigJoker = "Y" Then
                        WinningHand = "N"
                        WinningTrumpBy = "N"
                        NorthPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpBigJokerPlayedThisRound = "N"
                        LastTrumpWinnerWas = "N"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If WestCardSuitPlayed = PlayTrumpSuit Then
                If WestCardValuePlayed = 0 Then
                    If WestPlayedBigJoker = "Y" Then
                        WinningHand = "W"
                        WinningTrumpBy = "W"
                        WestPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpBigJokerPlayedThisRound = "W"
                        LastTrumpWinnerWas = "W"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            ' This second pass is reached only when no seat holds a flagged big joker. A value-0
            ' trump card with neither joker flag set matches no test in the search and is left to
            ' the seat blocks below.
            If SouthCardSuitPlayed = PlayTrumpSuit Then
                If SouthCardValuePlayed = 0 Then
                    If SouthPlayedSmallJoker = "Y" Then
                        WinningHand = "S"
                        WinningTrumpBy = "S"
                        SouthPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpSmallJokerPlayedThisRound = "S"
                        LastTrumpWinnerWas = "S"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If EastCardSuitPlayed = PlayTrumpSuit Then
                If EastCardValuePlayed = 0 Then
                    If EastPlayedSmallJoker = "Y" Then
                        WinningHand = "E"
                        WinningTrumpBy = "E"
                        EastPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpSmallJokerPlayedThisRound = "E"
                        LastTrumpWinnerWas = "E"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If NorthCardSuitPlayed = PlayTrumpSuit Then
                If NorthCardValuePlayed = 0 Then
                    If NorthPlayedSmallJoker = "Y" Then
                        WinningHand = "N"
                        WinningTrumpBy = "N"
                        NorthPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpSmallJokerPlayedThisRound = "N"
                        LastTrumpWinnerWas = "N"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            If WestCardSuitPlayed = PlayTrumpSuit Then
                If WestCardValuePlayed = 0 Then
                    If WestPlayedSmallJoker = "Y" Then
                        WinningHand = "W"
                        WinningTrumpBy = "W"
                        WestPlayedTrump = "Y"
                        WasTrumped = "Y"
                        PlayTrumpSmallJokerPlayedThisRound = "W"
                        LastTrumpWinnerWas = "W"
                        TrumpOutOfLead = "Y"
                        GoTo SkipToDiscardChecks
                    End If
                End If
            End If
            ' The ace pass is reached only when no joker was found. Unlike the seat blocks, it
            ' changes WinningHand but not WinningValue, so WinningValue still holds the leader's
            ' value. The closing cascade later writes WinningCardValue = 1 from the
            ' PlayTrumpAcePlayedThisRound marker.
            If SouthCardSuitPlayed = PlayTrumpSuit Then
                If SouthCardValuePlayed = 1 Then
                    WinningHand = "S"
                    WinningTrumpBy = "S"
                    SouthPlayedTrump = "Y"
                    WasTrumped = "Y"
                    PlayTrumpAcePlayedThisRound = "S"
                    LastTrumpWinnerWas = "S"
                    TrumpOutOfLead = "Y"
                    GoTo SkipToDiscardChecks
                End If
            End If
            If WestCardSuitPlayed = PlayTrumpSuit Then
                If WestCardValuePlayed = 1 Then
                    WinningHand = "W"
                    WinningTrumpBy = "W"
                    WasTrumped = "Y"
                    WestPlayedTrump = "Y"
                    PlayTrumpAcePlayedThisRound = "W"
                    LastTrumpWinnerWas = "W"
                    TrumpOutOfLead = "Y"
                    GoTo SkipToDiscardChecks
                End If
            End If
            If NorthCardSuitPlayed = PlayTrumpSuit Then
                If NorthCardValuePlayed = 1 Then
                    WinningHand = "N"
                    WinningTrumpBy = "N"
                    WasTrumped = "Y"
                    NorthPlayedTrump = "Y"
                    PlayTrumpAcePlayedThisRound = "N"
                    LastTrumpWinnerWas = "N"
                    TrumpOutOfLead = "Y"
                    GoTo SkipToDiscardChecks
                End If
            End If
            ' East is the last seat checked. Its branch has no GoTo because SkipToDiscardChecks
            ' follows directly, so control lands in the same place.
            If EastCardSuitPlayed = PlayTrumpSuit Then
                If EastCardValuePlayed = 1 Then
                    WinningHand = "E"
                    WinningTrumpBy = "E"
                    WasTrumped = "Y"
                    EastPlayedTrump = "Y"
                    PlayTrumpAcePlayedThisRound = "E"
                    LastTrumpWinnerWas = "E"
                    TrumpOutOfLead = "Y"
                End If
            End If

SkipToDiscardChecks:
            ' South's card is classified first, then West, North and East, whoever led. An empty
            ' South suit means South has no card yet, so the whole block is skipped and South
            ' cannot affect the winner.
            If SouthCardSuitPlayed = "" Then
            Else
                ' Trump was led and South, not being the leader, showed out with another suit.
                ' South is recorded as out of trump and the card is marked as a discard. The block
                ' then ends without any winning comparison.
                If LeadCardSuitPlayed = PlayTrumpSuit Then
                    'The South is not on lead and the TRUMP WAS LED
                    'If number 1 must trump on a trump led
                    If PlayLead <> "S" Then
                        If SouthCardSuitPlayed <> PlayTrumpSuit Then
                            ' This routine sets SouthHasDiscardedOnTrump and SouthOutOfTrump but
                            ' never resets them.
                            SouthHasDiscardedOnTrump = "Y"
                            SouthOutOfTrump = "Y"
                            SouthCardIsADiscard = "Y"
                            SouthDiscardSuit = SouthCardSuitPlayed

                            'Begin determining declarer's throw-away suits
                            If WinningBidder = "S" Then
                                ' When South is the declarer, the Declarer throwaway fields mirror
                                ' South's. LastRound is overwritten by every discard, while First
                                ' is written only while DeclarerFirstThrowawaySuit is still empty,
                                ' so it keeps the earliest discard.
                                DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
                                DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
                                If DeclarerFirstThrowawaySuit = "" Then
                                    DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
                                    DeclarerFirstThrowawayValue = SouthCardValuePlayed
                                End If
                            End If
                            'End determining declarer's throw-away suits

                            SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
                            ' South's own pair follows the same rule. For example, a club 4
                            ' discarded on one call and a diamond 9 on a later one leave First at
                            ' C/4 and LastRound at D/9.
                            SouthLastRoundThrowawayValue = SouthCardValuePlayed
                            If SouthFirstThrowawaySuit = "" Then
                                SouthFirstThrowawaySuit = SouthCardSuitPlayed
                                SouthFirstThrowawayValue = SouthCardValuePlayed
                            End If

                            'Begin storing discard info
                            If LeadCardSuitPlayed = "S" Then
                                SouthHasDiscardedOnSpades = "Y"
                            End If
                            ' These tests key on the lead suit letter, and on this path the lead
                            ' is the trump suit, so the flag raised is the trump suit's own. With
                            ' PlayTrumpSuit "H", a show-out sets SouthHasDiscardedOnHearts as well
                            ' as SouthHasDiscardedOnTrump. Each of the letters S, H, C and D maps
                            ' to one flag, and any other letter raises none.
                            If LeadCardSuitPlayed = "H" Then
                                SouthHasDiscardedOnHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                SouthHasDiscardedOnClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                SouthHasDiscardedOnDiamonds = "Y"
                            End If
                            ' This group keys on the suit South threw away rather than the lead.
                            ' With trump "H" led and a club thrown, both SouthHasDiscardedOnHearts
                            ' and SouthHasDiscardedClubs end up set.
                            If SouthDiscardSuit = "S" Then
                                SouthHasDiscardedSpades = "Y"
                            End If
                            If SouthDiscardSuit = "H" Then
                                SouthHasDiscardedHearts = "Y"
                            End If
                            If SouthDiscardSuit = "C" Then
                                SouthHasDiscardedClubs = "Y"
                            End If
                            If SouthDiscardSuit = "D" Then
                                SouthHasDiscardedDiamonds = "Y"
                            End If
                            'End storing discard info
                            GoTo SkipButStillUpdateLastThrowaway
                        End If
                    End If
                End If
                ' The lead is not trump, and South, not leading, played neither trump nor the lead
                ' suit. The card cannot win and gets the same discard bookkeeping as above,
                ' without the out-of-trump flags. A trump played on a non-trump lead misses this
                ' test and reaches the trump-in code below.
                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                    If PlayLead <> "S" Then
                        If SouthCardSuitPlayed <> PlayTrumpSuit Then
                            If SouthCardSuitPlayed <> LeadCardSuitPlayed Then
                                SouthCardIsADiscard = "Y"
                                SouthDiscardSuit = SouthCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "S" Then
                                    DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
                                        DeclarerFirstThrowawayValue = SouthCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
                                SouthLastRoundThrowawayValue = SouthCardValuePlayed
                                If SouthFirstThrowawaySuit = "" Then
                                    SouthFirstThrowawaySuit = SouthCardSuitPlayed
                                    SouthFirstThrowawayValue = SouthCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    SouthHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    SouthHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    SouthHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    SouthHasDiscardedOnDiamonds = "Y"
                                End If
                                If SouthDiscardSuit = "S" Then
                                    SouthHasDiscardedSpades = "Y"
                                End If
                                If SouthDiscardSuit = "H" Then
                                    SouthHasDiscardedHearts = "Y"
                                End If
                                If SouthDiscardSuit = "C" Then
                                    SouthHasDiscardedClubs = "Y"
                                End If
                                If SouthDiscardSuit = "D" Then
                                    SouthHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                                GoTo SkipButStillUpdateLastThrowaway
                            End If
                        End If
                    End If
                End If
                ' At this point WasTrumped can only have been set by the top-trump search, since
                ' South is the first seat processed. A non-trump South card therefore cannot win,
                ' and the jump below is taken whether or not the inner discard test fires.
                If WasTrumped = "Y" Then
                    If SouthCardSuitPlayed <> PlayTrumpSuit Then
                        If SouthCardSuitPlayed <> LeadCardSuitPlayed Then
                            SouthCardIsADiscard = "Y"
                            SouthDiscardSuit = SouthCardSuitPlayed

                            'Begin determining declarer's throw-away suits
                            If WinningBidder = "S" Then
                                DeclarerLastRoundThrowawaySuit = SouthCardSuitPlayed
                                DeclarerLastRoundThrowawayValue = SouthCardValuePlayed
                                If DeclarerFirstThrowawaySuit = "" Then
                                    DeclarerFirstThrowawaySuit = SouthCardSuitPlayed
                                    DeclarerFirstThrowawayValue = SouthCardValuePlayed
                                End If
                            End If
                            'End determining declarer's throw-away suits

                            SouthLastRoundThrowawaySuit = SouthCardSuitPlayed
                            SouthLastRoundThrowawayValue = SouthCardValuePlayed
                            If SouthFirstThrowawaySuit = "" Then
                                SouthFirstThrowawaySuit = SouthCardSuitPlayed
                                SouthFirstThrowawayValue = SouthCardValuePlayed
                            End If

                            'Begin storing discard info
                            If LeadCardSuitPlayed = "S" Then
                                SouthHasDiscardedOnSpades = "Y"
                            End If
                            If LeadCardSuitPlayed = "H" Then
                                SouthHasDiscardedOnHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                SouthHasDiscardedOnClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                SouthHasDiscardedOnDiamonds = "Y"
                            End If
                            If SouthDiscardSuit = "S" Then
                                SouthHasDiscardedSpades = "Y"
                            End If
                            If SouthDiscardSuit = "H" Then
                                SouthHasDiscardedHearts = "Y"
                            End If
                            If SouthDiscardSuit = "C" Then
                                SouthHasDiscardedClubs = "Y"
                            End If
                            If SouthDiscardSuit = "D" Then
                                SouthHasDiscardedDiamonds = "Y"
                            End If
                            'End storing discard info
                        End If
                        GoTo SkipButStillUpdateLastThrowaway
                    End If
                End If

                'The declarer played a trump but no ace or higher trump, so the trump cannot win because the other players have not played smaller trump.
                'They would have to play higher, so the trump card remains the most highest played trump so far.  This ensures East's small joker counts as higher card than ace played.
                If TrumpOutOfLead = "Y" Then
                    ' Besides skipping the comparison, this jump means a lower South trump played
                    ' after a joker or ace was found does not set SouthPlayedTrump. Only the
                    ' discard bookkeeping above has run for it.
                    GoTo SkipButStillUpdateLastThrowaway
                End If
                ' Here South has played trump, and no joker or trump ace turned up in the search.
                If SouthCardSuitPlayed = PlayTrumpSuit Then
                    SouthPlayedTrump = "Y"
                    ' In one call the search writes at most one marker and then skips this code
                    ' through TrumpOutOfLead. This test can therefore be true only when all three
                    ' PlayTrump...PlayedThisRound markers were already non-empty on entry. South's
                    ' trump is then left out of the comparison.
                    If PlayTrumpAcePlayedThisRound <> "" And PlayTrumpBigJokerPlayedThisRound <> "" And PlayTrumpSmallJokerPlayedThisRound <> "" Then
                        GoTo SkipButStillUpdateLastThrowaway
                    End If
                    ' On a trump lead, South's trump is simply a follow of the lead suit, so it is
                    ' compared by value at CheckSouthFollowedLead rather than winning outright.
                    ' WinningHand is non-empty here whenever PlayLead named a seat.
                    If WinningHand <> "" And LeadCardSuitPlayed = PlayTrumpSuit Then
                        'When was trumped is not null and no higher trump was played then this remains the winner!
                        GoTo CheckSouthFollowedLead
                    End If
                    ' This is a trump on a non-trump lead, and South takes the trick outright with
                    ' its trump value. South is not checked against
                    ' LastHighestTrumpCardValuePlayed, unlike West, North and East. As the first
                    ' seat processed, South has no earlier trump in this pass to compare with.
                    WasTrumped = "Y"
                    WinningHand = "S"
                    LastTrumpWinnerWas = "S"
                    WinningValue = SouthCardValuePlayed
                    ' Jumping here keeps South's trump out of the follow-suit test below, which
                    ' would otherwise compare a trump value with lead-suit values.
                    GoTo SkipButStillUpdateLastThrowaway
                End If
' This point is reached by falling through for a non-trump South card, or by the GoTo above for a
' trump on a trump lead. A card outside the lead suit cannot win from here.
CheckSouthFollowedLead:
                If SouthCardSuitPlayed <> LeadCardSuitPlayed Then
                    GoTo SkipButStillUpdateLastThrowaway
                End If
                ' For any PlayHandDirection other than "D", a lower value beats the current
                ' winner. With WinningValue 7, a South 4 takes the trick and WinningValue becomes
                ' 4, while a South 9 changes nothing. An ace stored as 1 is the lowest number, so
                ' it wins on this path without a special case.
                If PlayHandDirection = "D" Then
                    'Continue on, because the TRUMP was lead and it was the highest or equal card of the trump suit
                Else
                    If SouthCardValuePlayed < WinningValue Then
                        WinningHand = "S"
                        WinningValue = SouthCardValuePlayed
                    End If
                    GoTo SkipButStillUpdateLastThrowaway
                End If
                ' Under "D" a higher value wins, and value 1 wins regardless: with WinningValue
                ' 10, either a South 12 or a South 1 takes the trick. Because the ace is stored as
                ' 1, a later seat's 13 in the same suit still passes the > test against it. The
                ' lead-suit ace pass near the end restores such tricks to the ace when no trump
                ' was played.
                If SouthCardValuePlayed > WinningValue Or SouthCardValuePlayed = 1 Then
                    WinningHand = "S"
                    WinningValue = SouthCardValuePlayed
                End If
            End If
' West's block copies South's discard handling but differs on trumps. It reaches the trump test
' even on a trump lead, and it decides trump wins by LastHighestTrumpCardValuePlayed. Its
' WasTrumped discard check also sits inside the non-trump branch.
SkipButStillUpdateLastThrowaway:
            If WestCardSuitPlayed = "" Then
            Else
                ' Trump was led and West, not leading, showed out. This gets the same out-of-trump
                ' and discard bookkeeping as South, keyed to West's fields and to West as
                ' declarer.
                If LeadCardSuitPlayed = PlayTrumpSuit Then
                    If PlayLead <> "W" Then
                        If WestCardSuitPlayed <> PlayTrumpSuit Then
                            WestHasDiscardedOnTrump = "Y"
                            WestOutOfTrump = "Y"
                            WestCardIsADiscard = "Y"
                            WestDiscardSuit = WestCardSuitPlayed

                            'Begin determining declarer's throw-away suits
                            If WinningBidder = "W" Then
                                DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
                                DeclarerLastRoundThrowawayValue = WestCardValuePlayed
                                If DeclarerFirstThrowawaySuit = "" Then
                                    DeclarerFirstThrowawaySuit = WestCardSuitPlayed
                                    DeclarerFirstThrowawayValue = WestCardValuePlayed
                                End If
                            End If
                            'End determining declarer's throw-away suits

                            WestLastRoundThrowawaySuit = WestCardSuitPlayed
                            WestLastRoundThrowawayValue = WestCardValuePlayed
                            ' WestFirstThrowaway is written only while empty and LastRound on
                            ' every discard, so after a spade 6 then a heart 3, First holds S/6
                            ' and LastRound holds H/3.
                            If WestFirstThrowawaySuit = "" Then
                                WestFirstThrowawaySuit = WestCardSuitPlayed
                                WestFirstThrowawayValue = WestCardValuePlayed
                            End If

                            'Begin storing discard info
                            If LeadCardSuitPlayed = "S" Then
                                WestHasDiscardedOnSpades = "Y"
                            End If
                            If LeadCardSuitPlayed = "H" Then
                                WestHasDiscardedOnHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                WestHasDiscardedOnClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                WestHasDiscardedOnDiamonds = "Y"
                            End If
                            If WestDiscardSuit = "S" Then
                                WestHasDiscardedSpades = "Y"
                            End If
                            If WestDiscardSuit = "H" Then
                                WestHasDiscardedHearts = "Y"
                            End If
                            If WestDiscardSuit = "C" Then
                                WestHasDiscardedClubs = "Y"
                            End If
                            If WestDiscardSuit = "D" Then
                                WestHasDiscardedDiamonds = "Y"
                            End If
                            'End storing discard info
                            GoTo SkipButStillUpdateLastThrowaway2
                        End If
                    End If
                End If
                ' The lead is not trump and West played neither trump nor the lead suit, so this
                ' is handled like South's matching case and ends West's block.
                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                    If PlayLead <> "W" Then
                        If WestCardSuitPlayed <> PlayTrumpSuit Then
                            If WestCardSuitPlayed <> LeadCardSuitPlayed Then
                                WestCardIsADiscard = "Y"
                                WestDiscardSuit = WestCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "W" Then
                                    DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = WestCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = WestCardSuitPlayed
                                        DeclarerFirstThrowawayValue = WestCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                WestLastRoundThrowawaySuit = WestCardSuitPlayed
                                WestLastRoundThrowawayValue = WestCardValuePlayed
                                If WestFirstThrowawaySuit = "" Then
                                    WestFirstThrowawaySuit = WestCardSuitPlayed
                                    WestFirstThrowawayValue = WestCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    WestHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    WestHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    WestHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    WestHasDiscardedOnDiamonds = "Y"
                                End If
                                If WestDiscardSuit = "S" Then
                                    WestHasDiscardedSpades = "Y"
                                End If
                                If WestDiscardSuit = "H" Then
                                    WestHasDiscardedHearts = "Y"
                                End If
                                If WestDiscardSuit = "C" Then
                                    WestHasDiscardedClubs = "Y"
                                End If
                                If WestDiscardSuit = "D" Then
                                    WestHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                                GoTo SkipButStillUpdateLastThrowaway2
                            End If
                        End If
                    End If
                End If
                'The declarer played a trump but no ace or higher trump, so the trump cannot win because the other players have not played smaller trump.
                'They would have to play higher, so the trump card remains the most highest played trump so far.  This ensures East's small joker counts as higher card than ace played.
                If TrumpOutOfLead = "Y" Then
                    ' A joker or trump ace is already known. West's card is therefore not
                    ' compared, and a lower West trump is not recorded in WestPlayedTrump.
                    GoTo SkipButStillUpdateLastThrowaway2
                End If
                ' West played trump. WasTrumped becomes "Y" even when this trump does not win.
                ' That steers later non-trump seats into their WasTrumped path and makes the
                ' closing cascade skip the lead-suit ace pass.
                If WestCardSuitPlayed = PlayTrumpSuit Then
                    WestPlayedTrump = "Y"
                    If PlayTrumpAcePlayedThisRound <> "" And PlayTrumpBigJokerPlayedThisRound <> "" And PlayTrumpSmallJokerPlayedThisRound <> "" Then
                        GoTo SkipButStillUpdateLastThrowaway2
                    End If
                    WasTrumped = "Y"
                    ' West wins only when its trump equals LastHighestTrumpCardValuePlayed, a
                    ' shared value this routine reads but never sets. With that value 9, a West
                    ' trump 9 wins and a West trump 4 leaves the winner unchanged. The same test
                    ' is used on a trump lead, so West's trump is never compared with the leader's
                    ' value.
                    If LastHighestTrumpCardValuePlayed = WestCardValuePlayed Then
                        WinningHand = "W"
                        WinningValue = WestCardValuePlayed
                        LastTrumpWinnerWas = "W"
                    End If
                Else
                    ' West did not play trump, but a trump is already in the trick. Here that can
                    ' only come from South's trump-in, because a trump found by the search was
                    ' caught by TrumpOutOfLead. West's card cannot win, and it is logged as a
                    ' discard only if it is also outside the lead suit.
                    If WasTrumped = "Y" Then
                        If WestCardSuitPlayed <> PlayTrumpSuit Then
                            If WestCardSuitPlayed <> LeadCardSuitPlayed Then
                                WestCardIsADiscard = "Y"
                                WestDiscardSuit = WestCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "W" Then
                                    DeclarerLastRoundThrowawaySuit = WestCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = WestCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = WestCardSuitPlayed
                                        DeclarerFirstThrowawayValue = WestCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                WestLastRoundThrowawaySuit = WestCardSuitPlayed
                                WestLastRoundThrowawayValue = WestCardValuePlayed
                                If WestFirstThrowawaySuit = "" Then
                                    WestFirstThrowawaySuit = WestCardSuitPlayed
                                    WestFirstThrowawayValue = WestCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    WestHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    WestHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    WestHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    WestHasDiscardedOnDiamonds = "Y"
                                End If
                                If WestDiscardSuit = "S" Then
                                    WestHasDiscardedSpades = "Y"
                                End If
                                If WestDiscardSuit = "H" Then
                                    WestHasDiscardedHearts = "Y"
                                End If
                                If WestDiscardSuit = "C" Then
                                    WestHasDiscardedClubs = "Y"
                                End If
                                If WestDiscardSuit = "D" Then
                                    WestHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                            End If
                            ' The jump is taken for any non-trump West card once a trump is in the
                            ' trick, including a card of the lead suit, so following suit cannot
                            ' overtake the trump.
                            GoTo SkipButStillUpdateLastThrowaway2
                        End If
                    End If
                    If WestCardSuitPlayed <> LeadCardSuitPlayed Then
                        GoTo SkipButStillUpdateLastThrowaway2
                    End If
                    ' This follow-suit comparison works as for South. Under "U", if the leader
                    ' played 8 and South took over with 6, a West 3 makes West the winner with
                    ' WinningValue 3.
                    If PlayHandDirection = "D" Then
                        'Continue on, because the TRUMP was lead and it was the highest or equal card of the trump suit
                    Else
                        If WestCardValuePlayed < WinningValue Then
                            WinningHand = "W"
                            WinningValue = WestCardValuePlayed
                        End If
                        GoTo SkipButStillUpdateLastThrowaway2
                    End If
                    If WestCardValuePlayed > WinningValue Or WestCardValuePlayed = 1 Then
                        WinningHand = "W"
                        WinningValue = WestCardValuePlayed
                    End If
                End If
            End If

' North's block is a copy of West's with North's fields. Because it runs after West, it also sees
' a WasTrumped set by West's trump, not only by South's trump-in.
SkipButStillUpdateLastThrowaway2:

            If NorthCardSuitPlayed = "" Then
            Else
                If LeadCardSuitPlayed = PlayTrumpSuit Then
                    If PlayLead <> "N" Then
                        If NorthCardSuitPlayed <> PlayTrumpSuit Then
                            NorthHasDiscardedOnTrump = "Y"
                            NorthOutOfTrump = "Y"
                            NorthCardIsADiscard = "Y"
                            NorthDiscardSuit = NorthCardSuitPlayed

                            'Begin determining declarer's throw-away suits
                            If WinningBidder = "N" Then
                                ' Only the seat named by WinningBidder writes the Declarer
                                ' throwaway fields. Within one seat block the discard paths exit
                                ' through GoTo, so at most one path per call updates them.
                                DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
                                DeclarerLastRoundThrowawayValue = NorthCardValuePlayed
                                If DeclarerFirstThrowawaySuit = "" Then
                                    DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
                                    DeclarerFirstThrowawayValue = NorthCardValuePlayed
                                End If
                            End If
                            'End determining declarer's throw-away suits

                            NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
                            NorthLastRoundThrowawayValue = NorthCardValuePlayed
                            If NorthFirstThrowawaySuit = "" Then
                                NorthFirstThrowawaySuit = NorthCardSuitPlayed
                                NorthFirstThrowawayValue = NorthCardValuePlayed
                            End If

                            'Begin storing discard info
                            If LeadCardSuitPlayed = "S" Then
                                NorthHasDiscardedOnSpades = "Y"
                            End If
                            If LeadCardSuitPlayed = "H" Then
                                NorthHasDiscardedOnHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                NorthHasDiscardedOnClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                NorthHasDiscardedOnDiamonds = "Y"
                            End If
                            If NorthDiscardSuit = "S" Then
                                NorthHasDiscardedSpades = "Y"
                            End If
                            If NorthDiscardSuit = "H" Then
                                NorthHasDiscardedHearts = "Y"
                            End If
                            If NorthDiscardSuit = "C" Then
                                NorthHasDiscardedClubs = "Y"
                            End If
                            If NorthDiscardSuit = "D" Then
                                NorthHasDiscardedDiamonds = "Y"
                            End If
                            'End storing discard info
                            GoTo SkipButStillUpdateLastThrowaway4
                        End If
                    End If
                End If
                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                    If PlayLead <> "N" Then
                        If NorthCardSuitPlayed <> PlayTrumpSuit Then
                            If NorthCardSuitPlayed <> LeadCardSuitPlayed Then
                                NorthCardIsADiscard = "Y"
                                NorthDiscardSuit = NorthCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "N" Then
                                    DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = NorthCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
                                        DeclarerFirstThrowawayValue = NorthCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
                                NorthLastRoundThrowawayValue = NorthCardValuePlayed
                                If NorthFirstThrowawaySuit = "" Then
                                    NorthFirstThrowawaySuit = NorthCardSuitPlayed
                                    NorthFirstThrowawayValue = NorthCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    NorthHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    NorthHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    NorthHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    NorthHasDiscardedOnDiamonds = "Y"
                                End If
                                If NorthDiscardSuit = "S" Then
                                    NorthHasDiscardedSpades = "Y"
                                End If
                                If NorthDiscardSuit = "H" Then
                                    NorthHasDiscardedHearts = "Y"
                                End If
                                If NorthDiscardSuit = "C" Then
                                    NorthHasDiscardedClubs = "Y"
                                End If
                                If NorthDiscardSuit = "D" Then
                                    NorthHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                                GoTo SkipButStillUpdateLastThrowaway4
                            End If
                        End If
                    End If
                End If
                'The declarer played a trump but no ace or higher trump, so the trump cannot win because the other players have not played smaller trump.
                'They would have to play higher, so the trump card remains the most highest played trump so far.  This ensures East's small joker counts as higher card than ace played.
                If TrumpOutOfLead = "Y" Then
                    GoTo SkipButStillUpdateLastThrowaway4
                End If
                ' On a non-trump lead where South trumped in, a North trump that equals
                ' LastHighestTrumpCardValuePlayed replaces South as winner. A North trump of any
                ' other value leaves South winning.
                If NorthCardSuitPlayed = PlayTrumpSuit Then
                    NorthPlayedTrump = "Y"
                    If PlayTrumpAcePlayedThisRound <> "" And PlayTrumpBigJokerPlayedThisRound <> "" And PlayTrumpSmallJokerPlayedThisRound <> "" Then
                        GoTo SkipButStillUpdateLastThrowaway4
                    End If
                    WasTrumped = "Y"
                    ' If West also matched this value, North, processed later, overwrites West as
                    ' winner. A matching East trump would in turn overwrite both.
                    If LastHighestTrumpCardValuePlayed = NorthCardValuePlayed Then
                        WinningHand = "N"
                        WinningValue = NorthCardValuePlayed
                        LastTrumpWinnerWas = "N"
                    End If
                Else
                    ' North's non-trump card comes after South or West has played trump. It is
                    ' skipped, and logged as a discard only if it is also outside the lead suit.
                    If WasTrumped = "Y" Then
                        If NorthCardSuitPlayed <> PlayTrumpSuit Then
                            If NorthCardSuitPlayed <> LeadCardSuitPlayed Then
                                NorthCardIsADiscard = "Y"
                                NorthDiscardSuit = NorthCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "N" Then
                                    DeclarerLastRoundThrowawaySuit = NorthCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = NorthCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = NorthCardSuitPlayed
                                        DeclarerFirstThrowawayValue = NorthCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                NorthLastRoundThrowawaySuit = NorthCardSuitPlayed
                                NorthLastRoundThrowawayValue = NorthCardValuePlayed
                                If NorthFirstThrowawaySuit = "" Then
                                    NorthFirstThrowawaySuit = NorthCardSuitPlayed
                                    NorthFirstThrowawayValue = NorthCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    NorthHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    NorthHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    NorthHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    NorthHasDiscardedOnDiamonds = "Y"
                                End If
                                If NorthDiscardSuit = "S" Then
                                    NorthHasDiscardedSpades = "Y"
                                End If
                                If NorthDiscardSuit = "H" Then
                                    NorthHasDiscardedHearts = "Y"
                                End If
                                If NorthDiscardSuit = "C" Then
                                    NorthHasDiscardedClubs = "Y"
                                End If
                                If NorthDiscardSuit = "D" Then
                                    NorthHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                            End If
                            GoTo SkipButStillUpdateLastThrowaway4
                        End If
                    End If
                    If NorthCardSuitPlayed <> LeadCardSuitPlayed Then
                        GoTo SkipButStillUpdateLastThrowaway4
                    End If
                    If PlayHandDirection = "D" Then
                        'Continue on, because the TRUMP was lead and it was the highest or equal card of the trump suit
                    Else
                        If NorthCardValuePlayed < WinningValue Then
                            WinningHand = "N"
                            WinningValue = NorthCardValuePlayed
                        End If
                        GoTo SkipButStillUpdateLastThrowaway4
                    End If
                    ' This is the same "D" rule as for the earlier seats. With WinningValue 9, a
                    ' North 11 or a North 1 wins, and a North 5 does not.
                    If NorthCardValuePlayed > WinningValue Or NorthCardValuePlayed = 1 Then
                        WinningHand = "N"
                        WinningValue = NorthCardValuePlayed
                    End If
                End If
            End If

' East is processed last, so whatever its block decides is the final result of the comparison
' phase. Only the closing cascade can change it after this.
SkipButStillUpdateLastThrowaway4:

            If EastCardSuitPlayed = "" Then
            Else
                If LeadCardSuitPlayed = PlayTrumpSuit Then
                    If PlayLead <> "E" Then
                        If EastCardSuitPlayed <> PlayTrumpSuit Then
                            EastHasDiscardedOnTrump = "Y"
                            EastOutOfTrump = "Y"
                            EastCardIsADiscard = "Y"
                            EastDiscardSuit = EastCardSuitPlayed

                            'Begin determining declarer's throw-away suits
                            If WinningBidder = "E" Then
                                DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
                                DeclarerLastRoundThrowawayValue = EastCardValuePlayed
                                If DeclarerFirstThrowawaySuit = "" Then
                                    DeclarerFirstThrowawaySuit = EastCardSuitPlayed
                                    DeclarerFirstThrowawayValue = EastCardValuePlayed
                                End If
                            End If
                            'End determining declarer's throw-away suits

                            EastLastRoundThrowawaySuit = EastCardSuitPlayed
                            EastLastRoundThrowawayValue = EastCardValuePlayed
                            If EastFirstThrowawaySuit = "" Then
                                EastFirstThrowawaySuit = EastCardSuitPlayed
                                EastFirstThrowawayValue = EastCardValuePlayed
                            End If

                            'Begin storing discard info
                            If LeadCardSuitPlayed = "S" Then
                                EastHasDiscardedOnSpades = "Y"
                            End If
                            If LeadCardSuitPlayed = "H" Then
                                EastHasDiscardedOnHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                EastHasDiscardedOnClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                EastHasDiscardedOnDiamonds = "Y"
                            End If
                            If EastDiscardSuit = "S" Then
                                EastHasDiscardedSpades = "Y"
                            End If
                            If EastDiscardSuit = "H" Then
                                EastHasDiscardedHearts = "Y"
                            End If
                            If EastDiscardSuit = "C" Then
                                EastHasDiscardedClubs = "Y"
                            End If
                            If EastDiscardSuit = "D" Then
                                EastHasDiscardedDiamonds = "Y"
                            End If
                            'End storing discard info
                            GoTo SkipButStillUpdateLastThrowaway5
                        End If
                    End If
                End If
                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                    If PlayLead <> "E" Then
                        If EastCardSuitPlayed <> PlayTrumpSuit Then
                            If EastCardSuitPlayed <> LeadCardSuitPlayed Then
                                EastCardIsADiscard = "Y"
                                EastDiscardSuit = EastCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "E" Then
                                    DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = EastCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = EastCardSuitPlayed
                                        DeclarerFirstThrowawayValue = EastCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                EastLastRoundThrowawaySuit = EastCardSuitPlayed
                                EastLastRoundThrowawayValue = EastCardValuePlayed
                                If EastFirstThrowawaySuit = "" Then
                                    EastFirstThrowawaySuit = EastCardSuitPlayed
                                    EastFirstThrowawayValue = EastCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    EastHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    EastHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    EastHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    EastHasDiscardedOnDiamonds = "Y"
                                End If
                                If EastDiscardSuit = "S" Then
                                    EastHasDiscardedSpades = "Y"
                                End If
                                If EastDiscardSuit = "H" Then
                                    EastHasDiscardedHearts = "Y"
                                End If
                                If EastDiscardSuit = "C" Then
                                    EastHasDiscardedClubs = "Y"
                                End If
                                If EastDiscardSuit = "D" Then
                                    EastHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                                GoTo SkipButStillUpdateLastThrowaway5
                            End If
                        End If
                    End If
                End If
                'The declarer played a trump but no ace or higher trump, so the trump cannot win because the other players have not played smaller trump.
                'They would have to play higher, so the trump card remains the most highest played trump so far.  This ensures East's small joker counts as higher card than ace played.
                If TrumpOutOfLead = "Y" Then
                    GoTo SkipButStillUpdateLastThrowaway5
                End If
                ' East's trump sets WasTrumped and wins only on equality with
                ' LastHighestTrumpCardValuePlayed, as for West and North.
                If EastCardSuitPlayed = PlayTrumpSuit Then
                    EastPlayedTrump = "Y"
                    If PlayTrumpAcePlayedThisRound <> "" And PlayTrumpBigJokerPlayedThisRound <> "" And PlayTrumpSmallJokerPlayedThisRound <> "" Then
                        GoTo SkipButStillUpdateLastThrowaway5
                    End If
                    WasTrumped = "Y"
                    ' A match here overrides any winner left by S, W or N, including a South
                    ' trump-in of a different value.
                    If LastHighestTrumpCardValuePlayed = EastCardValuePlayed Then
                        WinningHand = "E"
                        WinningValue = EastCardValuePlayed
                        LastTrumpWinnerWas = "E"
                    End If
                Else
                    If WasTrumped = "Y" Then
                        If EastCardSuitPlayed <> PlayTrumpSuit Then
                            If EastCardSuitPlayed <> LeadCardSuitPlayed Then
                                EastCardIsADiscard = "Y"
                                EastDiscardSuit = EastCardSuitPlayed

                                'Begin determining declarer's throw-away suits
                                If WinningBidder = "E" Then
                                    DeclarerLastRoundThrowawaySuit = EastCardSuitPlayed
                                    DeclarerLastRoundThrowawayValue = EastCardValuePlayed
                                    If DeclarerFirstThrowawaySuit = "" Then
                                        DeclarerFirstThrowawaySuit = EastCardSuitPlayed
                                        DeclarerFirstThrowawayValue = EastCardValuePlayed
                                    End If
                                End If
                                'End determining declarer's throw-away suits

                                EastLastRoundThrowawaySuit = EastCardSuitPlayed
                                EastLastRoundThrowawayValue = EastCardValuePlayed
                                If EastFirstThrowawaySuit = "" Then
                                    EastFirstThrowawaySuit = EastCardSuitPlayed
                                    EastFirstThrowawayValue = EastCardValuePlayed
                                End If

                                'Begin storing discard info
                                If LeadCardSuitPlayed = "S" Then
                                    EastHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    EastHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    EastHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    EastHasDiscardedOnDiamonds = "Y"
                                End If
                                If EastDiscardSuit = "S" Then
                                    EastHasDiscardedSpades = "Y"
                                End If
                                If EastDiscardSuit = "H" Then
                                    EastHasDiscardedHearts = "Y"
                                End If
                                If EastDiscardSuit = "C" Then
                                    EastHasDiscardedClubs = "Y"
                                End If
                                If EastDiscardSuit = "D" Then
                                    EastHasDiscardedDiamonds = "Y"
                                End If
                                'End storing discard info
                            End If
                            GoTo SkipButStillUpdateLastThrowaway5
                        End If
                    End If
                    If EastCardSuitPlayed <> LeadCardSuitPlayed Then
                        GoTo SkipButStillUpdateLastThrowaway5
                    End If
                    If PlayHandDirection = "D" Then
                        'Continue on, because the TRUMP was lead and it was the highest or equal card of the trump suit
                    Else
                        ' Under any direction other than "D", East's lower value wins. With
                        ' WinningValue 6, an East 2 becomes the winner and an East 10 does not.
                        If EastCardValuePlayed < WinningValue Then
                            WinningHand = "E"
                            WinningValue = EastCardValuePlayed
                        End If
                        GoTo SkipButStillUpdateLastThrowaway5
                    End If
                    If EastCardValuePlayed > WinningValue Or EastCardValuePlayed = 1 Then
                        WinningHand = "E"
                        WinningValue = EastCardValuePlayed
                    End If
                End If
            End If
SkipButStillUpdateLastThrowaway5:
            ' The closing cascade first copies the running WinningValue into WinningCardValue. The
            ' ElseIf chain then checks the markers in fixed priority: big joker, small joker,
            ' trump ace, each by seat S, W, N, E. The first non-empty marker names the winner and
            ' sets WinningCardValue to 0 for a joker or 1 for the ace, overriding the seat blocks.
            ' This routine does not clear these markers, so one already set on entry also takes
            ' effect here.
            WinningCardValue = WinningValue
            If PlayTrumpBigJokerPlayedThisRound = "S" Then
                WinningHand = "S"
                WinningTrumpBy = "S"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "S"
            ElseIf PlayTrumpBigJokerPlayedThisRound = "W" Then
                WinningHand = "W"
                WinningTrumpBy = "W"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "W"
            ElseIf PlayTrumpBigJokerPlayedThisRound = "N" Then
                WinningHand = "N"
                WinningTrumpBy = "N"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "N"
            ElseIf PlayTrumpBigJokerPlayedThisRound = "E" Then
                WinningHand = "E"
                WinningTrumpBy = "E"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "E"
            ElseIf PlayTrumpSmallJokerPlayedThisRound = "S" Then
                ' Small-joker markers are consulted only when no big-joker marker is set. A small
                ' joker still outranks any trump ace.
                WinningHand = "S"
                WinningTrumpBy = "S"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "S"
            ElseIf PlayTrumpSmallJokerPlayedThisRound = "W" Then
                WinningHand = "W"
                WinningTrumpBy = "W"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "W"
            ElseIf PlayTrumpSmallJokerPlayedThisRound = "N" Then
                WinningHand = "N"
                WinningTrumpBy = "N"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "N"
            ElseIf PlayTrumpSmallJokerPlayedThisRound = "E" Then
                WinningHand = "E"
                WinningTrumpBy = "E"
                WasTrumped = "Y"
                WinningCardValue = 0
                LastTrumpWinnerWas = "E"
            ElseIf PlayTrumpAcePlayedThisRound = "S" Then
                ' Trump-ace markers come last, and WinningCardValue becomes 1, the same number the
                ' ace carries as a card value.
                WinningHand = "S"
                WinningTrumpBy = "S"
                WasTrumped = "Y"
                WinningCardValue = 1
                LastTrumpWinnerWas = "S"
            ElseIf PlayTrumpAcePlayedThisRound = "W" Then
                WinningHand = "W"
                WinningTrumpBy = "W"
                WasTrumped = "Y"
                WinningCardValue = 1
                LastTrumpWinnerWas = "W"
            ElseIf PlayTrumpAcePlayedThisRound = "N" Then
                WinningHand = "N"
                WinningTrumpBy = "N"
                WasTrumped = "Y"
                WinningCardValue = 1
                LastTrumpWinnerWas = "N"
            ElseIf PlayTrumpAcePlayedThisRound = "E" Then
                WinningHand = "E"
                WinningTrumpBy = "E"
                WasTrumped = "Y"
                WinningCardValue = 1
                LastTrumpWinnerWas = "E"

                'Begin determining if the winning value was a single card value for trump or not single when
                'there is a hand that has trumped in.
            ElseIf WasTrumped = "Y" Then
            Else
                ' This pass is reached only when no marker is set and WasTrumped is not "Y"; the
                ' empty branch above keeps a trump winner as it is. An ace of the lead suit then
                ' wins, checked in order E, N, W, S. For example, under "D" North leads a 1 and
                ' East, processed last, takes over with a 13. This pass then gives the trick back
                ' to North with WinningCardValue 1.
                If EastCardSuitPlayed = LeadCardSuitPlayed Then
                    If EastCardValuePlayed = 1 Then
                        WinningHand = "E"
                        WinningValue = EastCardValuePlayed
                        WinningCardValue = 1
                        ' This GoTo, like the North and West ones, lands on the label just after
                        ' the block, so it acts as an early exit. The South test needs none.
                        GoTo SkipToDeclarerChecks
                    End If
                End If
                If NorthCardSuitPlayed = LeadCardSuitPlayed Then
                    If NorthCardValuePlayed = 1 Then
                        WinningHand = "N"
                        WinningValue = NorthCardValuePlayed
                        WinningCardValue = 1
                        GoTo SkipToDeclarerChecks
                    End If
                End If
                If WestCardSuitPlayed = LeadCardSuitPlayed Then
                    If WestCardValuePlayed = 1 Then
                        WinningHand = "W"
                        WinningValue = WestCardValuePlayed
                        WinningCardValue = 1
                        GoTo SkipToDeclarerChecks
                    End If
                End If
                If SouthCardSuitPlayed = LeadCardSuitPlayed Then
                    If SouthCardValuePlayed = 1 Then
                        WinningHand = "S"
                        WinningValue = SouthCardValuePlayed
                        WinningCardValue = 1
                    End If
                Else
                End If
                'End determining if the winning value was a single card value for trump or not single when
                'there is a hand that has trumped in.
            End If
        End If
' SkipToDeclarerChecks is reached from both branches of the top-level If, including after
' DetermineWhoIsWinnningTheHand. The boss-winner passes below read the final WinningHand.
SkipToDeclarerChecks:
        'This determine if the declarer played a card of the lead suit and if it was thE WIINING CARD
        If PlayTrumpSuit <> "N" Then
            ' This declarer-follow pass for declarer South runs when South did not lead, the lead
            ' suit is not trump, and South followed the lead suit. The flags depend on South's
            ' value and PlayHandDirection alone. WinningHand is not consulted, so they are raised
            ' whether or not South's card won.
            If WinningBidder = "S" And PlayLead <> "S" And PlayTrumpSuit <> LeadCardSuitPlayed Then
                If SouthCardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                        If PlayHandDirection = "U" Then
                            ' Under "U", any value of 2 or below raises
                            ' DeclarerDiscardedAWinnerOn...; under "D", 13 and above or 1 and
                            ' below do. A South 2 of spades under "U" sets both
                            ' DeclarerHasFollowedSuitOnSpades and
                            ' DeclarerDiscardedAWinnerOnSpades, while a 2 under "D" sets only the
                            ' first. Any other direction sets only the followed flag.
                            If SouthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If SouthCardValuePlayed >= 13 Or SouthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                        If PlayHandDirection = "U" Then
                            If SouthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If SouthCardValuePlayed >= 13 Or SouthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                        If PlayHandDirection = "U" Then
                            If SouthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If SouthCardValuePlayed >= 13 Or SouthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                        If PlayHandDirection = "U" Then
                            If SouthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If SouthCardValuePlayed >= 13 Or SouthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If PlayTrumpSuit <> "N" Then
            ' This is the same pass for declarer West. At most one of the four declarer blocks can
            ' run, because each requires WinningBidder to name its own seat.
            If WinningBidder = "W" And PlayLead <> "W" And PlayTrumpSuit <> LeadCardSuitPlayed Then
                If WestCardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                        If PlayHandDirection = "U" Then
                            If WestCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If WestCardValuePlayed >= 13 Or WestCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                        If PlayHandDirection = "U" Then
                            If WestCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If WestCardValuePlayed >= 13 Or WestCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                        If PlayHandDirection = "U" Then
                            If WestCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If WestCardValuePlayed >= 13 Or WestCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                        If PlayHandDirection = "U" Then
                            If WestCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If WestCardValuePlayed >= 13 Or WestCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If PlayTrumpSuit <> "N" Then
            ' North as declarer uses the same thresholds. Under "D", a North 1 or 13 of clubs sets
            ' DeclarerDiscardedAWinnerOnClubs, and a North 12 sets only
            ' DeclarerHasFollowedSuitOnClubs.
            If WinningBidder = "N" And PlayLead <> "N" And PlayTrumpSuit <> LeadCardSuitPlayed Then
                If NorthCardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                        If PlayHandDirection = "U" Then
                            If NorthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If NorthCardValuePlayed >= 13 Or NorthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                        If PlayHandDirection = "U" Then
                            If NorthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If NorthCardValuePlayed >= 13 Or NorthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                        If PlayHandDirection = "U" Then
                            If NorthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If NorthCardValuePlayed >= 13 Or NorthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                        If PlayHandDirection = "U" Then
                            If NorthCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If NorthCardValuePlayed >= 13 Or NorthCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        If PlayTrumpSuit <> "N" Then
            ' East as declarer follows identical rules. None of the declarer flags are cleared in
            ' this routine, so a suit once marked stays marked here.
            If WinningBidder = "E" And PlayLead <> "E" And PlayTrumpSuit <> LeadCardSuitPlayed Then
                If EastCardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                        If PlayHandDirection = "U" Then
                            If EastCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If EastCardValuePlayed >= 13 Or EastCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnSpades = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                        If PlayHandDirection = "U" Then
                            If EastCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If EastCardValuePlayed >= 13 Or EastCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnHearts = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                        If PlayHandDirection = "U" Then
                            If EastCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If EastCardValuePlayed >= 13 Or EastCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnClubs = "Y"
                            End If
                        End If
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                        If PlayHandDirection = "U" Then
                            If EastCardValuePlayed <= 2 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                        If PlayHandDirection = "D" Then
                            If EastCardValuePlayed >= 13 Or EastCardValuePlayed <= 1 Then
                                DeclarerDiscardedAWinnerOnDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            End If
        End If
        'End determining if the declarer played a card of the lead suit when the hand was led in trump

        'Begin determining the boss card played by declarer when the declarer did not voluntarily trump in at any point except has to when revoking
        If WinningBidder <> "S" And PlayTrumpSuit <> LeadCardSuitPlayed Then
            ' This boss-winner pass covers South when South is not the declarer. It runs when the
            ' lead suit is not trump, South followed it, and South did not win the trick. It has
            ' no PlayTrumpSuit <> "N" guard, so it also runs after the delegated path.
            If SouthCardSuitPlayed = LeadCardSuitPlayed Then
                If LeadCardSuitPlayed = "S" And WinningHand <> "S" Then
                    If PlayHandDirection = "U" Then
                        ' Under "U", a value of 5 or below counts as giving up a winner. The boss
                        ' test is nested inside that range, so it fires only when
                        ' LastBossWinnerInSpades equals an in-range value. With
                        ' LastBossWinnerInSpades 3, a losing South 3 of spades sets both
                        ' SouthDiscardedBossWinnerSpades and SouthDiscardedAWinnerOnSpades. A
                        ' South 4 sets only the second.
                        If SouthCardValuePlayed <= 5 Then
                            If SouthCardValuePlayed = LastBossWinnerInSpades Then
                                SouthDiscardedBossWinnerSpades = "Y"
                            End If
                            SouthDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        ' Under "D" the range is 11 and above, or exactly 1, so 0 never qualifies.
                        ' A losing South 12 of spades with LastBossWinnerInSpades 1 sets the
                        ' winner flag but not the boss flag.
                        If SouthCardValuePlayed >= 11 Or SouthCardValuePlayed = 1 Then
                            If SouthCardValuePlayed = LastBossWinnerInSpades Then
                                SouthDiscardedBossWinnerSpades = "Y"
                            End If
                            SouthDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "H" And WinningHand <> "S" Then
                    If PlayHandDirection = "U" Then
                        If SouthCardValuePlayed <= 5 Then
                            If SouthCardValuePlayed = LastBossWinnerInHearts Then
                                SouthDiscardedBossWinnerHearts = "Y"
                            End If
                            SouthDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If SouthCardValuePlayed >= 11 Or SouthCardValuePlayed = 1 Then
                            If SouthCardValuePlayed = LastBossWinnerInHearts Then
                                SouthDiscardedBossWinnerHearts = "Y"
                            End If
                            SouthDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "C" And WinningHand <> "S" Then
                    If PlayHandDirection = "U" Then
                        If SouthCardValuePlayed <= 5 Then
                            If SouthCardValuePlayed = LastBossWinnerInClubs Then
                                SouthDiscardedBossWinnerClubs = "Y"
                            End If
                            SouthDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If SouthCardValuePlayed >= 11 Or SouthCardValuePlayed = 1 Then
                            If SouthCardValuePlayed = LastBossWinnerInClubs Then
                                SouthDiscardedBossWinnerClubs = "Y"
                            End If
                            SouthDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "D" And WinningHand <> "S" Then
                    If PlayHandDirection = "U" Then
                        If SouthCardValuePlayed <= 5 Then
                            If SouthCardValuePlayed = LastBossWinnerInDiamonds Then
                                SouthDiscardedBossWinnerDiamonds = "Y"
                            End If
                            SouthDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If SouthCardValuePlayed >= 11 Or SouthCardValuePlayed = 1 Then
                            If SouthCardValuePlayed = LastBossWinnerInDiamonds Then
                                SouthDiscardedBossWinnerDiamonds = "Y"
                            End If
                            SouthDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                End If
            End If
        End If
        ' This is the same pass for North when North is not the declarer. Each seat's pass is
        ' independent, so several non-declarers can be flagged on one trick, but never the seat
        ' holding WinningHand.
        If WinningBidder <> "N" And PlayTrumpSuit <> LeadCardSuitPlayed Then
            If NorthCardSuitPlayed = LeadCardSuitPlayed Then
                If LeadCardSuitPlayed = "S" And WinningHand <> "N" Then
                    If PlayHandDirection = "U" Then
                        If NorthCardValuePlayed <= 5 Then
                            If NorthCardValuePlayed = LastBossWinnerInSpades Then
                                NorthDiscardedBossWinnerSpades = "Y"
                            End If
                            NorthDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If NorthCardValuePlayed >= 11 Or NorthCardValuePlayed = 1 Then
                            If NorthCardValuePlayed = LastBossWinnerInSpades Then
                                NorthDiscardedBossWinnerSpades = "Y"
                            End If
                            NorthDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "H" And WinningHand <> "N" Then
                    If PlayHandDirection = "U" Then
                        If NorthCardValuePlayed <= 5 Then
                            If NorthCardValuePlayed = LastBossWinnerInHearts Then
                                NorthDiscardedBossWinnerHearts = "Y"
                            End If
                            NorthDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If NorthCardValuePlayed >= 11 Or NorthCardValuePlayed = 1 Then
                            If NorthCardValuePlayed = LastBossWinnerInHearts Then
                                NorthDiscardedBossWinnerHearts = "Y"
                            End If
                            NorthDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "C" And WinningHand <> "N" Then
                    If PlayHandDirection = "U" Then
                        If NorthCardValuePlayed <= 5 Then
                            If NorthCardValuePlayed = LastBossWinnerInClubs Then
                                NorthDiscardedBossWinnerClubs = "Y"
                            End If
                            NorthDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If NorthCardValuePlayed >= 11 Or NorthCardValuePlayed = 1 Then
                            If NorthCardValuePlayed = LastBossWinnerInClubs Then
                                NorthDiscardedBossWinnerClubs = "Y"
                            End If
                            NorthDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "D" And WinningHand <> "N" Then
                    If PlayHandDirection = "U" Then
                        If NorthCardValuePlayed <= 5 Then
                            If NorthCardValuePlayed = LastBossWinnerInDiamonds Then
                                NorthDiscardedBossWinnerDiamonds = "Y"
                            End If
                            NorthDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If NorthCardValuePlayed >= 11 Or NorthCardValuePlayed = 1 Then
                            If NorthCardValuePlayed = LastBossWinnerInDiamonds Then
                                NorthDiscardedBossWinnerDiamonds = "Y"
                            End If
                            NorthDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                End If
            End If
        End If
        ' In the West version, the WinningHand <> "W" test is repeated in each suit branch. A West
        ' card that won the trick raises nothing, even when its value is in range.
        If WinningBidder <> "W" And PlayTrumpSuit <> LeadCardSuitPlayed Then
            If WestCardSuitPlayed = LeadCardSuitPlayed Then
                If LeadCardSuitPlayed = "S" And WinningHand <> "W" Then
                    If PlayHandDirection = "U" Then
                        If WestCardValuePlayed <= 5 Then
                            If WestCardValuePlayed = LastBossWinnerInSpades Then
                                WestDiscardedBossWinnerSpades = "Y"
                            End If
                            WestDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestCardValuePlayed >= 11 Or WestCardValuePlayed = 1 Then
                            If WestCardValuePlayed = LastBossWinnerInSpades Then
                                WestDiscardedBossWinnerSpades = "Y"
                            End If
                            WestDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "H" And WinningHand <> "W" Then
                    If PlayHandDirection = "U" Then
                        If WestCardValuePlayed <= 5 Then
                            If WestCardValuePlayed = LastBossWinnerInHearts Then
                                WestDiscardedBossWinnerHearts = "Y"
                            End If
                            WestDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestCardValuePlayed >= 11 Or WestCardValuePlayed = 1 Then
                            If WestCardValuePlayed = LastBossWinnerInHearts Then
                                WestDiscardedBossWinnerHearts = "Y"
                            End If
                            WestDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "C" And WinningHand <> "W" Then
                    If PlayHandDirection = "U" Then
                        If WestCardValuePlayed <= 5 Then
                            If WestCardValuePlayed = LastBossWinnerInClubs Then
                                WestDiscardedBossWinnerClubs = "Y"
                            End If
                            WestDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestCardValuePlayed >= 11 Or WestCardValuePlayed = 1 Then
                            If WestCardValuePlayed = LastBossWinnerInClubs Then
                                WestDiscardedBossWinnerClubs = "Y"
                            End If
                            WestDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "D" And WinningHand <> "W" Then
                    If PlayHandDirection = "U" Then
                        If WestCardValuePlayed <= 5 Then
                            If WestCardValuePlayed = LastBossWinnerInDiamonds Then
                                WestDiscardedBossWinnerDiamonds = "Y"
                            End If
                            WestDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If WestCardValuePlayed >= 11 Or WestCardValuePlayed = 1 Then
                            If WestCardValuePlayed = LastBossWinnerInDiamonds Then
                                WestDiscardedBossWinnerDiamonds = "Y"
                            End If
                            WestDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                End If
            End If
        End If
        ' In the East version, an empty LeadCardSuitPlayed matches a seat with an empty suit. Even
        ' then no suit branch fires, because the lead letter is none of S, H, C or D, so nothing
        ' is flagged.
        If WinningBidder <> "E" And PlayTrumpSuit <> LeadCardSuitPlayed Then
            If EastCardSuitPlayed = LeadCardSuitPlayed Then
                If LeadCardSuitPlayed = "S" And WinningHand <> "E" Then
                    If PlayHandDirection = "U" Then
                        If EastCardValuePlayed <= 5 Then
                            If EastCardValuePlayed = LastBossWinnerInSpades Then
                                EastDiscardedBossWinnerSpades = "Y"
                            End If
                            EastDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If EastCardValuePlayed >= 11 Or EastCardValuePlayed = 1 Then
                            If EastCardValuePlayed = LastBossWinnerInSpades Then
                                EastDiscardedBossWinnerSpades = "Y"
                            End If
                            EastDiscardedAWinnerOnSpades = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "H" And WinningHand <> "E" Then
                    If PlayHandDirection = "U" Then
                        If EastCardValuePlayed <= 5 Then
                            If EastCardValuePlayed = LastBossWinnerInHearts Then
                                EastDiscardedBossWinnerHearts = "Y"
                            End If
                            EastDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If EastCardValuePlayed >= 11 Or EastCardValuePlayed = 1 Then
                            If EastCardValuePlayed = LastBossWinnerInHearts Then
                                EastDiscardedBossWinnerHearts = "Y"
                            End If
                            EastDiscardedAWinnerOnHearts = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "C" And WinningHand <> "E" Then
                    If PlayHandDirection = "U" Then
                        If EastCardValuePlayed <= 5 Then
                            If EastCardValuePlayed = LastBossWinnerInClubs Then
                                EastDiscardedBossWinnerClubs = "Y"
                            End If
                            EastDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If EastCardValuePlayed >= 11 Or EastCardValuePlayed = 1 Then
                            If EastCardValuePlayed = LastBossWinnerInClubs Then
                                EastDiscardedBossWinnerClubs = "Y"
                            End If
                            EastDiscardedAWinnerOnClubs = "Y"
                        End If
                    End If
                End If
                If LeadCardSuitPlayed = "D" And WinningHand <> "E" Then
                    If PlayHandDirection = "U" Then
                        If EastCardValuePlayed <= 5 Then
                            If EastCardValuePlayed = LastBossWinnerInDiamonds Then
                                EastDiscardedBossWinnerDiamonds = "Y"
                            End If
                            EastDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                    If PlayHandDirection = "D" Then
                        If EastCardValuePlayed >= 11 Or EastCardValuePlayed = 1 Then
                            If EastCardValuePlayed = LastBossWinnerInDiamonds Then
                                EastDiscardedBossWinnerDiamonds = "Y"
                            End If
                            EastDiscardedAWinnerOnDiamonds = "Y"
                        End If
                    End If
                End If
            End If
        End If

    End Sub
End Module
