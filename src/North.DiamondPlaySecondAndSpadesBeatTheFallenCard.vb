Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Color
Imports System.Drawing

Partial Module North

#Region "North Play Next Card"

#Region "North Diamonds"

#Region "Play next highest diamond"
    ''' <summary>
    ''' Spades are sorted with the Ace first at NorthDiamondStartAt, so scanning upward goes from
    ''' highest to lowest.
    ''' </summary>
    Public Sub NorthDiamondPlaySecondHighest()
        ' Play the second highest diamond still in hand.
        ' Hold back the Ace - keep control of the suit in case partner wins the first trick.

        Dim FinalDiscard As Integer
        Dim SkipFirst As Integer = 0
        Dim x As Integer

        ' If we are first to play, the first card still in hand is played.
        ' In all other cases, the highest card is skipped.
        If PlayFirstOrSecond = "F" Then
            SkipFirst = 1
            ' The "F" flag is used up here, so it only affects this one play.
            PlayFirstOrSecond = ""
        End If

        x = NorthDiamondStartAt
        Do
            ' if the card is not discarded and this is the only card, then play it no matter what.
            ' if we are first to play, play it as well.
            ' Otherwise don't play an Ace.
            If NorthHandDiscard(x) <> "P" Then
                If NorthTotalDiamondCount = 1 Then
                    ' When the suit is down to one card it is played even if it is the Ace.
                    GoTo PlayThisDiamond
                ElseIf SkipFirst = 1 Then
                    ' When first to play, this is the first unplayed diamond, which may be the
                    ' Ace.
                    GoTo PlayThisDiamond
                ElseIf SortedNorthHandValue(x) = 1 Then
                    ' skip the highest card
                    SkipFirst = SkipFirst + 1
                    ' Skipping the Ace sets SkipFirst to 1, so the next unplayed card is played by
                    ' the check above.
                    GoTo TryNextCard
                End If
            End If

            ' skip over ALREADY DISCARDED cards and, if this is not the last card
            ' in the suit, the first card still in hand.
            If NorthHandDiscard(x) = "P" Then
                GoTo TryNextCard
            ElseIf NorthTotalDiamondCount = 1 Then
            ElseIf SkipFirst = 0 Then
                ' Without an Ace, the first unplayed card sets SkipFirst and is passed over, so
                ' the second one is played.
                SkipFirst = SkipFirst + 1
                GoTo TryNextCard
            End If

            GoTo PlayThisDiamond

TryNextCard:
            x = x + 1
        Loop While NorthDiamondEndAt >= x
        ' End of searching for how high to play

        ' If no card was chosen, play the Ace if it is still in hand
        If SortedNorthHandValue(NorthDiamondStartAt) = 1 Then
            If NorthHandDiscard(NorthDiamondStartAt) <> "P" Then
                x = NorthDiamondStartAt
                GoTo PlayThisDiamond
            End If
        End If
        ' When no diamond is found, nothing is marked, shown or counted, but the range is still
        ' reset and RecordNorthResults gets the current NorthCardSuitPlayed and
        ' NorthCardValuePlayed.
        GoTo ResetDiamondRange

PlayThisDiamond:
        ' Marking the card "P" before the counts drop keeps the card from being chosen again on
        ' later tricks.
        NorthHandDiscard(x) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(x)
        NorthCardValuePlayed = SortedNorthHandValue(x)
        FinalDiscard = SortedNorthHandValue(x)
        RecordPlayedCard("N", SortedNorthHandSuit(x), SortedNorthHandValue(x))
        frmPlayTable.NorthCard.Image = SortedNorthHand(x)

        PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1
        NorthTotalDiamondCount = NorthTotalDiamondCount - 1

        ' If this is a trump suit, reset it so that if a diamond is led 
        ' and the play tries to trump it, the red suit logic will take over and handle it.
        If PlayTrumpSuit = "D" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "D") Then
            ResetNorthTrumpRange()
        End If

ResetDiamondRange:
        ' This runs on both the played and the nothing-played paths.
        ResetNorthSuitRange("D")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
#End Region

#Region "North Diamonds Play No Special Case Left Next Lowest Diamond"
    Public Sub NorthDiamondPlaySecondLowest()
        ' Play the second lowest diamond still in hand.
        ' If we still hold the Ace, play the lowest diamond instead.
        Dim FinalDiscard As Integer
        Dim x As Integer


        ' If we are first to play, the lowest card still in hand is played.
        ' In all other cases, we skip the lowest card.
        Dim SkipFirst As Integer = 0
        If PlayFirstOrSecond = "F" Then
            SkipFirst = 1
            PlayFirstOrSecond = ""
        End If


        ' Scan from the lowest diamond upward.
        x = NorthDiamondEndAt
        Do While True
            ' Don't try to play anything that has already been dropped
            If NorthHandDiscard(x) = "P" Then
                GoTo TryNextLowestDiamonds
            ElseIf NorthTotalDiamondCount = 1 Then
                ' Don't try to skip if this is the last diamond left in the suit.
            Else

                ' Don't skip if we still hold the Ace
                If SortedNorthHandValue(NorthDiamondStartAt) = 1 And NorthHandDiscard(NorthDiamondStartAt) <> "P" Then
                    ' While the Ace is still held, no skip is made, so the lowest unplayed diamond
                    ' is played.
                    GoTo PlayLowDiamond

                    ' Skip the lowest card still in hand once.
                ElseIf SkipFirst = 0 Then
                    ' Only the first unplayed card is skipped; the next unplayed card falls
                    ' through to be played.
                    SkipFirst = SkipFirst + 1
                    GoTo TryNextLowestDiamonds
                End If
            End If

PlayLowDiamond:
            NorthHandDiscard(x) = "P"

            NorthCardSuitPlayed = SortedNorthHandSuit(x)
            NorthCardValuePlayed = SortedNorthHandValue(x)
            FinalDiscard = SortedNorthHandValue(x)

            RecordPlayedCard("N", SortedNorthHandSuit(x), SortedNorthHandValue(x))
            frmPlayTable.NorthCard.Image = SortedNorthHand(x)

            NorthTotalDiamondCount = NorthTotalDiamondCount - 1
            PlayNorthRemainingDiamondsCount = PlayNorthRemainingDiamondsCount - 1

            ' If this is a trump suit, reset it so that if a diamond is led 
            ' and the play tries to trump it, the red suit logic will take over and handle it.
            If PlayTrumpSuit = "D" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "D") Then
                ResetNorthTrumpRange()
            End If

            Exit Do

TryNextLowestDiamonds:
            x = x - 1
            ' If every diamond is already played, the loop ends with nothing marked.
            If x < NorthDiamondStartAt Then Exit Do
        Loop

        ResetNorthSuitRange("D")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
#End Region

#End Region

#Region "North Spades"

#Region "Play next highest spade that will beat the Fallen Card"
    ''' <summary>
    ''' Values are compared as numbers, with the Ace (1) handled apart. For example, with
    ''' WinningCardValue 9 and unplayed spades A, 10, 5, the Ace is noted, the 10 stops the search
    ''' and is played, and the Ace is kept.
    ''' </summary>
    Public Sub NorthSpadesBeatTheFallenCard()
        ' At this point in the code the fallen card does not beat a spade
        ' This attempts to play a higher card and if it can not then
        ' it plays a low card
        Dim x As Integer
        Dim FinalDiscard As Integer
        Dim BestCardFound As Integer = -1
        Dim CompareCard As Integer
        Dim PlayAnyCard As String = ""
        Dim HighestCardNotPlayed As Integer
        Dim CardValue As Integer

        HighestCardNotPlayed = -1
        ' The outer loop below only ends by playing a card, so at least one spade must be
        ' unplayed.
        If PlayHandDirection = "U" Then GoTo PlayUnknownNorthHand
        If PlayTrumpSuit <> "S" Then
            ' When spades are not trump and the trick was trumped, no search is made and
            ' BestCardFound stays -1.
            If WasTrumped = "Y" Then GoTo PlayForSmallNorthSpade
        End If

        ' Test to find out if we have a card higher than the fallen card
        ' If we do not find one, we play our lowest spade
        x = NorthSpadeStartAt
SearchNextSpade:
        ' Only look at cards not played
        If NorthHandDiscard(x) <> "P" Then
            ' If we have an Ace, remember it as the best card
            If SortedNorthHandValue(x) = 1 Then
                BestCardFound = x
                ' Going to Skip leaves CompareCard unset when the Ace fills BestCardFound.
                GoTo Skip
            End If
        End If
        ' Only look at cards not played
        If NorthHandDiscard(x) <> "P" Then
            ' If we have a higher card than the fallen card, remember it
            If SortedNorthHandValue(x) > WinningCardValue Or
            (SortedNorthHandValue(x) < 2 And WinningCardValue > 1) Then
                ' Save the first card that beats the fallen card
                ' so we can use it later
                If BestCardFound = -1 Then
                    BestCardFound = x
                    CompareCard = SortedNorthHandValue(x) 'Save the value to compare
                End If
                HighestCardNotPlayed = x
                CardValue = SortedNorthHandValue(x)
                If CardValue > WinningCardValue Then
                    ' When WinningCardValue is 1, every non-Ace counts as higher and the scan does
                    ' not stop, so HighestCardNotPlayed ends on the last unplayed spade.
                    If WinningCardValue > 1 Then
                        'Stop searching, this card beats the fallen card
                        GoTo EndOfSpadeSearch
                    End If
                End If
            Else
                If SortedNorthHandValue(x) > WinningCardValue Then
                    If HighestCardNotPlayed <= BestCardFound Then
                        x = BestCardFound
                    Else
                        x = HighestCardNotPlayed
                    End If
                    GoTo GoDiscardCard
                End If
            End If
        End If
Skip:
        x = x + 1
        If NorthSpadeEndAt >= x Then GoTo SearchNextSpade

EndOfSpadeSearch:
        If HighestCardNotPlayed = -1 Then
            If BestCardFound <> -1 Then
                x = BestCardFound
                GoTo GoDiscardCard
            End If
        End If

        If HighestCardNotPlayed <> -1 And PlayLead = "E" Then
            ' Save time go discard and report it.
            x = HighestCardNotPlayed
            ' With PlayLead "E", the highest beating card found is played without weighing the
            ' held card.
            GoTo GoDiscardCard
        End If

        ' Try to beat the fallen card, but play our highest lower card
        ' if possible
        If BestCardFound <= HighestCardNotPlayed And CompareCard < CardValue _
        And CompareCard <> 0 Then
            ' At this point, we have both a card higher than the 
            ' fallen card and a card that is not higher than the  
            ' fallen card.  We try to play the highest one possible
            ' Signal partner to take the play back
            ' We need to play the x card because its value needs to
            ' be returned
            x = BestCardFound
            GoTo GoDiscardCard
        ElseIf HighestCardNotPlayed > -1 Then
            ' if all else failed play the highest card we found including
            ' an Ace.
            x = HighestCardNotPlayed
            ' This branch is reached when the Ace filled BestCardFound, because CompareCard then
            ' stays 0 and the test above fails.
            GoTo GoDiscardCard
        End If

PlayForSmallNorthSpade:
        ' Next Card in case no best card is found - or not trump and trick was already trumped
        ' Play the first card not already played.
        If BestCardFound = -1 Then
            ' Starting at NorthSpadeStartAt, this plays the highest unplayed spade, Ace included.
            x = NorthSpadeStartAt
            Do While NorthHandDiscard(x) = "P"
                x = x + 1
                If x > NorthSpadeEndAt Then Exit Do
            Loop
            GoTo GoDiscardCard
        End If

        ' We attempt to play the lowest card not already played.
        x = NorthSpadeEndAt
        Do
            If NorthHandDiscard(x) <> "P" Then GoTo GoDiscardCard
            x = x - 1
        Loop While x >= NorthSpadeStartAt

        If PlayTrumpSuit <> "S" Then
            If WasTrumped = "Y" Then GoTo FindLowestTrumpedSpade
        End If
        x = NorthSpadeStartAt
        ' Attempt to discard first card if not already played
        If NorthHandDiscard(x) = "P" Then
            ' this should never be reached If any spade was unplayed
        Else
            GoTo GoDiscardCard
        End If
        x = x + 1
        If NorthSpadeEndAt >= x Then GoTo SearchNextSpade
        Exit Sub

PlayUnknownNorthHand:
        Do While True
            x = NorthSpadeEndAt
            Do
                ' Only look at cards not played
                If NorthHandDiscard(x) <> "P" Then
                    ' On the first pass, don't play a card that beats the winning card
                    If PlayAnyCard = "Y" Then
                    Else
                        ' On the first pass only cards at or below WinningCardValue are played; an
                        ' Ace (1) never counts as beating here.
                        If SortedNorthHandValue(x) > WinningCardValue Then GoTo TryNextUnknownSpade
                    End If
                    GoTo GoDiscardCard
                End If
TryNextUnknownSpade:
                HighestCardNotPlayed = x
                x = x - 1
            Loop While x >= NorthSpadeStartAt
            ' Nothing found, so the next pass plays any card left
            PlayAnyCard = "Y"
        Loop

        ' Play the first card not already played that is not an Ace.
FindLowestTrumpedSpade:
        x = NorthSpadeStartAt
        Do
            If NorthHandDiscard(x) <> "P" Then
                ' The Ace is passed over so that a lower spade goes first.
                If SortedNorthHandValue(x) = 1 Then GoTo TryNextTrumpedSpade
            End If
            If NorthHandDiscard(x) = "P" Then GoTo Skip
            GoTo GoDiscardCard
TryNextTrumpedSpade:
            HighestCardNotPlayed = x
            x = x + 1
        Loop While NorthSpadeEndAt >= x

        ' Play Ace only as last resort.
        If SortedNorthHandValue(NorthSpadeStartAt) = 1 Then
            If NorthHandDiscard(NorthSpadeStartAt) <> "P" Then
                x = NorthSpadeStartAt
                GoTo GoDiscardCard
            End If
        End If
        ' When no spade is unplayed, the range is still reset and RecordNorthResults is called
        ' with the current played values.
        GoTo ResetSpadeRange

GoDiscardCard:
        NorthHandDiscard(x) = "P"
        NorthCardSuitPlayed = SortedNorthHandSuit(x)
        NorthCardValuePlayed = SortedNorthHandValue(x)
        FinalDiscard = SortedNorthHandValue(x)
        RecordPlayedCard("N", SortedNorthHandSuit(x), SortedNorthHandValue(x))
        frmPlayTable.NorthCard.Image = SortedNorthHand(x)

        NorthTotalSpadeCount = NorthTotalSpadeCount - 1
        PlayNorthRemainingSpadesCount = PlayNorthRemainingSpadesCount - 1

        ' If this is a trump suit, reset it so that if a spade is led 
        ' and the play tries to trump it, the red suit logic will take over and handle it.
        If PlayTrumpSuit = "S" Or (SelectedNorthTrumpSuit = "N" And HoldSelectedNorthTrumpSuit = "S") Then
            ResetNorthTrumpRange()
        End If

ResetSpadeRange:
        ResetNorthSuitRange("S")
        RecordNorthResults(NorthCardSuitPlayed, NorthCardValuePlayed)
    End Sub
#End Region

#End Region

#End Region
End Module
