' Chooses and plays one East card from a single suit: the second-lowest or second-highest held
' heart, club or diamond, or a spade picked against WinningCardValue. Each routine walks the
' suit's index range in the shared sorted-hand arrays, passes over entries whose EastHandDiscard
' mark is "P", and jumps by labels to a common play block. That block marks the card "P", stores
' its suit and value in EastCardSuitPlayed and EastCardValuePlayed, passes it to RecordPlayedCard,
' shows its image on frmPlayTable and decrements both suit counters. It calls ResetEastTrumpRange
' when the suit equals PlayTrumpSuit, or when SelectedEastTrumpSuit is "N" and
' HoldSelectedEastTrumpSuit equals the suit. The routines then call ResetEastSuitRange for the
' suit and RecordEastResults with the stored values, and they read and clear the shared
' PlayFirstOrSecond flag.
Partial Module East

    ''' <summary>
    ''' Walks from EastHeartEndAt down to EastHeartStartAt, skips the first held heart it meets and
    ''' plays the next one. For example, with hearts at 10..13 all held, index 13 is counted into
    ''' HeartFound and index 12 is played. The first held heart is played instead when it is East's
    ''' only heart, when the heart at EastHeartStartAt has value 1 and is still held, or when
    ''' PlayFirstOrSecond was "F" on entry.
    ''' </summary>
    Public Sub EastHeartPlaySecondLowest()
        Dim DiscardCardValue As Integer
        ' Counts held hearts already passed over; once it is 1, the next held heart falls through
        ' to PlayHeart.
        Dim HeartFound As Integer = 0

        ' Presetting HeartFound means no card is skipped, so the first held heart from the end is
        ' played, and the flag is consumed here.
        If PlayFirstOrSecond = "F" Then
            HeartFound = 1
            PlayFirstOrSecond = ""
        End If

        For a = EastHeartEndAt To EastHeartStartAt Step -1
            If EastHandDiscard(a) <> "P" Then

                If EastTotalHeartCount = 1 Then
                    GoTo PlayHeart

                ElseIf SortedEastHandValue(EastHeartStartAt) = 1 And EastHandDiscard(EastHeartStartAt) <> "P" Then
                    ' A held value-1 heart at the start of the range makes East play the first
                    ' held heart from the end rather than the second.
                    PlayFirstOrSecond = ""

                ElseIf PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""

                ElseIf HeartFound = 0 Then
                    ' Only the first held heart is skipped; the next pass reaches PlayHeart
                    ' because HeartFound is no longer 0.
                    HeartFound = HeartFound + 1
                    GoTo NextHeart

                End If

PlayHeart:
                EastHandDiscard(a) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(a)
                EastCardValuePlayed = SortedEastHandValue(a)
                DiscardCardValue = SortedEastHandValue(a)
                RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

                ' Show East card at table
                frmPlayTable.EastCard.Image = SortedEastHand(a)

                EastTotalHeartCount = EastTotalHeartCount - 1
                PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1
                ' The trump range is rebuilt only when hearts are the trump suit, either directly
                ' or through the held selection when the selected suit is "N".
                If PlayTrumpSuit = "H" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then
                    ResetEastTrumpRange()
                End If
                ' Exit For ends the search so exactly one heart is played per call.
                Exit For
            End If
NextHeart:
        Next

        ResetEastSuitRange("H")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Walks upward from EastClubStartAt and plays the second held club it meets. For example, with
    ''' clubs at 5..8 all held and index 5 holding value 1, index 5 is counted into ClubFound and
    ''' index 6 is played. The first held club is played directly when it is East's only club. It is
    ''' also played when PlayFirstOrSecond is "F", and the flag is then cleared.
    ''' </summary>
    Public Sub EastClubPlaySecondHighest()
        Dim DiscardCardValue As Integer
        Dim ClubFound As Integer = 0
        Dim a As Integer

        a = EastClubStartAt
CheckClub:
        ' First stage: once ClubFound is 1, the current held club is played without further tests,
        ' and a value-1 club either counts as the skipped card or, with the flag set, is played.
        If EastHandDiscard(a) <> "P" Then
            If EastTotalClubCount = 1 Then
                GoTo PlayClub

            ElseIf ClubFound = 1 Then
                GoTo PlayClub

            ElseIf SortedEastHandValue(a) = 1 Then

                If PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                    GoTo PlayClub
                Else
                    ClubFound = ClubFound + 1
                    GoTo NextClub
                End If

            End If
        End If

        ' Second stage for cards the first stage did not decide: played cards are passed, the flag
        ' makes this card the one played, and otherwise the first held card is counted and
        ' skipped.
        If EastHandDiscard(a) = "P" Then
            GoTo NextClub

        ElseIf EastTotalClubCount = 1 Then
            GoTo PlayClub

        ElseIf PlayFirstOrSecond = "F" Then
            PlayFirstOrSecond = ""

        ElseIf ClubFound = 0 Then
            ClubFound = ClubFound + 1
            GoTo NextClub

        End If

PlayClub:
        EastHandDiscard(a) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(a)
        EastCardValuePlayed = SortedEastHandValue(a)
        DiscardCardValue = SortedEastHandValue(a)
        RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

        ' Show East card at table
        frmPlayTable.EastCard.Image = SortedEastHand(a)

        PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1
        EastTotalClubCount = EastTotalClubCount - 1
        If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then
            ResetEastTrumpRange()
        End If
        GoTo ClubDone

NextClub:
        ' Advances through the club range; leaving it without a play falls to the fallback below.
        a = a + 1
        If a <= EastClubEndAt Then GoTo CheckClub

        ' Discard lowest card when Club suit was trumped but trumping card was played prior to West or if East is
        ' last to play and Clubs were trumped
        If SortedEastHandValue(EastClubStartAt) = 1 Then
            ' Reached only when the upward scan passes EastClubEndAt without playing; a held
            ' value-1 club at EastClubStartAt is then played.
            If EastHandDiscard(EastClubStartAt) <> "P" Then
                a = EastClubStartAt
                GoTo PlayClub
            End If
        End If

' Reached both after a club is played and when neither the scan nor the fallback chose one.
ClubDone:
        ResetEastSuitRange("C")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Applies the heart second-lowest selection to clubs. From EastClubEndAt downward, the first
    ''' held club is skipped and the second played, unless East holds one club, the start club has
    ''' value 1 and is held, or the flag was "F" on entry.
    ''' </summary>
    Public Sub EastClubPlaySecondLowest()
        Dim DiscardCardValue As Integer
        Dim ClubFound As Integer = 0

        If PlayFirstOrSecond = "F" Then
            ClubFound = 1
            PlayFirstOrSecond = ""
        End If

        For a = EastClubEndAt To EastClubStartAt Step -1
            ' Played cards are passed before any other test, so ClubFound counts only held clubs.
            If EastHandDiscard(a) = "P" Then
                GoTo NextClub

            ElseIf EastTotalClubCount = 1 Then
                GoTo PlayClub

            ElseIf SortedEastHandValue(EastClubStartAt) = 1 And EastHandDiscard(EastClubStartAt) <> "P" Then
                ' A held value-1 club at EastClubStartAt makes the first held club from the end
                ' the one played.
                PlayFirstOrSecond = ""

            ElseIf PlayFirstOrSecond = "F" Then
                PlayFirstOrSecond = ""

            ElseIf ClubFound = 0 Then
                ClubFound = ClubFound + 1
                GoTo NextClub

            End If

PlayClub:
            EastHandDiscard(a) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(a)
            EastCardValuePlayed = SortedEastHandValue(a)
            DiscardCardValue = SortedEastHandValue(a)
            RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

            ' Show East card at table
            frmPlayTable.EastCard.Image = SortedEastHand(a)

            EastTotalClubCount = EastTotalClubCount - 1
            PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1
            If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then
                ResetEastTrumpRange()
            End If
            Exit For
NextClub:
        Next

        ResetEastSuitRange("C")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Applies the club second-highest logic to the diamond range. This includes the fallback that
    ''' plays a held value-1 diamond at EastDiamondStartAt when the upward scan plays nothing.
    ''' </summary>
    Public Sub EastDiamondPlaySecondHighest()
        Dim DiscardCardValue As Integer
        Dim DiamondFound As Integer = 0
        Dim a As Integer

        a = EastDiamondStartAt
CheckDiamond:
        ' A diamond is played here when it is the only one, when one diamond was already counted,
        ' or when it has value 1 and the flag is "F".
        If EastHandDiscard(a) <> "P" Then
            If EastTotalDiamondCount = 1 Then
                GoTo PlayDiamond

            ElseIf DiamondFound = 1 Then
                GoTo PlayDiamond

            ElseIf SortedEastHandValue(a) = 1 Then

                If PlayFirstOrSecond = "F" Then
                    PlayFirstOrSecond = ""
                    GoTo PlayDiamond
                Else
                    DiamondFound = DiamondFound + 1
                    GoTo NextDiamond
                End If

            End If
        End If

        If EastHandDiscard(a) = "P" Then
            GoTo NextDiamond

        ElseIf EastTotalDiamondCount = 1 Then
            GoTo PlayDiamond

        ElseIf PlayFirstOrSecond = "F" Then
            PlayFirstOrSecond = ""

        ElseIf DiamondFound = 0 Then
            DiamondFound = DiamondFound + 1
            GoTo NextDiamond

        End If

PlayDiamond:
        EastHandDiscard(a) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(a)
        EastCardValuePlayed = SortedEastHandValue(a)
        DiscardCardValue = SortedEastHandValue(a)
        RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

        ' Show East card at table
        frmPlayTable.EastCard.Image = SortedEastHand(a)

        PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
        EastTotalDiamondCount = EastTotalDiamondCount - 1
        If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then
            ResetEastTrumpRange()
        End If
        GoTo DiamondDone

NextDiamond:
        a = a + 1
        If a <= EastDiamondEndAt Then GoTo CheckDiamond

        ' Discard lowest card when Diamond suit was trumped but trumping card was played prior to West or if East is
        ' last to play and Diamond suit was trumped
        If SortedEastHandValue(EastDiamondStartAt) = 1 Then
            ' Fallback after the scan leaves the range: only a held value-1 diamond at the start
            ' index can still be played.
            If EastHandDiscard(EastDiamondStartAt) <> "P" Then
                a = EastDiamondStartAt
                GoTo PlayDiamond
            End If
        End If

DiamondDone:
        ResetEastSuitRange("D")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Uses the same downward second-lowest scan as the club version, but PlayFirstOrSecond is not
    ''' cleared on entry. A flag of "F" is tested inside the loop, where it makes the first held
    ''' diamond the one played and is cleared; the single-diamond case also clears it.
    ''' </summary>
    Public Sub EastDiamondPlaySecondLowest()
        Dim DiscardCardValue As Integer
        Dim DiamondFound As Integer = 0

        For a = EastDiamondEndAt To EastDiamondStartAt Step -1
            If EastHandDiscard(a) = "P" Then
                GoTo NextDiamond

            ElseIf EastTotalDiamondCount = 1 Then
                If PlayFirstOrSecond = "F" Then PlayFirstOrSecond = ""
                GoTo PlayDiamond

            ElseIf SortedEastHandValue(EastDiamondStartAt) = 1 And EastHandDiscard(EastDiamondStartAt) <> "P" Then
                ' With a held value-1 diamond at the start index, the first held diamond from the
                ' end is played and the flag is dropped.
                PlayFirstOrSecond = ""

            ElseIf PlayFirstOrSecond = "F" Then
                PlayFirstOrSecond = ""

            ElseIf DiamondFound = 0 Then
                ' Counts the first held diamond so that the next held one, going downward, is
                ' played.
                DiamondFound = DiamondFound + 1
                GoTo NextDiamond

            End If

PlayDiamond:
            EastHandDiscard(a) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(a)
            EastCardValuePlayed = SortedEastHandValue(a)
            DiscardCardValue = SortedEastHandValue(a)
            RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

            ' Show East card at table
            frmPlayTable.EastCard.Image = SortedEastHand(a)

            EastTotalDiamondCount = EastTotalDiamondCount - 1
            PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1
            If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then
                ResetEastTrumpRange()
            End If
            Exit For
NextDiamond:
        Next

        ResetEastSuitRange("D")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Picks a spade to play against WinningCardValue. With PlayHandDirection "U" it uses
    ''' PlayAsLast, and when spades are not trump and WasTrumped is "Y" it plays the first held
    ''' spade from EastSpadeStartAt. Otherwise an upward scan sets WinningCard and LowestFound, and
    ''' it stops at the first beating card when WinningCardValue is above 1. A card beats when its
    ''' value exceeds WinningCardValue, or when its value is below 2 and WinningCardValue is above
    ''' 1. BestCardFound then chooses between WinningCard and LowestFound.
    ''' </summary>
    Public Sub EastSpadesBeatTheFallenCard()
        Dim DiscardCardValue As Integer
        Dim HighCardValue As Integer
        ' Holds the index of a held value-1 spade once one is met, otherwise the first card that
        ' beat WinningCardValue; -1 while neither is found.
        Dim WinningCard As Integer = -1
        ' Value of the card stored in WinningCard by the beating branch; it stays 0 when
        ' WinningCard came from a value-1 spade.
        Dim HighCard As Integer
        Dim HighestFound As String = ""
        ' Index of the latest beating card seen in the scan, or -1.
        Dim LowestFound As Integer = -1
        Dim a As Integer

        ' The order of these tests decides the route: playing last takes precedence over the
        ' trumped case.
        If PlayHandDirection = "U" Then
            GoTo PlayAsLast
        ElseIf PlayTrumpSuit <> "S" Then
            If WasTrumped = "Y" Then
                GoTo EastTrumping
            End If
        End If

        a = EastSpadeStartAt
CheckSpade:
        If EastHandDiscard(a) <> "P" Then
            If SortedEastHandValue(a) = 1 Then
                WinningCard = a
                GoTo NextSpade
            End If
        End If

        If EastHandDiscard(a) = "P" Then
            GoTo NextSpade

        ElseIf SortedEastHandValue(a) > WinningCardValue Or (SortedEastHandValue(a) < 2 And WinningCardValue > 1) Then
            If WinningCard = -1 Then
                WinningCard = a
                HighCard = SortedEastHandValue(a)
            End If

            LowestFound = a
            HighCardValue = SortedEastHandValue(a)

            ' When WinningCardValue is above 1, the first card that beats it ends the scan, so
            ' LowestFound is that card.
            If HighCardValue > WinningCardValue Then
                If WinningCardValue > 1 Then
                    GoTo BestCardFound
                End If
            End If
        ElseIf SortedEastHandValue(a) > WinningCardValue Then

            If LowestFound <= WinningCard Then
                a = WinningCard
            Else
                a = LowestFound
            End If
        End If
        GoTo NextSpade

' Shared play block for every choice made by the scan and by the trumped path.
EastWillLose:
        EastHandDiscard(a) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(a)
        EastCardValuePlayed = SortedEastHandValue(a)
        DiscardCardValue = SortedEastHandValue(a)
        RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

        ' Show East card at table
        frmPlayTable.EastCard.Image = SortedEastHand(a)

        EastTotalSpadeCount = EastTotalSpadeCount - 1
        PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
        If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
            ResetEastTrumpRange()
        End If
        GoTo NextCycle

NextSpade:
        a = a + 1
        If a <= EastSpadeEndAt Then GoTo CheckSpade

' Example: WinningCardValue 9 and held spades at 20..22 with values 1, 12, 4. Index 20 sets
' WinningCard, and index 21 beats 9 and ends the scan with LowestFound 21. Because HighCard is
' still 0, index 21 is played whether or not PlayLead is "S".
BestCardFound:
        ' If the only candidate is a value-1 spade, that card is played.
        If LowestFound = -1 Then
            If WinningCard <> -1 Then
                a = WinningCard
                GoTo EastWillLose
            End If
        End If

        If LowestFound <> -1 And PlayLead = "S" Then
            a = LowestFound
            GoTo EastWillLose
        ElseIf WinningCard <= LowestFound And HighCard < HighCardValue And HighCard <> 0 Then
            a = WinningCard
            GoTo EastWillLose
        ElseIf LowestFound > -1 Then
            a = LowestFound
            GoTo EastWillLose
        End If
' Reached from the top in the trumped case or when the scan found no candidate; the first held
' spade from EastSpadeStartAt is played.
EastTrumping:
        If WinningCard = -1 Then
            For a = EastSpadeStartAt To EastSpadeEndAt
                If EastHandDiscard(a) = "P" Then
                Else
                    GoTo EastWillLose
                End If
            Next
            GoTo EastWillLose
        End If

        For a = EastSpadeEndAt To EastSpadeStartAt Step -1
            If EastHandDiscard(a) <> "P" Then
                EastHandDiscard(a) = "P"
                EastCardSuitPlayed = SortedEastHandSuit(a)
                EastCardValuePlayed = SortedEastHandValue(a)
                DiscardCardValue = SortedEastHandValue(a)
                RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

                ' Show East card at table
                frmPlayTable.EastCard.Image = SortedEastHand(a)

                EastTotalSpadeCount = EastTotalSpadeCount - 1
                PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
                If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
                    ResetEastTrumpRange()
                End If
                GoTo NextCycle
            End If
        Next

        If PlayTrumpSuit <> "S" Then
            If WasTrumped = "Y" Then
                GoTo EastTrumped
            End If
        End If

        a = EastSpadeStartAt
        If EastHandDiscard(a) = "P" Then
        Else
            EastHandDiscard(a) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(a)
            EastCardValuePlayed = SortedEastHandValue(a)
            DiscardCardValue = SortedEastHandValue(a)
            RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

            ' Show East card at table
            frmPlayTable.EastCard.Image = SortedEastHand(a)

            EastTotalSpadeCount = EastTotalSpadeCount - 1
            PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
            If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
                ResetEastTrumpRange()
            End If
            GoTo NextCycle
        End If
        a = a + 1
        If a <= EastSpadeEndAt Then GoTo CheckSpade
        Exit Sub

' The first pass walks down from EastSpadeEndAt and plays the first held spade whose value does
' not exceed WinningCardValue, passing higher ones through HighSpade. For example, with
' WinningCardValue 9 and held values 12 then 7 going down, 12 is passed and 7 is played. If every
' held spade is higher, HighestFound becomes "Y" and the next pass plays the first held spade from
' the end.
PlayAsLast:
        Do
            For a = EastSpadeEndAt To EastSpadeStartAt Step -1
                If EastHandDiscard(a) <> "P" Then
                    If HighestFound = "Y" Then
                    ElseIf SortedEastHandValue(a) > WinningCardValue Then
                        GoTo HighSpade
                    End If

                    EastHandDiscard(a) = "P"
                    EastCardSuitPlayed = SortedEastHandSuit(a)
                    EastCardValuePlayed = SortedEastHandValue(a)
                    DiscardCardValue = SortedEastHandValue(a)
                    RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

                    ' Show East card at table
                    frmPlayTable.EastCard.Image = SortedEastHand(a)

                    EastTotalSpadeCount = EastTotalSpadeCount - 1
                    PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
                    If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
                        ResetEastTrumpRange()
                    End If
                    GoTo NextCycle
                End If
HighSpade:
                LowestFound = a
            Next
            HighestFound = "Y"
        Loop

EastTrumped:
        a = EastSpadeStartAt
CheckTrumpSpade:
        If EastHandDiscard(a) <> "P" Then
            If SortedEastHandValue(a) = 1 Then
                GoTo AdvanceCard
            End If
        End If

        If EastHandDiscard(a) = "P" Then
            GoTo NextSpade
        End If

EastWillLose2:
        EastHandDiscard(a) = "P"
        EastCardSuitPlayed = SortedEastHandSuit(a)
        EastCardValuePlayed = SortedEastHandValue(a)
        DiscardCardValue = SortedEastHandValue(a)
        RecordPlayedCard("E", SortedEastHandSuit(a), SortedEastHandValue(a))

        ' Show East card at table
        frmPlayTable.EastCard.Image = SortedEastHand(a)

        EastTotalSpadeCount = EastTotalSpadeCount - 1
        PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1
        If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then
            ResetEastTrumpRange()
        End If
        GoTo NextCycle

AdvanceCard:
        LowestFound = a
        a = a + 1
        If a <= EastSpadeEndAt Then GoTo CheckTrumpSpade

        If SortedEastHandValue(EastSpadeStartAt) = 1 Then
            If EastHandDiscard(EastSpadeStartAt) <> "P" Then
                a = EastSpadeStartAt
                GoTo EastWillLose2
            End If
        End If

' Play paths in this routine meet here, so the spade range and East's results are updated after
' the card is played.
NextCycle:
        ResetEastSuitRange("S")
        RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

End Module
