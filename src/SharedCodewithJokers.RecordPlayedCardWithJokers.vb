' Updates the shared play-tracking state after one card is played, in a deck where index 0 of each
' suit's status array is the slot the joker code marks, 1 is the ace and 13 is the two. Each call
' takes the seat letter, the suit letter and the rank index of one card. It reads module-level
' state such as the declarer seat, the seat on lead, the lead suit and the trump suit. It writes
' "Y" flags, "P" status entries, counters and remaining-card values. The steps run in a fixed
' order: lead and discard history, trump counts and ranks, per-suit played marks with the
' remaining high and low values, trump copies of those values, lead-suit counters, declarer lead
' and discard flags, the declarer's own remaining values, and finally void detection. Later steps
' read what earlier steps wrote, and labels with GoTo jumps skip parts of this sequence in several
' cases.
Partial Module SharedCodewithJokers

    ''' <summary>
    ''' Records one played card. CardSuitPlayedBy is a seat letter N, E, S or W, CardSuitPlayed a
    ''' suit letter S, H, C or D, and CardValuePlayed a rank index where 1 is the ace, 13 the two
    ''' and 0 the joker slot. Values outside 0 to 13 mark no status entry. The three arguments are
    ''' ByRef but are only read here. WinningBidder, PlayLead, LeadCardSuitPlayed, PlayTrumpSuit and
    ''' PlayRound must already describe the current trick. Every call decrements remaining counts,
    ''' so recording the same card twice would count it twice.
    ''' </summary>
    Public Sub RecordPlayedCardWithJokers(ByRef CardSuitPlayedBy As String, ByRef CardSuitPlayed As String, ByRef CardValuePlayed As Integer)
        ' Shared loop index for every status scan below. The declarer scans near the end also read
        ' its value after Exit For, or after a loop runs out, when it is one step past the last
        ' index tried: 14 for an upward loop, -1 for a downward one.
        Dim a As Integer

        ' Round 0 with the declarer on lead and playing this card: the opening lead suit is
        ' stored. The four blocks differ only in the seat letter. Together they amount to
        ' WinningBidder, PlayLead and CardSuitPlayedBy all naming the same seat while PlayRound is
        ' 0.
        If WinningBidder = "E" And PlayLead = "E" And CardSuitPlayedBy = "E" And PlayRound = 0 Then
            DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "W" And PlayLead = "W" And CardSuitPlayedBy = "W" And PlayRound = 0 Then
            DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "N" And PlayLead = "N" And CardSuitPlayedBy = "N" And PlayRound = 0 Then
            DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "S" And PlayLead = "S" And CardSuitPlayedBy = "S" And PlayRound = 0 Then
            DeclarerFirstLeadSuit = CardSuitPlayed
        End If

        ' On later rounds, the declarer's first lead in a suit other than the opening one fills
        ' DeclarerSecondLeadSuit, and the empty test stops it changing after that. Example: the
        ' opening lead is hearts, the next lead is hearts again and then clubs. The second hearts
        ' lead fails the suit test, and clubs is stored.
        If WinningBidder = "E" And PlayLead = "E" And CardSuitPlayedBy = "E" And PlayRound > 0 And DeclarerSecondLeadSuit = "" And DeclarerFirstLeadSuit <> CardSuitPlayed Then
            DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "W" And PlayLead = "W" And CardSuitPlayedBy = "W" And PlayRound > 0 And DeclarerSecondLeadSuit = "" And DeclarerFirstLeadSuit <> CardSuitPlayed Then
            DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "N" And PlayLead = "N" And CardSuitPlayedBy = "N" And PlayRound > 0 And DeclarerSecondLeadSuit = "" And DeclarerFirstLeadSuit <> CardSuitPlayed Then
            DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If WinningBidder = "S" And PlayLead = "S" And CardSuitPlayedBy = "S" And PlayRound > 0 And DeclarerSecondLeadSuit = "" And DeclarerFirstLeadSuit <> CardSuitPlayed Then
            DeclarerSecondLeadSuit = CardSuitPlayed
        End If

        ' Defender leads. These second-lead tests run before the first-lead tests so that the call
        ' which fills a seat's first lead cannot also fill its second. Example: East defends and
        ' leads for the first time. EastFirstLead is still empty, so this test fails and the block
        ' below stores the suit as East's first lead. East's next lead lands here. The stored
        ' second lead is not compared with the first, so it may repeat the same suit.
        If WinningBidder <> "E" And PlayLead = "E" And CardSuitPlayedBy = "E" And EastFirstLead <> "" And EastSecondLead = "" Then
            EastSecondLead = CardSuitPlayed
        End If
        If WinningBidder <> "W" And PlayLead = "W" And CardSuitPlayedBy = "W" And WestFirstLead <> "" And WestSecondLead = "" Then
            WestSecondLead = CardSuitPlayed
        End If
        If WinningBidder <> "S" And PlayLead = "S" And CardSuitPlayedBy = "S" And SouthFirstLead <> "" And SouthSecondLead = "" Then
            SouthSecondLead = CardSuitPlayed
        End If
        If WinningBidder <> "N" And PlayLead = "N" And CardSuitPlayedBy = "N" And NorthFirstLead <> "" And NorthSecondLead = "" Then
            NorthSecondLead = CardSuitPlayed
        End If

        ' Each defender's first lead is stored once. The empty test makes every later lead by the
        ' same seat leave it alone. Unlike the declarer's opening lead, PlayRound is not checked,
        ' so a defender's first lead may come in any round.
        If WinningBidder <> "E" And PlayLead = "E" And CardSuitPlayedBy = "E" And EastFirstLead = "" Then
            EastFirstLead = CardSuitPlayed
        End If
        If WinningBidder <> "W" And PlayLead = "W" And CardSuitPlayedBy = "W" And WestFirstLead = "" Then
            WestFirstLead = CardSuitPlayed
        End If
        If WinningBidder <> "N" And PlayLead = "N" And CardSuitPlayedBy = "N" And NorthFirstLead = "" Then
            NorthFirstLead = CardSuitPlayed
        End If
        If WinningBidder <> "S" And PlayLead = "S" And CardSuitPlayedBy = "S" And SouthFirstLead = "" Then
            SouthFirstLead = CardSuitPlayed
        End If

        ' North as declarer, following to another seat's lead with a different suit. Trump is not
        ' excluded here, so a ruff counts as well as a true discard. The first two such cards fill
        ' the first and second discard slots in order and raise the DeclarerDiscarded flag for the
        ' suit thrown. Once both slots are full this block changes nothing, although the declarer
        ' blocks further down still flag later plain-suit discards in a suit contract.
        If WinningBidder = "N" And PlayLead <> "N" And CardSuitPlayedBy = "N" And CardSuitPlayed <> LeadCardSuitPlayed Then
            ' The ElseIf lets one card fill at most one slot. A second discard in the same suit as
            ' the first still fills the second slot, because only emptiness is tested.
            If DeclarerFirstDiscardSuit = "" Then
                DeclarerFirstDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf DeclarerSecondDiscardSuit = "" Then
                DeclarerSecondDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If

        ' Same first and second discard tracking for East as declarer. Only one of these four
        ' blocks can match a call, because WinningBidder and CardSuitPlayedBy must name the same
        ' seat.
        If WinningBidder = "E" And PlayLead <> "E" And CardSuitPlayedBy = "E" And CardSuitPlayed <> LeadCardSuitPlayed Then
            If DeclarerFirstDiscardSuit = "" Then
                DeclarerFirstDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf DeclarerSecondDiscardSuit = "" Then
                DeclarerSecondDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If

        ' Same discard tracking for West as declarer. The discard slots and the DeclarerDiscarded
        ' flags are shared by all four declarer seats, since only one seat is declarer at a time.
        If WinningBidder = "W" And PlayLead <> "W" And CardSuitPlayedBy = "W" And CardSuitPlayed <> LeadCardSuitPlayed Then
            If DeclarerFirstDiscardSuit = "" Then
                DeclarerFirstDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf DeclarerSecondDiscardSuit = "" Then
                DeclarerSecondDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If

        ' Same discard tracking for South as declarer. Example: South follows to a diamond lead
        ' with a spade and then, in a later trick, follows to a club lead with a heart. The first
        ' and second discard slots become S and H, and both DeclarerDiscardedSpades and
        ' DeclarerDiscardedHearts are "Y".
        If WinningBidder = "S" And PlayLead <> "S" And CardSuitPlayedBy = "S" And CardSuitPlayed <> LeadCardSuitPlayed Then
            If DeclarerFirstDiscardSuit = "" Then
                DeclarerFirstDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf DeclarerSecondDiscardSuit = "" Then
                DeclarerSecondDiscardSuit = CardSuitPlayed
                If CardSuitPlayed = "S" Then
                    DeclarerDiscardedSpades = "Y"
                End If
                If CardSuitPlayed = "H" Then
                    DeclarerDiscardedHearts = "Y"
                End If
                If CardSuitPlayed = "C" Then
                    DeclarerDiscardedClubs = "Y"
                End If
                If CardSuitPlayed = "D" Then
                    DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If

        ' No-trump contracts only. Each card the declarer plays to another seat's lead is classed
        ' as following or not following, and the flag is keyed by the suit led. Over a hand, both
        ' a followed flag and a discarded flag can become "Y" for the same suit, from different
        ' tricks.
        If PlayTrumpSuit = "N" Then
            If WinningBidder = "S" And PlayLead <> "S" And CardSuitPlayedBy = "S" Then
                ' Following suit: the flag names the lead suit, which here equals the suit of the
                ' card. A lead suit outside S, H, C and D sets nothing.
                If CardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                ' A card in another suit counts as a discard on the lead suit. The flag is keyed
                ' by the suit that was led, not by the suit thrown, so throwing a club on a heart
                ' lead sets DeclarerHasDiscardedOnHearts.
                If CardSuitPlayed <> LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' Same no-trump follow and discard flags for West as declarer, keyed by the suit led.
            If WinningBidder = "W" And PlayLead <> "W" And CardSuitPlayedBy = "W" Then
                If CardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If CardSuitPlayed <> LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' Same no-trump follow and discard flags for North as declarer.
            If WinningBidder = "N" And PlayLead <> "N" And CardSuitPlayedBy = "N" Then
                If CardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If CardSuitPlayed <> LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' Same no-trump follow and discard flags for East as declarer. Because WinningBidder
            ' names one seat, at most one of these four blocks runs per call.
            If WinningBidder = "E" And PlayLead <> "E" And CardSuitPlayedBy = "E" Then
                If CardSuitPlayed = LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If CardSuitPlayed <> LeadCardSuitPlayed Then
                    If LeadCardSuitPlayed = "S" Then
                        DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If LeadCardSuitPlayed = "H" Then
                        DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If LeadCardSuitPlayed = "C" Then
                        DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If LeadCardSuitPlayed = "D" Then
                        DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
        End If

        ' Only South's joker flags are copied into the shared BigJokerPlayed and SmallJokerPlayed
        ' markers here, and this method never clears them again. The joker handling inside the
        ' trump-suit branches below reads these markers, so this step has to come before those
        ' blocks.
        If CardSuitPlayedBy = "S" Then
            If SouthPlayedBigJoker = "Y" Then
                BigJokerPlayed = "Y"
            End If
            If SouthPlayedSmallJoker = "Y" Then
                SmallJokerPlayed = "Y"
            End If
        End If

        ' Whichever seat is declarer, every card it plays marks DeclarerHasPlayed for that suit,
        ' whether it led or followed. The four blocks differ only in the seat letter.
        If WinningBidder = "E" And CardSuitPlayedBy = "E" Then
            If CardSuitPlayed = "S" Then
                DeclarerHasPlayedSpades = "Y"
            End If
            If CardSuitPlayed = "H" Then
                DeclarerHasPlayedHearts = "Y"
            End If
            If CardSuitPlayed = "C" Then
                DeclarerHasPlayedClubs = "Y"
            End If
            If CardSuitPlayed = "D" Then
                DeclarerHasPlayedDiamonds = "Y"
            End If
        End If

        If WinningBidder = "N" And CardSuitPlayedBy = "N" Then
            If CardSuitPlayed = "S" Then
                DeclarerHasPlayedSpades = "Y"
            End If
            If CardSuitPlayed = "H" Then
                DeclarerHasPlayedHearts = "Y"
            End If
            If CardSuitPlayed = "C" Then
                DeclarerHasPlayedClubs = "Y"
            End If
            If CardSuitPlayed = "D" Then
                DeclarerHasPlayedDiamonds = "Y"
            End If
        End If

        If WinningBidder = "S" And CardSuitPlayedBy = "S" Then
            If CardSuitPlayed = "S" Then
                DeclarerHasPlayedSpades = "Y"
            End If
            If CardSuitPlayed = "H" Then
                DeclarerHasPlayedHearts = "Y"
            End If
            If CardSuitPlayed = "C" Then
                DeclarerHasPlayedClubs = "Y"
            End If
            If CardSuitPlayed = "D" Then
                DeclarerHasPlayedDiamonds = "Y"
            End If
        End If

        If WinningBidder = "W" And CardSuitPlayedBy = "W" Then
            If CardSuitPlayed = "S" Then
                DeclarerHasPlayedSpades = "Y"
            End If
            If CardSuitPlayed = "H" Then
                DeclarerHasPlayedHearts = "Y"
            End If
            If CardSuitPlayed = "C" Then
                DeclarerHasPlayedClubs = "Y"
            End If
            If CardSuitPlayed = "D" Then
                DeclarerHasPlayedDiamonds = "Y"
            End If
        End If

        ' Trump bookkeeping runs only in a suit contract, and then only for a card of the trump
        ' suit. The empty Then branch is how the no-trump case is skipped.
        If PlayTrumpSuit = "N" Then
        Else
            a = 0
            If CardSuitPlayed = PlayTrumpSuit Then
                ' PlayTotalTrumpCountPlayed counts every trump card passed in by any seat, jokers
                ' passed as value 0 included. The per-seat counters below split the same count by
                ' seat. A seat letter outside the four raises only the total.
                PlayTotalTrumpCountPlayed = PlayTotalTrumpCountPlayed + 1

                If CardSuitPlayedBy = "S" Then
                    PlaySouthTrumpCountPlayed = PlaySouthTrumpCountPlayed + 1

                    ' South on lead with a trump is not ruffing, so nothing is flagged. Otherwise,
                    ' if the lead suit is a plain suit, South has trumped that suit. When trump
                    ' itself was led, South merely followed and no flag changes.
                    If PlayLead = "S" Then
                    Else
                        If LeadCardSuitPlayed <> PlayTrumpSuit Then
                            If LeadCardSuitPlayed = "S" Then
                                SouthHasTrumpedSpades = "Y"
                            End If
                            If LeadCardSuitPlayed = "H" Then
                                SouthHasTrumpedHearts = "Y"
                            End If
                            If LeadCardSuitPlayed = "C" Then
                                SouthHasTrumpedClubs = "Y"
                            End If
                            If LeadCardSuitPlayed = "D" Then
                                SouthHasTrumpedDiamonds = "Y"
                            End If
                        End If
                        ' If South is also declarer, the same ruff is mirrored into the shared
                        ' DeclarerTrumped flags, keyed by the suit that was led.
                        If WinningBidder = "S" Then
                            If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerTrumpedSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerTrumpedHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerTrumpedClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerTrumpedDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If

                Else
                    ' West's trump: its own counter rises, and a ruff of a plain-suit lead sets
                    ' West's trumped flag for that suit and, when West is declarer, the matching
                    ' DeclarerTrumped flag.
                    If CardSuitPlayedBy = "W" Then

                        PlayWestTrumpCountPlayed = PlayWestTrumpCountPlayed + 1

                        ' West leading trump is not a ruff, so the empty branch skips every flag.
                        If PlayLead = "W" Then
                        Else
                            If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                If LeadCardSuitPlayed = "S" Then
                                    WestHasTrumpedSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "H" Then
                                    WestHasTrumpedHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    WestHasTrumpedClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    WestHasTrumpedDiamonds = "Y"
                                End If
                            End If
                            ' The declarer mirror is set only when West is WinningBidder, so the
                            ' DeclarerTrumped flags always describe the declarer's ruffs,
                            ' whichever seat that is.
                            If WinningBidder = "W" Then
                                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                    If LeadCardSuitPlayed = "S" Then
                                        DeclarerTrumpedSpades = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "H" Then
                                        DeclarerTrumpedHearts = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "C" Then
                                        DeclarerTrumpedClubs = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "D" Then
                                        DeclarerTrumpedDiamonds = "Y"
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' North's trump is handled the same way: count, ruff flag by lead suit,
                        ' and the declarer mirror when North is declarer.
                        If CardSuitPlayedBy = "N" Then
                            PlayNorthTrumpCountPlayed = PlayNorthTrumpCountPlayed + 1
                            If PlayLead = "N" Then

                            Else
                                If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                    If LeadCardSuitPlayed = "S" Then
                                        NorthHasTrumpedSpades = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "H" Then
                                        NorthHasTrumpedHearts = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "C" Then
                                        NorthHasTrumpedClubs = "Y"
                                    End If
                                    If LeadCardSuitPlayed = "D" Then
                                        NorthHasTrumpedDiamonds = "Y"
                                    End If
                                End If
                                ' Declarer mirror for a ruff by North.
                                If WinningBidder = "N" Then
                                    If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                        If LeadCardSuitPlayed = "S" Then
                                            DeclarerTrumpedSpades = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "H" Then
                                            DeclarerTrumpedHearts = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "C" Then
                                            DeclarerTrumpedClubs = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "D" Then
                                            DeclarerTrumpedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' East's trump is handled the same way. The final empty Else catches a
                            ' seat letter outside the four, which then raises only the total
                            ' counter.
                            If CardSuitPlayedBy = "E" Then
                                PlayEastTrumpCountPlayed = PlayEastTrumpCountPlayed + 1
                                If PlayLead = "E" Then

                                Else
                                    If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                        If LeadCardSuitPlayed = "S" Then
                                            EastHasTrumpedSpades = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "H" Then
                                            EastHasTrumpedHearts = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "C" Then
                                            EastHasTrumpedClubs = "Y"
                                        End If
                                        If LeadCardSuitPlayed = "D" Then
                                            EastHasTrumpedDiamonds = "Y"
                                        End If
                                    End If
                                    ' Declarer mirror for a ruff by East.
                                    If WinningBidder = "E" Then
                                        If LeadCardSuitPlayed <> PlayTrumpSuit Then
                                            If LeadCardSuitPlayed = "S" Then
                                                DeclarerTrumpedSpades = "Y"
                                            End If
                                            If LeadCardSuitPlayed = "H" Then
                                                DeclarerTrumpedHearts = "Y"
                                            End If
                                            If LeadCardSuitPlayed = "C" Then
                                                DeclarerTrumpedClubs = "Y"
                                            End If
                                            If LeadCardSuitPlayed = "D" Then
                                                DeclarerTrumpedDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            Else

                            End If
                        End If
                    End If
                End If
                ' LastHighestTrumpCardValuePlayed holds -1 until the first trump is recorded, and
                ' the first trump is stored whatever its value. After that, the joker slot 0 and
                ' the ace 1 always replace the stored value, and a stored 0 or 1 is never
                ' displaced by ranks 2 to 13. Between ranks 2 to 13, PlayHandDirection decides
                ' which index is kept.
                If LastHighestTrumpCardValuePlayed = -1 Then
                    LastHighestTrumpCardValuePlayed = CardValuePlayed
                Else
                    ' Example: a joker is stored as 0 and the ace is played later. The tests for
                    ' values 0 and 1 come before the tests on the stored value, so the stored
                    ' value becomes 1.
                    If CardValuePlayed = 0 Then
                        LastHighestTrumpCardValuePlayed = CardValuePlayed
                    Else
                        If CardValuePlayed = 1 Then
                            LastHighestTrumpCardValuePlayed = CardValuePlayed
                        Else
                            ' A stored 0 or 1 stays put for any card from 2 to 13. The empty
                            ' branches do that.
                            If LastHighestTrumpCardValuePlayed = 0 Then
                            Else
                                If LastHighestTrumpCardValuePlayed = 1 Then
                                Else

                                    ' With direction "D" the larger index, which is the lower
                                    ' card, is kept; otherwise the smaller index, the higher card.
                                    ' Example: 5 (the ten) is stored and 3 (the queen) is played.
                                    ' Under "D", 5 is not less than 3, so 5 stays. Under any other
                                    ' direction, 5 is greater than 3, so 3 replaces it.
                                    If PlayHandDirection = "D" Then
                                        If LastHighestTrumpCardValuePlayed < CardValuePlayed Then
                                            LastHighestTrumpCardValuePlayed = CardValuePlayed
                                        End If
                                    Else
                                        If LastHighestTrumpCardValuePlayed > CardValuePlayed Then
                                            LastHighestTrumpCardValuePlayed = CardValuePlayed
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' A trump played to a plain-suit lead marks the trick as trumped. A blank lead
                ' suit never sets the flag.
                If LeadCardSuitPlayed <> PlayTrumpSuit And LeadCardSuitPlayed <> "" Then
                    WasTrumped = "Y"
                End If
                ' PlayRemainingTrumpCount drops by one for every trump card passed in, jokers
                ' included, whichever seat played it.
                PlayRemainingTrumpCount = PlayRemainingTrumpCount - 1
                ' Marks the trump rank as gone, using 1 for the ace, 2 the king, 3 the queen, 4
                ' the jack and 5 the ten, down to 13 for the two. Example: CardValuePlayed 6 sets
                ' TrumpAlreadyPlayedNine. Value 0 sets none of these flags, because the jokers are
                ' tracked through the status arrays in the suit blocks below.
                If CardValuePlayed = 1 Then
                    TrumpAlreadyPlayedAce = "Y"
                Else
                    If CardValuePlayed = 2 Then
                        TrumpAlreadyPlayedKing = "Y"
                    Else
                        If CardValuePlayed = 3 Then
                            TrumpAlreadyPlayedQueen = "Y"
                        Else
                            If CardValuePlayed = 4 Then
                                TrumpAlreadyPlayedJack = "Y"
                            Else
                                If CardValuePlayed = 5 Then
                                    TrumpAlreadyPlayedTen = "Y"
                                Else
                                    If CardValuePlayed = 6 Then
                                        TrumpAlreadyPlayedNine = "Y"
                                    Else
                                        If CardValuePlayed = 7 Then
                                            TrumpAlreadyPlayedEight = "Y"
                                        Else
                                            If CardValuePlayed = 8 Then
                                                TrumpAlreadyPlayedSeven = "Y"
                                            Else
                                                If CardValuePlayed = 9 Then
                                                    TrumpAlreadyPlayedSix = "Y"
                                                Else
                                                    If CardValuePlayed = 10 Then
                                                        TrumpAlreadyPlayedFive = "Y"
                                                    Else
                                                        If CardValuePlayed = 11 Then
                                                            TrumpAlreadyPlayedFour = "Y"
                                                        Else
                                                            If CardValuePlayed = 12 Then
                                                                TrumpAlreadyPlayedThree = "Y"
                                                            Else
                                                                If CardValuePlayed = 13 Then
                                                                    TrumpAlreadyPlayedTwo = "Y"
                                                                Else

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
                    End If
                End If

            End If

        End If
        ' Spades block: runs for a spade from any seat. Both remaining counters drop by one on
        ' each call, whichever seat played the card.
        If CardSuitPlayed = "S" Then
            PlayRemainingSpadesCount = PlayRemainingSpadesCount - 1

            DeclarerRemainingSpadesCount = DeclarerRemainingSpadesCount - 1
            ' The joker handling applies only when spades are trump. Otherwise the empty Then
            ' branch is taken and control falls to SpadesValue to record the card's rank.
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "S" Then
            Else
                ' Entered for a joker card (value 0), or for any trump spade while the declarer is
                ' still flagged with either joker. The shared BigJokerPlayed and SmallJokerPlayed
                ' markers decide which joker counts as gone.
                If CardValuePlayed = 0 Or DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    ' Big joker out: its status is raised and the declarer's big-joker flag is
                    ' cleared. Slot 0 is shared by both jokers, so it is marked played in both
                    ' arrays only when the declarer holds no small joker either.
                    If BigJokerPlayed = "Y" Then
                        PlayBigJokerStatus = "Y"
                        DeclarerBigJoker = ""
                        ' Example: the declarer is flagged with both jokers and BigJokerPlayed is
                        ' "Y". DeclarerBigJoker becomes empty but DeclarerSmallJoker is still "Y",
                        ' so slot 0 stays unplayed, and the scan at SpadesRemaining will still
                        ' report 0 as the top value.
                        If DeclarerSmallJoker = "" Then
                            PlaySpadesStatus(0) = "P"
                            DeclarerSpadesStatus(0) = "P"
                        End If
                        ' A real spade with a non-zero value still needs its rank recorded, so it
                        ' jumps to SpadesValue. Only a joker card goes on to the small-joker test
                        ' and then to the remaining-value scan.
                        If Not CardValuePlayed = 0 Then GoTo SpadesValue
                        ' With both markers "Y", the same joker card clears the small-joker flag
                        ' too. Slot 0 is then marked, because neither joker flag is "Y" any more.
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlaySpadesStatus(0) = "P"
                                DeclarerSpadesStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo SpadesValue
                        End If
                        ' A joker card has no rank entry to record, so SpadesValue is skipped.
                        GoTo SpadesRemaining
                    Else
                        ' Only the small joker is out: the same clearing happens, and slot 0 is
                        ' marked only if no big joker is held. If neither marker is "Y", control
                        ' falls out of these Ifs to SpadesValue, which records nothing for value
                        ' 0.
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlaySpadesStatus(0) = "P"
                                DeclarerSpadesStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo SpadesValue
                            GoTo SpadesRemaining
                        End If
                    End If
                End If
            End If
' Records a spade of rank 1 to 13 in both the whole-table and the declarer status arrays and in
' both sets of rank flags, and clears the declarer's holding flag for that rank, whichever seat
' played the card. Values 0 and anything above 13 pass every test and change nothing.
SpadesValue:
            ' Example: CardValuePlayed 3 marks index 3 in both arrays and sets PlayedSpadesQueen
            ' and DeclarerPlayedSpadesQueen. The later scans read these arrays, so this must run
            ' before SpadesRemaining.
            If CardValuePlayed = 1 Then
                PlaySpadesStatus(1) = "P"
                PlayedSpadesAce = "Y"
                DeclarerSpadesStatus(1) = "P"

                DeclarerPlayedSpadesAce = "Y"
                DeclarerSpadesAce = ""
            Else
                If CardValuePlayed = 2 Then
                    PlaySpadesStatus(2) = "P"
                    DeclarerSpadesStatus(2) = "P"

                    PlayedSpadesKing = "Y"
                    DeclarerPlayedSpadesKing = "Y"
                    DeclarerSpadesKing = ""
                Else
                    If CardValuePlayed = 3 Then
                        PlaySpadesStatus(3) = "P"
                        DeclarerSpadesStatus(3) = "P"

                        PlayedSpadesQueen = "Y"
                        DeclarerPlayedSpadesQueen = "Y"
                        DeclarerSpadesQueen = ""
                    Else
                        If CardValuePlayed = 4 Then
                            PlaySpadesStatus(4) = "P"
                            DeclarerSpadesStatus(4) = "P"

                            PlayedSpadesJack = "Y"
                            DeclarerPlayedSpadesJack = "Y"
                            DeclarerSpadesJack = ""
                        Else
                            If CardValuePlayed = 5 Then
                                PlaySpadesStatus(5) = "P"
                                DeclarerSpadesStatus(5) = "P"

                                PlayedSpadesTen = "Y"
                                DeclarerPlayedSpadesTen = "Y"
                                DeclarerSpadesTen = ""
                            Else
                                If CardValuePlayed = 6 Then
                                    PlaySpadesStatus(6) = "P"
                                    DeclarerSpadesStatus(6) = "P"

                                    PlayedSpadesNine = "Y"
                                    DeclarerPlayedSpadesNine = "Y"
                                    DeclarerSpadesNine = ""
                                Else
                                    If CardValuePlayed = 7 Then
                                        PlaySpadesStatus(7) = "P"
                                        DeclarerSpadesStatus(7) = "P"

                                        PlayedSpadesEight = "Y"
                                        DeclarerPlayedSpadesEight = "Y"
                                        DeclarerSpadesEight = ""
                                    Else
                                        If CardValuePlayed = 8 Then
                                            PlaySpadesStatus(8) = "P"
                                            DeclarerSpadesStatus(8) = "P"

                                            PlayedSpadesSeven = "Y"
                                            DeclarerPlayedSpadesSeven = "Y"
                                            DeclarerSpadesSeven = ""
                                        Else
                                            If CardValuePlayed = 9 Then
                                                PlaySpadesStatus(9) = "P"
                                                DeclarerSpadesStatus(9) = "P"

                                                PlayedSpadesSix = "Y"
                                                DeclarerPlayedSpadesSix = "Y"
                                                DeclarerSpadesSix = ""
                                            Else
                                                If CardValuePlayed = 10 Then
                                                    PlaySpadesStatus(10) = "P"
                                                    DeclarerSpadesStatus(10) = "P"

                                                    PlayedSpadesFive = "Y"
                                                    DeclarerPlayedSpadesFive = "Y"
                                                    DeclarerSpadesFive = ""
                                                Else
                                                    If CardValuePlayed = 11 Then
                                                        PlaySpadesStatus(11) = "P"
                                                        DeclarerSpadesStatus(11) = "P"

                                                        PlayedSpadesFour = "Y"
                                                        DeclarerPlayedSpadesFour = "Y"
                                                        DeclarerSpadesFour = ""
                                                    Else
                                                        If CardValuePlayed = 12 Then
                                                            PlaySpadesStatus(12) = "P"
                                                            DeclarerSpadesStatus(12) = "P"

                                                            PlayedSpadesThree = "Y"
                                                            DeclarerPlayedSpadesThree = "Y"
                                                            DeclarerSpadesThree = ""
                                                        Else
                                                            If CardValuePlayed = 13 Then
                                                                PlaySpadesStatus(13) = "P"
                                                                DeclarerSpadesStatus(13) = "P"

                                                                PlayedSpadesTwo = "Y"
                                                                DeclarerPlayedSpadesTwo = "Y"
                                                                DeclarerSpadesTwo = ""
                                                            Else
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
                End If

            End If

' Recomputes the highest and lowest unplayed spade. A lower index means a higher card, so the
' highest is the first unplayed index found scanning up from 0, and the lowest is the first found
' scanning down from 13.
SpadesRemaining:
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "S" Then
            Else
                ' With spades trump and the declarer still flagged with a joker, both values are
                ' pinned to 0, the joker slot, and the status scans are skipped.
                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then

                    PlayHighestRemainingSpadeValue = 0
                    PlayLowestRemainingSpadeValue = 0
                    GoTo SpadesSecond
                End If
            End If
            ' While the ace is unplayed, both values are set to 1 without a scan, whether or not
            ' spades are trump. The lowest value is then 1 even when smaller spades remain.
            If PlaySpadesStatus(1) <> "P" And PlayTrumpSuit = "S" Then
                PlayHighestRemainingSpadeValue = 1
                PlayLowestRemainingSpadeValue = 1
            Else
                If PlaySpadesStatus(1) <> "P" Then
                    PlayHighestRemainingSpadeValue = 1
                    PlayLowestRemainingSpadeValue = 1
                Else
                    ' This scan includes slot 0, so an unplayed slot 0 is reported as the highest.
                    ' If every slot is marked "P", no assignment happens and both values keep what
                    ' an earlier call left in them.
                    For a = 0 To 13
                        If PlaySpadesStatus(a) = "P" Then
                        Else
                            PlayHighestRemainingSpadeValue = a

                            Exit For
                        End If

                    Next a
                    ' Example: slots 0, 1, 2, 12 and 13 are played. The upward scan stopped at 3
                    ' (the queen), and this downward scan stops at 11 (the four).
                    For a = 13 To 0 Step -1
                        If PlaySpadesStatus(a) = "P" Then
                        Else
                            PlayLowestRemainingSpadeValue = a

                            Exit For
                        End If


                    Next a
                End If
            End If

' Second-highest and second-lowest spades. In a spade contract the joker flags are tested first.
' Both jokers held gives 0 for both values. One flag "Y" and the other empty, with the ace
' unplayed, gives 1. Either case jumps to TrumpValues, which only skips the hearts, clubs and
' diamonds blocks that a spade could not enter anyway.
SpadesSecond:
            If PlayTrumpSuit = "S" Then
                ' With both jokers still with the declarer, the joker slot is both first and
                ' second from the top, so 0 is stored for both values.
                If DeclarerBigJoker = "Y" And DeclarerSmallJoker = "Y" Then
                    PlaySecondHighestRemainingSpadeValue = 0
                    PlaySecondLowestRemainingSpadeValue = 0
                    GoTo TrumpValues
                End If
                ' With a single joker held and the ace unplayed, the ace is second after the
                ' joker. If the ace is gone, control falls through to the general scans below.
                If DeclarerSmallJoker = "" And DeclarerBigJoker = "Y" Then
                    If PlaySpadesStatus(1) <> "P" Then
                        PlaySecondHighestRemainingSpadeValue = 1
                        PlaySecondLowestRemainingSpadeValue = 1
                        GoTo TrumpValues
                    End If
                End If
                If DeclarerSmallJoker = "Y" And DeclarerBigJoker = "" Then
                    If PlaySpadesStatus(1) <> "P" Then
                        PlaySecondHighestRemainingSpadeValue = 1
                        PlaySecondLowestRemainingSpadeValue = 1
                        GoTo TrumpValues
                    End If
                End If
            End If
            ' With one spade left there is no second card, so second highest becomes -1. The
            ' second-lowest value is not touched in that case and keeps its old number.
            If PlayRemainingSpadesCount = 1 Then
                PlaySecondHighestRemainingSpadeValue = -1
            Else
                ' Each scan skips the slot already chosen as highest, or as lowest. Example:
                ' unplayed slots 3, 4, 11 and 12 give highest 3 and lowest 12, so second highest 4
                ' and second lowest 11. With a remaining count of 0 these scans still run and,
                ' finding nothing, leave the old values.
                For a = 0 To 13

                    If PlaySpadesStatus(a) = "P" Then
                    Else
                        If a = PlayHighestRemainingSpadeValue Then
                        Else
                            PlaySecondHighestRemainingSpadeValue = a
                            Exit For
                        End If
                    End If
                Next a
                ' The downward scan skips PlayLowestRemainingSpadeValue, so with two spades left
                ' each second value names the other card. Example: unplayed 4 and 9 give second
                ' highest 9 and second lowest 4.
                For a = 13 To 0 Step -1
                    If PlaySpadesStatus(a) = "P" Then
                    Else
                        If a = PlayLowestRemainingSpadeValue Then
                        Else
                            PlaySecondLowestRemainingSpadeValue = a

                            Exit For
                        End If
                    End If

                Next a
            End If
        End If
        ' Hearts block: the same steps as the spades block, for any heart from any seat. Both
        ' remaining counters drop by one on each call.
        If CardSuitPlayed = "H" Then
            PlayRemainingHeartsCount = PlayRemainingHeartsCount - 1

            DeclarerRemainingHeartsCount = DeclarerRemainingHeartsCount - 1
            ' Joker handling runs only when hearts are trump; otherwise the rank is recorded
            ' directly at HeartsValue.
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "H" Then
            Else
                ' Same entry test as for spades: a joker card, or any trump heart while the
                ' declarer is still flagged with a joker.
                If CardValuePlayed = 0 Or DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    If BigJokerPlayed = "Y" Then
                        PlayBigJokerStatus = "Y"
                        DeclarerBigJoker = ""
                        If DeclarerSmallJoker = "" Then
                            PlayHeartsStatus(0) = "P"
                            DeclarerHeartsStatus(0) = "P"
                        End If
                        ' A real heart jumps to HeartsValue to record its rank. A joker card
                        ' carries on to the small-joker test.
                        If Not CardValuePlayed = 0 Then GoTo HeartsValue

                        ' After the big joker this small-joker branch jumps to HeartsRemaining
                        ' without testing the value again. It is reached only for a value-0 card,
                        ' so no rank is skipped.
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayHeartsStatus(0) = "P"
                                DeclarerHeartsStatus(0) = "P"
                            End If
                        End If
                        GoTo HeartsRemaining
                    Else
                        ' Only the small joker is out. Slot 0 is marked only if no big joker is
                        ' still held, and a non-zero card still records its rank at HeartsValue.
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayHeartsStatus(0) = "P"
                                DeclarerHeartsStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo HeartsValue
                            GoTo HeartsRemaining
                        End If
                    End If
                End If
            End If
' Records a heart of rank 1 to 13 in the whole-table and declarer arrays and flags for any seat's
' card, and clears the declarer's holding flag. Example: CardValuePlayed 13 marks index 13 and
' sets PlayedHeartsTwo.
HeartsValue:
            ' Value 0 matches none of these tests, so a joker leaves the rank flags unchanged.
            If CardValuePlayed = 1 Then
                PlayHeartsStatus(1) = "P"
                DeclarerHeartsStatus(1) = "P"
                PlayedHeartsAce = "Y"
                DeclarerPlayedHeartsAce = "Y"
                DeclarerHeartsAce = ""
            Else
                If CardValuePlayed = 2 Then
                    PlayHeartsStatus(2) = "P"
                    DeclarerHeartsStatus(2) = "P"

                    PlayedHeartsKing = "Y"
                    DeclarerPlayedHeartsKing = "Y"
                    DeclarerHeartsKing = ""
                Else
                    If CardValuePlayed = 3 Then
                        PlayHeartsStatus(3) = "P"
                        DeclarerHeartsStatus(3) = "P"

                        PlayedHeartsQueen = "Y"
                        DeclarerPlayedHeartsQueen = "Y"
                        DeclarerHeartsQueen = ""
                    Else
                        If CardValuePlayed = 4 Then
                            PlayHeartsStatus(4) = "P"
                            DeclarerHeartsStatus(4) = "P"

                            PlayedHeartsJack = "Y"
                            DeclarerPlayedHeartsJack = "Y"
                            DeclarerHeartsJack = ""
                        Else
                            If CardValuePlayed = 5 Then
                                PlayHeartsStatus(5) = "P"
                                DeclarerHeartsStatus(5) = "P"

                                PlayedHeartsTen = "Y"
                                DeclarerPlayedHeartsTen = "Y"
                                DeclarerHeartsTen = ""
                            Else
                                If CardValuePlayed = 6 Then
                                    PlayHeartsStatus(6) = "P"
                                    DeclarerHeartsStatus(6) = "P"

                                    PlayedHeartsNine = "Y"
                                    DeclarerPlayedHeartsNine = "Y"
                                    DeclarerHeartsNine = ""
                                Else
                                    If CardValuePlayed = 7 Then
                                        PlayHeartsStatus(7) = "P"
                                        DeclarerHeartsStatus(7) = "P"

                                        PlayedHeartsEight = "Y"
                                        DeclarerPlayedHeartsEight = "Y"
                                        DeclarerHeartsEight = ""
                                    Else
                                        If CardValuePlayed = 8 Then
                                            PlayHeartsStatus(8) = "P"
                                            DeclarerHeartsStatus(8) = "P"

                                            PlayedHeartsSeven = "Y"
                                            DeclarerPlayedHeartsSeven = "Y"
                                            DeclarerHeartsSeven = ""
                                        Else
                                            If CardValuePlayed = 9 Then
                                                PlayHeartsStatus(9) = "P"
                                                DeclarerHeartsStatus(9) = "P"

                                                PlayedHeartsSix = "Y"
                                                DeclarerPlayedHeartsSix = "Y"
                                                DeclarerHeartsSix = ""
                                            Else
                                                If CardValuePlayed = 10 Then
                                                    PlayHeartsStatus(10) = "P"
                                                    DeclarerHeartsStatus(10) = "P"

                                                    PlayedHeartsFive = "Y"
                                                    DeclarerPlayedHeartsFive = "Y"
                                                    DeclarerHeartsFive = ""
                                                Else
                                                    If CardValuePlayed = 11 Then
                                                        PlayHeartsStatus(11) = "P"
                                                        DeclarerHeartsStatus(11) = "P"

                                                        PlayedHeartsFour = "Y"
                                                        DeclarerPlayedHeartsFour = "Y"
                                                        DeclarerHeartsFour = ""
                                                    Else
                                                        If CardValuePlayed = 12 Then
                                                            PlayHeartsStatus(12) = "P"
                                                            DeclarerHeartsStatus(12) = "P"

                                                            PlayedHeartsThree = "Y"
                                                            DeclarerPlayedHeartsThree = "Y"
                                                            DeclarerHeartsThree = ""
                                                        Else
                                                            If CardValuePlayed = 13 Then
                                                                PlayHeartsStatus(13) = "P"
                                                                DeclarerHeartsStatus(13) = "P"

                                                                PlayedHeartsTwo = "Y"
                                                                DeclarerPlayedHeartsTwo = "Y"
                                                                DeclarerHeartsTwo = ""
                                                            Else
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
                End If
            End If

' Highest and lowest unplayed heart, found the same way as for spades. Index 1 is the ace and
' index 13 the two.
HeartsRemaining:
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "H" Then
            Else
                ' In a heart contract with either declarer joker flag still "Y", both values are 0
                ' and the scans are skipped.
                If DeclarerSmallJoker = "Y" Or DeclarerBigJoker = "Y" Then

                    PlayHighestRemainingHeartValue = 0
                    PlayLowestRemainingHeartValue = 0
                    GoTo HeartsSecond
                End If
            End If

            ' Unlike spades, the heart-contract test here looks at slot 0. While slot 0 is
            ' unplayed, both values are 0. The ace shortcut applies only once slot 0 is marked or
            ' hearts are not trump.
            If PlayHeartsStatus(0) <> "P" And PlayTrumpSuit = "H" Then
                PlayHighestRemainingHeartValue = 0
                PlayLowestRemainingHeartValue = 0

            Else
                ' With the ace unplayed, both values are 1 without a scan, so the lowest value is
                ' also 1 even if lower hearts remain.
                If PlayHeartsStatus(1) <> "P" Then
                    PlayHighestRemainingHeartValue = 1
                    PlayLowestRemainingHeartValue = 1
                Else
                    ' Upward scan from slot 0 for the highest unplayed heart. If every slot is
                    ' marked, neither value changes.
                    For a = 0 To 13
                        If PlayHeartsStatus(a) = "P" Then
                        Else
                            PlayHighestRemainingHeartValue = a
                            Exit For
                        End If

                    Next a
                    ' Downward scan from 13. Example: only 5 and 10 unplayed give highest 5 and
                    ' lowest 10.
                    For a = 13 To 0 Step -1
                        If PlayHeartsStatus(a) = "P" Then
                        Else
                            PlayLowestRemainingHeartValue = a

                            Exit For
                        End If

                    Next a
                End If
            End If

' Second values for hearts, following the same joker rules as for spades before the general scans.
HeartsSecond:
            If PlayTrumpSuit = "H" Then

                ' Both jokers held: 0 for both second values, then straight to TrumpValues.
                If DeclarerBigJoker = "Y" And DeclarerSmallJoker = "Y" Then
                    PlaySecondHighestRemainingHeartValue = 0
                    PlaySecondLowestRemainingHeartValue = 0
                    GoTo TrumpValues
                End If
                ' One joker held with the ace unplayed: the ace is second after the joker.
                If DeclarerSmallJoker = "" And DeclarerBigJoker = "Y" Then
                    If PlayHeartsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingHeartValue = 1
                        PlaySecondLowestRemainingHeartValue = 1
                        GoTo TrumpValues
                    End If
                End If
                If DeclarerSmallJoker = "Y" And DeclarerBigJoker = "" Then
                    If PlayHeartsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingHeartValue = 1
                        PlaySecondLowestRemainingHeartValue = 1
                        GoTo TrumpValues
                    End If
                End If
            End If
            ' A single heart left has no second card, so only the second-highest value becomes -1.
            If PlayRemainingHeartsCount = 1 Then
                PlaySecondHighestRemainingHeartValue = -1
            Else
                ' Skips the slot already chosen as highest. Example: unplayed 2, 6 and 9 with
                ' highest 2 give second highest 6.
                For a = 0 To 13

                    If PlayHeartsStatus(a) = "P" Then
                    Else
                        If a = PlayHighestRemainingHeartValue Then
                        Else
                            PlaySecondHighestRemainingHeartValue = a
                            Exit For
                        End If
                    End If
                Next a
                ' Skips the lowest. In the same example, lowest 9 gives second lowest 6.
                For a = 13 To 0 Step -1
                    If PlayHeartsStatus(a) = "P" Then
                    Else
                        If a = PlayLowestRemainingHeartValue Then
                        Else
                            PlaySecondLowestRemainingHeartValue = a

                            Exit For
                        End If
                    End If

                Next
            End If
        End If
        ' Clubs block: the same steps again, for any club from any seat. Both remaining counters
        ' drop by one on each call.
        If CardSuitPlayed = "C" Then
            PlayRemainingClubsCount = PlayRemainingClubsCount - 1

            DeclarerRemainingClubsCount = DeclarerRemainingClubsCount - 1
            ' Joker handling runs only when clubs are trump.
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "C" Then
            Else
                ' Same entry test: a joker card, or any trump club while the declarer is flagged
                ' with a joker.
                If CardValuePlayed = 0 Or DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    If BigJokerPlayed = "Y" Then
                        PlayBigJokerStatus = "Y"
                        DeclarerBigJoker = ""
                        If DeclarerSmallJoker = "" Then
                            PlayClubsStatus(0) = "P"
                            DeclarerClubsStatus(0) = "P"
                        End If
                        ' A real club jumps to ClubsValue to record its rank. A joker card carries
                        ' on to the small-joker test.
                        If Not CardValuePlayed = 0 Then GoTo ClubsValue

                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayClubsStatus(0) = "P"
                                DeclarerClubsStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo ClubsValue
                        End If
                        ' A joker card skips the rank recording and goes straight to the
                        ' remaining-value scan.
                        GoTo ClubsRemaining
                    Else
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayClubsStatus(0) = "P"
                                DeclarerClubsStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo ClubsValue
                            GoTo ClubsRemaining
                        End If
                    End If
                End If
            End If
' Records a club of rank 1 to 13 in both arrays and both sets of flags for any seat's card.
' Example: CardValuePlayed 2 marks index 2 and sets PlayedClubsKing.
ClubsValue:
            ' Value 0, or a value above 13, reaches no branch and records nothing.
            If CardValuePlayed = 1 Then
                PlayClubsStatus(1) = "P"
                DeclarerClubsStatus(1) = "P"
                PlayedClubsAce = "Y"
                DeclarerPlayedClubsAce = "Y"
                DeclarerClubsAce = ""
            Else
                If CardValuePlayed = 2 Then
                    PlayClubsStatus(2) = "P"
                    DeclarerClubsStatus(2) = "P"

                    PlayedClubsKing = "Y"
                    DeclarerPlayedClubsKing = "Y"
                    DeclarerClubsKing = ""
                Else
                    If CardValuePlayed = 3 Then
                        PlayClubsStatus(3) = "P"
                        DeclarerClubsStatus(3) = "P"

                        PlayedClubsQueen = "Y"
                        DeclarerPlayedClubsQueen = "Y"
                        DeclarerClubsQueen = ""
                    Else
                        If CardValuePlayed = 4 Then
                            PlayClubsStatus(4) = "P"
                            DeclarerClubsStatus(4) = "P"

                            PlayedClubsJack = "Y"
                            DeclarerPlayedClubsJack = "Y"
                            DeclarerClubsJack = ""
                        Else
                            If CardValuePlayed = 5 Then
                                PlayClubsStatus(5) = "P"
                                DeclarerClubsStatus(5) = "P"

                                PlayedClubsTen = "Y"
                                DeclarerPlayedClubsTen = "Y"
                                DeclarerClubsTen = ""
                            Else
                                If CardValuePlayed = 6 Then
                                    PlayClubsStatus(6) = "P"
                                    DeclarerClubsStatus(6) = "P"

                                    PlayedClubsNine = "Y"
                                    DeclarerPlayedClubsNine = "Y"
                                    DeclarerClubsNine = ""
                                Else
                                    If CardValuePlayed = 7 Then
                                        PlayClubsStatus(7) = "P"
                                        DeclarerClubsStatus(7) = "P"

                                        PlayedClubsEight = "Y"
                                        DeclarerPlayedClubsEight = "Y"
                                        DeclarerClubsEight = ""
                                    Else
                                        If CardValuePlayed = 8 Then
                                            PlayClubsStatus(8) = "P"
                                            DeclarerClubsStatus(8) = "P"

                                            PlayedClubsSeven = "Y"
                                            DeclarerPlayedClubsSeven = "Y"
                                            DeclarerClubsSeven = ""
                                        Else
                                            If CardValuePlayed = 9 Then
                                                PlayClubsStatus(9) = "P"
                                                DeclarerClubsStatus(9) = "P"

                                                PlayedClubsSix = "Y"
                                                DeclarerPlayedClubsSix = "Y"
                                                DeclarerClubsSix = ""
                                            Else
                                                If CardValuePlayed = 10 Then
                                                    PlayClubsStatus(10) = "P"
                                                    DeclarerClubsStatus(10) = "P"

                                                    PlayedClubsFive = "Y"
                                                    DeclarerPlayedClubsFive = "Y"
                                                    DeclarerClubsFive = ""
                                                Else
                                                    If CardValuePlayed = 11 Then
                                                        PlayClubsStatus(11) = "P"
                                                        DeclarerClubsStatus(11) = "P"

                                                        PlayedClubsFour = "Y"
                                                        DeclarerPlayedClubsFour = "Y"
                                                        DeclarerClubsFour = ""
                                                    Else
                                                        If CardValuePlayed = 12 Then
                                                            PlayClubsStatus(12) = "P"
                                                            DeclarerClubsStatus(12) = "P"

                                                            PlayedClubsThree = "Y"
                                                            DeclarerPlayedClubsThree = "Y"
                                                            DeclarerClubsThree = ""
                                                        Else
                                                            If CardValuePlayed = 13 Then
                                                                PlayClubsStatus(13) = "P"
                                                                DeclarerClubsStatus(13) = "P"

                                                                PlayedClubsTwo = "Y"
                                                                DeclarerPlayedClubsTwo = "Y"
                                                                DeclarerClubsTwo = ""
                                                            Else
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
                End If
            End If

' Highest and lowest unplayed club, worked out as for spades.
ClubsRemaining:
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "C" Then
            Else
                ' In a club contract with either declarer joker flag "Y", both values are 0 and
                ' the scans are skipped.
                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then

                    PlayHighestRemainingClubValue = 0
                    PlayLowestRemainingClubValue = 0
                    GoTo ClubsSecond
                End If
                If SmallJokerPlayed = "Y" And DeclarerBigJoker = "Y" Then

                    PlayHighestRemainingClubValue = 0
                    PlayLowestRemainingClubValue = 0
                    GoTo ClubsSecond
                End If
            End If
            ' With the ace unplayed, both values are 1 without a scan, whether or not clubs are
            ' trump.
            If PlayClubsStatus(1) <> "P" And PlayTrumpSuit = "C" Then
                PlayHighestRemainingClubValue = 1
                PlayLowestRemainingClubValue = 1
            Else
                If PlayClubsStatus(1) <> "P" Then
                    PlayHighestRemainingClubValue = 1
                    PlayLowestRemainingClubValue = 1
                Else
                    ' The upward and downward scans include slot 0. If every slot is marked, the
                    ' values keep their old numbers.
                    For a = 0 To 13
                        If PlayClubsStatus(a) = "P" Then
                        Else
                            PlayHighestRemainingClubValue = a
                            Exit For
                        End If

                    Next a
                    For a = 13 To 0 Step -1
                        If PlayClubsStatus(a) = "P" Then
                        Else
                            PlayLowestRemainingClubValue = a
                            Exit For
                        End If

                    Next a
                End If
            End If

' Second values for clubs, with the same joker shortcuts in a club contract.
ClubsSecond:
            If PlayTrumpSuit = "C" Then

                ' Both jokers held: 0 for both second values.
                If DeclarerBigJoker = "Y" And DeclarerSmallJoker = "Y" Then

                    PlaySecondHighestRemainingClubValue = 0
                    PlaySecondLowestRemainingClubValue = 0
                    GoTo TrumpValues
                End If
                If DeclarerSmallJoker = "" And DeclarerBigJoker = "Y" Then
                    If PlayClubsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingClubValue = 1
                        PlaySecondLowestRemainingClubValue = 1
                        GoTo TrumpValues
                    End If
                End If
                If DeclarerSmallJoker = "Y" And DeclarerBigJoker = "" Then
                    If PlayClubsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingClubValue = 1
                        PlaySecondLowestRemainingClubValue = 1
                        GoTo TrumpValues
                    End If
                End If
            End If

            ' A single club left gives second highest -1 and leaves the second-lowest value alone.
            If PlayRemainingClubsCount = 1 Then
                PlaySecondHighestRemainingClubValue = -1
            Else
                ' Skips the highest. Example: unplayed 1, 4 and 13 with highest 1 give second
                ' highest 4.
                For a = 0 To 13
                    If PlayClubsStatus(a) = "P" Then
                    Else
                        If a = PlayHighestRemainingClubValue Then
                        Else
                            PlaySecondHighestRemainingClubValue = a
                            Exit For
                        End If
                    End If
                Next
                ' Skips the lowest. In the same example, lowest 13 gives second lowest 4.
                For a = 13 To 0 Step -1
                    If PlayClubsStatus(a) = "P" Then
                    Else
                        If a = PlayLowestRemainingClubValue Then
                        Else
                            PlaySecondLowestRemainingClubValue = a


                            Exit For
                        End If
                    End If

                Next
            End If
        End If
        ' Diamonds block: the same steps again, for any diamond from any seat. Both remaining
        ' counters drop by one on each call.
        If CardSuitPlayed = "D" Then
            PlayRemainingDiamondsCount = PlayRemainingDiamondsCount - 1

            DeclarerRemainingDiamondsCount = DeclarerRemainingDiamondsCount - 1
            ' Joker handling runs only when diamonds are trump.
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "D" Then
            Else
                ' Same entry test: a joker card, or any trump diamond while the declarer is
                ' flagged with a joker.
                If CardValuePlayed = 0 Or DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    If BigJokerPlayed = "Y" Then
                        PlayBigJokerStatus = "Y"
                        DeclarerBigJoker = ""
                        If DeclarerSmallJoker = "" Then
                            PlayDiamondsStatus(0) = "P"
                            DeclarerDiamondsStatus(0) = "P"
                        End If
                        ' A real diamond jumps to DiamondsValue to record its rank. A joker card
                        ' goes on to the small-joker test.
                        If Not CardValuePlayed = 0 Then GoTo DiamondsValue

                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayDiamondsStatus(0) = "P"
                                DeclarerDiamondsStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo DiamondsValue
                        End If
                        GoTo DiamondsRemaining
                    Else
                        If SmallJokerPlayed = "Y" Then
                            PlaySmallJokerStatus = "Y"
                            DeclarerSmallJoker = ""
                            If DeclarerBigJoker = "" Then
                                PlayDiamondsStatus(0) = "P"
                                DeclarerDiamondsStatus(0) = "P"
                            End If
                            If Not CardValuePlayed = 0 Then GoTo DiamondsValue
                            GoTo DiamondsRemaining
                        End If
                    End If
                End If
            End If
' Records a diamond of rank 1 to 13 in both arrays and both sets of flags for any seat's card.
' Example: CardValuePlayed 4 marks index 4 and sets PlayedDiamondsJack.
DiamondsValue:
            ' Value 0, or a value above 13, records nothing here.
            If CardValuePlayed = 1 Then
                PlayDiamondsStatus(1) = "P"
                DeclarerDiamondsStatus(1) = "P"
                PlayedDiamondsAce = "Y"
                DeclarerPlayedDiamondsAce = "Y"
                DeclarerDiamondsAce = ""
            Else
                If CardValuePlayed = 2 Then
                    PlayDiamondsStatus(2) = "P"

                    DeclarerDiamondsStatus(2) = "P"

                    PlayedDiamondsKing = "Y"
                    DeclarerPlayedDiamondsKing = "Y"
                    DeclarerDiamondsKing = ""
                Else
                    If CardValuePlayed = 3 Then
                        PlayDiamondsStatus(3) = "P"
                        DeclarerDiamondsStatus(3) = "P"

                        PlayedDiamondsQueen = "Y"
                        DeclarerPlayedDiamondsQueen = "Y"
                        DeclarerDiamondsQueen = ""
                    Else
                        If CardValuePlayed = 4 Then
                            PlayDiamondsStatus(4) = "P"
                            DeclarerDiamondsStatus(4) = "P"

                            PlayedDiamondsJack = "Y"
                            DeclarerPlayedDiamondsJack = "Y"
                            DeclarerDiamondsJack = ""
                        Else
                            If CardValuePlayed = 5 Then
                                PlayDiamondsStatus(5) = "P"
                                DeclarerDiamondsStatus(5) = "P"

                                PlayedDiamondsTen = "Y"
                                DeclarerPlayedDiamondsTen = "Y"
                                DeclarerDiamondsTen = ""
                            Else
                                If CardValuePlayed = 6 Then
                                    PlayDiamondsStatus(6) = "P"
                                    DeclarerDiamondsStatus(6) = "P"

                                    PlayedDiamondsNine = "Y"
                                    DeclarerPlayedDiamondsNine = "Y"
                                    DeclarerDiamondsNine = ""
                                Else
                                    If CardValuePlayed = 7 Then
                                        PlayDiamondsStatus(7) = "P"
                                        DeclarerDiamondsStatus(7) = "P"

                                        PlayedDiamondsEight = "Y"
                                        DeclarerPlayedDiamondsEight = "Y"
                                        DeclarerDiamondsEight = ""
                                    Else
                                        If CardValuePlayed = 8 Then
                                            PlayDiamondsStatus(8) = "P"
                                            DeclarerDiamondsStatus(8) = "P"

                                            PlayedDiamondsSeven = "Y"
                                            DeclarerPlayedDiamondsSeven = "Y"
                                            DeclarerDiamondsSeven = ""
                                        Else
                                            If CardValuePlayed = 9 Then
                                                PlayDiamondsStatus(9) = "P"
                                                DeclarerDiamondsStatus(9) = "P"

                                                PlayedDiamondsSix = "Y"
                                                DeclarerPlayedDiamondsSix = "Y"
                                                DeclarerDiamondsSix = ""
                                            Else
                                                If CardValuePlayed = 10 Then
                                                    PlayDiamondsStatus(10) = "P"
                                                    DeclarerDiamondsStatus(10) = "P"

                                                    PlayedDiamondsFive = "Y"
                                                    DeclarerPlayedDiamondsFive = "Y"
                                                    DeclarerDiamondsFive = ""
                                                Else
                                                    If CardValuePlayed = 11 Then
                                                        PlayDiamondsStatus(11) = "P"
                                                        DeclarerDiamondsStatus(11) = "P"

                                                        PlayedDiamondsFour = "Y"
                                                        DeclarerPlayedDiamondsFour = "Y"
                                                        DeclarerDiamondsFour = ""
                                                    Else
                                                        If CardValuePlayed = 12 Then
                                                            PlayDiamondsStatus(12) = "P"
                                                            DeclarerDiamondsStatus(12) = "P"

                                                            PlayedDiamondsThree = "Y"
                                                            DeclarerPlayedDiamondsThree = "Y"
                                                            DeclarerDiamondsThree = ""
                                                        Else
                                                            If CardValuePlayed = 13 Then
                                                                PlayDiamondsStatus(13) = "P"
                                                                DeclarerDiamondsStatus(13) = "P"

                                                                PlayedDiamondsTwo = "Y"
                                                                DeclarerPlayedDiamondsTwo = "Y"
                                                                DeclarerDiamondsTwo = ""
                                                            Else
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
                End If
            End If
' Highest and lowest unplayed diamond, worked out as for spades.
DiamondsRemaining:
            If PlayTrumpSuit = "N" Or PlayTrumpSuit <> "D" Then
            Else
                ' In a diamond contract with either declarer joker flag "Y", both values are 0.
                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then

                    PlayHighestRemainingDiamondValue = 0
                    PlayLowestRemainingDiamondValue = 0
                    GoTo DiamondsSecond
                End If
                If SmallJokerPlayed = "Y" And DeclarerBigJoker = "Y" Then

                    PlayHighestRemainingDiamondValue = 0
                    PlayLowestRemainingDiamondValue = 0
                    GoTo DiamondsSecond
                End If
            End If
            ' With the ace unplayed, both values are 1 without a scan.
            If PlayDiamondsStatus(1) <> "P" And PlayTrumpSuit = "D" Then
                PlayHighestRemainingDiamondValue = 1
                PlayLowestRemainingDiamondValue = 1


            Else
                If PlayDiamondsStatus(1) <> "P" Then
                    PlayHighestRemainingDiamondValue = 1
                    PlayLowestRemainingDiamondValue = 1
                Else
                    ' If every slot is marked, no assignment happens in either scan.
                    For a = 0 To 13
                        If PlayDiamondsStatus(a) = "P" Then
                        Else
                            PlayHighestRemainingDiamondValue = a
                            Exit For
                        End If

                    Next a

                    For a = 13 To 0 Step -1
                        If PlayDiamondsStatus(a) = "P" Then

                        Else
                            PlayLowestRemainingDiamondValue = a

                            Exit For
                        End If

                    Next a
                End If
            End If

' Second values for diamonds, with the same joker shortcuts in a diamond contract.
DiamondsSecond:
            If PlayTrumpSuit = "D" Then

                ' Both jokers held: 0 for both second values.
                If DeclarerBigJoker = "Y" And DeclarerSmallJoker = "Y" Then

                    PlaySecondHighestRemainingDiamondValue = 0
                    PlaySecondLowestRemainingDiamondValue = 0
                    GoTo TrumpValues
                End If
                If DeclarerSmallJoker = "" And DeclarerBigJoker = "Y" Then
                    If PlayDiamondsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingDiamondValue = 1
                        PlaySecondLowestRemainingDiamondValue = 1
                        GoTo TrumpValues
                    End If
                End If
                If DeclarerSmallJoker = "Y" And DeclarerBigJoker = "" Then
                    If PlayDiamondsStatus(1) <> "P" Then
                        PlaySecondHighestRemainingDiamondValue = 1
                        PlaySecondLowestRemainingDiamondValue = 1
                        GoTo TrumpValues
                    End If
                End If
            End If

            ' A single diamond left gives second highest -1 only.
            If PlayRemainingDiamondsCount = 1 Then
                PlaySecondHighestRemainingDiamondValue = -1
            Else
                ' Skips the highest. Example: unplayed 3, 7 and 8 with highest 3 give second
                ' highest 7.
                For a = 0 To 13

                    If PlayDiamondsStatus(a) = "P" Then
                    Else
                        If a = PlayHighestRemainingDiamondValue Then
                        Else
                            PlaySecondHighestRemainingDiamondValue = a
                            Exit For
                        End If
                    End If
                Next
                ' Skips the lowest. In the same example, lowest 8 gives second lowest 7.
                For a = 13 To 0 Step -1
                    If PlayDiamondsStatus(a) = "P" Then
                    Else
                        If a = PlayLowestRemainingDiamondValue Then
                        Else
                            PlaySecondLowestRemainingDiamondValue = a


                            Exit For
                        End If
                    End If

                Next


            End If
        End If
' Copies the trump suit's four remaining values into the trump-named fields. This runs on every
' call, so a plain-suit card re-copies values last computed when a trump was played. In no trump
' no branch matches, and the trump fields keep their old values.
TrumpValues:
        ' Each suit's values are copied only when that suit is trump, so the trump fields always
        ' mirror exactly one suit.
        If PlayTrumpSuit = "S" Then
            PlayHighestRemainingTrumpValue = PlayHighestRemainingSpadeValue
            PlayLowestRemainingTrumpValue = PlayLowestRemainingSpadeValue

            PlaySecondHighestRemainingTrumpValue = PlaySecondHighestRemainingSpadeValue
            PlaySecondLowestRemainingTrumpValue = PlaySecondLowestRemainingSpadeValue


        Else
            ' Same copy for hearts as trump. Clubs and diamonds follow.
            If PlayTrumpSuit = "H" Then
                PlayHighestRemainingTrumpValue = PlayHighestRemainingHeartValue
                PlayLowestRemainingTrumpValue = PlayLowestRemainingHeartValue
                PlaySecondHighestRemainingTrumpValue = PlaySecondHighestRemainingHeartValue
                PlaySecondLowestRemainingTrumpValue = PlaySecondLowestRemainingHeartValue
            Else
                If PlayTrumpSuit = "C" Then
                    PlayHighestRemainingTrumpValue = PlayHighestRemainingClubValue
                    PlayLowestRemainingTrumpValue = PlayLowestRemainingClubValue
                    PlaySecondHighestRemainingTrumpValue = PlaySecondHighestRemainingClubValue
                    PlaySecondLowestRemainingTrumpValue = PlaySecondLowestRemainingClubValue

                Else
                    If PlayTrumpSuit = "D" Then
                        PlayHighestRemainingTrumpValue = PlayHighestRemainingDiamondValue
                        PlayLowestRemainingTrumpValue = PlayLowestRemainingDiamondValue
                        PlaySecondHighestRemainingTrumpValue = PlaySecondHighestRemainingDiamondValue
                        PlaySecondLowestRemainingTrumpValue = PlaySecondLowestRemainingDiamondValue

                    End If
                End If
            End If
        End If

        ' When the lead suit is the trump suit, a seat whose card is of another suit is flagged as
        ' out of trump. A seat letter outside the four changes nothing.
        If LeadCardSuitPlayed = PlayTrumpSuit Then
            ' The seats are tested one after another in a chain, so only the seat that played this
            ' card can be flagged.
            If CardSuitPlayedBy = "S" Then
                If CardSuitPlayed <> PlayTrumpSuit Then
                    SouthOutOfTrump = "Y"
                End If
            Else
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> PlayTrumpSuit Then
                        WestOutOfTrump = "Y"
                    End If
                Else
                    If CardSuitPlayedBy = "N" Then
                        If CardSuitPlayed <> PlayTrumpSuit Then
                            NorthOutOfTrump = "Y"
                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> PlayTrumpSuit Then
                                EastOutOfTrump = "Y"
                            End If
                        Else

                        End If
                    End If
                End If
            End If

        Else

        End If
        ' Counts calls per lead suit and marks the suit as opened. The counter rises on every call
        ' made while that suit is led, not once per trick, so if all four cards of a trick are
        ' recorded it rises by four.
        If LeadCardSuitPlayed = "S" Then
            ' Example: spades are led and all four cards are recorded. PlaySpadesRoundsPlayed
            ' rises by 4, and PlaySpadesHaveBeenBroken becomes "Y" on the first of those calls.
            PlaySpadesRoundsPlayed = PlaySpadesRoundsPlayed + 1
            PlaySpadesHaveBeenBroken = "Y"
        Else
            If LeadCardSuitPlayed = "H" Then
                PlayHeartsRoundsPlayed = PlayHeartsRoundsPlayed + 1
                PlayHeartsHaveBeenBroken = "Y"
            Else
                If LeadCardSuitPlayed = "C" Then
                    PlayClubsRoundsPlayed = PlayClubsRoundsPlayed + 1

                    PlayClubsHaveBeenBroken = "Y"

                Else
                    If LeadCardSuitPlayed = "D" Then
                        PlayDiamondsRoundsPlayed = PlayDiamondsRoundsPlayed + 1
                        PlayDiamondsHaveBeenBroken = "Y"
                    Else

                    End If
                End If
            End If
        End If

        ' Declarer lead and discard flags, one block per declarer seat. Only the block for
        ' WinningBidder can run, and only for that seat's own card.
        If WinningBidder <> "S" Then
        Else
            If CardSuitPlayedBy <> "S" Then
            Else
                ' South leading a trump records no lead flag. The jump also skips South's
                ' following checks, which cannot apply while South is on lead.
                If PlayLead = "S" Then
                    If CardSuitPlayed = PlayTrumpSuit Then
                        GoTo DeclarerValues
                    End If
                End If
                ' South leading in no trump flags the suit led. Here the suit is read from
                ' LeadCardSuitPlayed, not from the card itself.
                If PlayLead = "S" Then
                    If PlayTrumpSuit = "N" Then
                        If LeadCardSuitPlayed = "S" Then
                            DeclarerLeadSpades = "Y"
                        Else
                            If LeadCardSuitPlayed = "H" Then
                                DeclarerLeadHearts = "Y"
                            Else
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerLeadClubs = "Y"
                                Else
                                    If LeadCardSuitPlayed = "D" Then
                                        DeclarerLeadDiamonds = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' In a suit contract only a plain-suit lead is flagged. Each trump branch lists
                ' the three plain suits for that trump.
                If PlayLead = "S" Then
                    If PlayTrumpSuit = "S" Then
                        If LeadCardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed = "H" Then
                                DeclarerLeadHearts = "Y"
                            Else
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerLeadClubs = "Y"
                                Else
                                    If LeadCardSuitPlayed = "D" Then
                                        DeclarerLeadDiamonds = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Hearts trump: spade, club or diamond leads are flagged.
                    If PlayTrumpSuit = "H" Then
                        If LeadCardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed = "S" Then
                                DeclarerLeadSpades = "Y"
                            Else
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerLeadClubs = "Y"
                                Else
                                    If LeadCardSuitPlayed = "D" Then
                                        DeclarerLeadDiamonds = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If LeadCardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed = "H" Then
                                DeclarerLeadHearts = "Y"
                            Else
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerLeadSpades = "Y"
                                Else
                                    If LeadCardSuitPlayed = "D" Then
                                        DeclarerLeadDiamonds = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If LeadCardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed = "H" Then
                                DeclarerLeadHearts = "Y"
                            Else
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerLeadClubs = "Y"
                                Else
                                    If LeadCardSuitPlayed = "S" Then
                                        DeclarerLeadSpades = "Y"
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' South following: a card that is neither trump nor the lead suit is a discard,
                ' flagged against the suit led. A discard on a trump lead sets nothing here,
                ' because each branch tests only the three plain suits.
                If PlayLead <> "S" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    ' Hearts trump: discards on spade, club and diamond leads are flagged.
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If
                ' The same discards are flagged again, this time by the suit thrown. Example:
                ' hearts are trump, clubs are led and South throws a diamond.
                ' DeclarerHasDiscardedOnClubs and DeclarerDiscardedDiamonds become "Y". In no
                ' trump neither of these blocks applies; the no-trump follow and discard block
                ' near the top handles that case.
                If PlayLead <> "S" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' Hearts trump: a thrown spade, club or diamond is flagged by its own suit.
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerDiscardedSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerDiscardedSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerDiscardedSpades = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' West as declarer: the same flags as for South, except that the lead flags read
        ' CardSuitPlayed, the suit of West's own card.
        If WinningBidder <> "W" Then
        Else
            If CardSuitPlayedBy <> "W" Then
            Else
                ' West leading a trump jumps to DeclarerValues, skipping every lead and discard
                ' flag.
                If PlayLead = "W" Then
                    If CardSuitPlayed = PlayTrumpSuit Then
                        GoTo DeclarerValues
                    End If
                    ' The repeated PlayLead and seat tests always hold inside this branch. In no
                    ' trump every suit West leads is flagged.
                    If PlayLead = "W" Then
                        If CardSuitPlayedBy = "W" Then
                            If PlayTrumpSuit = "N" Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerLeadSpades = "Y"
                                Else
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' In a suit contract a plain-suit lead by West is flagged by the suit of the
                    ' card.
                    If PlayLead = "W" Then
                        If PlayTrumpSuit = "S" Then
                            If CardSuitPlayedBy = "W" Then
                                If CardSuitPlayed <> "S" Then
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "H" Then
                            If CardSuitPlayed <> "H" Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerLeadSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerLeadClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerLeadDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "C" Then
                            If CardSuitPlayed <> "C" Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerLeadHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerLeadSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerLeadDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "D" Then
                            If CardSuitPlayed <> "D" Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerLeadHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerLeadClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerLeadSpades = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' West following: discards are flagged against the suit led, excluding trump cards
                ' and trump leads.
                If PlayLead <> "W" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If
                ' The same discards are flagged by the suit thrown, as in South's block.
                If PlayLead <> "W" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerDiscardedSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerDiscardedSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerDiscardedSpades = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' North as declarer, with the same flags as West.
        If WinningBidder <> "N" Then
        Else
            If CardSuitPlayedBy <> "N" Then
            Else
                ' North leading a trump does not jump. The no-trump branch is skipped, and every
                ' trump-contract branch below tests for a plain card, so no flag is set. The East
                ' block that follows is then skipped by its WinningBidder test, and control
                ' reaches DeclarerValues in sequence.
                If PlayLead = "N" Then
                    ' The no-trump lead flags are set only when the card is not of PlayTrumpSuit,
                    ' which in no trump holds for every suit letter.
                    If CardSuitPlayed = PlayTrumpSuit Then
                    Else

                        If PlayLead = "N" Then
                            If CardSuitPlayedBy = "N" Then
                                If PlayTrumpSuit = "N" Then
                                    If CardSuitPlayed = "S" Then
                                        DeclarerLeadSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "H" Then
                                            DeclarerLeadHearts = "Y"
                                        Else
                                            If CardSuitPlayed = "C" Then
                                                DeclarerLeadClubs = "Y"
                                            Else
                                                If CardSuitPlayed = "D" Then
                                                    DeclarerLeadDiamonds = "Y"
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Plain-suit leads by North in a suit contract are flagged by the suit of the
                    ' card.
                    If PlayLead = "N" Then
                        If CardSuitPlayedBy = "N" Then
                            If PlayTrumpSuit = "S" Then
                                If CardSuitPlayed <> "S" Then
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If PlayTrumpSuit = "H" Then
                                If CardSuitPlayed <> "H" Then
                                    If CardSuitPlayed = "S" Then
                                        DeclarerLeadSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If PlayTrumpSuit = "C" Then
                                If CardSuitPlayed <> "C" Then
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerLeadSpades = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If PlayTrumpSuit = "D" Then
                                If CardSuitPlayed <> "D" Then
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "S" Then
                                                DeclarerLeadSpades = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If

                End If
                ' North following: discards are flagged against the suit led.
                If PlayLead <> "N" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If

                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If
                ' The same discards are flagged by the suit thrown.
                If PlayLead <> "N" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerDiscardedSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerDiscardedSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerDiscardedSpades = "Y"
                                        Else

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' East as declarer, with the same flags as West.
        If WinningBidder <> "E" Then
        Else
            If CardSuitPlayedBy <> "E" Then
            Else
                ' East leading a trump jumps to DeclarerValues and sets no lead flag.
                If PlayLead = "E" Then
                    If CardSuitPlayed = PlayTrumpSuit Then
                        GoTo DeclarerValues
                    End If
                    If PlayLead = "E" Then
                        If CardSuitPlayedBy = "E" Then
                            If PlayTrumpSuit = "N" Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerLeadSpades = "Y"
                                Else
                                    If CardSuitPlayed = "H" Then
                                        DeclarerLeadHearts = "Y"
                                    Else
                                        If CardSuitPlayed = "C" Then
                                            DeclarerLeadClubs = "Y"
                                        Else
                                            If CardSuitPlayed = "D" Then
                                                DeclarerLeadDiamonds = "Y"
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' Plain-suit leads by East in a suit contract are flagged by the suit of the card.
                If PlayLead = "E" Then
                    If CardSuitPlayedBy = "E" Then
                        If PlayTrumpSuit = "S" Then
                            If CardSuitPlayed <> "S" Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerLeadHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerLeadClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerLeadDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "H" Then
                            If CardSuitPlayed <> "H" Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerLeadSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerLeadClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerLeadDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "C" Then
                            If CardSuitPlayed <> "C" Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerLeadHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerLeadSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerLeadDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                        If PlayTrumpSuit = "D" Then
                            If CardSuitPlayed <> "D" Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerLeadHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerLeadClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerLeadSpades = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' East following: discards are flagged against the suit led, excluding trump.
                If PlayLead <> "E" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If

                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If LeadCardSuitPlayed = "D" Then
                                    DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If LeadCardSuitPlayed = "H" Then
                                    DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If LeadCardSuitPlayed = "C" Then
                                    DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If LeadCardSuitPlayed = "S" Then
                                    DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If

                    End If
                End If
                ' The same discards are flagged by the suit thrown.
                If PlayLead <> "E" Then
                    If PlayTrumpSuit = "S" Then
                        If CardSuitPlayed <> "S" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "H" Then
                        If CardSuitPlayed <> "H" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "S" Then
                                    DeclarerDiscardedSpades = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "C" Then
                        If CardSuitPlayed <> "C" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "S" Then
                                        DeclarerDiscardedSpades = "Y"
                                    Else
                                        If CardSuitPlayed = "D" Then
                                            DeclarerDiscardedDiamonds = "Y"
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                    If PlayTrumpSuit = "D" Then
                        If CardSuitPlayed <> "D" Then
                            If LeadCardSuitPlayed <> CardSuitPlayed Then
                                If CardSuitPlayed = "H" Then
                                    DeclarerDiscardedHearts = "Y"
                                Else
                                    If CardSuitPlayed = "C" Then
                                        DeclarerDiscardedClubs = "Y"
                                    Else
                                        If CardSuitPlayed = "S" Then
                                            DeclarerDiscardedSpades = "Y"
                                        Else

                                        End If
                                    End If
                                End If
                            Else

                            End If
                        Else

                        End If
                    Else

                    End If
                Else

                End If

            End If
        End If

' Recomputes the declarer's highest, second highest, lowest and second lowest remaining value in
' the suit of the card just played, from the Declarer status arrays. It runs after every card from
' any seat, since the suit blocks mark those arrays for every seat's card. When South is declarer
' the empty Then branch skips the whole step and control goes straight to LeadChecks.
DeclarerValues:
        ' Also reached by GoTo from the declarer lead blocks when a trump is led.
        If WinningBidder = "S" Then
        Else
            ' Dispatch by suit: a heart leaves this If and runs the hearts code, clubs and
            ' diamonds jump to their labels, and any other suit letter, spades included, runs the
            ' spade code in this Else.
            If CardSuitPlayed = "H" Then

            Else
                If CardSuitPlayed = "C" Then GoTo DeclarerClubs
                If CardSuitPlayed = "D" Then GoTo DeclarerDiamonds
                ' In a spade contract an unplayed slot 0 is both the top and bottom value. Setting
                ' a to 0 makes the second-highest scan start at 1.
                If PlayTrumpSuit = "S" Then
                    If DeclarerSpadesStatus(0) <> "P" Then
                        DeclarerHighestRemainingSpadeValue = 0

                        DeclarerLowestRemainingSpadeValue = 0

                        a = 0
                        GoTo DeclarerSpadesSecondHighest
                    End If
                End If
                ' With the ace unplayed, both values start at 1, and a = 1 starts the next scan at
                ' 2. Otherwise the scan leaves a at the index found, or at 14 when every slot is
                ' played, and in that case the highest value keeps its old number.
                If DeclarerSpadesStatus(1) <> "P" Then
                    DeclarerHighestRemainingSpadeValue = 1
                    DeclarerLowestRemainingSpadeValue = 1
                    a = 1
                Else
                    For a = 0 To 13
                        If DeclarerSpadesStatus(a) = "P" Then
                        Else
                            DeclarerHighestRemainingSpadeValue = a
                            Exit For
                        End If
                    Next a
                End If

' a + 1 is the first index after the highest. Example: slots 0, 1 and 3 are played and 2 and 4 are
' not. The highest is 2, and the scan starts at 3 and finds 4.
DeclarerSpadesSecondHighest:
                a = a + 1
                If a > 13 Then
                    DeclarerSecondHighestRemainingSpadeValue = -1
                Else
                    ' If the loop runs out without a match, a ends at 14, which the test below
                    ' turns into -1.
                    For a = a To 13
                        If DeclarerSpadesStatus(a) = "P" Then
                        Else
                            DeclarerSecondHighestRemainingSpadeValue = a
                            Exit For
                        End If
                    Next a
                    If a > 13 Then
                        DeclarerSecondHighestRemainingSpadeValue = -1
                    End If
                End If

                ' Lowest values in a spade contract while the declarer holds a joker: the lowest
                ' is 0, and an unplayed ace is then second lowest. Otherwise a = 13 makes the
                ' decrement below start the downward scan at 12.
                If PlayTrumpSuit = "S" Then
                    If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                        DeclarerLowestRemainingSpadeValue = 0

                        If DeclarerSpadesStatus(1) <> "P" Then
                            DeclarerSecondLowestRemainingSpadeValue = 1
                            GoTo LeadChecks
                        End If
                        a = 13
                        GoTo DeclarerSpadesSecondLowest
                    End If
                End If
                ' With the ace unplayed the lowest is 1, and a = 14 starts the second-lowest scan
                ' at 13, so the second lowest becomes the bottom unplayed slot. Example: only the
                ' ace and slot 13 unplayed give lowest 1 and second lowest 13.
                If DeclarerSpadesStatus(1) <> "P" Then
                    DeclarerLowestRemainingSpadeValue = 1
                    a = 14
                Else
                    For a = 13 To 0 Step -1
                        If DeclarerSpadesStatus(a) = "P" Then
                        Else
                            DeclarerLowestRemainingSpadeValue = a
                            Exit For
                        End If
                    Next a
                    ' The downward loop leaves a at -1 when every slot is played. The lowest value
                    ' then keeps its old number, second lowest is -1, and the rest of the spade
                    ' work is skipped.
                    If a < 0 Then
                        DeclarerSecondLowestRemainingSpadeValue = -1
                        GoTo LeadChecks
                    End If
                End If

' Scans down from one below the lowest. Example: unplayed 5, 9 and 12 give lowest 12, then a scan
' from 11 that finds 9.
DeclarerSpadesSecondLowest:
                a = a - 1
                If a < 0 Then
                    DeclarerSecondLowestRemainingSpadeValue = -1
                Else
                    For a = a To 0 Step -1
                        If DeclarerSpadesStatus(a) = "P" Then
                        Else
                            DeclarerSecondLowestRemainingSpadeValue = a
                            Exit For
                        End If
                    Next a
                    If a < 0 Then
                        DeclarerSecondLowestRemainingSpadeValue = -1
                    End If
                End If
                ' Spades are done. The jump skips the hearts, clubs and diamonds code that
                ' follows.
                GoTo LeadChecks

            End If
            ' Hearts for the declarer, computed by the same steps as spades.
            If PlayTrumpSuit = "H" Then

                If DeclarerHeartsStatus(0) <> "P" Then
                    DeclarerHighestRemainingHeartValue = 0
                    DeclarerLowestRemainingHeartValue = 0
                    a = 0
                    GoTo DeclarerHeartsSecondHighest
                End If

            End If

            ' With the ace unplayed, a = 1 makes the second-highest scan start at 2.
            If DeclarerHeartsStatus(1) <> "P" Then
                DeclarerHighestRemainingHeartValue = 1
                DeclarerLowestRemainingHeartValue = 1
                a = 1

            Else
                For a = 0 To 13
                    If DeclarerHeartsStatus(a) = "P" Then
                    Else
                        DeclarerHighestRemainingHeartValue = a
                        Exit For
                    End If
                Next a
            End If

' A next slot above 13 means no second card. Otherwise the loop finds the next unplayed index, or
' ends at 14, which becomes -1.
DeclarerHeartsSecondHighest:
            a = a + 1
            If a > 13 Then
                DeclarerSecondHighestRemainingHeartValue = -1
            Else

                For a = a To 13
                    If DeclarerHeartsStatus(a) = "P" Then
                    Else
                        DeclarerSecondHighestRemainingHeartValue = a
                        Exit For
                    End If
                Next a
                If a > 13 Then
                    DeclarerSecondHighestRemainingHeartValue = -1
                End If
            End If
            ' In a heart contract with a joker held, the lowest is 0 and an unplayed ace is second
            ' lowest.
            If PlayTrumpSuit = "H" Then

                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    DeclarerLowestRemainingHeartValue = 0

                    If DeclarerHeartsStatus(1) <> "P" Then
                        DeclarerSecondLowestRemainingHeartValue = 1
                        GoTo LeadChecks
                    End If
                    a = 13
                    GoTo DeclarerHeartsSecondLowest
                End If
            End If
            ' With the ace unplayed, a = 14 makes the scan below start at 13.
            If DeclarerHeartsStatus(1) <> "P" Then

                DeclarerLowestRemainingHeartValue = 1

                a = 14
            Else

                For a = 13 To 0 Step -1
                    If DeclarerHeartsStatus(a) = "P" Then
                    Else
                        DeclarerLowestRemainingHeartValue = a
                        Exit For
                    End If
                Next a
                ' Every heart slot played: second lowest is -1, and the jump skips the scan.
                If a < 0 Then
                    DeclarerSecondLowestRemainingHeartValue = -1
                    GoTo LeadChecks
                End If
            End If

' Example: unplayed 2 and 11 with the ace played give lowest 11, then a downward scan from 10 that
' finds 2.
DeclarerHeartsSecondLowest:
            a = a - 1
            If a < 0 Then
                DeclarerSecondLowestRemainingHeartValue = -1
            Else

                For a = a To 0 Step -1
                    If DeclarerHeartsStatus(a) = "P" Then
                    Else
                        DeclarerSecondLowestRemainingHeartValue = a
                        Exit For
                    End If
                Next a
                If a < 0 Then
                    DeclarerSecondLowestRemainingHeartValue = -1
                End If
            End If
            ' Hearts are done. The jump skips the clubs and diamonds code.
            GoTo LeadChecks

' Clubs for the declarer, reached only by the jump from the suit dispatch.
DeclarerClubs:
            If PlayTrumpSuit = "C" Then

                If DeclarerClubsStatus(0) <> "P" Then
                    DeclarerHighestRemainingClubValue = 0
                    DeclarerLowestRemainingClubValue = 0
                    a = 0
                    GoTo DeclarerClubsSecondHighest
                End If

            End If

            ' With the ace unplayed, both values start at 1. Otherwise the upward scan finds the
            ' highest.
            If DeclarerClubsStatus(1) <> "P" Then
                DeclarerHighestRemainingClubValue = 1
                DeclarerLowestRemainingClubValue = 1
                a = 1
            Else
                For a = 0 To 13
                    If DeclarerClubsStatus(a) = "P" Then
                    Else
                        DeclarerHighestRemainingClubValue = a
                        Exit For
                    End If
                Next a
            End If

' Example: slot 1 played and slots 2 and 5 unplayed give highest 2, then a scan from 3 that finds
' 5.
DeclarerClubsSecondHighest:
            a = a + 1
            If a > 13 Then
                DeclarerSecondHighestRemainingClubValue = -1
            Else

                For a = a To 13
                    If DeclarerClubsStatus(a) = "P" Then
                    Else
                        DeclarerSecondHighestRemainingClubValue = a
                        Exit For
                    End If
                Next a
                If a > 13 Then
                    DeclarerSecondHighestRemainingClubValue = -1
                End If
            End If


            ' In a club contract with a joker held, the lowest is 0 and an unplayed ace is second
            ' lowest.
            If PlayTrumpSuit = "C" Then

                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    DeclarerLowestRemainingClubValue = 0

                    If DeclarerClubsStatus(1) <> "P" Then
                        DeclarerSecondLowestRemainingClubValue = 1
                        GoTo LeadChecks
                    End If
                    a = 13
                    GoTo DeclarerClubsSecondLowest
                End If
            End If
            ' With the ace unplayed, a = 14 starts the scan below at 13.
            If DeclarerClubsStatus(1) <> "P" Then

                DeclarerLowestRemainingClubValue = 1

                a = 14
            Else

                For a = 13 To 0 Step -1
                    If DeclarerClubsStatus(a) = "P" Then
                    Else
                        DeclarerLowestRemainingClubValue = a
                        Exit For
                    End If
                Next a
                If a < 0 Then
                    DeclarerSecondLowestRemainingClubValue = -1
                    GoTo LeadChecks
                End If
            End If

' Scans down from one below the lowest. When nothing is found the value is -1.
DeclarerClubsSecondLowest:
            a = a - 1
            If a < 0 Then
                DeclarerSecondLowestRemainingClubValue = -1
            Else

                For a = a To 0 Step -1
                    If DeclarerClubsStatus(a) = "P" Then
                    Else
                        DeclarerSecondLowestRemainingClubValue = a
                        Exit For
                    End If
                Next a
                If a < 0 Then
                    DeclarerSecondLowestRemainingClubValue = -1
                End If
            End If
            ' Clubs are done. The jump skips the diamonds code.
            GoTo LeadChecks

' Diamonds for the declarer, reached only by the jump from the suit dispatch. It uses the same
' steps as the other suits.
DeclarerDiamonds:
            If PlayTrumpSuit = "D" Then

                If DeclarerDiamondsStatus(0) <> "P" Then
                    DeclarerHighestRemainingDiamondValue = 0
                    DeclarerLowestRemainingDiamondValue = 0
                    a = 0
                    GoTo DeclarerDiamondsSecondHighest
                End If

            End If

            ' With the ace unplayed, both values start at 1.
            If DeclarerDiamondsStatus(1) <> "P" Then
                DeclarerHighestRemainingDiamondValue = 1
                DeclarerLowestRemainingDiamondValue = 1
                a = 1
            Else
                For a = 0 To 13
                    If DeclarerDiamondsStatus(a) = "P" Then
                    Else
                        DeclarerHighestRemainingDiamondValue = a
                        Exit For
                    End If
                Next a
            End If

' The next unplayed slot after the highest, or -1 when none is left.
DeclarerDiamondsSecondHighest:
            a = a + 1
            If a > 13 Then
                DeclarerSecondHighestRemainingDiamondValue = -1
            Else

                For a = a To 13
                    If DeclarerDiamondsStatus(a) = "P" Then
                    Else
                        DeclarerSecondHighestRemainingDiamondValue = a
                        Exit For
                    End If
                Next a
                If a > 13 Then
                    DeclarerSecondHighestRemainingDiamondValue = -1
                End If
            End If


            ' In a diamond contract with a joker held, the lowest is 0 and an unplayed ace is
            ' second lowest.
            If PlayTrumpSuit = "D" Then

                If DeclarerBigJoker = "Y" Or DeclarerSmallJoker = "Y" Then
                    DeclarerLowestRemainingDiamondValue = 0

                    If DeclarerDiamondsStatus(1) <> "P" Then
                        DeclarerSecondLowestRemainingDiamondValue = 1
                        GoTo LeadChecks
                    End If
                    a = 13
                    GoTo DeclarerDiamondsSecondLowest
                End If
            End If
            ' With the ace unplayed, a = 14 starts the scan below at 13.
            If DeclarerDiamondsStatus(1) <> "P" Then

                DeclarerLowestRemainingDiamondValue = 1

                a = 14
            Else

                For a = 13 To 0 Step -1
                    If DeclarerDiamondsStatus(a) = "P" Then
                    Else
                        DeclarerLowestRemainingDiamondValue = a
                        Exit For
                    End If
                Next a
                If a < 0 Then
                    DeclarerSecondLowestRemainingDiamondValue = -1
                    GoTo LeadChecks
                End If
            End If

' Scans down from one below the lowest. Falling below 0 gives -1.
DeclarerDiamondsSecondLowest:
            a = a - 1
            If a < 0 Then
                DeclarerSecondLowestRemainingDiamondValue = -1
            Else

                For a = a To 0 Step -1
                    If DeclarerDiamondsStatus(a) = "P" Then
                    Else
                        DeclarerSecondLowestRemainingDiamondValue = a
                        Exit For
                    End If
                Next a
                If a < 0 Then
                    DeclarerSecondLowestRemainingDiamondValue = -1
                End If
            End If


        End If
' Void detection. For the seat on lead and the suit led, a card of another suit from any of the
' other three seats marks that seat out of the suit. A ruff counts too. The leader's own card is
' never tested. Each Exit Sub only ends the call early, because no later test could match the same
' lead seat and suit.
LeadChecks:
        ' South on lead: West, North and East are tested.
        If PlayLead = "S" Then

            ' Example: South leads spades and East plays a heart. EastOutOfSpades becomes "Y" and
            ' the call ends.
            If LeadCardSuitPlayed = "S" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "S" Then

                        WestOutOfSpades = "Y"
                        Exit Sub
                    End If
                Else
                    If CardSuitPlayedBy = "N" Then
                        If CardSuitPlayed <> "S" Then

                            NorthOutOfSpades = "Y"
                            Exit Sub
                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "S" Then

                                EastOutOfSpades = "Y"
                                Exit Sub

                            End If
                        End If
                    End If
                End If
            End If

            ' Heart lead by South: a non-heart from West, North or East marks that seat out of
            ' hearts.
            If LeadCardSuitPlayed = "H" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "H" Then

                        WestOutOfHearts = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "H" Then

                            NorthOutOfHearts = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "H" Then

                                EastOutOfHearts = "Y"
                                Exit Sub

                            End If
                        End If
                    End If
                End If
            End If

            If LeadCardSuitPlayed = "C" Then
                If CardSuitPlayedBy = "W" Then

                    If CardSuitPlayed <> "C" Then

                        WestOutOfClubs = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "C" Then

                            NorthOutOfClubs = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "C" Then

                                EastOutOfClubs = "Y"
                                Exit Sub

                            End If
                        End If
                    End If
                End If
            End If

            If LeadCardSuitPlayed = "D" Then
                If CardSuitPlayedBy = "W" Then

                    If CardSuitPlayed <> "D" Then

                        WestOutOfDiamonds = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "D" Then

                            NorthOutOfDiamonds = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "D" Then

                                EastOutOfDiamonds = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
        End If
        ' West on lead: South, North and East are tested.
        If PlayLead = "W" Then

            ' Example: West leads spades and South plays a club. SouthOutOfSpades becomes "Y".
            If LeadCardSuitPlayed = "S" Then

                If CardSuitPlayedBy = "S" Then
                    If CardSuitPlayed <> "S" Then

                        SouthOutOfSpades = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then
                        If CardSuitPlayed <> "S" Then

                            NorthOutOfSpades = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "S" Then

                                EastOutOfSpades = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If

            If LeadCardSuitPlayed = "H" Then

                If CardSuitPlayedBy = "S" Then
                    If CardSuitPlayed <> "H" Then

                        SouthOutOfHearts = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "H" Then

                            NorthOutOfHearts = "Y"
                            Exit Sub


                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "H" Then

                                EastOutOfHearts = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If

            If LeadCardSuitPlayed = "C" Then

                If CardSuitPlayedBy = "S" Then
                    If CardSuitPlayed <> "C" Then

                        SouthOutOfClubs = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "C" Then

                            NorthOutOfClubs = "Y"
                            Exit Sub


                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "C" Then

                                EastOutOfClubs = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "D" Then

                If CardSuitPlayedBy = "S" Then
                    If CardSuitPlayed <> "D" Then

                        SouthOutOfDiamonds = "Y"
                        Exit Sub

                    End If
                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "D" Then

                            NorthOutOfDiamonds = "Y"
                            Exit Sub


                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "D" Then

                                EastOutOfDiamonds = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If

        End If

        ' North on lead: West, South and East are tested.
        If PlayLead = "N" Then
            If LeadCardSuitPlayed = "S" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "S" Then

                        WestOutOfSpades = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "S" Then

                        If CardSuitPlayed <> "S" Then

                            SouthOutOfSpades = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "S" Then

                                EastOutOfSpades = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "H" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "H" Then

                        WestOutOfHearts = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "S" Then

                        If CardSuitPlayed <> "H" Then

                            SouthOutOfHearts = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "H" Then

                                EastOutOfHearts = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "C" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "C" Then

                        WestOutOfClubs = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "S" Then

                        If CardSuitPlayed <> "C" Then

                            SouthOutOfClubs = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "C" Then

                                EastOutOfClubs = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "D" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "D" Then

                        WestOutOfDiamonds = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "S" Then

                        If CardSuitPlayed <> "D" Then

                            SouthOutOfDiamonds = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "E" Then
                            If CardSuitPlayed <> "D" Then

                                EastOutOfDiamonds = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If

        End If
        ' East on lead: West, North and South are tested.
        If PlayLead = "E" Then
            If LeadCardSuitPlayed = "S" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "S" Then

                        WestOutOfSpades = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "S" Then

                            NorthOutOfSpades = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "S" Then
                            If CardSuitPlayed <> "S" Then

                                SouthOutOfSpades = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "H" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "H" Then

                        WestOutOfHearts = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "H" Then

                            NorthOutOfHearts = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "S" Then
                            If CardSuitPlayed <> "H" Then

                                SouthOutOfHearts = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            If LeadCardSuitPlayed = "C" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "C" Then

                        WestOutOfClubs = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "C" Then

                            NorthOutOfClubs = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "S" Then
                            If CardSuitPlayed <> "C" Then

                                SouthOutOfClubs = "Y"
                                Exit Sub

                            End If

                        End If
                    End If
                End If
            End If
            ' A diamond lead by East: a non-diamond from West, North or South marks that seat out
            ' of diamonds. A seat letter outside the four matches nothing and leaves every flag
            ' unchanged.
            If LeadCardSuitPlayed = "D" Then
                If CardSuitPlayedBy = "W" Then
                    If CardSuitPlayed <> "D" Then

                        WestOutOfDiamonds = "Y"
                        Exit Sub

                    End If

                Else
                    If CardSuitPlayedBy = "N" Then

                        If CardSuitPlayed <> "D" Then

                            NorthOutOfDiamonds = "Y"
                            Exit Sub

                        End If
                    Else
                        If CardSuitPlayedBy = "S" Then
                            If CardSuitPlayed <> "D" Then

                                SouthOutOfDiamonds = "Y"
                                Exit Sub
                            Else


                            End If
                        Else

                        End If
                    End If
                End If
            Else

            End If

        Else

        End If

    End Sub

End Module
