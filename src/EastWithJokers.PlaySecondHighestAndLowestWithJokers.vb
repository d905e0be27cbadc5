' Chooses and plays one card for East from a single suit, using a hand sorted into per-suit index
' ranges where card value 0 marks a joker and SortedEastHandJokerValue tells big (1) from small
' (2). The "second lowest" routines walk a suit range from its end index down to its start, and
' the "second highest" routines walk upward from the start. Discarded cards ("P") are skipped and
' the first live card is normally passed over so the next one is played; a lone card,
' PlayFirstOrSecond = "F", or, going downward, a live value 1 at the range start makes the first
' live card the one played. A played card is marked "P" in EastHandDiscard, reported through
' RecordPlayedCardWithJokers and the EastCard image, and taken off both suit counters.
' ResetEastSuitRangeWithJokers and RecordEastResultsWithJokers then run with the suit letter and
' the played card.
Partial Module EastWithJokers

    ''' <summary>
    ''' Plays East's second live spade counting down from EastSpadeEndAt. Example: range 5..8,
    ''' nothing discarded, four spades, PlayFirstOrSecond empty and index 5 not a live value 1.
    ''' Index 8 sets FoundFlag to 1 and is skipped, and index 7 is played. Had 8 already been
    ''' discarded, 7 would be skipped and 6 played.
    ''' </summary>
    Public Sub EastSpadePlaySecondLowestWithJokers()

        ' Counts live cards passed over. It only moves from 0 to 1, and a card reached while it is
        ' 1 is played.
        Dim FoundFlag As Integer = 0
        Dim FoundSpadeValue As Integer
        Dim IndexFirst As Integer 'counter
        Dim SuitFoundFlag As String 'flag set when examining suit

        IndexFirst = EastSpadeEndAt

        Do
            ' Discarded cards go straight to NextCard without touching FoundFlag, so only live
            ' cards count toward the skip.
            If EastHandDiscard(IndexFirst) = "P" Then
                'nothing
            Else
                ' With a single spade left there is nothing to pass over. The first live card
                ' found is played whether or not it is a joker, because every branch from here
                ' reaches PlayCard, either by a jump or by falling through the tests below.
                If EastTotalSpadeCount = 1 Then
                    PlayFirstOrSecond = ""
                    If SortedEastHandValue(IndexFirst) = 0 Then
                        If Not EastHandDiscard(IndexFirst) = "P" Then
                            If SortedEastHandJokerValue(IndexFirst) = 1 Then
                                ' Joker value 1 sets the shared big-joker flags and clears East's
                                ' big-joker holding before the card is committed.
                                BigJokerPlayed = "Y"
                                EastPlayedBigJoker = "Y"
                                EastBigJoker = ""
                                GoTo PlayCard
                            ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                                SmallJokerPlayed = "Y"
                                EastPlayedSmallJoker = "Y"
                                EastSmallJoker = ""
                                GoTo PlayCard
                            End If
                        End If
                    End If
                Else
                    ' A live value 1 at EastSpadeStartAt switches the skip off. The current card
                    ' is played at once, so with such a card present the highest-index live spade
                    ' is chosen.
                    If SortedEastHandValue(EastSpadeStartAt) = 1 And Not EastHandDiscard(EastSpadeStartAt) = "P" Then
                        PlayFirstOrSecond = ""
                    ElseIf PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                    Else
                        ' First live card with neither override: FoundFlag becomes 1 and the card
                        ' is passed over. On any later card, Case Else lets control fall through
                        ' toward PlayCard.
                        Select Case FoundFlag
                            Case 0
                                FoundFlag += 1
                                GoTo NextCard
                            Case Else
                                'do nothing
                        End Select
                    End If
                End If

                ' Reached only by the card about to be played. A joker sets its matching flags;
                ' the small-joker branch has no jump but still falls through to PlayCard.
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        End If
                    End If
                End If

                ' Once a card has been passed over, a value 1 is the second lowest and is played,
                ' since passing over it would reach a joker.
                If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalSpadeCount > 2 Then
                    GoTo PlayCard
                End If

' Commits the play. The "P" mark keeps later searches from picking this card again, and both the
' total and remaining spade counters drop by one.
PlayCard:
                EastHandDiscard(IndexFirst) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
                EastCardValuePlayed = SortedEastHandValue(IndexFirst)
                FoundSpadeValue = SortedEastHandValue(IndexFirst)

                ' "E" is the first argument to RecordPlayedCardWithJokers. The same variable is
                ' reused as the suit letter for the range reset after the loop.
                SuitFoundFlag = "E"

                RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
                frmJ.EastCard.Image = SortedEastHand(IndexFirst)
                EastTotalSpadeCount -= 1
                PlayEastRemainingSpadesCount -= 1
                ' Leaves the loop right after the single play so no further spade is considered.
                Exit Do
            End If

NextCard:
            IndexFirst -= 1
        Loop While IndexFirst >= EastSpadeStartAt
        ' "S" selects the spade range. The reset and the result recording run whether or not a
        ' card was played.
        SuitFoundFlag = "S"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        ' If the loop found no live spade, EastCardSuitPlayed and EastCardValuePlayed still hold
        ' whatever they held before the call and are passed on unchanged.
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Plays East's second live heart counting up from EastHeartStartAt. Example: range 10..13,
    ''' none discarded, three hearts, flag empty, values at 10 and 11 above 1. Index 10 sets
    ''' FoundFlag to 1 and is skipped, then 11 jumps to PlayLowest and is played. If 11 held a value
    ''' 1 instead, it would be passed because more than two hearts remain, and 12 would be played.
    ''' </summary>
    Public Sub EastHeartPlaySecondHighestWithJokers()

        Dim FoundFlag As Integer = 0
        Dim FoundHeartValue As Integer
        Dim IndexFirst As Integer
        Dim SuitFoundFlag As String

        IndexFirst = EastHeartStartAt
        Do
            ' The first live heart decides the path. A lone heart, or any card after one was
            ' passed, goes straight to PlayLowest. A joker or value 1 is played only under "F";
            ' otherwise it becomes the passed card.
            If Not EastHandDiscard(IndexFirst) = "P" Then
                If EastTotalHeartCount = 1 Then
                    GoTo PlayLowest
                ElseIf FoundFlag = 1 Then
                    GoTo PlayLowest
                ElseIf SortedEastHandValue(IndexFirst) = 0 Or SortedEastHandValue(IndexFirst) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        GoTo PlayLowest
                    Else
                        ' FoundFlag can only reach 1 here, since the branch above catches any card
                        ' seen while it is already 1.
                        FoundFlag += 1 'increment
                        GoTo NextCard
                    End If
                End If

            End If
            ' Discarded cards skip ahead. A live card getting past this point failed every test
            ' above, so FoundFlag is still 0 and more than one heart remains.
            If EastHandDiscard(IndexFirst) = "P" Then
                GoTo NextCard
            End If

            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If

            If EastTotalHeartCount = 1 Then
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If
            Else
                ' With "F" set, the flag is cleared and this card falls through to PlayLowest.
                ' Otherwise, because FoundFlag is still 0 here, the card is passed over and the
                ' next live heart will be played.
                If PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                Else
                    Select Case FoundFlag
                        Case 0
                            FoundFlag += 1
                            GoTo NextCard
                        Case Else
                            'do nothing
                    End Select
                End If
            End If

' Also the jump target from the loop head and from the fallback after the loop. A small joker sets
' its flags and then continues through the value-1 test to PlayCard.
PlayLowest:
            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                    End If
                End If
            End If

            ' Once a card has been passed and more than two hearts remain, a value 1 is not
            ' played. The search moves on, and since FoundFlag stays 1, the next live heart comes
            ' straight back here.
            If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalHeartCount > 2 Then
                GoTo NextCard
            End If

' Commits the play, updates both heart counters and jumps past the fallback to ResetRange.
PlayCard:
            EastHandDiscard(IndexFirst) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
            EastCardValuePlayed = SortedEastHandValue(IndexFirst)
            FoundHeartValue = SortedEastHandValue(IndexFirst)

            SuitFoundFlag = "E"

            RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
            frmJ.EastCard.Image = SortedEastHand(IndexFirst)
            PlayEastRemainingHeartsCount -= 1
            EastTotalHeartCount -= 1
            GoTo ResetRange

NextCard:
            IndexFirst += 1
        Loop While IndexFirst <= EastHeartEndAt

        'if have a lowest min then play?
        If SortedEastHandValue(EastHeartStartAt) = 0 Then
            If Not EastHandDiscard(EastHeartStartAt) = "P" Then
                ' Reached only when the loop played nothing. A live joker at EastHeartStartAt is
                ' played by re-entering the loop body at PlayLowest with IndexFirst pointing at
                ' it.
                IndexFirst = EastHeartStartAt
                GoTo PlayLowest
            End If
        End If
        ' When WinningCardValue is not 0, a live value 1 at EastHeartStartAt is offered the same
        ' way. At PlayLowest it is still passed if FoundFlag is 1 and more than two hearts remain.
        If Not WinningCardValue = 0 Then
            If SortedEastHandValue(EastHeartStartAt) = 1 Then
                If Not EastHandDiscard(EastHeartStartAt) = "P" Then
                    IndexFirst = EastHeartStartAt
                    GoTo PlayLowest
                End If
            End If
        End If
' Reached after a play or when neither fallback applies. In the latter case the previously stored
' played-card values are passed through unchanged.
ResetRange:
        SuitFoundFlag = "H"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Heart counterpart of the downward spade search, except that "F" is handled before the loop
    ''' and a value 1 can be passed over. Example: range 10..13, no discards, four hearts, flag
    ''' empty, index 10 not a live value 1. Index 13 is skipped and 12 is played, unless 12 is a
    ''' value 1; then it is passed because more than two hearts remain, and 11 is considered.
    ''' </summary>
    Public Sub EastHeartPlaySecondLowestWithJokers()

        Dim FoundFlag As Integer = 0
        Dim FoundHeartValue As Integer
        Dim IndexFirst As Integer
        Dim SuitFoundFlag As String

        ' "F" pre-sets FoundFlag to 1, so no card is skipped and the first live card from the end
        ' is played, subject to the value-1 pass below. Clearing the flag here keeps the in-loop
        ' "F" branch from acting.
        If PlayFirstOrSecond = "F" Then
            FoundFlag = 1
            PlayFirstOrSecond = ""
        End If

        IndexFirst = EastHeartEndAt
        Do
            If EastHandDiscard(IndexFirst) = "P" Then

            Else
                ' A lone heart is played as soon as it is found, joker or not.
                If EastTotalHeartCount = 1 Then
                    If SortedEastHandValue(IndexFirst) = 0 Then
                        If Not EastHandDiscard(IndexFirst) = "P" Then
                            If SortedEastHandJokerValue(IndexFirst) = 1 Then
                                BigJokerPlayed = "Y"
                                EastPlayedBigJoker = "Y"
                                EastBigJoker = ""
                                GoTo PlayCard
                            ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                                SmallJokerPlayed = "Y"
                                EastPlayedSmallJoker = "Y"
                                EastSmallJoker = ""
                                GoTo PlayCard
                            End If
                        End If
                    End If
                Else
                    ' A live value 1 at EastHeartStartAt clears the flag without raising
                    ' FoundFlag, so the current card is played. While FoundFlag is 0, the value-1
                    ' test below cannot pass it.
                    If SortedEastHandValue(EastHeartStartAt) = 1 And Not EastHandDiscard(EastHeartStartAt) = "P" Then
                        PlayFirstOrSecond = ""
                    ElseIf PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                    Else
                        ' Without either override, the first live card sets FoundFlag to 1 and is
                        ' skipped.
                        Select Case FoundFlag
                            Case 0
                                FoundFlag += 1
                                GoTo NextCard
                            Case Else
                                'do nothing
                        End Select
                    End If
                End If

                ' Here both joker kinds jump straight to PlayCard after setting their flags.
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If

                ' After one pass, a value 1 is skipped only when more than two hearts remain. With
                ' exactly two hearts left, the test fails and the card is played.
                If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalHeartCount > 2 Then
                    GoTo NextCard
                End If

' Commits the heart play and ends the search.
PlayCard:
                EastHandDiscard(IndexFirst) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
                EastCardValuePlayed = SortedEastHandValue(IndexFirst)
                FoundHeartValue = SortedEastHandValue(IndexFirst)

                SuitFoundFlag = "E"

                RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
                frmJ.EastCard.Image = SortedEastHand(IndexFirst)
                EastTotalHeartCount -= 1
                PlayEastRemainingHeartsCount -= 1
                Exit Do
            End If

NextCard:
            IndexFirst -= 1
        Loop While IndexFirst >= EastHeartStartAt

        ' "H" selects the heart range. If no card was played, the earlier played-card values are
        ' passed on.
        SuitFoundFlag = "H"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Club counterpart of the upward heart search. Example with "F": range 20..24 and index 20 a
    ''' live value 1. The flag is cleared and 20 goes to PlayLowest; FoundFlag is still 0, so the
    ''' value-1 pass does not apply and 20 is played.
    ''' </summary>
    Public Sub EastClubPlaySecondHighestWithJokers()

        Dim FoundFlag As Integer = 0
        Dim FoundClubValue As Integer
        Dim IndexFirst As Integer
        Dim SuitFoundFlag As String

        IndexFirst = EastClubStartAt
        Do
            ' A lone club, or any live card after one was passed, goes straight to PlayLowest. A
            ' first card of value 0 or 1 is played only under "F" and is otherwise passed.
            If Not EastHandDiscard(IndexFirst) = "P" Then
                If EastTotalClubCount = 1 Then
                    GoTo PlayLowest
                ElseIf FoundFlag = 1 Then
                    GoTo PlayLowest
                ElseIf SortedEastHandValue(IndexFirst) = 0 Or SortedEastHandValue(IndexFirst) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        GoTo PlayLowest
                    Else
                        FoundFlag += 1 'increment
                        GoTo NextCard
                    End If
                End If

            End If
            ' Live cards past this point have a value other than 0 or 1 and FoundFlag 0.
            If EastHandDiscard(IndexFirst) = "P" Then
                GoTo NextCard
            End If

            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If

            If EastTotalClubCount = 1 Then
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If
            Else
                ' With "F" this card is played; otherwise it becomes the passed card and the next
                ' live club goes to PlayLowest.
                If PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                Else
                    Select Case FoundFlag
                        Case 0
                            FoundFlag += 1
                            GoTo NextCard
                        Case Else
                            'do nothing
                    End Select
                End If
            End If

PlayLowest:
            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                    End If
                End If
            End If

            ' A value 1 after a pass is skipped while more than two clubs remain; FoundFlag stays
            ' 1 for the next card.
            If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalClubCount > 2 Then
                GoTo NextCard
            End If

' Commits the club play and jumps to ResetRange, bypassing the fallback checks.
PlayCard:
            EastHandDiscard(IndexFirst) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
            EastCardValuePlayed = SortedEastHandValue(IndexFirst)
            FoundClubValue = SortedEastHandValue(IndexFirst)

            SuitFoundFlag = "E"

            RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
            frmJ.EastCard.Image = SortedEastHand(IndexFirst)
            PlayEastRemainingClubsCount -= 1
            EastTotalClubCount -= 1
            GoTo ResetRange

NextCard:
            IndexFirst += 1
        Loop While IndexFirst <= EastClubEndAt

        'if have a lowest min then play?
        If SortedEastHandValue(EastClubStartAt) = 0 Then
            If Not EastHandDiscard(EastClubStartAt) = "P" Then
                ' Fallback when the loop played nothing: a live joker at EastClubStartAt is played
                ' through PlayLowest.
                IndexFirst = EastClubStartAt
                GoTo PlayLowest
            End If
        End If
        ' A live value 1 at EastClubStartAt is offered only when WinningCardValue is not 0, and it
        ' can still be passed at PlayLowest.
        If Not WinningCardValue = 0 Then
            If SortedEastHandValue(EastClubStartAt) = 1 Then
                If Not EastHandDiscard(EastClubStartAt) = "P" Then
                    IndexFirst = EastClubStartAt
                    GoTo PlayLowest
                End If
            End If
        End If
ResetRange:
        ' "C" selects the club range for the reset.
        SuitFoundFlag = "C"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Downward club search from EastClubEndAt. Example: range 20..23 with 20 and 23 discarded and
    ''' two clubs live. Index 23 is skipped as discarded, 22 is passed and sets FoundFlag, and 21 is
    ''' played even if it is a value 1, because only two clubs remain.
    ''' </summary>
    Public Sub EastClubPlaySecondLowestWithJokers()

        Dim FoundFlag As Integer = 0
        Dim FoundClubValue As Integer
        Dim IndexFirst As Integer
        Dim SuitFoundFlag As String

        ' "F" pre-sets FoundFlag so the first live card from the end is played rather than
        ' skipped.
        If PlayFirstOrSecond = "F" Then
            FoundFlag = 1
            PlayFirstOrSecond = ""
        End If

        IndexFirst = EastClubEndAt
        Do
            If EastHandDiscard(IndexFirst) = "P" Then

            Else
                If EastTotalClubCount = 1 Then
                    If SortedEastHandValue(IndexFirst) = 0 Then
                        If Not EastHandDiscard(IndexFirst) = "P" Then
                            If SortedEastHandJokerValue(IndexFirst) = 1 Then
                                BigJokerPlayed = "Y"
                                EastPlayedBigJoker = "Y"
                                EastBigJoker = ""
                                GoTo PlayCard
                            ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                                SmallJokerPlayed = "Y"
                                EastPlayedSmallJoker = "Y"
                                EastSmallJoker = ""
                                GoTo PlayCard
                            End If
                        End If
                    End If
                Else
                    ' A live value 1 at EastClubStartAt clears the flag and lets the current card
                    ' be played without raising FoundFlag.
                    If SortedEastHandValue(EastClubStartAt) = 1 And Not EastHandDiscard(EastClubStartAt) = "P" Then
                        PlayFirstOrSecond = ""
                    ElseIf PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                    Else
                        ' First live card with no override is skipped; FoundFlag is 1 afterward.
                        Select Case FoundFlag
                            Case 0
                                FoundFlag += 1
                                GoTo NextCard
                            Case Else
                                'do nothing
                        End Select
                    End If
                End If

                ' A small joker here sets its flags and falls through; its value 0 fails the
                ' value-1 test, so it still reaches PlayCard.
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                        End If
                    End If
                End If

                ' Skips a value 1 only after a pass and only while more than two clubs remain.
                If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalClubCount > 2 Then
                    GoTo NextCard
                End If

' Commits the club play and ends the search.
PlayCard:
                EastHandDiscard(IndexFirst) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
                EastCardValuePlayed = SortedEastHandValue(IndexFirst)
                FoundClubValue = SortedEastHandValue(IndexFirst)

                SuitFoundFlag = "E"

                RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
                frmJ.EastCard.Image = SortedEastHand(IndexFirst)
                EastTotalClubCount -= 1
                PlayEastRemainingClubsCount -= 1
                Exit Do
            End If

NextCard:
            IndexFirst -= 1
        Loop While IndexFirst >= EastClubStartAt

        ' The reset and recording run even if no club was found, with the earlier played-card
        ' values.
        SuitFoundFlag = "C"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Diamond counterpart of the upward search. Example: range 30..34 with only 33 live and one
    ''' diamond counted. Indexes 30 to 32 skip as discarded, and 33 jumps to PlayLowest and is
    ''' played, since the value-1 pass needs FoundFlag 1.
    ''' </summary>
    Public Sub EastDiamondPlaySecondHighestWithJokers()

        Dim FoundFlag As Integer = 0
        Dim FoundDiamondValue As Integer
        Dim IndexFirst As Integer
        Dim SuitFoundFlag As String

        IndexFirst = EastDiamondStartAt
        Do
            ' The lone-card and already-passed cases go directly to PlayLowest; a first joker or
            ' value 1 is played only under "F".
            If Not EastHandDiscard(IndexFirst) = "P" Then
                If EastTotalDiamondCount = 1 Then
                    GoTo PlayLowest
                ElseIf FoundFlag = 1 Then
                    GoTo PlayLowest
                ElseIf SortedEastHandValue(IndexFirst) = 0 Or SortedEastHandValue(IndexFirst) = 1 Then
                    If PlayFirstOrSecond = "F" Then
                        PlayFirstOrSecond = ""
                        GoTo PlayLowest
                    Else
                        FoundFlag += 1 'increment
                        GoTo NextCard
                    End If
                End If

            End If
            ' Live cards continuing here still have FoundFlag 0 and more than one diamond
            ' remaining.
            If EastHandDiscard(IndexFirst) = "P" Then
                GoTo NextCard
            End If

            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                        GoTo PlayCard
                    End If
                End If
            End If

            If EastTotalDiamondCount = 1 Then
                If SortedEastHandValue(IndexFirst) = 0 Then
                    If Not EastHandDiscard(IndexFirst) = "P" Then
                        If SortedEastHandJokerValue(IndexFirst) = 1 Then
                            BigJokerPlayed = "Y"
                            EastPlayedBigJoker = "Y"
                            EastBigJoker = ""
                            GoTo PlayCard
                        ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                            SmallJokerPlayed = "Y"
                            EastPlayedSmallJoker = "Y"
                            EastSmallJoker = ""
                            GoTo PlayCard
                        End If
                    End If
                End If
            Else
                ' Under "F" this card falls through to be played; otherwise it is passed and
                ' FoundFlag becomes 1.
                If PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                Else
                    Select Case FoundFlag
                        Case 0
                            FoundFlag += 1
                            GoTo NextCard
                        Case Else
                            'do nothing
                    End Select
                End If
            End If

PlayLowest:
            If SortedEastHandValue(IndexFirst) = 0 Then
                If Not EastHandDiscard(IndexFirst) = "P" Then
                    If SortedEastHandJokerValue(IndexFirst) = 1 Then
                        BigJokerPlayed = "Y"
                        EastPlayedBigJoker = "Y"
                        EastBigJoker = ""
                        GoTo PlayCard
                    ElseIf SortedEastHandJokerValue(IndexFirst) = 2 Then
                        SmallJokerPlayed = "Y"
                        EastPlayedSmallJoker = "Y"
                        EastSmallJoker = ""
                    End If
                End If
            End If

            ' With a card already passed and more than two diamonds left, a value 1 is skipped and
            ' the search goes on.
            If FoundFlag = 1 And SortedEastHandValue(IndexFirst) = 1 And EastTotalDiamondCount > 2 Then
                GoTo NextCard
            End If

' Commits the diamond play, decrements both counters, and jumps past the fallback.
PlayCard:
            EastHandDiscard(IndexFirst) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(IndexFirst)
            EastCardValuePlayed = SortedEastHandValue(IndexFirst)
            FoundDiamondValue = SortedEastHandValue(IndexFirst)

            SuitFoundFlag = "E"

            RecordPlayedCardWithJokers(SuitFoundFlag, SortedEastHandSuit(IndexFirst), SortedEastHandValue(IndexFirst))
            frmJ.EastCard.Image = SortedEastHand(IndexFirst)
            PlayEastRemainingDiamondsCount -= 1
            EastTotalDiamondCount -= 1
            GoTo ResetRange

NextCard:
            IndexFirst += 1
        Loop While IndexFirst <= EastDiamondEndAt

        'if have a lowest min then play?
        If SortedEastHandValue(EastDiamondStartAt) = 0 Then
            If Not EastHandDiscard(EastDiamondStartAt) = "P" Then
                ' Fallback after an empty search: a live joker at EastDiamondStartAt is played by
                ' jumping back to PlayLowest.
                IndexFirst = EastDiamondStartAt
                GoTo PlayLowest
            End If
        End If
        ' A live value 1 at EastDiamondStartAt is tried only when WinningCardValue is not 0.
        If Not WinningCardValue = 0 Then
            If SortedEastHandValue(EastDiamondStartAt) = 1 Then
                If Not EastHandDiscard(EastDiamondStartAt) = "P" Then
                    IndexFirst = EastDiamondStartAt
                    GoTo PlayLowest
                End If
            End If
        End If
ResetRange:
        ' "D" selects the diamond range; the played-card values are passed on whether or not this
        ' call changed them.
        SuitFoundFlag = "D"
        ResetEastSuitRangeWithJokers(SuitFoundFlag)
        RecordEastResultsWithJokers(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

End Module
