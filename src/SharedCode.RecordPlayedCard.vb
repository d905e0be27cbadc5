' Updates the shared play-tracking state in DataVariables after a single card is played, so later
' play decisions can read what has been led, followed, discarded, trumped and run out of. All
' state lives in module-level fields. The one method reads the trick in progress from
' WinningBidder, PlayLead, LeadCardSuitPlayed, PlayTrumpSuit, PlayRound and PlayHandDirection,
' then writes flags, counters and per-suit status arrays. The steps run in a fixed order: lead and
' discard history, trump tallies, per-suit played status with remaining-card extremes, trump
' aliases, per-declarer summaries, declarer-side extremes, and last the out-of-suit flags. The
' out-of-suit flags must come last because they leave through Exit Sub.
Partial Module SharedCode

    ''' <summary>
    ''' Records one card. CardSuitPlayedBy is a seat letter E, W, N or S. CardSuitPlayed is a suit
    ''' letter S, H, C or D. CardValuePlayed is a rank from 1 for the ace down to 13 for the two,
    ''' the numbering used by the trump rank flags and the status arrays below. The arguments are
    ''' ByRef but are never assigned here, so the caller's variables come back unchanged. PlayLead
    ''' and LeadCardSuitPlayed must already describe the trick in progress before the call, because
    ''' every follow, discard, trump and void test compares against them. Nothing is returned; every
    ''' effect is a write to DataVariables.
    ''' </summary>
    Public Sub RecordPlayedCard(ByRef CardSuitPlayedBy As String, ByRef CardSuitPlayed As String, ByRef CardValuePlayed As Integer)

        ' Declarer's round-0 lead. When WinningBidder, PlayLead and the playing seat are the same
        ' letter and PlayRound is 0, the card's suit becomes DeclarerFirstLeadSuit. The four
        ' blocks differ only in the seat letter. VB's And does not short-circuit, so every
        ' comparison is evaluated; that is harmless here because all of them are plain string
        ' tests. The assignment is not guarded by an empty check, so if several matching calls
        ' happen while PlayRound is still 0, the last one decides the value.
        If ((DataVariables.WinningBidder = "E") And (DataVariables.PlayLead = "E") And (CardSuitPlayedBy = "E") And (DataVariables.PlayRound = 0)) Then
            DataVariables.DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        ' West version of the round-0 capture. At most one of these four blocks can match a call,
        ' because WinningBidder holds a single letter.
        If ((DataVariables.WinningBidder = "W") And (DataVariables.PlayLead = "W") And (CardSuitPlayedBy = "W") And (DataVariables.PlayRound = 0)) Then
            DataVariables.DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder = "N") And (DataVariables.PlayLead = "N") And (CardSuitPlayedBy = "N") And (DataVariables.PlayRound = 0)) Then
            DataVariables.DeclarerFirstLeadSuit = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder = "S") And (DataVariables.PlayLead = "S") And (CardSuitPlayedBy = "S") And (DataVariables.PlayRound = 0)) Then
            DataVariables.DeclarerFirstLeadSuit = CardSuitPlayed
        End If

        ' Second distinct declarer lead. From PlayRound 1 onward, the first time the declarer
        ' leads a suit different from DeclarerFirstLeadSuit, that suit becomes
        ' DeclarerSecondLeadSuit. The empty-string test then freezes it. Example: a round-0 heart
        ' lead sets first = H. A round-1 heart lead leaves second empty. A round-2 club lead sets
        ' second = C. A round-4 diamond lead is ignored. If nothing was stored as the first lead,
        ' any suit unequal to the stored value qualifies as the second.
        If ((DataVariables.WinningBidder = "E") And (DataVariables.PlayLead = "E") And (CardSuitPlayedBy = "E") And (DataVariables.PlayRound > 0) And (DataVariables.DeclarerSecondLeadSuit = "") And (DataVariables.DeclarerFirstLeadSuit <> CardSuitPlayed)) Then
            DataVariables.DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder = "W") And (DataVariables.PlayLead = "W") And (CardSuitPlayedBy = "W") And (DataVariables.PlayRound > 0) And (DataVariables.DeclarerSecondLeadSuit = "") And (DataVariables.DeclarerFirstLeadSuit <> CardSuitPlayed)) Then
            DataVariables.DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder = "N") And (DataVariables.PlayLead = "N") And (CardSuitPlayedBy = "N") And (DataVariables.PlayRound > 0) And (DataVariables.DeclarerSecondLeadSuit = "") And (DataVariables.DeclarerFirstLeadSuit <> CardSuitPlayed)) Then
            DataVariables.DeclarerSecondLeadSuit = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder = "S") And (DataVariables.PlayLead = "S") And (CardSuitPlayedBy = "S") And (DataVariables.PlayRound > 0) And (DataVariables.DeclarerSecondLeadSuit = "") And (DataVariables.DeclarerFirstLeadSuit <> CardSuitPlayed)) Then
            DataVariables.DeclarerSecondLeadSuit = CardSuitPlayed
        End If

        ' Seats other than WinningBidder track their own first two leads, so the declarer's
        ' partner is tracked here as well. This second-lead check must run before the first-lead
        ' blocks below. On a seat's first lead the first-lead field is still empty at this point,
        ' so nothing happens here, and only afterwards is it filled. Swapping the two groups would
        ' store the same card as both first and second lead. There is no round test and no
        ' different-suit test, so East leading spades twice gives EastFirstLead = S and
        ' EastSecondLead = S.
        If ((DataVariables.WinningBidder <> "E") And (DataVariables.PlayLead = "E") And (CardSuitPlayedBy = "E") And (DataVariables.EastFirstLead <> "") And (DataVariables.EastSecondLead = "")) Then
            DataVariables.EastSecondLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "W") And (DataVariables.PlayLead = "W") And (CardSuitPlayedBy = "W") And (DataVariables.WestFirstLead <> "") And (DataVariables.WestSecondLead = "")) Then
            DataVariables.WestSecondLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "S") And (DataVariables.PlayLead = "S") And (CardSuitPlayedBy = "S") And (DataVariables.SouthFirstLead <> "") And (DataVariables.SouthSecondLead = "")) Then
            DataVariables.SouthSecondLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "N") And (DataVariables.PlayLead = "N") And (CardSuitPlayedBy = "N") And (DataVariables.NorthFirstLead <> "") And (DataVariables.NorthSecondLead = "")) Then
            DataVariables.NorthSecondLead = CardSuitPlayed
        End If

        ' First lead for each non-declaring seat. It is filled on the first call where that seat
        ' is both PlayLead and the player. Nothing in this method clears it, so once set it blocks
        ' this assignment on every later call until some other code empties it.
        If ((DataVariables.WinningBidder <> "E") And (DataVariables.PlayLead = "E") And (CardSuitPlayedBy = "E") And (DataVariables.EastFirstLead = "")) Then
            DataVariables.EastFirstLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "W") And (DataVariables.PlayLead = "W") And (CardSuitPlayedBy = "W") And (DataVariables.WestFirstLead = "")) Then
            DataVariables.WestFirstLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "N") And (DataVariables.PlayLead = "N") And (CardSuitPlayedBy = "N") And (DataVariables.NorthFirstLead = "")) Then
            DataVariables.NorthFirstLead = CardSuitPlayed
        End If
        If ((DataVariables.WinningBidder <> "S") And (DataVariables.PlayLead = "S") And (CardSuitPlayedBy = "S") And (DataVariables.SouthFirstLead = "")) Then
            DataVariables.SouthFirstLead = CardSuitPlayed
        End If

        ' Declarer discards. When the declarer follows to another seat's lead with a card whose
        ' suit differs from LeadCardSuitPlayed, the suit fills DeclarerFirstDiscardSuit, or
        ' DeclarerSecondDiscardSuit if the first is taken. Once both are set, further off-suit
        ' cards change nothing in this block. Only suits are compared, so a trump played on a
        ' side-suit lead also counts. Example: the declarer shows out first with a club, then with
        ' a heart. The result is first = C with DeclarerDiscardedClubs = Y, then second = H with
        ' DeclarerDiscardedHearts = Y.
        If ((DataVariables.WinningBidder = "N") And (DataVariables.PlayLead <> "N") And (CardSuitPlayedBy = "N") And (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed)) Then
            ' Because of the ElseIf, one card fills at most one slot. The Discarded flag for the
            ' card's suit is set alongside whichever slot is filled.
            If (DataVariables.DeclarerFirstDiscardSuit = "") Then
                DataVariables.DeclarerFirstDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf (DataVariables.DeclarerSecondDiscardSuit = "") Then
                DataVariables.DeclarerSecondDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If
        ' East as declarer, using the same two-slot discard record. The slots and flags are shared
        ' by all four seat blocks. Nothing here clears them, so values written while one seat was
        ' WinningBidder remain if another seat later becomes WinningBidder.
        If ((DataVariables.WinningBidder = "E") And (DataVariables.PlayLead <> "E") And (CardSuitPlayedBy = "E") And (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed)) Then
            If (DataVariables.DeclarerFirstDiscardSuit = "") Then
                DataVariables.DeclarerFirstDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf (DataVariables.DeclarerSecondDiscardSuit = "") Then
                DataVariables.DeclarerSecondDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If
        ' West as declarer. Example: PlayTrumpSuit is S, North leads diamonds, and West plays a
        ' spade. The suits differ, so DeclarerFirstDiscardSuit = S and DeclarerDiscardedSpades =
        ' Y, even though the card was a trump.
        If ((DataVariables.WinningBidder = "W") And (DataVariables.PlayLead <> "W") And (CardSuitPlayedBy = "W") And (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed)) Then
            If (DataVariables.DeclarerFirstDiscardSuit = "") Then
                DataVariables.DeclarerFirstDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf (DataVariables.DeclarerSecondDiscardSuit = "") Then
                DataVariables.DeclarerSecondDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If
        ' South as declarer. With PlayTrumpSuit N no card is trump, so every off-suit card
        ' recorded here is a plain discard; the first two are kept.
        If ((DataVariables.WinningBidder = "S") And (DataVariables.PlayLead <> "S") And (CardSuitPlayedBy = "S") And (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed)) Then
            If (DataVariables.DeclarerFirstDiscardSuit = "") Then
                DataVariables.DeclarerFirstDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            ElseIf (DataVariables.DeclarerSecondDiscardSuit = "") Then
                DataVariables.DeclarerSecondDiscardSuit = CardSuitPlayed
                If (CardSuitPlayed = "S") Then
                    DataVariables.DeclarerDiscardedSpades = "Y"
                End If
                If (CardSuitPlayed = "H") Then
                    DataVariables.DeclarerDiscardedHearts = "Y"
                End If
                If (CardSuitPlayed = "C") Then
                    DataVariables.DeclarerDiscardedClubs = "Y"
                End If
                If (CardSuitPlayed = "D") Then
                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                End If
            End If
        End If

        ' Follow and discard history by led suit, kept here only when PlayTrumpSuit is N. N is not
        ' a suit letter, so in that case no card is ever trump and the trump tally further down
        ' never runs. For each card the declarer plays to another seat's lead, exactly one flag is
        ' touched: HasFollowedSuitOn for the led suit if the suits match, otherwise HasDiscardedOn
        ' for the led suit. Example: hearts are led and the declarer plays a spade, giving
        ' DeclarerHasDiscardedOnHearts = Y. In suit contracts, HasDiscardedOn is set by the
        ' per-declarer blocks further down.
        If (DataVariables.PlayTrumpSuit = "N") Then
            ' PlayLead <> S excludes the declarer's own leads, so a lead never sets these flags.
            ' Both inner tests compare with LeadCardSuitPlayed, so the follow and discard outcomes
            ' cannot both happen for one card.
            If ((DataVariables.WinningBidder = "S") And (DataVariables.PlayLead <> "S") And (CardSuitPlayedBy = "S")) Then
                If (CardSuitPlayed = DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' West as declarer in no-trump. Example: North leads clubs and West plays a club,
            ' giving DeclarerHasFollowedSuitOnClubs = Y. On a later club trick West plays a
            ' diamond, giving DeclarerHasDiscardedOnClubs = Y. Both flags then stay Y together.
            If ((DataVariables.WinningBidder = "W") And (DataVariables.PlayLead <> "W") And (CardSuitPlayedBy = "W")) Then
                If (CardSuitPlayed = DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' North as declarer. An empty LeadCardSuitPlayed matches none of the four suit
            ' letters, so a card recorded with no lead suit set changes neither flag set.
            If ((DataVariables.WinningBidder = "N") And (DataVariables.PlayLead <> "N") And (CardSuitPlayedBy = "N")) Then
                If (CardSuitPlayed = DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
            ' East as declarer. The same flags are only ever set to Y in this method and never
            ' reset.
            If ((DataVariables.WinningBidder = "E") And (DataVariables.PlayLead <> "E") And (CardSuitPlayedBy = "E")) Then
                If (CardSuitPlayed = DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasFollowedSuitOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasFollowedSuitOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasFollowedSuitOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasFollowedSuitOnDiamonds = "Y"
                    End If
                End If
                If (CardSuitPlayed <> DataVariables.LeadCardSuitPlayed) Then
                    If (DataVariables.LeadCardSuitPlayed = "S") Then
                        DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "H") Then
                        DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "C") Then
                        DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                    End If
                    If (DataVariables.LeadCardSuitPlayed = "D") Then
                        DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                    End If
                End If
            End If
        End If
        ' Any card the declarer plays, whether leading or following, marks DeclarerHasPlayed for
        ' its suit. No seat other than WinningBidder reaches these flags. They are never cleared
        ' here, so once Y they stay Y for as long as DataVariables keeps them.
        If ((DataVariables.WinningBidder = "E") And (CardSuitPlayedBy = "E")) Then
            If (CardSuitPlayed = "S") Then
                DataVariables.DeclarerHasPlayedSpades = "Y"
            End If
            If (CardSuitPlayed = "H") Then
                DataVariables.DeclarerHasPlayedHearts = "Y"
            End If
            If (CardSuitPlayed = "C") Then
                DataVariables.DeclarerHasPlayedClubs = "Y"
            End If
            If (CardSuitPlayed = "D") Then
                DataVariables.DeclarerHasPlayedDiamonds = "Y"
            End If
        End If
        If ((DataVariables.WinningBidder = "N") And (CardSuitPlayedBy = "N")) Then
            If (CardSuitPlayed = "S") Then
                DataVariables.DeclarerHasPlayedSpades = "Y"
            End If
            If (CardSuitPlayed = "H") Then
                DataVariables.DeclarerHasPlayedHearts = "Y"
            End If
            If (CardSuitPlayed = "C") Then
                DataVariables.DeclarerHasPlayedClubs = "Y"
            End If
            If (CardSuitPlayed = "D") Then
                DataVariables.DeclarerHasPlayedDiamonds = "Y"
            End If
        End If
        If ((DataVariables.WinningBidder = "S") And (CardSuitPlayedBy = "S")) Then
            If (CardSuitPlayed = "S") Then
                DataVariables.DeclarerHasPlayedSpades = "Y"
            End If
            If (CardSuitPlayed = "H") Then
                DataVariables.DeclarerHasPlayedHearts = "Y"
            End If
            If (CardSuitPlayed = "C") Then
                DataVariables.DeclarerHasPlayedClubs = "Y"
            End If
            If (CardSuitPlayed = "D") Then
                DataVariables.DeclarerHasPlayedDiamonds = "Y"
            End If
        End If
        If ((DataVariables.WinningBidder = "W") And (CardSuitPlayedBy = "W")) Then
            If (CardSuitPlayed = "S") Then
                DataVariables.DeclarerHasPlayedSpades = "Y"
            End If
            If (CardSuitPlayed = "H") Then
                DataVariables.DeclarerHasPlayedHearts = "Y"
            End If
            If (CardSuitPlayed = "C") Then
                DataVariables.DeclarerHasPlayedClubs = "Y"
            End If
            If (CardSuitPlayed = "D") Then
                DataVariables.DeclarerHasPlayedDiamonds = "Y"
            End If
        End If

        ' Shared loop index for every status-array scan below. The Play scans reload it before
        ' each loop. The declarer scans instead deliberately continue from where the previous loop
        ' stopped, so its value between those paired loops matters.
        Dim intReset As Integer

        intReset = 0

        ' Trump tally, run only when the card's suit equals PlayTrumpSuit, so with PlayTrumpSuit N
        ' it is skipped entirely. The empty Then branch means non-trump cards do nothing here.
        ' PlayTotalTrumpCountPlayed rises for every trump, whether it was led or played on another
        ' suit, and even when the seat letter is unknown. The per-seat HasTrumped flags below are
        ' narrower.
        If (CardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
        Else
            DataVariables.PlayTotalTrumpCountPlayed = DataVariables.PlayTotalTrumpCountPlayed + 1
            ' A seat that is not the leader and plays trump onto a non-trump lead is marked as
            ' having trumped the led suit. Example: PlayTrumpSuit is H, West leads spades, and
            ' South plays a heart, giving SouthHasTrumpedSpades = Y. A trump played to a trump
            ' lead only raises the counts.
            If (CardSuitPlayedBy = "S") Then
                DataVariables.PlaySouthTrumpCountPlayed = DataVariables.PlaySouthTrumpCountPlayed + 1
                If (DataVariables.PlayLead <> "S") Then
                    If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                        If (DataVariables.LeadCardSuitPlayed = "S") Then
                            DataVariables.SouthHasTrumpedSpades = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "H") Then
                            DataVariables.SouthHasTrumpedHearts = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "C") Then
                            DataVariables.SouthHasTrumpedClubs = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "D") Then
                            DataVariables.SouthHasTrumpedDiamonds = "Y"
                        End If
                    End If
                    ' The declarer copy is set only when the trumping seat is WinningBidder.
                    ' DeclarerTrumped therefore reflects the declarer's own trumping and never
                    ' that of the other three seats.
                    If (DataVariables.WinningBidder = "S") Then
                        If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerTrumpedSpades = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerTrumpedHearts = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerTrumpedClubs = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerTrumpedDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            ElseIf (CardSuitPlayedBy = "W") Then
                ' West trumping. Example: PlayTrumpSuit is D, PlayLead is S, spades are led, and
                ' West plays a diamond. PlayWestTrumpCountPlayed rises by 1 and
                ' WestHasTrumpedSpades = Y. Had West led that diamond, only the counts would
                ' change.
                DataVariables.PlayWestTrumpCountPlayed = DataVariables.PlayWestTrumpCountPlayed + 1
                If (DataVariables.PlayLead <> "W") Then
                    If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                        If (DataVariables.LeadCardSuitPlayed = "S") Then
                            DataVariables.WestHasTrumpedSpades = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "H") Then
                            DataVariables.WestHasTrumpedHearts = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "C") Then
                            DataVariables.WestHasTrumpedClubs = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "D") Then
                            DataVariables.WestHasTrumpedDiamonds = "Y"
                        End If
                    End If
                    If (DataVariables.WinningBidder = "W") Then
                        If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerTrumpedSpades = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerTrumpedHearts = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerTrumpedClubs = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerTrumpedDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            ElseIf (CardSuitPlayedBy = "N") Then
                ' North trumping. The leader test uses PlayLead, so a trump led by North never
                ' sets NorthHasTrumped. A trump played to a trump lead is excluded by the
                ' LeadCardSuitPlayed test.
                DataVariables.PlayNorthTrumpCountPlayed = DataVariables.PlayNorthTrumpCountPlayed + 1
                If (DataVariables.PlayLead <> "N") Then
                    If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                        If (DataVariables.LeadCardSuitPlayed = "S") Then
                            DataVariables.NorthHasTrumpedSpades = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "H") Then
                            DataVariables.NorthHasTrumpedHearts = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "C") Then
                            DataVariables.NorthHasTrumpedClubs = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "D") Then
                            DataVariables.NorthHasTrumpedDiamonds = "Y"
                        End If
                    End If
                    If (DataVariables.WinningBidder = "N") Then
                        If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerTrumpedSpades = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerTrumpedHearts = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerTrumpedClubs = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerTrumpedDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            ElseIf (CardSuitPlayedBy = "E") Then
                ' East trumping. Through the final empty Else, a CardSuitPlayedBy other than S, W,
                ' N or E still raises PlayTotalTrumpCountPlayed but no per-seat count.
                DataVariables.PlayEastTrumpCountPlayed = DataVariables.PlayEastTrumpCountPlayed + 1
                If (DataVariables.PlayLead <> "E") Then
                    If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                        If (DataVariables.LeadCardSuitPlayed = "S") Then
                            DataVariables.EastHasTrumpedSpades = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "H") Then
                            DataVariables.EastHasTrumpedHearts = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "C") Then
                            DataVariables.EastHasTrumpedClubs = "Y"
                        End If
                        If (DataVariables.LeadCardSuitPlayed = "D") Then
                            DataVariables.EastHasTrumpedDiamonds = "Y"
                        End If
                    End If
                    If (DataVariables.WinningBidder = "E") Then
                        If (DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerTrumpedSpades = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerTrumpedHearts = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerTrumpedClubs = "Y"
                            End If
                            If (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerTrumpedDiamonds = "Y"
                            End If
                        End If
                    End If
                End If
            Else
            End If
            ' LastHighestTrumpCardValuePlayed uses -1 to mean nothing recorded yet, so the first
            ' trump is stored as it is. An ace (1) always replaces the stored value, and once 1 is
            ' stored the empty branch keeps it. Otherwise the comparison depends on
            ' PlayHandDirection. With D the numerically larger value is kept, which in the 1 = ace
            ' to 13 = two numbering is the lower card. With any other value the smaller number,
            ' the higher card, is kept. Example: stored 4 (jack), king (2) played: non-D gives 2,
            ' while D keeps 4, and a later three (12) under D gives 12.
            If (DataVariables.LastHighestTrumpCardValuePlayed = -1) Then
                DataVariables.LastHighestTrumpCardValuePlayed = CardValuePlayed
            Else
                If (CardValuePlayed = 1) Then
                    DataVariables.LastHighestTrumpCardValuePlayed = CardValuePlayed
                Else
                    If (DataVariables.LastHighestTrumpCardValuePlayed = 1) Then
                    Else
                        If (DataVariables.PlayHandDirection = "D") Then
                            If (DataVariables.LastHighestTrumpCardValuePlayed < CardValuePlayed) Then
                                DataVariables.LastHighestTrumpCardValuePlayed = CardValuePlayed
                            End If
                        Else
                            If (DataVariables.LastHighestTrumpCardValuePlayed > CardValuePlayed) Then
                                DataVariables.LastHighestTrumpCardValuePlayed = CardValuePlayed
                            End If
                        End If
                    End If
                End If
            End If
            ' WasTrumped is raised when a trump lands on a lead of another suit. An empty
            ' LeadCardSuitPlayed is excluded, so a trump recorded with no lead suit set does not
            ' raise it. It is only ever set to Y here.
            If ((DataVariables.LeadCardSuitPlayed <> DataVariables.PlayTrumpSuit) And (DataVariables.LeadCardSuitPlayed <> "")) Then
                DataVariables.WasTrumped = "Y"
            End If
            ' Both remaining-trump counters drop by one for every trump played by any seat, so
            ' DeclarerRemainingTrumpCount is not limited to the declarer's own cards. A value
            ' outside 1 to 13 still decrements them but sets no rank flag below.
            DataVariables.PlayRemainingTrumpCount = DataVariables.PlayRemainingTrumpCount - 1
            DataVariables.DeclarerRemainingTrumpCount = DataVariables.DeclarerRemainingTrumpCount - 1
            ' Rank flags follow the same numbering as the status arrays: 1 ace, 2 king, 3 queen, 4
            ' jack, and from 5 onward the pip rank is 15 minus the value. So 5 is the ten, 6 the
            ' nine and 13 the two.
            If (CardValuePlayed = 1) Then
                DataVariables.TrumpAlreadyPlayedAce = "Y"
            ElseIf (CardValuePlayed = 2) Then
                DataVariables.TrumpAlreadyPlayedKing = "Y"
            ElseIf (CardValuePlayed = 3) Then
                DataVariables.TrumpAlreadyPlayedQueen = "Y"
            ElseIf (CardValuePlayed = 4) Then
                DataVariables.TrumpAlreadyPlayedJack = "Y"
            ElseIf (CardValuePlayed = 5) Then
                DataVariables.TrumpAlreadyPlayedTen = "Y"
            ElseIf (CardValuePlayed = 6) Then
                DataVariables.TrumpAlreadyPlayedNine = "Y"
            ElseIf (CardValuePlayed = 7) Then
                DataVariables.TrumpAlreadyPlayedEight = "Y"
            ElseIf (CardValuePlayed = 8) Then
                DataVariables.TrumpAlreadyPlayedSeven = "Y"
            ElseIf (CardValuePlayed = 9) Then
                DataVariables.TrumpAlreadyPlayedSix = "Y"
            ElseIf (CardValuePlayed = 10) Then
                DataVariables.TrumpAlreadyPlayedFive = "Y"
            ElseIf (CardValuePlayed = 11) Then
                DataVariables.TrumpAlreadyPlayedFour = "Y"
            ElseIf (CardValuePlayed = 12) Then
                DataVariables.TrumpAlreadyPlayedThree = "Y"
            ElseIf (CardValuePlayed = 13) Then
                DataVariables.TrumpAlreadyPlayedTwo = "Y"
            Else
            End If
        End If

        ' Spade bookkeeping; the heart, club and diamond blocks below have the same shape. Both
        ' remaining counts drop by one. Slot value-minus-one of PlaySpadesStatus and
        ' DeclarerSpadesStatus becomes P. The Played and DeclarerPlayed rank flags go to Y, and
        ' the DeclarerSpades rank field is emptied. None of this checks who played the card, so
        ' the Declarer arrays and fields change for cards from every seat.
        If (CardSuitPlayed <> "S") Then
        Else
            DataVariables.PlayRemainingSpadesCount = DataVariables.PlayRemainingSpadesCount - 1
            DataVariables.DeclarerRemainingSpadesCount = DataVariables.DeclarerRemainingSpadesCount - 1
            ' The slot index is the value minus one: ace 1 goes to slot 0, king 2 to slot 1, down
            ' to the two, 13, in slot 12. A value outside 1 to 13 falls into the empty Else,
            ' leaving both arrays untouched even though the counts above have already dropped.
            If (CardValuePlayed = 1) Then
                DataVariables.PlaySpadesStatus(0) = "P"
                DataVariables.PlayedSpadesAce = "Y"
                DataVariables.DeclarerSpadesStatus(0) = "P"
                DataVariables.DeclarerPlayedSpadesAce = "Y"
                DataVariables.DeclarerSpadesAce = ""
            ElseIf (CardValuePlayed = 2) Then
                DataVariables.PlaySpadesStatus(1) = "P"
                DataVariables.DeclarerSpadesStatus(1) = "P"
                DataVariables.PlayedSpadesKing = "Y"
                DataVariables.DeclarerPlayedSpadesKing = "Y"
                DataVariables.DeclarerSpadesKing = ""
            ElseIf (CardValuePlayed = 3) Then
                DataVariables.PlaySpadesStatus(2) = "P"
                DataVariables.DeclarerSpadesStatus(2) = "P"
                DataVariables.PlayedSpadesQueen = "Y"
                DataVariables.DeclarerPlayedSpadesQueen = "Y"
                DataVariables.DeclarerSpadesQueen = ""
            ElseIf (CardValuePlayed = 4) Then
                DataVariables.PlaySpadesStatus(3) = "P"
                DataVariables.DeclarerSpadesStatus(3) = "P"
                DataVariables.PlayedSpadesJack = "Y"
                DataVariables.DeclarerPlayedSpadesJack = "Y"
                DataVariables.DeclarerSpadesJack = ""
            ElseIf (CardValuePlayed = 5) Then
                DataVariables.PlaySpadesStatus(4) = "P"
                DataVariables.DeclarerSpadesStatus(4) = "P"
                DataVariables.PlayedSpadesTen = "Y"
                DataVariables.DeclarerPlayedSpadesTen = "Y"
                DataVariables.DeclarerSpadesTen = ""
            ElseIf (CardValuePlayed = 6) Then
                DataVariables.PlaySpadesStatus(5) = "P"
                DataVariables.DeclarerSpadesStatus(5) = "P"
                DataVariables.PlayedSpadesNine = "Y"
                DataVariables.DeclarerPlayedSpadesNine = "Y"
                DataVariables.DeclarerSpadesNine = ""
            ElseIf (CardValuePlayed = 7) Then
                DataVariables.PlaySpadesStatus(6) = "P"
                DataVariables.DeclarerSpadesStatus(6) = "P"
                DataVariables.PlayedSpadesEight = "Y"
                DataVariables.DeclarerPlayedSpadesEight = "Y"
                DataVariables.DeclarerSpadesEight = ""
            ElseIf (CardValuePlayed = 8) Then
                DataVariables.PlaySpadesStatus(7) = "P"
                DataVariables.DeclarerSpadesStatus(7) = "P"
                DataVariables.PlayedSpadesSeven = "Y"
                DataVariables.DeclarerPlayedSpadesSeven = "Y"
                DataVariables.DeclarerSpadesSeven = ""
            ElseIf (CardValuePlayed = 9) Then
                DataVariables.PlaySpadesStatus(8) = "P"
                DataVariables.DeclarerSpadesStatus(8) = "P"
                DataVariables.PlayedSpadesSix = "Y"
                DataVariables.DeclarerPlayedSpadesSix = "Y"
                DataVariables.DeclarerSpadesSix = ""
            ElseIf (CardValuePlayed = 10) Then
                DataVariables.PlaySpadesStatus(9) = "P"
                DataVariables.DeclarerSpadesStatus(9) = "P"
                DataVariables.PlayedSpadesFive = "Y"
                DataVariables.DeclarerPlayedSpadesFive = "Y"
                DataVariables.DeclarerSpadesFive = ""
            ElseIf (CardValuePlayed = 11) Then
                DataVariables.PlaySpadesStatus(10) = "P"
                DataVariables.DeclarerSpadesStatus(10) = "P"
                DataVariables.PlayedSpadesFour = "Y"
                DataVariables.DeclarerPlayedSpadesFour = "Y"
                DataVariables.DeclarerSpadesFour = ""
            ElseIf (CardValuePlayed = 12) Then
                DataVariables.PlaySpadesStatus(11) = "P"
                DataVariables.DeclarerSpadesStatus(11) = "P"
                DataVariables.PlayedSpadesThree = "Y"
                DataVariables.DeclarerPlayedSpadesThree = "Y"
                DataVariables.DeclarerSpadesThree = ""
            ElseIf (CardValuePlayed = 13) Then
                DataVariables.PlaySpadesStatus(12) = "P"
                DataVariables.DeclarerSpadesStatus(12) = "P"
                DataVariables.PlayedSpadesTwo = "Y"
                DataVariables.DeclarerPlayedSpadesTwo = "Y"
                DataVariables.DeclarerSpadesTwo = ""
            Else
            End If
            ' Highest and lowest remaining spade. If slot 0 is not P the ace is still unplayed,
            ' and both values are set to 1 without scanning, so while the ace remains the lowest
            ' is reported as 1 as well. Otherwise the forward scan stops at the first unplayed
            ' slot to give the highest, and the backward scan at the last unplayed slot to give
            ' the lowest. Example: ace, king and two played (slots 0, 1, 12) gives highest = 3
            ' (queen) and lowest = 12 (three). If every slot is P, neither loop assigns and the
            ' previous values remain.
            If (DataVariables.PlaySpadesStatus(0) <> "P") Then
                DataVariables.PlayHighestRemainingSpadeValue = 1
                DataVariables.PlayLowestRemainingSpadeValue = 1
            Else
                ' Both scans stop at the first slot that is not P, and intReset is reloaded before
                ' each one, so the backward scan does not depend on where the forward scan
                ' stopped.
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlaySpadesStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayHighestRemainingSpadeValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlaySpadesStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayLowestRemainingSpadeValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset - 1
                Loop
            End If
            ' Second highest and second lowest. With exactly one spade left, the second highest
            ' becomes 0 and the second lowest is left as it was. Otherwise each scan skips played
            ' slots and the slot equal to the value just found, so these scans must follow the
            ' highest and lowest refresh. Example with ace, king and two played: second highest =
            ' 4 (jack), second lowest = 11 (four). While the ace remains, the lowest is 1, so the
            ' backward scan returns the actual lowest unplayed spade rather than a second-lowest
            ' one.
            If (DataVariables.PlayRemainingSpadesCount = 1) Then
                DataVariables.PlaySecondHighestRemainingSpadeValue = 0
            Else
                ' Forward scan for the second highest: the first unplayed slot whose value is not
                ' PlayHighestRemainingSpadeValue. If none qualifies, for example with no spades
                ' left, the field keeps its previous value.
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlaySpadesStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayHighestRemainingSpadeValue) Then
                        Else
                            DataVariables.PlaySecondHighestRemainingSpadeValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset + 1
                Loop
                ' Backward scan for the second lowest, skipping the slot whose value equals
                ' PlayLowestRemainingSpadeValue. It runs whenever the count is not exactly 1,
                ' including when the count has reached 0.
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlaySpadesStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayLowestRemainingSpadeValue) Then
                        Else
                            DataVariables.PlaySecondLowestRemainingSpadeValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset - 1
                Loop
            End If
        End If

        ' Heart bookkeeping, the same shape as the spade block. Example: the ten of hearts arrives
        ' as value 5, so PlayHeartsStatus(4) and DeclarerHeartsStatus(4) become P, PlayedHeartsTen
        ' and DeclarerPlayedHeartsTen become Y, DeclarerHeartsTen is emptied, and both heart
        ' counts fall by one.
        If (CardSuitPlayed <> "H") Then
        Else
            DataVariables.PlayRemainingHeartsCount = DataVariables.PlayRemainingHeartsCount - 1
            DataVariables.DeclarerRemainingHeartsCount = DataVariables.DeclarerRemainingHeartsCount - 1
            ' The value is matched against each rank in turn. Only one branch can fire, so exactly
            ' one slot of each heart array is marked per call, and none when the value is outside
            ' 1 to 13.
            If (CardValuePlayed = 1) Then
                DataVariables.PlayHeartsStatus(0) = "P"
                DataVariables.DeclarerHeartsStatus(0) = "P"
                DataVariables.PlayedHeartsAce = "Y"
                DataVariables.DeclarerPlayedHeartsAce = "Y"
                DataVariables.DeclarerHeartsAce = ""
            ElseIf (CardValuePlayed = 2) Then
                DataVariables.PlayHeartsStatus(1) = "P"
                DataVariables.DeclarerHeartsStatus(1) = "P"
                DataVariables.PlayedHeartsKing = "Y"
                DataVariables.DeclarerPlayedHeartsKing = "Y"
                DataVariables.DeclarerHeartsKing = ""
            ElseIf (CardValuePlayed = 3) Then
                DataVariables.PlayHeartsStatus(2) = "P"
                DataVariables.DeclarerHeartsStatus(2) = "P"
                DataVariables.PlayedHeartsQueen = "Y"
                DataVariables.DeclarerPlayedHeartsQueen = "Y"
                DataVariables.DeclarerHeartsQueen = ""
            ElseIf (CardValuePlayed = 4) Then
                DataVariables.PlayHeartsStatus(3) = "P"
                DataVariables.DeclarerHeartsStatus(3) = "P"
                DataVariables.PlayedHeartsJack = "Y"
                DataVariables.DeclarerPlayedHeartsJack = "Y"
                DataVariables.DeclarerHeartsJack = ""
            ElseIf (CardValuePlayed = 5) Then
                DataVariables.PlayHeartsStatus(4) = "P"
                DataVariables.DeclarerHeartsStatus(4) = "P"
                DataVariables.PlayedHeartsTen = "Y"
                DataVariables.DeclarerPlayedHeartsTen = "Y"
                DataVariables.DeclarerHeartsTen = ""
            ElseIf (CardValuePlayed = 6) Then
                DataVariables.PlayHeartsStatus(5) = "P"
                DataVariables.DeclarerHeartsStatus(5) = "P"
                DataVariables.PlayedHeartsNine = "Y"
                DataVariables.DeclarerPlayedHeartsNine = "Y"
                DataVariables.DeclarerHeartsNine = ""
            ElseIf (CardValuePlayed = 7) Then
                DataVariables.PlayHeartsStatus(6) = "P"
                DataVariables.DeclarerHeartsStatus(6) = "P"
                DataVariables.PlayedHeartsEight = "Y"
                DataVariables.DeclarerPlayedHeartsEight = "Y"
                DataVariables.DeclarerHeartsEight = ""
            ElseIf (CardValuePlayed = 8) Then
                DataVariables.PlayHeartsStatus(7) = "P"
                DataVariables.DeclarerHeartsStatus(7) = "P"
                DataVariables.PlayedHeartsSeven = "Y"
                DataVariables.DeclarerPlayedHeartsSeven = "Y"
                DataVariables.DeclarerHeartsSeven = ""
            ElseIf (CardValuePlayed = 9) Then
                DataVariables.PlayHeartsStatus(8) = "P"
                DataVariables.DeclarerHeartsStatus(8) = "P"
                DataVariables.PlayedHeartsSix = "Y"
                DataVariables.DeclarerPlayedHeartsSix = "Y"
                DataVariables.DeclarerHeartsSix = ""
            ElseIf (CardValuePlayed = 10) Then
                DataVariables.PlayHeartsStatus(9) = "P"
                DataVariables.DeclarerHeartsStatus(9) = "P"
                DataVariables.PlayedHeartsFive = "Y"
                DataVariables.DeclarerPlayedHeartsFive = "Y"
                DataVariables.DeclarerHeartsFive = ""
            ElseIf (CardValuePlayed = 11) Then
                DataVariables.PlayHeartsStatus(10) = "P"
                DataVariables.DeclarerHeartsStatus(10) = "P"
                DataVariables.PlayedHeartsFour = "Y"
                DataVariables.DeclarerPlayedHeartsFour = "Y"
                DataVariables.DeclarerHeartsFour = ""
            ElseIf (CardValuePlayed = 12) Then
                DataVariables.PlayHeartsStatus(11) = "P"
                DataVariables.DeclarerHeartsStatus(11) = "P"
                DataVariables.PlayedHeartsThree = "Y"
                DataVariables.DeclarerPlayedHeartsThree = "Y"
                DataVariables.DeclarerHeartsThree = ""
            ElseIf (CardValuePlayed = 13) Then
                DataVariables.PlayHeartsStatus(12) = "P"
                DataVariables.DeclarerHeartsStatus(12) = "P"
                DataVariables.PlayedHeartsTwo = "Y"
                DataVariables.DeclarerPlayedHeartsTwo = "Y"
                DataVariables.DeclarerHeartsTwo = ""
            Else
            End If
            ' Hearts example: ace, king, queen and jack played (slots 0 to 3) and also the three
            ' and two (slots 11 and 12). The forward scan stops at slot 4, so the highest
            ' remaining heart is 5, the ten. The backward scan stops at slot 10, so the lowest is
            ' 11, the four.
            If (DataVariables.PlayHeartsStatus(0) <> "P") Then
                DataVariables.PlayHighestRemainingHeartValue = 1
                DataVariables.PlayLowestRemainingHeartValue = 1
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayHeartsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayHighestRemainingHeartValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayHeartsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayLowestRemainingHeartValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset - 1
                Loop
            End If
            ' Continuing the hearts example with seven hearts left: second highest = 6 (nine) and
            ' second lowest = 10 (five). When only one heart remains, the second highest becomes 0
            ' and the second lowest keeps whatever it held before.
            If (DataVariables.PlayRemainingHeartsCount = 1) Then
                DataVariables.PlaySecondHighestRemainingHeartValue = 0
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayHeartsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayHighestRemainingHeartValue) Then
                        Else
                            DataVariables.PlaySecondHighestRemainingHeartValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayHeartsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayLowestRemainingHeartValue) Then
                        Else
                            DataVariables.PlaySecondLowestRemainingHeartValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset - 1
                Loop
            End If
        End If

        ' Club bookkeeping, the same shape as spades and hearts. Both club counts fall and slot
        ' value-minus-one is marked P in both club arrays.
        If (CardSuitPlayed <> "C") Then
        Else
            DataVariables.PlayRemainingClubsCount = DataVariables.PlayRemainingClubsCount - 1
            DataVariables.DeclarerRemainingClubsCount = DataVariables.DeclarerRemainingClubsCount - 1
            ' Example: the queen of clubs is value 3, so PlayClubsStatus(2) and
            ' DeclarerClubsStatus(2) become P and PlayedClubsQueen = Y.
            If (CardValuePlayed = 1) Then
                DataVariables.PlayClubsStatus(0) = "P"
                DataVariables.DeclarerClubsStatus(0) = "P"
                DataVariables.PlayedClubsAce = "Y"
                DataVariables.DeclarerPlayedClubsAce = "Y"
                DataVariables.DeclarerClubsAce = ""
            ElseIf (CardValuePlayed = 2) Then
                DataVariables.PlayClubsStatus(1) = "P"
                DataVariables.DeclarerClubsStatus(1) = "P"
                DataVariables.PlayedClubsKing = "Y"
                DataVariables.DeclarerPlayedClubsKing = "Y"
                DataVariables.DeclarerClubsKing = ""
            ElseIf (CardValuePlayed = 3) Then
                DataVariables.PlayClubsStatus(2) = "P"
                DataVariables.DeclarerClubsStatus(2) = "P"
                DataVariables.PlayedClubsQueen = "Y"
                DataVariables.DeclarerPlayedClubsQueen = "Y"
                DataVariables.DeclarerClubsQueen = ""
            ElseIf (CardValuePlayed = 4) Then
                DataVariables.PlayClubsStatus(3) = "P"
                DataVariables.DeclarerClubsStatus(3) = "P"
                DataVariables.PlayedClubsJack = "Y"
                DataVariables.DeclarerPlayedClubsJack = "Y"
                DataVariables.DeclarerClubsJack = ""
            ElseIf (CardValuePlayed = 5) Then
                DataVariables.PlayClubsStatus(4) = "P"
                DataVariables.DeclarerClubsStatus(4) = "P"
                DataVariables.PlayedClubsTen = "Y"
                DataVariables.DeclarerPlayedClubsTen = "Y"
                DataVariables.DeclarerClubsTen = ""
            ElseIf (CardValuePlayed = 6) Then
                DataVariables.PlayClubsStatus(5) = "P"
                DataVariables.DeclarerClubsStatus(5) = "P"
                DataVariables.PlayedClubsNine = "Y"
                DataVariables.DeclarerPlayedClubsNine = "Y"
                DataVariables.DeclarerClubsNine = ""
            ElseIf (CardValuePlayed = 7) Then
                DataVariables.PlayClubsStatus(6) = "P"
                DataVariables.DeclarerClubsStatus(6) = "P"
                DataVariables.PlayedClubsEight = "Y"
                DataVariables.DeclarerPlayedClubsEight = "Y"
                DataVariables.DeclarerClubsEight = ""
            ElseIf (CardValuePlayed = 8) Then
                DataVariables.PlayClubsStatus(7) = "P"
                DataVariables.DeclarerClubsStatus(7) = "P"
                DataVariables.PlayedClubsSeven = "Y"
                DataVariables.DeclarerPlayedClubsSeven = "Y"
                DataVariables.DeclarerClubsSeven = ""
            ElseIf (CardValuePlayed = 9) Then
                DataVariables.PlayClubsStatus(8) = "P"
                DataVariables.DeclarerClubsStatus(8) = "P"
                DataVariables.PlayedClubsSix = "Y"
                DataVariables.DeclarerPlayedClubsSix = "Y"
                DataVariables.DeclarerClubsSix = ""
            ElseIf (CardValuePlayed = 10) Then
                DataVariables.PlayClubsStatus(9) = "P"
                DataVariables.DeclarerClubsStatus(9) = "P"
                DataVariables.PlayedClubsFive = "Y"
                DataVariables.DeclarerPlayedClubsFive = "Y"
                DataVariables.DeclarerClubsFive = ""
            ElseIf (CardValuePlayed = 11) Then
                DataVariables.PlayClubsStatus(10) = "P"
                DataVariables.DeclarerClubsStatus(10) = "P"
                DataVariables.PlayedClubsFour = "Y"
                DataVariables.DeclarerPlayedClubsFour = "Y"
                DataVariables.DeclarerClubsFour = ""
            ElseIf (CardValuePlayed = 12) Then
                DataVariables.PlayClubsStatus(11) = "P"
                DataVariables.DeclarerClubsStatus(11) = "P"
                DataVariables.PlayedClubsThree = "Y"
                DataVariables.DeclarerPlayedClubsThree = "Y"
                DataVariables.DeclarerClubsThree = ""
            ElseIf (CardValuePlayed = 13) Then
                DataVariables.PlayClubsStatus(12) = "P"
                DataVariables.DeclarerClubsStatus(12) = "P"
                DataVariables.PlayedClubsTwo = "Y"
                DataVariables.DeclarerPlayedClubsTwo = "Y"
                DataVariables.DeclarerClubsTwo = ""
            Else
            End If
            ' Clubs example with only the queen played (slot 2). Slot 0 is not P, so highest and
            ' lowest are both set to 1 without any scan.
            If (DataVariables.PlayClubsStatus(0) <> "P") Then
                DataVariables.PlayHighestRemainingClubValue = 1
                DataVariables.PlayLowestRemainingClubValue = 1
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayClubsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayHighestRemainingClubValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayClubsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayLowestRemainingClubValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset - 1
                Loop
            End If
            ' Continuing the clubs example: the count is 12, not 1, so both scans run. The forward
            ' scan skips slot 0 because its value equals the highest, 1, and returns 2, the king.
            ' The backward scan finds slot 12 first, whose value 13 differs from the lowest, 1, so
            ' the second lowest becomes 13, the two.
            If (DataVariables.PlayRemainingClubsCount = 1) Then
                DataVariables.PlaySecondHighestRemainingClubValue = 0
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayClubsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayHighestRemainingClubValue) Then
                        Else
                            DataVariables.PlaySecondHighestRemainingClubValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayClubsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayLowestRemainingClubValue) Then
                        Else
                            DataVariables.PlaySecondLowestRemainingClubValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset - 1
                Loop
            End If
        End If

        ' Diamond bookkeeping, the last of the four suit blocks. Only the block whose letter
        ' matches CardSuitPlayed runs, so a card with any other suit letter changes no suit counts
        ' or status arrays at all.
        If (CardSuitPlayed <> "D") Then
        Else
            DataVariables.PlayRemainingDiamondsCount = DataVariables.PlayRemainingDiamondsCount - 1
            DataVariables.DeclarerRemainingDiamondsCount = DataVariables.DeclarerRemainingDiamondsCount - 1
            ' Ranks map to slots as value minus one. For example, the seven of diamonds is value 8
            ' and marks slot 7.
            If (CardValuePlayed = 1) Then
                DataVariables.PlayDiamondsStatus(0) = "P"
                DataVariables.DeclarerDiamondsStatus(0) = "P"
                DataVariables.PlayedDiamondsAce = "Y"
                DataVariables.DeclarerPlayedDiamondsAce = "Y"
                DataVariables.DeclarerDiamondsAce = ""
            ElseIf (CardValuePlayed = 2) Then
                DataVariables.PlayDiamondsStatus(1) = "P"
                DataVariables.DeclarerDiamondsStatus(1) = "P"
                DataVariables.PlayedDiamondsKing = "Y"
                DataVariables.DeclarerPlayedDiamondsKing = "Y"
                DataVariables.DeclarerDiamondsKing = ""
            ElseIf (CardValuePlayed = 3) Then
                DataVariables.PlayDiamondsStatus(2) = "P"
                DataVariables.DeclarerDiamondsStatus(2) = "P"
                DataVariables.PlayedDiamondsQueen = "Y"
                DataVariables.DeclarerPlayedDiamondsQueen = "Y"
                DataVariables.DeclarerDiamondsQueen = ""
            ElseIf (CardValuePlayed = 4) Then
                DataVariables.PlayDiamondsStatus(3) = "P"
                DataVariables.DeclarerDiamondsStatus(3) = "P"
                DataVariables.PlayedDiamondsJack = "Y"
                DataVariables.DeclarerPlayedDiamondsJack = "Y"
                DataVariables.DeclarerDiamondsJack = ""
            ElseIf (CardValuePlayed = 5) Then
                DataVariables.PlayDiamondsStatus(4) = "P"
                DataVariables.DeclarerDiamondsStatus(4) = "P"
                DataVariables.PlayedDiamondsTen = "Y"
                DataVariables.DeclarerPlayedDiamondsTen = "Y"
                DataVariables.DeclarerDiamondsTen = ""
            ElseIf (CardValuePlayed = 6) Then
                DataVariables.PlayDiamondsStatus(5) = "P"
                DataVariables.DeclarerDiamondsStatus(5) = "P"
                DataVariables.PlayedDiamondsNine = "Y"
                DataVariables.DeclarerPlayedDiamondsNine = "Y"
                DataVariables.DeclarerDiamondsNine = ""
            ElseIf (CardValuePlayed = 7) Then
                DataVariables.PlayDiamondsStatus(6) = "P"
                DataVariables.DeclarerDiamondsStatus(6) = "P"
                DataVariables.PlayedDiamondsEight = "Y"
                DataVariables.DeclarerPlayedDiamondsEight = "Y"
                DataVariables.DeclarerDiamondsEight = ""
            ElseIf (CardValuePlayed = 8) Then
                DataVariables.PlayDiamondsStatus(7) = "P"
                DataVariables.DeclarerDiamondsStatus(7) = "P"
                DataVariables.PlayedDiamondsSeven = "Y"
                DataVariables.DeclarerPlayedDiamondsSeven = "Y"
                DataVariables.DeclarerDiamondsSeven = ""
            ElseIf (CardValuePlayed = 9) Then
                DataVariables.PlayDiamondsStatus(8) = "P"
                DataVariables.DeclarerDiamondsStatus(8) = "P"
                DataVariables.PlayedDiamondsSix = "Y"
                DataVariables.DeclarerPlayedDiamondsSix = "Y"
                DataVariables.DeclarerDiamondsSix = ""
            ElseIf (CardValuePlayed = 10) Then
                DataVariables.PlayDiamondsStatus(9) = "P"
                DataVariables.DeclarerDiamondsStatus(9) = "P"
                DataVariables.PlayedDiamondsFive = "Y"
                DataVariables.DeclarerPlayedDiamondsFive = "Y"
                DataVariables.DeclarerDiamondsFive = ""
            ElseIf (CardValuePlayed = 11) Then
                DataVariables.PlayDiamondsStatus(10) = "P"
                DataVariables.DeclarerDiamondsStatus(10) = "P"
                DataVariables.PlayedDiamondsFour = "Y"
                DataVariables.DeclarerPlayedDiamondsFour = "Y"
                DataVariables.DeclarerDiamondsFour = ""
            ElseIf (CardValuePlayed = 12) Then
                DataVariables.PlayDiamondsStatus(11) = "P"
                DataVariables.DeclarerDiamondsStatus(11) = "P"
                DataVariables.PlayedDiamondsThree = "Y"
                DataVariables.DeclarerPlayedDiamondsThree = "Y"
                DataVariables.DeclarerDiamondsThree = ""
            ElseIf (CardValuePlayed = 13) Then
                DataVariables.PlayDiamondsStatus(12) = "P"
                DataVariables.DeclarerDiamondsStatus(12) = "P"
                DataVariables.PlayedDiamondsTwo = "Y"
                DataVariables.DeclarerPlayedDiamondsTwo = "Y"
                DataVariables.DeclarerDiamondsTwo = ""
            Else
            End If
            ' Diamonds example with only the seven (slot 7) and the four (slot 10) unplayed. Slot
            ' 0 is P, so the scans run: highest = 8 and lowest = 11.
            If (DataVariables.PlayDiamondsStatus(0) <> "P") Then
                DataVariables.PlayHighestRemainingDiamondValue = 1
                DataVariables.PlayLowestRemainingDiamondValue = 1
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayDiamondsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayHighestRemainingDiamondValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayDiamondsStatus(intReset) = "P") Then
                    Else
                        DataVariables.PlayLowestRemainingDiamondValue = intReset + 1
                        Exit Do
                    End If
                    intReset = intReset - 1
                Loop
            End If
            ' With two diamonds left the same pair appears in both orders: second highest = 11 and
            ' second lowest = 8. After one of them is played the count becomes 1, the second
            ' highest is set to 0, and the second lowest keeps 8 from before.
            If (DataVariables.PlayRemainingDiamondsCount = 1) Then
                DataVariables.PlaySecondHighestRemainingDiamondValue = 0
            Else
                intReset = 0
                Do While intReset <= 12
                    If (DataVariables.PlayDiamondsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayHighestRemainingDiamondValue) Then
                        Else
                            DataVariables.PlaySecondHighestRemainingDiamondValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset + 1
                Loop
                intReset = 12
                Do While intReset >= 0
                    If (DataVariables.PlayDiamondsStatus(intReset) = "P") Then
                    Else
                        If ((intReset + 1) = DataVariables.PlayLowestRemainingDiamondValue) Then
                        Else
                            DataVariables.PlaySecondLowestRemainingDiamondValue = intReset + 1
                            Exit Do
                        End If
                    End If
                    intReset = intReset - 1
                Loop
            End If
        End If

        ' Trump aliases. The Play trump-value fields are copied from the suit named by
        ' PlayTrumpSuit on every call, not only when a trump is played. The suit values change
        ' only when that suit is played, so the copy just repeats the latest figures. With N, or
        ' any other letter, no branch runs and the trump fields keep their old values. This step
        ' must follow the four suit blocks, or the trump fields would lag one card behind.
        If (DataVariables.PlayTrumpSuit = "S") Then
            DataVariables.PlayHighestRemainingTrumpValue = DataVariables.PlayHighestRemainingSpadeValue
            DataVariables.PlayLowestRemainingTrumpValue = DataVariables.PlayLowestRemainingSpadeValue
            DataVariables.PlaySecondHighestRemainingTrumpValue = DataVariables.PlaySecondHighestRemainingSpadeValue
            DataVariables.PlaySecondLowestRemainingTrumpValue = DataVariables.PlaySecondLowestRemainingSpadeValue
        ElseIf (DataVariables.PlayTrumpSuit = "H") Then
            DataVariables.PlayHighestRemainingTrumpValue = DataVariables.PlayHighestRemainingHeartValue
            DataVariables.PlayLowestRemainingTrumpValue = DataVariables.PlayLowestRemainingHeartValue
            DataVariables.PlaySecondHighestRemainingTrumpValue = DataVariables.PlaySecondHighestRemainingHeartValue
            DataVariables.PlaySecondLowestRemainingTrumpValue = DataVariables.PlaySecondLowestRemainingHeartValue
        ElseIf (DataVariables.PlayTrumpSuit = "C") Then
            DataVariables.PlayHighestRemainingTrumpValue = DataVariables.PlayHighestRemainingClubValue
            DataVariables.PlayLowestRemainingTrumpValue = DataVariables.PlayLowestRemainingClubValue
            DataVariables.PlaySecondHighestRemainingTrumpValue = DataVariables.PlaySecondHighestRemainingClubValue
            DataVariables.PlaySecondLowestRemainingTrumpValue = DataVariables.PlaySecondLowestRemainingClubValue
        ElseIf (DataVariables.PlayTrumpSuit = "D") Then
            DataVariables.PlayHighestRemainingTrumpValue = DataVariables.PlayHighestRemainingDiamondValue
            DataVariables.PlayLowestRemainingTrumpValue = DataVariables.PlayLowestRemainingDiamondValue
            DataVariables.PlaySecondHighestRemainingTrumpValue = DataVariables.PlaySecondHighestRemainingDiamondValue
            DataVariables.PlaySecondLowestRemainingTrumpValue = DataVariables.PlaySecondLowestRemainingDiamondValue
        Else
        End If

        ' Trump lead. A seat that plays a non-trump card to a trump lead is marked OutOfTrump for
        ' that seat. With PlayTrumpSuit N the outer test passes only if LeadCardSuitPlayed is also
        ' N. A seat letter outside S, W, N and E reaches the empty Else and sets nothing.
        If (DataVariables.LeadCardSuitPlayed = DataVariables.PlayTrumpSuit) Then
            If (CardSuitPlayedBy = "S") Then
                If (CardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                    DataVariables.SouthOutOfTrump = "Y"
                End If
            ElseIf (CardSuitPlayedBy = "W") Then
                If (CardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                    DataVariables.WestOutOfTrump = "Y"
                End If
            ElseIf (CardSuitPlayedBy = "N") Then
                If (CardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                    DataVariables.NorthOutOfTrump = "Y"
                End If
            ElseIf (CardSuitPlayedBy = "E") Then
                If (CardSuitPlayed <> DataVariables.PlayTrumpSuit) Then
                    DataVariables.EastOutOfTrump = "Y"
                End If
            Else
            End If
        Else
        End If

        ' Lead-suit tallies. The counter for LeadCardSuitPlayed rises on every call, so it counts
        ' cards recorded while that suit is led rather than tricks: four cards recorded to one
        ' spade trick add 4 to PlaySpadesRoundsPlayed. HaveBeenBroken for the led suit is set to Y
        ' each time. An empty or unknown lead letter changes nothing.
        If (DataVariables.LeadCardSuitPlayed = "S") Then
            DataVariables.PlaySpadesRoundsPlayed = DataVariables.PlaySpadesRoundsPlayed + 1
            DataVariables.PlaySpadesHaveBeenBroken = "Y"
        ElseIf (DataVariables.LeadCardSuitPlayed = "H") Then
            DataVariables.PlayHeartsRoundsPlayed = DataVariables.PlayHeartsRoundsPlayed + 1
            DataVariables.PlayHeartsHaveBeenBroken = "Y"
        ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
            DataVariables.PlayClubsRoundsPlayed = DataVariables.PlayClubsRoundsPlayed + 1
            DataVariables.PlayClubsHaveBeenBroken = "Y"
        ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
            DataVariables.PlayDiamondsRoundsPlayed = DataVariables.PlayDiamondsRoundsPlayed + 1
            DataVariables.PlayDiamondsHaveBeenBroken = "Y"
        Else
        End If


        ' Per-declarer summary for South as WinningBidder; the W, N and E blocks below repeat it
        ' for their seats. Only South's own cards count. What remains is either a lead by South,
        ' recorded in DeclarerLead for the led suit, or a follow to another seat's lead. On a
        ' follow, a non-trump card off the led suit sets DeclarerHasDiscardedOn for the led suit
        ' and DeclarerDiscarded for the card's suit.
        If (DataVariables.WinningBidder <> "S") Then
        Else
            ' The empty branches act as filters. A card from any other seat, or a trump led by
            ' South, leaves this block with nothing recorded.
            If (CardSuitPlayedBy <> "S") Then
            ElseIf (DataVariables.PlayLead = "S") And (CardSuitPlayed = DataVariables.PlayTrumpSuit) Then
            Else
                ' No-trump lead. With PlayTrumpSuit N the trump filter above never fires, so every
                ' suit South leads is recorded. The suit is read from LeadCardSuitPlayed rather
                ' than from the card itself.
                If (DataVariables.PlayLead = "S") Then
                    If (DataVariables.PlayTrumpSuit = "N") Then
                        If (DataVariables.LeadCardSuitPlayed = "S") Then
                            DataVariables.DeclarerLeadSpades = "Y"
                        ElseIf (DataVariables.LeadCardSuitPlayed = "H") Then
                            DataVariables.DeclarerLeadHearts = "Y"
                        ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
                            DataVariables.DeclarerLeadClubs = "Y"
                        ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
                            DataVariables.DeclarerLeadDiamonds = "Y"
                        Else
                        End If
                    End If
                End If
                ' Suit-contract lead. The led suit is recorded unless it is trump, since each
                ' inner test excludes the trump letter. Example with hearts trump: a diamond lead
                ' sets DeclarerLeadDiamonds, while a heart lead was already filtered out above and
                ' would set nothing here either.
                If (DataVariables.PlayLead = "S") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (DataVariables.LeadCardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (DataVariables.LeadCardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (DataVariables.LeadCardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (DataVariables.LeadCardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            Else
                            End If
                        End If
                    End If
                End If
                ' Following as declarer in a suit contract. A card that is neither trump nor the
                ' led suit marks the led suit in DeclarerHasDiscardedOn; trumping a side-suit lead
                ' is excluded by the CardSuitPlayed test. Example with spades trump and clubs led:
                ' South plays a diamond, giving DeclarerHasDiscardedOnClubs = Y; South plays a
                ' spade, and nothing is set. No branch lists the trump suit as the lead, so a
                ' trump lead never sets these flags. With PlayTrumpSuit N none of these branches
                ' run.
                If (DataVariables.PlayLead <> "S") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If

                ' Sets DeclarerDiscarded for the suit of South's off-suit, non-trump card. Unlike
                ' the two-slot record near the top, there is no limit of two here and trump cards
                ' are excluded. Example: a third side-suit discard, say a heart while clubs are
                ' led with spades trump, still sets DeclarerDiscardedHearts = Y here even though
                ' both discard slots are already full.
                If (DataVariables.PlayLead <> "S") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If

                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Per-declarer summary for West, with the same filters as South's. For a no-trump lead the
        ' suit is read from LeadCardSuitPlayed, as in the South block. For suit contracts the lead
        ' is read from CardSuitPlayed itself, so the two agree only if LeadCardSuitPlayed already
        ' holds the suit of the card West is leading.
        If (DataVariables.WinningBidder <> "W") Then
        Else
            If (CardSuitPlayedBy <> "W") Then
            ElseIf (DataVariables.PlayLead = "W") And (CardSuitPlayed = DataVariables.PlayTrumpSuit) Then
            Else
                If (DataVariables.PlayLead = "W") Then
                    If (CardSuitPlayedBy = "W") Then
                        If (DataVariables.PlayTrumpSuit = "N") Then
                            If (DataVariables.LeadCardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (DataVariables.LeadCardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                End If
                ' West leading in a suit contract. Example with clubs trump: West leads a heart,
                ' giving DeclarerLeadHearts = Y. West leads a club, and the trump filter at the
                ' top of the West block has already skipped it.
                If (DataVariables.PlayLead = "W") Then
                    If (CardSuitPlayedBy = "W") Then
                        If (DataVariables.PlayTrumpSuit = "S") Then
                            If (CardSuitPlayed <> "S") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "H") Then
                            If (CardSuitPlayed <> "H") Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "C") Then
                            If (CardSuitPlayed <> "C") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "D") Then
                            If (CardSuitPlayed <> "D") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
                ' West following in a suit contract. Example with hearts trump and spades led by
                ' North: West plays a club, which sets DeclarerHasDiscardedOnSpades. If West plays
                ' a heart instead, it is trump and nothing is set. If West follows with a spade,
                ' the suits match and nothing is set.
                If (DataVariables.PlayLead <> "W") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If

                ' West's discard-suit flags, set for every non-trump off-suit card with no slot
                ' limit. Example with diamonds trump and hearts led: a spade from West gives
                ' DeclarerDiscardedSpades = Y.
                If (DataVariables.PlayLead <> "W") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Per-declarer summary for North. Here both the no-trump and the suit-contract lead flags
        ' are read from CardSuitPlayed, so North's lead is recorded from the card itself whatever
        ' LeadCardSuitPlayed holds at the time of the call.
        If (DataVariables.WinningBidder <> "N") Then
        Else
            If (CardSuitPlayedBy <> "N") Then
            ElseIf (DataVariables.PlayLead = "N") And (CardSuitPlayed = DataVariables.PlayTrumpSuit) Then
            Else
                ' Example in no-trump: North leads a diamond, giving DeclarerLeadDiamonds = Y.
                ' Every suit qualifies because no card equals the trump letter N.
                If (DataVariables.PlayLead = "N") Then
                    If (CardSuitPlayedBy = "N") Then
                        If (DataVariables.PlayTrumpSuit = "N") Then
                            If (CardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            ElseIf (CardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (CardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (CardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                End If
                ' North leading in a suit contract. The trump suit itself never reaches these
                ' tests, because the filter above already stops a trump led by North.
                If (DataVariables.PlayLead = "N") Then
                    If (CardSuitPlayedBy = "N") Then
                        If (DataVariables.PlayTrumpSuit = "S") Then
                            If (CardSuitPlayed <> "S") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "H") Then
                            If (CardSuitPlayed <> "H") Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "C") Then
                            If (CardSuitPlayed <> "C") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "D") Then
                            If (CardSuitPlayed <> "D") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
                ' North following in a suit contract. Example with spades trump and diamonds led
                ' by East: North plays a heart, giving DeclarerHasDiscardedOnDiamonds = Y.
                If (DataVariables.PlayLead <> "N") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If

                ' North's discard-suit flags. The first two tests appear in the opposite order
                ' from the other seats' blocks, but they are nested conditions, so the result is
                ' the same: the card must differ from the led suit and must not be trump.
                If (DataVariables.PlayLead <> "N") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                            If (CardSuitPlayed <> "S") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Per-declarer summary for East, mirroring North's. Lead flags come from CardSuitPlayed,
        ' and off-suit, non-trump follows set both the led-suit and card-suit discard flags.
        If (DataVariables.WinningBidder <> "E") Then
        Else
            If (CardSuitPlayedBy <> "E") Then
            ElseIf (DataVariables.PlayLead = "E") And (CardSuitPlayed = DataVariables.PlayTrumpSuit) Then
            Else
                ' East's no-trump lead. Example: East leads a spade, giving DeclarerLeadSpades =
                ' Y. These lead flags are only ever set to Y in this method.
                If (DataVariables.PlayLead = "E") Then
                    If (CardSuitPlayedBy = "E") Then
                        If (DataVariables.PlayTrumpSuit = "N") Then
                            If (CardSuitPlayed = "S") Then
                                DataVariables.DeclarerLeadSpades = "Y"
                            ElseIf (CardSuitPlayed = "H") Then
                                DataVariables.DeclarerLeadHearts = "Y"
                            ElseIf (CardSuitPlayed = "C") Then
                                DataVariables.DeclarerLeadClubs = "Y"
                            ElseIf (CardSuitPlayed = "D") Then
                                DataVariables.DeclarerLeadDiamonds = "Y"
                            Else
                            End If
                        End If
                    End If
                End If
                ' East leading in a suit contract. Example with diamonds trump: an East club lead
                ' sets DeclarerLeadClubs, while a diamond lead was filtered out above.
                If (DataVariables.PlayLead = "E") Then
                    If (CardSuitPlayedBy = "E") Then
                        If (DataVariables.PlayTrumpSuit = "S") Then
                            If (CardSuitPlayed <> "S") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "H") Then
                            If (CardSuitPlayed <> "H") Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "C") Then
                            If (CardSuitPlayed <> "C") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerLeadDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                        If (DataVariables.PlayTrumpSuit = "D") Then
                            If (CardSuitPlayed <> "D") Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerLeadHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerLeadClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerLeadSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
                ' East following in a suit contract. Example with clubs trump and hearts led by
                ' South: East plays a diamond, giving DeclarerHasDiscardedOnHearts = Y; an East
                ' club is trump and sets nothing.
                If (DataVariables.PlayLead <> "E") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "D") Then
                                    DataVariables.DeclarerHasDiscardedOnDiamonds = "Y"
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (DataVariables.LeadCardSuitPlayed = "H") Then
                                    DataVariables.DeclarerHasDiscardedOnHearts = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "C") Then
                                    DataVariables.DeclarerHasDiscardedOnClubs = "Y"
                                End If
                                If (DataVariables.LeadCardSuitPlayed = "S") Then
                                    DataVariables.DeclarerHasDiscardedOnSpades = "Y"
                                End If
                            End If
                        End If
                    End If
                End If

                ' East's discard-suit flags. Continuing the example, that diamond also sets
                ' DeclarerDiscardedDiamonds = Y.
                If (DataVariables.PlayLead <> "E") Then
                    If (DataVariables.PlayTrumpSuit = "S") Then
                        If (CardSuitPlayed <> "S") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "H") Then
                        If (CardSuitPlayed <> "H") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "C") Then
                        If (CardSuitPlayed <> "C") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                ElseIf (CardSuitPlayed = "D") Then
                                    DataVariables.DeclarerDiscardedDiamonds = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                    If (DataVariables.PlayTrumpSuit = "D") Then
                        If (CardSuitPlayed <> "D") Then
                            If (DataVariables.LeadCardSuitPlayed <> CardSuitPlayed) Then
                                If (CardSuitPlayed = "H") Then
                                    DataVariables.DeclarerDiscardedHearts = "Y"
                                ElseIf (CardSuitPlayed = "C") Then
                                    DataVariables.DeclarerDiscardedClubs = "Y"
                                ElseIf (CardSuitPlayed = "S") Then
                                    DataVariables.DeclarerDiscardedSpades = "Y"
                                Else
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Declarer-side extremes, recomputed only for the suit of the card just played and only
        ' when WinningBidder is not S. The Declarer status arrays received the same P mark as the
        ' Play arrays above, whichever seat played the card. The final Else handles spades and any
        ' other suit letter. Unlike the Play scans, each second scan continues from where the
        ' first stopped, and -1, not 0, means no second card.
        If (DataVariables.WinningBidder <> "S") Then
            If (CardSuitPlayed = "H") Then
                ' Ace still unplayed. Highest and lowest are both set to 1, and the second-highest
                ' and second-lowest fields are not touched on this call.
                If (DataVariables.DeclarerHeartsStatus(0) <> "P") Then
                    DataVariables.DeclarerHighestRemainingHeartValue = 1
                    DataVariables.DeclarerLowestRemainingHeartValue = 1
                Else
                    ' Forward scan to the first unplayed slot. If all 13 slots are P, the loop
                    ' ends with intReset at 13 and DeclarerHighestRemainingHeartValue keeps its
                    ' old value.
                    intReset = 0
                    Do While intReset <= 12
                        If (DataVariables.DeclarerHeartsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerHighestRemainingHeartValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset + 1
                    Loop
                    ' Step past the highest slot and continue scanning for the next unplayed one.
                    ' Example: slots 0 and 1 played, 2 unplayed, 3 played, 4 unplayed gives
                    ' highest = 3 and second highest = 5, the ten. If the highest was slot 12,
                    ' intReset becomes 13 and the result is -1 at once. If every slot was played,
                    ' intReset becomes 14, which also gives -1.
                    intReset = intReset + 1
                    If (intReset > 12) Then
                        DataVariables.DeclarerSecondHighestRemainingHeartValue = -1
                    Else
                        Do While intReset <= 12
                            If (DataVariables.DeclarerHeartsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondHighestRemainingHeartValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset + 1
                            If (intReset > 12) Then
                                DataVariables.DeclarerSecondHighestRemainingHeartValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                    ' Backward scan for the lowest unplayed heart, then a second backward scan
                    ' from the slot below it. Example: with only slots 7 and 10 unplayed, lowest =
                    ' 11 and second lowest = 8. If no heart is unplayed, intReset ends at -1,
                    ' drops to -2, and the second lowest becomes -1.
                    intReset = 12
                    Do While intReset >= 0
                        If (DataVariables.DeclarerHeartsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerLowestRemainingHeartValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset - 1
                    Loop
                    ' Stepping below the lowest slot is what keeps the second scan from finding
                    ' the same card again. The extra bounds check inside the loop writes -1 and
                    ' exits when the scan runs past slot 0.
                    intReset = intReset - 1
                    If (intReset < 0) Then
                        DataVariables.DeclarerSecondLowestRemainingHeartValue = -1
                    Else
                        Do While intReset >= 0
                            If (DataVariables.DeclarerHeartsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondLowestRemainingHeartValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset - 1
                            If (intReset < 0) Then
                                DataVariables.DeclarerSecondLowestRemainingHeartValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            ElseIf (CardSuitPlayed = "C") Then
                ' Clubs, same procedure. Example: the declarer arrays show the ace and queen of
                ' clubs played (slots 0 and 2). The highest is 2 (king), the second highest 4
                ' (jack), the lowest 13 (two) and the second lowest 12 (three).
                If (DataVariables.DeclarerClubsStatus(0) <> "P") Then
                    DataVariables.DeclarerHighestRemainingClubValue = 1
                    DataVariables.DeclarerLowestRemainingClubValue = 1
                Else
                    intReset = 0
                    Do While intReset <= 12
                        If (DataVariables.DeclarerClubsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerHighestRemainingClubValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset + 1
                    Loop
                    ' Skip the slot just found. When the king sits in slot 1 as the highest,
                    ' scanning resumes at slot 2.
                    intReset = intReset + 1
                    If (intReset > 12) Then
                        DataVariables.DeclarerSecondHighestRemainingClubValue = -1
                    Else
                        Do While intReset <= 12
                            If (DataVariables.DeclarerClubsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondHighestRemainingClubValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset + 1
                            If (intReset > 12) Then
                                DataVariables.DeclarerSecondHighestRemainingClubValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                    intReset = 12
                    Do While intReset >= 0
                        If (DataVariables.DeclarerClubsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerLowestRemainingClubValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset - 1
                    Loop
                    ' If the lowest club was found at slot 0, this step makes intReset -1 and the
                    ' second lowest is -1 without a scan. That can only happen in this branch when
                    ' slot 0 is the sole unplayed slot, which the ace branch above otherwise
                    ' handles.
                    intReset = intReset - 1
                    If (intReset < 0) Then
                        DataVariables.DeclarerSecondLowestRemainingClubValue = -1
                    Else
                        Do While intReset >= 0
                            If (DataVariables.DeclarerClubsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondLowestRemainingClubValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset - 1
                            If (intReset < 0) Then
                                DataVariables.DeclarerSecondLowestRemainingClubValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            ElseIf (CardSuitPlayed = "D") Then
                ' Diamonds, same procedure. A diamond played by any seat refreshes these four
                ' declarer diamond fields, provided South is not WinningBidder.
                If (DataVariables.DeclarerDiamondsStatus(0) <> "P") Then
                    DataVariables.DeclarerHighestRemainingDiamondValue = 1
                    DataVariables.DeclarerLowestRemainingDiamondValue = 1
                Else
                    intReset = 0
                    Do While intReset <= 12
                        If (DataVariables.DeclarerDiamondsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerHighestRemainingDiamondValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset + 1
                    Loop
                    ' For diamonds as well, a highest found at the last slot leaves no room for a
                    ' second card, and -1 is written.
                    intReset = intReset + 1
                    If (intReset > 12) Then
                        DataVariables.DeclarerSecondHighestRemainingDiamondValue = -1
                    Else
                        Do While intReset <= 12
                            If (DataVariables.DeclarerDiamondsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondHighestRemainingDiamondValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset + 1
                            If (intReset > 12) Then
                                DataVariables.DeclarerSecondHighestRemainingDiamondValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                    intReset = 12
                    Do While intReset >= 0
                        If (DataVariables.DeclarerDiamondsStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerLowestRemainingDiamondValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset - 1
                    Loop
                    ' Second lowest diamond, or -1 when nothing unplayed lies below the lowest
                    ' slot's neighbour.
                    intReset = intReset - 1
                    If (intReset < 0) Then
                        DataVariables.DeclarerSecondLowestRemainingDiamondValue = -1
                    Else
                        Do While intReset >= 0
                            If (DataVariables.DeclarerDiamondsStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondLowestRemainingDiamondValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset - 1
                            If (intReset < 0) Then
                                DataVariables.DeclarerSecondLowestRemainingDiamondValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            Else
                ' Else branch: spades, and any suit letter other than H, C or D. Example with
                ' every spade played except the ace: slot 0 is not P, so the highest and lowest
                ' become 1 and the second values keep their previous contents.
                If (DataVariables.DeclarerSpadesStatus(0) <> "P") Then
                    DataVariables.DeclarerHighestRemainingSpadeValue = 1
                    DataVariables.DeclarerLowestRemainingSpadeValue = 1
                Else
                    intReset = 0
                    Do While intReset <= 12
                        If (DataVariables.DeclarerSpadesStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerHighestRemainingSpadeValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset + 1
                    Loop
                    ' Second highest spade: resume one slot past the highest, or write -1 when
                    ' that passes slot 12.
                    intReset = intReset + 1
                    If (intReset > 12) Then
                        DataVariables.DeclarerSecondHighestRemainingSpadeValue = -1
                    Else
                        Do While intReset <= 12
                            If (DataVariables.DeclarerSpadesStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondHighestRemainingSpadeValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset + 1
                            If (intReset > 12) Then
                                DataVariables.DeclarerSecondHighestRemainingSpadeValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                    intReset = 12
                    Do While intReset >= 0
                        If (DataVariables.DeclarerSpadesStatus(intReset) = "P") Then
                        Else
                            DataVariables.DeclarerLowestRemainingSpadeValue = intReset + 1
                            Exit Do
                        End If
                        intReset = intReset - 1
                    Loop
                    ' Second lowest spade: resume one slot below the lowest, or write -1 when that
                    ' passes slot 0.
                    intReset = intReset - 1
                    If (intReset < 0) Then
                        DataVariables.DeclarerSecondLowestRemainingSpadeValue = -1
                    Else
                        Do While intReset >= 0
                            If (DataVariables.DeclarerSpadesStatus(intReset) = "P") Then
                            Else
                                DataVariables.DeclarerSecondLowestRemainingSpadeValue = intReset + 1
                                Exit Do
                            End If
                            intReset = intReset - 1
                            If (intReset < 0) Then
                                DataVariables.DeclarerSecondLowestRemainingSpadeValue = -1
                                Exit Do
                            End If
                        Loop
                    End If
                End If
            End If
        End If

        ' Void flags, placed last because each flag is followed by Exit Sub. After a lead by
        ' South, a different seat that plays off the led suit is marked out of that suit; a trump
        ' played to a side-suit lead counts too, since only suits are compared. Example: South
        ' leads hearts and North plays a club, giving NorthOutOfHearts = Y. The leader's own seat
        ' is never checked in its block. Any step added after these blocks would be skipped
        ' whenever a flag is set.
        If (DataVariables.PlayLead = "S") Then

            If (DataVariables.LeadCardSuitPlayed = "S") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.WestOutOfSpades = "Y"
                        ' At most one flag can match a call, because PlayLead, LeadCardSuitPlayed
                        ' and CardSuitPlayedBy each hold a single value. Exit Sub therefore only
                        ' ends a search that could not match again.
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.NorthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.EastOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
            End If
            ' South led hearts. West, North and East are each checked. A seat that follows with a
            ' heart passes through untouched and the method simply ends.
            If (DataVariables.LeadCardSuitPlayed = "H") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.WestOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.NorthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.EastOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "C") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.WestOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.NorthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.EastOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "D") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.WestOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.NorthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.EastOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Lead by West. South, North and East are checked in turn. Example: West leads diamonds
        ' and South plays a spade, giving SouthOutOfDiamonds = Y and an immediate exit.
        If (DataVariables.PlayLead = "W") Then

            ' West led spades. The OutOfSpades flag is only ever set to Y here and never cleared
            ' in this method.
            If (DataVariables.LeadCardSuitPlayed = "S") Then
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.SouthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.NorthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.EastOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "H") Then
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.SouthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.NorthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.EastOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "C") Then
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.SouthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.NorthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.EastOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "D") Then
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.SouthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.NorthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.EastOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Lead by North. West, South and East are checked. Example: North leads clubs and East
        ' plays a diamond, giving EastOutOfClubs = Y.
        If (DataVariables.PlayLead = "N") Then

            If (DataVariables.LeadCardSuitPlayed = "S") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.WestOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.SouthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.EastOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "H") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.WestOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.SouthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.EastOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "C") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.WestOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.SouthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.EastOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "D") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.WestOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.SouthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "E") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.EastOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' Lead by East, the final block. West, North and South are checked. If PlayLead holds none
        ' of the four seat letters, no void flag is set and the method ends without an Exit Sub.
        If (DataVariables.PlayLead = "E") Then

            If (DataVariables.LeadCardSuitPlayed = "S") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.WestOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.NorthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "S") Then
                        DataVariables.SouthOutOfSpades = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "H") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.WestOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.NorthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "H") Then
                        DataVariables.SouthOutOfHearts = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "C") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.WestOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.NorthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "C") Then
                        DataVariables.SouthOutOfClubs = "Y"
                        Exit Sub
                    End If
                End If
            End If
            If (DataVariables.LeadCardSuitPlayed = "D") Then
                If (CardSuitPlayedBy = "W") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.WestOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "N") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.NorthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
                If (CardSuitPlayedBy = "S") Then
                    If (CardSuitPlayed <> "D") Then
                        DataVariables.SouthOutOfDiamonds = "Y"
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub
End Module
