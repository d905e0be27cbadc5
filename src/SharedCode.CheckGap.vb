' Compares one card against another card of the same suit and leaves three results: the shared
' TheirCardBetter flag, the shared GapCount, and the ByRef Ans. Which card ranks higher depends on
' the shared PlayHandDirection. Under "D" higher numbers win, with 1 above 13; under "U" lower
' numbers win. GapCount is built by walking the suit's status array (PlaySpadesStatus,
' PlayHeartsStatus, PlayClubsStatus or PlayDiamondsStatus) and adding one for each slot not marked
' "P". A hand equal to WinningBidder is handed to CheckDeclarerGapCount instead, and a TheirCard
' of -1 returns a fixed gap of 1 with Ans "Y".
Partial Module SharedCode

    Public Sub CheckGap(ByRef Hand As String, ByRef Suit As String, ByRef MyCard As Integer, _
                               ByRef TheirCard As Integer, ByRef Ans As String)
        ' Scan cursor over status-array slots; it starts next to one card and moves toward the
        ' other card, or toward 13 or 12.
        Dim HiCard As Integer
        ' The card one end of each scan is measured from; the D downward loops stop when HiCard
        ' reaches it, and the U scan starts on it.
        Dim HiPnl As Integer
        ' The other card: D scans start one slot above it, and the U scan stops just below it.
        Dim LoTheirCard As Integer
        ' Copy of LoTheirCard that serves only as the U loop's stop bound.
        Dim LoMyCard As Integer
        ' This shortcut runs before any comparison, so TheirCardBetter keeps whatever an earlier
        ' call left in it.
        If TheirCard = -1 Then
            Ans = "Y"
            GapCount = 1
            Exit Sub
        End If

        ' The delegated call's results stand as they are; none of the comparison or counting below
        ' runs.
        If Hand = WinningBidder Then
            CheckDeclarerGapCount(Hand, Suit, MyCard, TheirCard, Ans)
            Exit Sub
        End If

        ' Starts by assuming their card ranks higher; branches clear it to "" when mine wins. Ans
        ' is never reset, so on paths that never assign it the caller gets back the value it
        ' passed in.
        TheirCardBetter = "Y"

        ' GapCount is shared between calls, so it is zeroed here; every scan below only adds to
        ' it.
        GapCount = 0

        ' Under "D" the 1 ranks above 13, so these pairs are settled before the numeric compare.
        ' My 1 against 13 is adjacent: gap 1, and mine wins. Their 1 beats any card of mine,
        ' including a 1, and ends with Ans "" and GapCount 0, which AllDone raises to 1.
        If PlayHandDirection = "D" Then
            If MyCard = 1 Then
                If TheirCard = 13 Then
                    Ans = "Y"
                    GapCount = 1
                    TheirCardBetter = ""
                    GoTo AllDone
                End If
            End If
            If TheirCard = 1 Then
                If MyCard = 13 Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    GoTo AllDone
                End If

                If MyCard <> 13 Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    GoTo AllDone
                End If

            End If
        End If

        ' Under "U", 1 against 2 is adjacent, giving gap 1 with mine better. Their 1 against my 2
        ' ends with Ans "" and, through AllDone, a gap of 1.
        If PlayHandDirection = "U" Then

            If MyCard = 1 Then
                If TheirCard = 2 Then
                    GapCount = 1
                    Ans = "Y"
                    TheirCardBetter = ""
                    GoTo AllDone
                End If
            End If
            If TheirCard = 1 Then
                If MyCard = 2 Then
                    Ans = ""
                    TheirCardBetter = "Y"
                    GoTo AllDone
                End If
            End If

        End If

        ' Under "D", HiPnl gets the better card and LoTheirCard the worse one. Under "U", HiPnl
        ' gets the lower number and LoTheirCard the higher, whichever card wins.
        If MyCard < TheirCard Then
            If PlayHandDirection = "D" Then
                ' My 1 outranks every other card under "D". GapCount is seeded with 2 before the
                ' downward scan at FillSpades and its copies adds to it.
                If MyCard = 1 Then
                    TheirCardBetter = ""
                    Ans = "Y"
                    If TheirCard <> 13 Then
                        GapCount = 2
                    End If
                    HiPnl = MyCard
                    LoTheirCard = TheirCard
                Else
                    ' Any other lower number loses under "D", so the roles swap and Ans is left
                    ' untouched.
                    TheirCardBetter = "Y"
                    HiPnl = TheirCard
                    LoTheirCard = MyCard
                End If
            ElseIf PlayHandDirection = "U" Then
                ' Under "U" the lower number wins outright.
                Ans = "Y"
                TheirCardBetter = ""
                HiPnl = MyCard
                LoTheirCard = TheirCard
            End If
        Else
            ' Equal numbers land in this branch too. Under "D" they count as mine winning, and
            ' under "U" as theirs.
            If PlayHandDirection = "D" Then
                If TheirCard = 1 Then
                    TheirCardBetter = "Y"
                    HiPnl = TheirCard
                    LoTheirCard = MyCard
                    GoTo GoOn1
                Else
                    Ans = "Y"
                    TheirCardBetter = ""
                    HiPnl = MyCard
                    LoTheirCard = TheirCard
                    GoTo GoOn1
                End If
            ElseIf PlayHandDirection = "U" Then
                TheirCardBetter = "Y"
                HiPnl = TheirCard
                LoTheirCard = MyCard
            Else

            End If
        End If

GoOn1:

        ' "U" has no wraparound, so it skips every suit-specific D branch and uses the single scan
        ' at GoOn5.
        If PlayHandDirection = "U" Then
            GoTo GoOn5
        End If
        ' The D scan begins one rank above the worse card. For 9 against 5, HiCard starts at 6.
        HiCard = LoTheirCard + 1

        ' Each suit repeats the same pattern against its own status array. Under "D", a suit other
        ' than S, H, C or D falls through to AllDone with a count of 0, raised to 1.
        If Suit <> "S" Then
            GoTo GoOn2
        End If

        ' A worse card of 12 only checks slot 0. For 12 against 13 the result is 1 whether slot 0
        ' is marked or not, because an unmarked slot adds one and a marked one leaves 0, which
        ' AllDone raises to 1.
        If HiCard = 13 And HiPnl <> 1 Then
            If PlaySpadesStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo AllDone
        End If

FillSpades:

        ' My card is the 1, so the walk runs down from slot 13 and stops before TheirCard's own
        ' slot. For 1 against 10 it checks 13, 12 and 11; with none marked, GapCount goes from the
        ' seed of 2 to 5. The seed keeps the GapCount > 1 test true.
        If MyCard = 1 Then
            HiCard = 13
            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"

                Exit Sub
            End If

FillSpades1:

            If PlaySpadesStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = TheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillSpades1
        End If

        If TheirCard = 1 Then
            HiCard = 13

            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If

FillSpades1A:

            If PlaySpadesStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = MyCard Then
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If

            GoTo FillSpades1A

        End If

        If HiCard = 1 Then
            HiCard = 13

FillSpades2:

            If PlaySpadesStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = HiPnl Then
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = HiPnl Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillSpades2

        End If


        If HiPnl = 1 Then
            HiCard = 13

            If LoTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

FillSpadesD1:

            If PlaySpadesStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = LoTheirCard Then
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = LoTheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillSpadesD1

        End If

        ' General D scan: check the current slot, then step up. Returning to FillSpades re-tests
        ' the special cases, which no longer match, so the effect is a loop up to slot 12. For 9
        ' against 5 it checks slots 6 through 12 and then slot 0. The upper bound is 12, not
        ' HiPnl.
        If PlaySpadesStatus(HiCard) = "P" Then

        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < 13 Then GoTo FillSpades


        ' Slot 0 is checked once, after the rank slots, and adds one if it is not marked.
        If PlaySpadesStatus(0) <> "P" Then
            GapCount = GapCount + 1
        End If

        GoTo AllDone

GoOn2:

        ' Hearts follow the spade layout against PlayHeartsStatus. Here the worse-card-12 test
        ' comes after the special cases, and FillHeartsE1 loops on itself without re-testing them.
        If Suit <> "H" Then
            GoTo GoOn3
        End If

        ' This is the same downward count from 13 as for spades, stopping just above TheirCard.
        If MyCard = 1 Then
            HiCard = 13

            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"

                Exit Sub
            End If
FillHearts1:
            If PlayHeartsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = TheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillHearts1
        End If

        If TheirCard = 1 Then
            HiCard = 13

            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If
FillHearts1A:
            If PlayHeartsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = MyCard Then
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If

            GoTo FillHearts1A
        End If

        If HiCard = 1 Then

            HiCard = 13

FillHearts2:

            If PlayHeartsStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = HiPnl Then
                    If GapCount > 1 Then Ans = "Y"
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = HiPnl Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillHearts2
        End If


        If HiPnl = 1 Then
            HiCard = 13

            If LoTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

FillHeartsD1:

            If PlayHeartsStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = LoTheirCard Then
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = LoTheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillHeartsD1

        End If

        ' A worse card of 12 leaves only slot 0 to check.
        If HiCard = 13 Then
            If PlayHeartsStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo AllDone
        End If

FillHeartsE1:

        ' Upward scan through slot 12, then slot 0, counting each slot not marked "P".
        If PlayHeartsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < 13 Then GoTo FillHeartsE1
        If PlayHeartsStatus(0) <> "P" Then
            GapCount = GapCount + 1
        End If

        GoTo AllDone


GoOn3:

        ' Clubs use the same layout as hearts but have no HiCard = 1 case.
        If Suit <> "C" Then
            GoTo GoOn4
        End If

        If MyCard = 1 Then
            HiCard = 13

            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"

                Exit Sub
            End If

FillClubs1:

            If PlayClubsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = TheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillClubs1
        End If


        If TheirCard = 1 Then
            HiCard = 13

            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If
FillClubs1A:
            If PlayClubsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = MyCard Then
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If

            GoTo FillClubs1A

        End If


        If HiPnl = 1 Then
            HiCard = 13

            If LoTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

FillClubsD1:

            If PlayClubsStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = LoTheirCard Then
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = LoTheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillClubsD1

        End If

        If HiCard = 13 Then
            If PlayClubsStatus(0) <> "P" Then
                GapCount = GapCount + 1
            End If
            GoTo AllDone
        End If

FillClubs2:

        ' Same upward count through 12 as the other suits, against PlayClubsStatus.
        If PlayClubsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < 13 Then GoTo FillClubs2
        If PlayClubsStatus(0) <> "P" Then
            GapCount = GapCount + 1
        End If

        GoTo AllDone

GoOn4:

        ' Diamonds are the last D suit; any other suit value leaves the count at 0, which becomes
        ' 1.
        If Suit <> "D" Then GoTo AllDone
        If MyCard = 1 Then
            HiCard = 13

            If TheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

FillDiamonds:

            If PlayDiamondsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = TheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillDiamonds


        End If


        If TheirCard = 1 Then
            HiCard = 13

            If MyCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If
FillDiamonds1A:
            If PlayDiamondsStatus(HiCard) <> "P" Then
                GapCount = GapCount + 1
            End If

            HiCard = HiCard - 1

            If HiCard = MyCard Then
                If GapCount > 1 Then Ans = ""
                Exit Sub
            End If

            GoTo FillDiamonds1A

        End If

        If HiCard = 1 Then

            HiCard = 13

FillDiamonds2:

            If PlayDiamondsStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = HiPnl Then
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = HiPnl Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillDiamonds2
        End If

        If HiPnl = 1 Then
            HiCard = 13

            If LoTheirCard = 13 Then
                GapCount = GapCount + 1
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

FillDiamondsD1:

            If PlayDiamondsStatus(HiCard) = "P" Then
                HiCard = HiCard - 1
                If HiCard = LoTheirCard Then
                    Exit Sub
                End If
            End If
            GapCount = GapCount + 1
            HiCard = HiCard - 1

            If HiCard = LoTheirCard Then
                If GapCount > 1 Then Ans = "Y"
                Exit Sub
            End If

            GoTo FillDiamondsD1

        End If

        ' Ans is decided from GapCount before slot 0 adds to it, so the slot-0 increment cannot
        ' change Ans on this path.
        If HiCard = 13 Then
            If PlayDiamondsStatus(0) <> "P" Then
                If GapCount > 1 Then Ans = "Y"
                GapCount = GapCount + 1
            End If
            GoTo AllDone
        End If

FillDiamonds3:

        ' Upward count through 12 and then slot 0, against PlayDiamondsStatus.
        If PlayDiamondsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If

        HiCard = HiCard + 1

        If HiCard < 13 Then GoTo FillDiamonds3
        If PlayDiamondsStatus(0) <> "P" Then
            GapCount = GapCount + 1
        End If

        GoTo AllDone


' Under "U", the cards are adjacent when one is one below the other, for example 5 against 6.
' Ans keeps what the branch above left in it, and the gap ends at 1.
GoOn5:

        If HiPnl + 1 <> LoTheirCard Then
        Else
            GoTo AllDone
        End If

        ' The "U" scan starts at the lower number itself and stops below the higher. For 3
        ' against 7 it checks slots 3 to 6, and 7 against 3 checks the same slots.
        HiCard = HiPnl
        LoMyCard = LoTheirCard

        ' Under "U", any suit other than S, H or C is scanned against the diamond array at GoOn8.
        ' Under "D", such a suit skips counting entirely.
        If Suit <> "S" Then
            GoTo GoOn6
        End If

FillSpadesE1:

        ' Counts each slot not marked "P", starting on the lower card's own slot. For 3 against 7
        ' with only slot 5 marked, slots 3, 4 and 6 count, giving 3.
        If PlaySpadesStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < LoMyCard Then GoTo FillSpadesE1

        GoTo AllDone

GoOn6:

        If Suit <> "H" Then
            GoTo GoOn7
        End If

FillHeartE1:

        If PlayHeartsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < LoMyCard Then GoTo FillHeartE1

        GoTo AllDone

GoOn7:

        If Suit <> "C" Then
            GoTo GoOn8
        End If

FillclubsE1:

        If PlayClubsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < LoMyCard Then GoTo FillclubsE1

        GoTo AllDone

GoOn8:

FillDiamondsE1:

        ' This is also the default for any unrecognised suit under "U".
        If PlayDiamondsStatus(HiCard) = "P" Then
        Else
            GapCount = GapCount + 1
        End If
        HiCard = HiCard + 1

        If HiCard < LoMyCard Then GoTo FillDiamondsE1

AllDone:
        ' Sets a floor of 1, so adjacent cards and scans that find every slot marked both report a
        ' gap of 1. Paths that leave through Exit Sub skip this line and keep their own counts.
        If GapCount = 0 Then GapCount = 1
    End Sub

End Module
