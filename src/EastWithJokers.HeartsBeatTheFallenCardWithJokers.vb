' Chooses and plays East's heart in the current trick when jokers are in the deck, comparing
' values from SortedEastHandValue with WinningCardValue over the index range EastHeartStartAt to
' EastHeartEndAt. Outside direction U, a forward scan records the first and the last heart that
' beat the winning value, after presets for a held joker or ace when hearts are trump. A chain of
' rules at label 50 then picks one card and jumps to the shared play block at label 60. Direction
' U instead scans downward for a heart not above the winning value, falling back to the top
' unplayed heart. A play made here marks the card "P", updates joker flags, counts and the East
' card image, and ends at label 90, which resets the heart range and records East's result.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module EastWithJokers
    ''' <summary>
    ''' Relies on EastHeartStartAt..EastHeartEndAt holding East's hearts in sorted order, on
    ''' EastHandDiscard marking played cards with "P", and on value 0 being a joker whose kind is
    ''' given by SortedEastHandJokerValue (1 big, 2 small).
    ''' </summary>
    Public Sub EastHeartsBeatTheFallenCardWithJokers()
        Dim LowHeart, HighHeart As Integer
        Dim CardFound, CardFoundAt As String
        Dim Counter As Integer
        Dim LowestCard As Integer
        Dim PlayWhichEastCard As Integer
        Dim HighestEastHeart As Integer
        Dim BeatTheFallenCard As String
        BeatTheFallenCard = ""
        CardFoundAt = ""
        CardFound = ""
        ' -1 in HighestEastHeart and LowestCard means no candidate has been recorded yet; the
        ' selection rules at label 50 test for it.
        HighestEastHeart = -1
        LowestCard = -1
        ' Direction U skips the beat-or-duck search and goes to the scan at label 110.
        If PlayHandDirection <> "U" Then
            If PlayTrumpSuit <> "H" Then
                ' With another suit trump and the trick already trumped, the search is skipped and
                ' label 70 plays the lowest heart.
                If WasTrumped = "Y" Then GoTo 70
            End If
            PlayWhichEastCard = EastHeartStartAt
            If PlayTrumpSuit = "H" Then
                ' The card at EastHeartStartAt is taken as the big joker without checking its
                ' value. If the next heart has value 1 and is unplayed, it is chosen instead, and
                ' GoTo 30 resumes the scan after whichever card was picked.
                If EastBigJoker = "Y" Then
                    CardFound = "Y"
                    CardFoundAt = CStr(PlayWhichEastCard)
                    LowestCard = PlayWhichEastCard
                    If PlayWhichEastCard + 1 <= EastHeartEndAt AndAlso SortedEastHandValue(PlayWhichEastCard + 1) = 1 And EastHandDiscard(PlayWhichEastCard + 1) <> "P" Then
                        CardFoundAt = CStr(PlayWhichEastCard + 1)
                        LowestCard = PlayWhichEastCard + 1
                        PlayWhichEastCard = PlayWhichEastCard + 1
                    End If
                    GoTo 30
                End If
                If EastSmallJoker = "Y" Then
                    ' If the first heart slot is already played (for example the big joker went
                    ' earlier), the small joker is taken from the next slot.
                    If EastHandDiscard(PlayWhichEastCard) = "P" Then PlayWhichEastCard = PlayWhichEastCard + 1
                    CardFound = "Y"
                    CardFoundAt = CStr(PlayWhichEastCard)
                    LowestCard = PlayWhichEastCard
                    If PlayWhichEastCard + 1 <= EastHeartEndAt AndAlso SortedEastHandValue(PlayWhichEastCard + 1) = 1 And EastHandDiscard(PlayWhichEastCard + 1) <> "P" Then
                        CardFoundAt = CStr(PlayWhichEastCard + 1)
                        LowestCard = PlayWhichEastCard + 1
                        PlayWhichEastCard = PlayWhichEastCard + 1
                    End If
                    GoTo 30
                End If
            End If
            If PlayTrumpSuit = "H" Then
                If EastHeartsAce = "Y" Then
                    ' A winning value of 0 is a joker; then no search is made and label 70 plays
                    ' the lowest heart.
                    If WinningCardValue <> 0 Then
                        ' Steps past up to two value-0 cards at the front while the following slot
                        ' is unplayed, so the preset lands on the first non-joker. If stepping
                        ' would pass EastHeartEndAt, the normal scan at label 10 checks the
                        ' current slot instead.
                        If SortedEastHandValue(PlayWhichEastCard) = 0 And EastHandDiscard(PlayWhichEastCard + 1) <> "P" Then
                            If PlayWhichEastCard + 1 > EastHeartEndAt Then GoTo 10
                            PlayWhichEastCard = PlayWhichEastCard + 1
                        End If
                        If SortedEastHandValue(PlayWhichEastCard) = 0 And EastHandDiscard(PlayWhichEastCard + 1) <> "P" Then
                            If PlayWhichEastCard + 1 > EastHeartEndAt Then GoTo 10
                            PlayWhichEastCard = PlayWhichEastCard + 1
                        End If
                        CardFound = "Y"
                        CardFoundAt = CStr(PlayWhichEastCard)
                        LowestCard = PlayWhichEastCard
                        GoTo 30
                    End If
                    GoTo 70
                End If
            End If

10:         If EastHandDiscard(PlayWhichEastCard) = "P" Then GoTo 30
            ' A heart beats when its value is above WinningCardValue, or when it is 0 or 1 and the
            ' winning value is above 1. Example: winning 9, a value-1 heart beats, and so does a
            ' 12.
            If SortedEastHandValue(PlayWhichEastCard) > WinningCardValue Or (SortedEastHandValue(PlayWhichEastCard) < 2 And WinningCardValue > 1) Then
                If LowestCard = -1 Then
                    LowestCard = PlayWhichEastCard
                    LowHeart = SortedEastHandValue(PlayWhichEastCard)
                End If
                HighestEastHeart = PlayWhichEastCard
                HighHeart = SortedEastHandValue(PlayWhichEastCard)
                If HighHeart > WinningCardValue Then
                    ' Scanning stops at the first heart whose value is strictly above a winning
                    ' value over 1. With winning 1 or 0, scanning runs to the end, so
                    ' HighestEastHeart ends on the last beating heart.
                    If WinningCardValue > 1 Then GoTo 50
                End If
                GoTo 30
            End If
            If SortedEastHandValue(PlayWhichEastCard) > WinningCardValue Then
                If HighestEastHeart <= LowestCard Then
                    PlayWhichEastCard = LowestCard
                Else
                    PlayWhichEastCard = HighestEastHeart
                End If
            Else
                GoTo 30
            End If

60:         If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                    If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                    ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                    End If
                End If
            End If
            ' Marking "P" before the counts drop keeps later scans in this and other routines from
            ' choosing the same card again.
            EastHandDiscard(PlayWhichEastCard) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(PlayWhichEastCard)
            EastCardValuePlayed = SortedEastHandValue(PlayWhichEastCard)
            Counter = SortedEastHandValue(PlayWhichEastCard)
            RecordPlayedCardWithJokers("E", SortedEastHandSuit(PlayWhichEastCard), SortedEastHandValue(PlayWhichEastCard))
            frmJ.EastCard.Image = SortedEastHand(PlayWhichEastCard)
            EastTotalHeartCount = EastTotalHeartCount - 1
            PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
            If (PlayTrumpSuit = "H") Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
            End If
            GoTo 90

30:         PlayWhichEastCard = PlayWhichEastCard + 1
            If EastHeartEndAt >= PlayWhichEastCard Then GoTo 10

50:         If HighestEastHeart = -1 Then
                If LowestCard <> -1 Then
                    PlayWhichEastCard = LowestCard
                    GoTo 60
                End If
            End If

            ' When PlayLead is "S", the last beating heart found is played.
            If HighestEastHeart <> -1 And PlayLead = "S" Then
                PlayWhichEastCard = HighestEastHeart
                GoTo 60
            End If

            ' Example: winning 9; index 3 value 1 gives LowestCard 3 and LowHeart 1, then index 5
            ' value 12 gives HighestEastHeart 5 and HighHeart 12 and stops the scan. Since 3 <= 5
            ' and 1 < 12, index 3 is played. LowHeart of 0 (never set, or a joker) skips this
            ' rule.
            If LowestCard <= HighestEastHeart And LowHeart < HighHeart And (LowHeart <> -1 And LowHeart <> 0) Then
                PlayWhichEastCard = LowestCard
                If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                    If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                        If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo 60

                        ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo 60

                        End If

                    End If

                End If

                GoTo 60

            End If

            If LowestCard > -1 Then
                ' A joker recorded as the lowest candidate is played when the winning value is 1.
                If SortedEastHandValue(LowestCard) = 0 And WinningCardValue = 1 Then
                    PlayWhichEastCard = LowestCard
                    If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                        If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                            If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                                BigJokerPlayed = "Y"
                                EastPlayedBigJoker = "Y"
                                EastBigJoker = ""
                                GoTo 60

                            ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                                SmallJokerPlayed = "Y"
                                EastPlayedSmallJoker = "Y"
                                EastSmallJoker = ""
                                GoTo 60

                            End If

                        End If

                    End If

                    GoTo 60

                End If

            End If

            ' Otherwise the last beating heart recorded is played.
            If HighestEastHeart >= 0 Then
                PlayWhichEastCard = HighestEastHeart
                If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                    If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                        If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo 60

                        ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo 60

                        End If

                    End If

                End If

                GoTo 60

            End If

            ' Only a lowest candidate exists, so it is played.
            If LowestCard >= 0 Then
                PlayWhichEastCard = LowestCard
                If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                    If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                        If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo 60

                        ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo 60

                        End If

                    End If

                End If

                GoTo 60

            End If

            ' CardFoundAt holds the index chosen by a preset as text and is converted back to an
            ' index before playing.
            If CardFound = "Y" Then
                PlayWhichEastCard = CInt(CardFoundAt)
                If EastHandDiscard(PlayWhichEastCard) = 0 Then
                    If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo 60

                    End If

                End If

                If EastHandDiscard(PlayWhichEastCard) = 0 Then
                    If SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo 60

                    End If

                End If

                GoTo 60

            End If

70:         If LowestCard = -1 Then
                EastHeartPlayHighestExcludingJokers()
                Exit Sub
            End If

            ' Walks down from EastHeartEndAt and plays the first unplayed heart, using the same
            ' play steps as label 60.
            PlayWhichEastCard = EastHeartEndAt
80:         If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                    If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                        If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                        ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        End If
                    End If
                End If
                EastHandDiscard(PlayWhichEastCard) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(PlayWhichEastCard)
                EastCardValuePlayed = SortedEastHandValue(PlayWhichEastCard)
                Counter = SortedEastHandValue(PlayWhichEastCard)
                RecordPlayedCardWithJokers("E", SortedEastHandSuit(PlayWhichEastCard), SortedEastHandValue(PlayWhichEastCard))
                frmJ.EastCard.Image = SortedEastHand(PlayWhichEastCard)
                EastTotalHeartCount = EastTotalHeartCount - 1
                PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
                If (PlayTrumpSuit = "H") Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
                End If
                GoTo 90
            End If
            PlayWhichEastCard = PlayWhichEastCard - 1
            If PlayWhichEastCard >= EastHeartStartAt Then GoTo 80
            ' Reached only when every slot in the heart range is already played; nothing is played
            ' or recorded.
            Exit Sub
        End If

110:    PlayWhichEastCard = EastHeartEndAt
120:    If EastHandDiscard(PlayWhichEastCard) <> "P" Then
            ' A heart above the winning value is passed over in the first pass only; value-0
            ' jokers never exceed it, so they can be played here.
            If BeatTheFallenCard <> "Y" Then
                If SortedEastHandValue(PlayWhichEastCard) > WinningCardValue Then
                    GoTo 130

                End If


            End If

            If SortedEastHandValue(PlayWhichEastCard) = 0 Then
                If EastHandDiscard(PlayWhichEastCard) <> "P" Then
                    If SortedEastHandJokerValue(PlayWhichEastCard) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""

                    ElseIf SortedEastHandJokerValue(PlayWhichEastCard) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""

                    End If

                End If

            End If

            ' Same play steps as label 60: mark played, record the card, show it, and lower both
            ' heart counts.
            EastHandDiscard(PlayWhichEastCard) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(PlayWhichEastCard)
            EastCardValuePlayed = SortedEastHandValue(PlayWhichEastCard)
            Counter = SortedEastHandValue(PlayWhichEastCard)
            RecordPlayedCardWithJokers("E", SortedEastHandSuit(PlayWhichEastCard), SortedEastHandValue(PlayWhichEastCard))
            frmJ.EastCard.Image = SortedEastHand(PlayWhichEastCard)
            EastTotalHeartCount = EastTotalHeartCount - 1
            PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
            If (PlayTrumpSuit = "H") Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
            End If

            GoTo 90
        End If

130:    HighestEastHeart = PlayWhichEastCard
        PlayWhichEastCard = PlayWhichEastCard - 1
        If PlayWhichEastCard >= EastHeartStartAt Then GoTo 120
        ' No heart qualified in the first pass, so the scan restarts from the top with
        ' BeatTheFallenCard "Y" and plays the first unplayed heart, whatever its value.
        BeatTheFallenCard = "Y"
        GoTo 110

90:     ResetEastSuitRangeWithJokers("H")
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
End Module
