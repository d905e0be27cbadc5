' Plays one of East's cards in a chosen suit. The played card is marked "P" in EastHandDiscard,
' passed to RecordPlayedCard, shown on frmPlayTable, and two of East's per-suit counts go down by
' one. The four Highest routines scan the suit's range forwards: they take the first unplayed card
' when one card of the suit remains, and otherwise the last unplayed card whose value is 1. The
' four Lowest routines scan backwards and play the first unplayed card they meet. If the suit is
' trump, either directly or through HoldSelectedEastTrumpSuit while East's selection is "N", the
' trump range is reset, and every routine ends with RecordEastResults.
Partial Module East

    Public Sub EastClubPlayHighestExcludingAce()
        Dim count As Integer = 0
        Dim valueLoc, loc As Integer
        Dim greatestValue As Integer

        ' -1 means no card has been chosen yet. Any real position in the suit range replaces it.
        valueLoc = -1

        ' With several clubs left, each unplayed card of value 1 overwrites valueLoc, so the last
        ' one wins. If positions 7 and 9 both hold value 1, position 9 is played. If no unplayed
        ' club has value 1, valueLoc stays -1.
        For loc = EastClubStartAt To EastClubEndAt
            If EastHandDiscard(loc) <> "P" Then
                ' When the count says one club is left, the first unplayed position is taken
                ' whatever its value, and the scan stops.
                If EastTotalClubCount = 1 Then 'Last Card.
                    valueLoc = loc
                    Exit For
                ElseIf SortedEastHandValue(loc) = 1 Then
                    valueLoc = loc
                End If
            End If
        Next loc

        ' If nothing was chosen, no card is played and no counts change. The suit range reset and
        ' RecordEastResults below still run.
        If valueLoc <> -1 Then
            loc = valueLoc

            ' Marking the slot "P" keeps every later scan, here and in the Lowest routines, from
            ' choosing this card again.
            EastHandDiscard(loc) = "P"

            ' These module-level values are what RecordEastResults receives at the end of the
            ' routine.
            EastCardSuitPlayed = SortedEastHandSuit(loc)
            EastCardValuePlayed = SortedEastHandValue(loc)

            greatestValue = SortedEastHandValue(loc)

            Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
            frmPlayTable.EastCard.Image = SortedEastHand(loc)

            ' Both counts drop together. The Last Card test above reads EastTotalClubCount, so it
            ' must stay in step with the "P" marks.
            PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1

            EastTotalClubCount = EastTotalClubCount - 1

            ' A club is trump when PlayTrumpSuit is "C", or when East selected "N" while holding
            ' "C". The reset comes after the mark and both decrements, so this play is already
            ' reflected when it runs.
            If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then 'Using Club Card as Trump to Win Trick.
                Call ResetEastTrumpRange()
            End If
        End If

        ' This runs whether or not a card was played. If nothing was played, the recorded suit and
        ' value are whatever the two variables held before.
        Call ResetEastSuitRange("C")
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Uses the same selection as the club routine, over the diamond range and
    ''' EastTotalDiamondCount.
    ''' </summary>
    Public Sub EastDiamondPlayHighestExcludingAce()

        Dim count As Integer = 0
        Dim valueLoc, loc As Integer
        Dim greatestValue As Integer

        valueLoc = -1

        For loc = EastDiamondStartAt To EastDiamondEndAt
            If EastHandDiscard(loc) <> "P" Then
                If EastTotalDiamondCount = 1 Then 'Last Card.
                    valueLoc = loc
                    Exit For
                ElseIf SortedEastHandValue(loc) = 1 Then
                    valueLoc = loc
                End If
            End If
        Next loc

        ' If no diamond qualified, EastCardSuitPlayed and EastCardValuePlayed keep their earlier
        ' contents when they are recorded below.
        If valueLoc <> -1 Then
            loc = valueLoc

            EastHandDiscard(loc) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(loc)
            EastCardValuePlayed = SortedEastHandValue(loc)


            greatestValue = SortedEastHandValue(loc)

            Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
            frmPlayTable.EastCard.Image = SortedEastHand(loc)

            PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1

            EastTotalDiamondCount = EastTotalDiamondCount - 1
            ' Diamond trump test: PlayTrumpSuit is "D", or East selected "N" while holding "D".
            If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then 'Using Diamond Card as Trump to Win Trick.
                Call ResetEastTrumpRange()
            End If
        End If

        Call ResetEastSuitRange("D")
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Uses the same selection over the heart range: the first unplayed heart when
    ''' EastTotalHeartCount is 1, otherwise the last unplayed heart of value 1.
    ''' </summary>
    Public Sub EastHeartPlayHighestExcludingAce()

        Dim count As Integer = 0
        Dim valueLoc, loc As Integer
        Dim greatestValue As Integer

        valueLoc = -1

        For loc = EastHeartStartAt To EastHeartEndAt
            If EastHandDiscard(loc) <> "P" Then
                If EastTotalHeartCount = 1 Then 'Last Card.
                    valueLoc = loc
                    Exit For
                ElseIf SortedEastHandValue(loc) = 1 Then
                    valueLoc = loc
                End If
            End If
        Next loc

        If valueLoc <> -1 Then
            loc = valueLoc

            ' The mark comes before any reporting, so a repeated scan cannot pick this heart.
            EastHandDiscard(loc) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(loc)
            EastCardValuePlayed = SortedEastHandValue(loc)


            greatestValue = SortedEastHandValue(loc)

            Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
            frmPlayTable.EastCard.Image = SortedEastHand(loc)

            PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1

            EastTotalHeartCount = EastTotalHeartCount - 1
            ' Heart trump test: PlayTrumpSuit is "H", or East selected "N" while holding "H".
            If PlayTrumpSuit = "H" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then 'Using Heart Card as Trump to Win Trick.
                Call ResetEastTrumpRange()
            End If
        End If

        Call ResetEastSuitRange("H")
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Uses the same selection over the spade range, driven by EastTotalSpadeCount.
    ''' </summary>
    Public Sub EastSpadePlayHighestExcludingAce()

        Dim count As Integer = 0
        Dim valueLoc, loc As Integer
        Dim greatestValue As Integer

        valueLoc = -1

        For loc = EastSpadeStartAt To EastSpadeEndAt
            If EastHandDiscard(loc) <> "P" Then
                If EastTotalSpadeCount = 1 Then 'Last Card.
                    valueLoc = loc
                    Exit For
                ElseIf SortedEastHandValue(loc) = 1 Then
                    valueLoc = loc
                End If
            End If
        Next loc

        If valueLoc <> -1 Then
            loc = valueLoc

            EastHandDiscard(loc) = "P"
            EastCardSuitPlayed = SortedEastHandSuit(loc)
            EastCardValuePlayed = SortedEastHandValue(loc)


            greatestValue = SortedEastHandValue(loc)

            Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
            frmPlayTable.EastCard.Image = SortedEastHand(loc)

            ' Both spade counts fall by one, matching the "P" mark just set.
            PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1

            EastTotalSpadeCount = EastTotalSpadeCount - 1

            ' Spade trump test: PlayTrumpSuit is "S", or East selected "N" while holding "S".
            If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then 'Using Spade Card as Trump to Win Trick.
                Call ResetEastTrumpRange()
            End If
        End If

        Call ResetEastSuitRange("S")
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Walks the club range from EndAt down to StartAt and plays the first unplayed card it meets,
    ''' the one at the highest index still held. Example: with range 5 to 9 and positions 9 and 8
    ''' marked "P", position 7 is played.
    ''' </summary>
    Public Sub EastClubPlayLowestExcludingAce()

        Dim loc As Integer

        For loc = EastClubEndAt To EastClubStartAt Step -1
            If EastHandDiscard(loc) <> "P" Then
                EastHandDiscard(loc) = "P"

                EastCardSuitPlayed = SortedEastHandSuit(loc)
                EastCardValuePlayed = SortedEastHandValue(loc)

                Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
                frmPlayTable.EastCard.Image = SortedEastHand(loc)
                EastTotalClubCount = EastTotalClubCount - 1

                PlayEastRemainingClubsCount = PlayEastRemainingClubsCount - 1

                ' Club trump test, run after both counts have dropped.
                If PlayTrumpSuit = "C" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "C") Then 'Using Club Card as Trump to Win Trick.
                    Call ResetEastTrumpRange()
                End If
                ' Exit For limits each call to exactly one card. If every club slot is already
                ' marked, nothing changes and RecordEastResults gets the earlier values.
                Exit For
            End If
        Next loc

        ' Unlike the Highest routines, this routine makes no ResetEastSuitRange call.
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)
    End Sub

    ''' <summary>
    ''' Uses the same backward scan over the diamond range: the unplayed diamond at the highest
    ''' index is played.
    ''' </summary>
    Public Sub EastDiamondPlayLowestExcludingAce()

        Dim loc As Integer

        For loc = EastDiamondEndAt To EastDiamondStartAt Step -1
            If EastHandDiscard(loc) <> "P" Then
                EastHandDiscard(loc) = "P"

                EastCardSuitPlayed = SortedEastHandSuit(loc)
                EastCardValuePlayed = SortedEastHandValue(loc)

                Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
                frmPlayTable.EastCard.Image = SortedEastHand(loc)

                EastTotalDiamondCount = EastTotalDiamondCount - 1

                PlayEastRemainingDiamondsCount = PlayEastRemainingDiamondsCount - 1

                If PlayTrumpSuit = "D" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "D") Then 'Using Diamond Card as Trump to Win Trick.
                    Call ResetEastTrumpRange()
                End If
                Exit For
            End If
        Next loc

        ' Records the diamond just played, or the earlier values if no unmarked diamond was found.
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Uses the same backward scan over the heart range, stopping at the first unmarked slot.
    ''' </summary>
    Public Sub EastHeartPlayLowestExcludingAce()

        Dim loc As Integer

        For loc = EastHeartEndAt To EastHeartStartAt Step -1
            If EastHandDiscard(loc) <> "P" Then
                EastHandDiscard(loc) = "P"

                EastCardSuitPlayed = SortedEastHandSuit(loc)
                EastCardValuePlayed = SortedEastHandValue(loc)

                Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
                frmPlayTable.EastCard.Image = SortedEastHand(loc)

                EastTotalHeartCount = EastTotalHeartCount - 1

                PlayEastRemainingHeartsCount = PlayEastRemainingHeartsCount - 1

                If PlayTrumpSuit = "H" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "H") Then 'Using Heart Card as Trump to Win Trick.
                    Call ResetEastTrumpRange()
                End If
                Exit For
            End If
        Next loc

        ' Records the heart just played, or the earlier values if none was found.
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

    ''' <summary>
    ''' Uses the same backward scan over the spade range, stopping at the first unmarked slot.
    ''' </summary>
    Public Sub EastSpadePlayLowestExcludingAce()

        Dim loc As Integer

        For loc = EastSpadeEndAt To EastSpadeStartAt Step -1
            If EastHandDiscard(loc) <> "P" Then
                EastHandDiscard(loc) = "P"

                EastCardSuitPlayed = SortedEastHandSuit(loc)
                EastCardValuePlayed = SortedEastHandValue(loc)

                Call RecordPlayedCard("E", SortedEastHandSuit(loc), SortedEastHandValue(loc))
                frmPlayTable.EastCard.Image = SortedEastHand(loc)

                EastTotalSpadeCount = EastTotalSpadeCount - 1

                PlayEastRemainingSpadesCount = PlayEastRemainingSpadesCount - 1

                If PlayTrumpSuit = "S" Or (SelectedEastTrumpSuit = "N" And HoldSelectedEastTrumpSuit = "S") Then 'Using Spade Card as Trump to Win Trick.
                    Call ResetEastTrumpRange()
                End If
                Exit For
            End If
        Next loc

        ' Records the spade just played, or the earlier values if every spade slot was already
        ' marked.
        Call RecordEastResults(EastCardSuitPlayed, EastCardValuePlayed)

    End Sub

End Module
