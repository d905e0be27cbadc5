Partial Module North
    ''' <summary>
    ''' The heart and spade versions below follow the same steps.
    ''' </summary>
    Public Sub NorthDiamondPlayLowestExcludingAce()
        ' Scans from the end index back to the start index, so the unplayed card nearest the end
        ' is the one played.
        For i = DataVariables.NorthDiamondEndAt To DataVariables.NorthDiamondStartAt Step -1
            If DataVariables.NorthHandDiscard(i) = "P" Then Continue For

            ' Have North play diamond card:
            DataVariables.NorthHandDiscard(i) = "P"

            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(i)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(i)

            SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(i), DataVariables.SortedNorthHandValue(i))
            frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(i) ' now update the visible card being played in the playtable
            ' Both diamond counts go down together, by one for each card played.
            DataVariables.NorthTotalDiamondCount -= 1
            DataVariables.PlayNorthRemainingDiamondsCount -= 1

            ' check if North is not trump suit, reinsert back to trump range
            If DataVariables.PlayTrumpSuit = "D" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "D") Then
                ' Runs when diamonds are trumps, or when North's selected trump is "N" and the
                ' held selection is diamonds.
                ResetNorthTrumpRange()
            End If

            ' Leave after the first card so one call never plays two.
            Exit For
        Next i

        ' Runs even when no diamond was played, because all are marked "P" or the range is empty.
        ' It then records the suit and value left over from the previous play.
        RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub
    Public Sub NorthHeartPlayLowestExcludingAce()
        For i = DataVariables.NorthHeartEndAt To DataVariables.NorthHeartStartAt Step -1
            If DataVariables.NorthHandDiscard(i) = "P" Then Continue For

            ' Have North play heart card:
            DataVariables.NorthHandDiscard(i) = "P"

            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(i)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(i)
            SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(i), DataVariables.SortedNorthHandValue(i))
            frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(i) ' now update the visible card being played in the playtable
            DataVariables.NorthTotalHeartCount -= 1
            DataVariables.PlayNorthRemainingHeartsCount -= 1

            ' check if North is not trump suit, reinsert back to trump range
            If DataVariables.PlayTrumpSuit = "H" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "H") Then
                ResetNorthTrumpRange()
            End If

            Exit For
        Next i

        RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub
    Public Sub NorthSpadePlayLowestExcludingAce()
        For i = DataVariables.NorthSpadeEndAt To DataVariables.NorthSpadeStartAt Step -1

            If DataVariables.NorthHandDiscard(i) = "P" Then Continue For

            ' Have North play spade card:
            DataVariables.NorthHandDiscard(i) = "P"

            DataVariables.NorthCardSuitPlayed = DataVariables.SortedNorthHandSuit(i)
            DataVariables.NorthCardValuePlayed = DataVariables.SortedNorthHandValue(i)
            SharedCode.RecordPlayedCard("N", DataVariables.SortedNorthHandSuit(i), DataVariables.SortedNorthHandValue(i))
            frmPlayTable.NorthCard.Image = DataVariables.SortedNorthHand(i) ' now update the visible card being played in the playtable
            DataVariables.NorthTotalSpadeCount -= 1
            DataVariables.PlayNorthRemainingSpadesCount -= 1

            ' check if North is not trump suit, reinsert back to trump range
            If DataVariables.PlayTrumpSuit = "S" Or (DataVariables.SelectedNorthTrumpSuit = "N" And DataVariables.HoldSelectedNorthTrumpSuit = "S") Then
                ResetNorthTrumpRange()
            End If

            Exit For
        Next i

        RecordNorthResults(DataVariables.NorthCardSuitPlayed, DataVariables.NorthCardValuePlayed)

    End Sub
End Module
