' Picks and plays one of East's diamonds by walking the diamond slice of the sorted hand from its
' end index down to its start index, passing over cards already marked "P". With one diamond left,
' it plays that card. Otherwise it skips the first unplayed card and plays the next one. The
' exceptions are when the start-index card has value 1 and is unplayed, or when PlayFirstOrSecond
' is "F": then the first unplayed card is played. A joker (value 0) sets the shared joker flags
' before it is played. The chosen card is marked, recorded and shown, and the diamond counts are
' decremented. The suit range is then reset and the result recorded.
Partial Module EastWithJokers

    Public Sub EastDiamondPlaySecondLowestWithJokers()
        Dim index, playedvalue, counter As Integer
        counter = 0
        ' For example, with indexes 10 to 13 all unplayed, four diamonds and neither exception
        ' holding, index 13 is skipped and index 12 is played.
        For index = DataVariables.EastDiamondEndAt To DataVariables.EastDiamondStartAt Step -1
            If DataVariables.EastHandDiscard(index) = "P" Then GoTo cont1
            ' A single remaining diamond clears the first-or-second flag and is played on this
            ' pass; a big joker jumps straight to the play step.
            If DataVariables.EastTotalDiamondCount = 1 Then
                DataVariables.PlayFirstOrSecond = ""
                If DataVariables.SortedEastHandValue(index) = 0 Then
                    If DataVariables.EastHandDiscard(index) <> "P" Then
                        If DataVariables.SortedEastHandJokerValue(index) = 1 Then
                            DataVariables.BigJokerPlayed = "Y"
                            DataVariables.EastPlayedBigJoker = "Y"
                            DataVariables.EastBigJoker = ""
                            GoTo contplay
                        ElseIf DataVariables.SortedEastHandJokerValue(index) = 2 Then
                            DataVariables.SmallJokerPlayed = "Y"
                            DataVariables.EastPlayedSmallJoker = "Y"
                            DataVariables.EastSmallJoker = ""
                        End If
                    End If
                End If
            Else
                ' Both exception branches clear PlayFirstOrSecond and fall through, so the current
                ' card is played.
                If DataVariables.SortedEastHandValue(DataVariables.EastDiamondStartAt) = 1 And _
                      DataVariables.EastHandDiscard(DataVariables.EastDiamondStartAt) <> "P" Then
                    DataVariables.PlayFirstOrSecond = ""
                ElseIf DataVariables.PlayFirstOrSecond = "F" Then
                    DataVariables.PlayFirstOrSecond = ""
                ElseIf counter = 0 Then
                    ' The counter only rises from 0 to 1, so at most one unplayed card is skipped
                    ' by this branch.
                    counter = counter + 1
                    GoTo cont1
                End If
            End If
            If DataVariables.SortedEastHandValue(index) = 0 Then
                If DataVariables.EastHandDiscard(index) <> "P" Then
                    If DataVariables.SortedEastHandJokerValue(index) = 1 Then
                        DataVariables.BigJokerPlayed = "Y"
                        DataVariables.EastPlayedBigJoker = "Y"
                        DataVariables.EastBigJoker = ""
                        GoTo contplay
                    ElseIf DataVariables.SortedEastHandJokerValue(index) = 2 Then
                        DataVariables.SmallJokerPlayed = "Y"
                        DataVariables.EastPlayedSmallJoker = "Y"
                        DataVariables.EastSmallJoker = ""
                    End If
                End If
            End If
            ' Once a card has been skipped, a value-1 card is also passed over while more than two
            ' diamonds remain.
            If counter = 1 And DataVariables.SortedEastHandValue(index) = 1 And _
            DataVariables.EastTotalDiamondCount > 2 Then GoTo cont1
contplay:   DataVariables.EastHandDiscard(index) = "P"
            DataVariables.EastCardSuitPlayed = DataVariables.SortedEastHandSuit(index)
            DataVariables.EastCardValuePlayed = DataVariables.SortedEastHandValue(index)
            playedvalue = DataVariables.SortedEastHandValue(index)
            SharedCodewithJokers.RecordPlayedCardWithJokers("E", DataVariables.SortedEastHandSuit(index), DataVariables.SortedEastHandValue(index))
            DataVariables.frmJ.EastCard.Image = DataVariables.SortedEastHand(index)
            ' A play jumps to cont2, so each count drops by exactly one per call.
            DataVariables.EastTotalDiamondCount = DataVariables.EastTotalDiamondCount - 1
            DataVariables.PlayEastRemainingDiamondsCount = DataVariables.PlayEastRemainingDiamondsCount - 1
            GoTo cont2
cont1:  Next index
' This is reached after a play or when the loop runs out, and results come from the shared
' played-card fields rather than loop locals.
cont2:  ResetEastSuitRangeWithJokers("D")
        RecordEastResultsWithJokers(DataVariables.EastCardSuitPlayed, DataVariables.EastCardValuePlayed)
    End Sub
End Module
