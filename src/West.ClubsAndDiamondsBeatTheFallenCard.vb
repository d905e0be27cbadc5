' Chooses and plays one of West's clubs, or one of West's diamonds, using module-level hand state:
' the sorted hand arrays, the start and end index of each suit, the "P" played markers and
' WinningCardValue. Each routine takes one of three paths. When PlayHandDirection is "U" it
' searches downward for the highest card not above the winning value. When another suit has
' trumped the trick it plays the first unplayed card of the suit. Otherwise a forward scan records
' a low and a highest candidate and then picks between them. The chosen card goes through one play
' step that marks it, reports it and updates the counters, and the routine then calls
' ResetWestSuitRange and RecordWestResults in that order.
Option Strict Off
Option Explicit On
Partial Module West

    ''' <summary>
    ''' Picks one unplayed club between WestClubStartAt and WestClubEndAt and plays it, leaving
    ''' WestCardSuitPlayed and WestCardValuePlayed set for RecordWestResults; the search paths
    ''' assume at least one unplayed club exists in that range.
    ''' </summary>
    Public Sub WestClubsBeatTheFallenCard()

        ' Current index into the sorted hand arrays; every play step below plays the card at this
        ' index, so each GoTo into a play step sets it first.
        Dim WestClubCtr As Integer
        Dim LowClubValue As Integer
        ' Fallback index: each unplayed club of value 1 overwrites it, while the first card the
        ' scan accepts sets it only if it is still -1; LowClubValue is stored only in that second
        ' case, so it stays 0 after a 1 is taken.
        Dim LowClubIndex As Integer = -1
        Dim PlayToClubValue As Integer
        ' Becomes "Y" only after the first downward pass of the under search finds nothing, so the
        ' second pass plays the first unplayed club from the top.
        Dim CardFound As String = ""
        ' Value and index of the most recent card the scan accepted; the index stays -1 until one
        ' is accepted.
        Dim HighestClubValue As Integer
        Dim HighestClubIndex As Integer
        HighestClubIndex = -1
        LowClubIndex = -1

        ' The "U" direction skips the scan and candidate logic entirely.
        If PlayHandDirection = "U" Then GoTo PlayUnderTheWinningClubLC
        ' When clubs are not trump and WasTrumped is "Y", control goes straight to the path that
        ' plays the first unplayed club, because LowClubIndex is still -1.
        If PlayTrumpSuit <> "C" Then
            If WasTrumped = "Y" Then GoTo TrumpedClubNotHitTheFloor
        End If

        ' The forward scan visits indices upward from WestClubStartAt; each card is skipped,
        ' recorded as a candidate, or ends the scan early.
        WestClubCtr = WestClubStartAt
FindLowClub:

        '--  See if West can beat the Under Card
        If WestHandDiscard(WestClubCtr) <> "P" Then
            ' An unplayed 1 is set aside as a fallback and never becomes a candidate; it is played
            ' only if the scan accepts nothing else.
            If SortedWestHandValue(WestClubCtr) = 1 Then
                LowClubIndex = WestClubCtr
                GoTo BypassToHereLC
            End If
        End If

        '--  Play Lowest NonBonus Club
        If WestHandDiscard(WestClubCtr) = "P" Then GoTo GetNextWestClubLC

        '-- If the ClubValue is greater than the WinningCard OR ClubValue IS less than twoAND winningcard is over 1
        If SortedWestHandValue(WestClubCtr) > WinningCardValue Or SortedWestHandValue(WestClubCtr) < 2 And WinningCardValue > 1 Then
            '-- record the higher NonBonus index
            If LowClubIndex = -1 Then
                LowClubIndex = WestClubCtr
                LowClubValue = SortedWestHandValue(WestClubCtr)
            End If
            HighestClubIndex = WestClubCtr
            HighestClubValue = SortedWestHandValue(WestClubCtr)
            '   If the club is higher than the winning card
            If HighestClubValue > WinningCardValue Then
                If WinningCardValue > 1 Then GoTo PlayClubAboveTheUnderLC
            End If
            GoTo GetNextWestClubLC
        End If

        '-- If the card is higher than the winning card
        If SortedWestHandValue(WestClubCtr) > WinningCardValue Then
            '-- Play the lowest club above the winning card
            If HighestClubIndex <= LowClubIndex Then
                WestClubCtr = LowClubIndex
            Else
                WestClubCtr = HighestClubIndex
            End If
' Shared play step, reached by GoTo with WestClubCtr already on the chosen club; marking it "P" is
' what makes every later scan skip it.
ThrowHighestOrLowestLC:
            WestHandDiscard(WestClubCtr) = "P"
            WestCardSuitPlayed = SortedWestHandSuit(WestClubCtr)
            WestCardValuePlayed = SortedWestHandValue(WestClubCtr)
            PlayToClubValue = SortedWestHandValue(WestClubCtr)
            ' The played card is reported under "W" with its suit and value before the table image
            ' changes.
            RecordPlayedCard("W", SortedWestHandSuit(WestClubCtr), SortedWestHandValue(WestClubCtr))
            frmPlayTable.WestCard.Image = SortedWestHand(WestClubCtr)
            ' Both club counters drop by one for each card played here.
            WestTotalClubCount = WestTotalClubCount - 1
            'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
            PlayWestRemainingClubsCount -= 1
            ' The trump range is reset only when clubs are trump, or when West's selected trump is
            ' "N" and HoldSelectedWestTrumpSuit is "C".
            If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then ResetWestTrumpRange()
            GoTo UpdateTheScreenLC
        End If

' Both labels continue the scan, so a 1 leaves through here without stopping the scan.
BypassToHereLC:
GetNextWestClubLC:
        WestClubCtr = WestClubCtr + 1
        If WestClubEndAt >= WestClubCtr Then GoTo FindLowClub

PlayClubAboveTheUnderLC:
        ' First decision after the scan: no candidate was accepted but a 1 was seen, so the last 1
        ' met is played.
        If HighestClubIndex = -1 Then
            If LowClubIndex <> -1 Then
                WestClubCtr = LowClubIndex
                GoTo ThrowHighestOrLowestLC
            End If
        End If

        '-- Throw the Lowest
        If HighestClubIndex <> -1 And PlayLead = "N" Then
            WestClubCtr = HighestClubIndex
            GoTo ThrowHighestOrLowestLC
        End If
        ' Otherwise the low candidate is played only if it lies at or before the highest one, is
        ' strictly smaller and has a stored nonzero value. Example: winning 1, unplayed clubs 3 at
        ' index 10 and 7 at 11; no early stop, low is 3 and highest is 7, so 3 is played unless
        ' PlayLead is "N", in which case 7 is.
        If (((LowClubIndex <= HighestClubIndex)) And (LowClubValue < HighestClubValue) And LowClubValue <> 0) Then
            WestClubCtr = LowClubIndex
            GoTo ThrowHighestOrLowestLC
        End If

        '-- Throw the Highest
        If HighestClubIndex > -1 Then WestClubCtr = HighestClubIndex : GoTo ThrowHighestOrLowestLC
TrumpedClubNotHitTheFloor:

        '-- Play Higest NonBonus
        If LowClubIndex = -1 Then
            WestClubCtr = WestClubStartAt
            Do Until WestHandDiscard(WestClubCtr) <> "P"
                WestClubCtr = WestClubCtr + 1
                If WestClubCtr > WestClubEndAt Then GoTo ThrowHighestOrLowestLC
            Loop
            GoTo ThrowHighestOrLowestLC
        End If
PlayHighestClubLC:
        WestClubCtr = WestClubEndAt
GetHighestWestClubLC:
        If WestHandDiscard(WestClubCtr) = "P" Then GoTo NextHighestWestClubLC
ThrowTheHighestOrLowestClubLC:
        WestHandDiscard(WestClubCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestClubCtr)
        WestCardValuePlayed = SortedWestHandValue(WestClubCtr)
        PlayToClubValue = SortedWestHandValue(WestClubCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestClubCtr), SortedWestHandValue(WestClubCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestClubCtr)
        WestTotalClubCount = WestTotalClubCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingClubsCount -= 1
        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC

NextHighestWestClubLC:
        WestClubCtr = WestClubCtr - 1
        If WestClubCtr >= WestClubStartAt Then GoTo GetHighestWestClubLC
        If PlayTrumpSuit <> "C" Then
            If WasTrumped = "Y" Then GoTo GetLowestWestClubLC
        End If
        WestClubCtr = WestClubStartAt
        If WestHandDiscard(WestClubCtr) = "P" Then GoTo GetNextLowestWestClubLC
TheEndOfTheGameTaysLC:

        WestHandDiscard(WestClubCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestClubCtr)
        WestCardValuePlayed = SortedWestHandValue(WestClubCtr)
        PlayToClubValue = SortedWestHandValue(WestClubCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestClubCtr), SortedWestHandValue(WestClubCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestClubCtr)
        WestTotalClubCount = WestTotalClubCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingClubsCount -= 1
        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
GetNextLowestWestClubLC:
        WestClubCtr = WestClubCtr + 1
        If WestClubEndAt >= WestClubCtr Then GoTo FindLowClub
        Exit Sub

        '-- Play the highest Club that does not beat the winning card
PlayUnderTheWinningClubLC:
        WestClubCtr = WestClubEndAt
GetUnderTheWinningClubLC:
        If WestHandDiscard(WestClubCtr) = "P" Then GoTo NextUnderTheWinningClubLC
        ' On the second pass any unplayed card qualifies, so the highest one left is played.
        If CardFound = "Y" Then GoTo ThrowUnderTheWinningClubLC
        If SortedWestHandValue(WestClubCtr) > WinningCardValue Then GoTo NextUnderTheWinningClubLC
ThrowUnderTheWinningClubLC:
        WestHandDiscard(WestClubCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestClubCtr)
        WestCardValuePlayed = SortedWestHandValue(WestClubCtr)
        PlayToClubValue = SortedWestHandValue(WestClubCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestClubCtr), SortedWestHandValue(WestClubCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestClubCtr)
        WestTotalClubCount = WestTotalClubCount - 1
        PlayWestRemainingClubsCount -= 1
        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
NextUnderTheWinningClubLC:
        HighestClubIndex = WestClubCtr
        WestClubCtr = WestClubCtr - 1
        If WestClubCtr >= WestClubStartAt Then GoTo GetUnderTheWinningClubLC
        '-- None under the winning card, so take the highest one left
        CardFound = "Y"
        GoTo PlayUnderTheWinningClubLC

        '-- Play the Lowest Club Available


GetLowestWestClubLC:
        WestClubCtr = WestClubStartAt
PlayLowestNonDesiredWestClubLC:
        If WestHandDiscard(WestClubCtr) <> "P" Then
            If SortedWestHandValue(WestClubCtr) = 1 Then
                GoTo NextLowestWestClubLC
            End If
        End If
        If WestHandDiscard(WestClubCtr) = "P" Then GoTo GetNextWestClubLC
SpecialLowestPlayLC:
        WestHandDiscard(WestClubCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestClubCtr)
        WestCardValuePlayed = SortedWestHandValue(WestClubCtr)
        PlayToClubValue = SortedWestHandValue(WestClubCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestClubCtr), SortedWestHandValue(WestClubCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestClubCtr)
        WestTotalClubCount = WestTotalClubCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingClubsCount -= 1
        If PlayTrumpSuit = "C" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "C") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
NextLowestWestClubLC:
        '-- Record the Highest Index in case More than one under
        HighestClubIndex = WestClubCtr

        WestClubCtr = WestClubCtr + 1
        If WestClubEndAt >= WestClubCtr Then GoTo PlayLowestNonDesiredWestClubLC
        If SortedWestHandValue(WestClubStartAt) = 1 Then
            If WestHandDiscard(WestClubStartAt) <> "P" Then
                WestClubCtr = WestClubStartAt
                GoTo SpecialLowestPlayLC
            End If
        End If
' Every play ends here: ResetWestSuitRange("C") runs before RecordWestResults, which reads the
' suit and value set by the play step.
UpdateTheScreenLC:
        ResetWestSuitRange("C")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
    ''' <summary>
    ''' Same selection as the club routine, over WestDiamondStartAt to WestDiamondEndAt, testing "D"
    ''' for trump and updating the diamond counters.
    ''' </summary>
    Public Sub WestDiamondsBeatTheFallenCard()

        Dim WestDiamondCtr As Integer
        Dim LowDiamondValue As Integer
        Dim LowDiamondIndex As Integer = -1
        Dim PlayToDiamondValue As Integer
        ' Set to "Y" only when the under search's first pass finds no diamond at or below the
        ' winning value.
        Dim CardFound As String = ""
        Dim HighestDiamondValue As Integer
        Dim HighestDiamondIndex As Integer
        HighestDiamondIndex = -1

        ' The "U" direction goes to the under search; a trick trumped by another suit goes to the
        ' first-unplayed path.
        If PlayHandDirection = "U" Then GoTo PlayUnderTheWinningDiamondLC
        If PlayTrumpSuit <> "D" Then
            If WasTrumped = "Y" Then GoTo TrumpedDiamondNotHitTheFloor
        End If

        WestDiamondCtr = WestDiamondStartAt
FindLowDiamond:

        '--  See if West can beat the Under Card
        If WestHandDiscard(WestDiamondCtr) <> "P" Then
            ' An unplayed 1 becomes the fallback and is never a candidate.
            If SortedWestHandValue(WestDiamondCtr) = 1 Then
                LowDiamondIndex = WestDiamondCtr
                GoTo BypassToHereLC
            End If
        End If

        '--  Play Lowest NonBonus Diamond
        If WestHandDiscard(WestDiamondCtr) = "P" Then GoTo GetNextWestDiamondLC

        '-- If the DiamondValue is greater than the WinningCard OR DiamondValue IS less than twoAND winningcard is over 1
        If SortedWestHandValue(WestDiamondCtr) > WinningCardValue Or SortedWestHandValue(WestDiamondCtr) < 2 And WinningCardValue > 1 Then
            '-- record the higher NonBonus index
            If LowDiamondIndex = -1 Then
                LowDiamondIndex = WestDiamondCtr
                LowDiamondValue = SortedWestHandValue(WestDiamondCtr)
            End If
            HighestDiamondIndex = WestDiamondCtr
            HighestDiamondValue = SortedWestHandValue(WestDiamondCtr)
            '   If the Diamond is higher than the winning card
            If HighestDiamondValue > WinningCardValue Then
                If WinningCardValue > 1 Then GoTo PlayDiamondAboveTheUnderLC
            End If
            GoTo GetNextWestDiamondLC
        End If

        '-- If the card is higher than the winning card
        If SortedWestHandValue(WestDiamondCtr) > WinningCardValue Then
            If HighestDiamondIndex <= LowDiamondIndex Then
                WestDiamondCtr = LowDiamondIndex
            Else
                WestDiamondCtr = HighestDiamondIndex
            End If
        End If
        ' Cards that are neither skipped nor accepted continue the scan, which also keeps the play
        ' step below from being entered by falling through.
        GoTo GetNextWestDiamondLC
' Shared play step, entered only by GoTo with WestDiamondCtr set to the chosen diamond.
ThrowHighestOrLowestLC:
        WestHandDiscard(WestDiamondCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestDiamondCtr)
        WestCardValuePlayed = SortedWestHandValue(WestDiamondCtr)
        PlayToDiamondValue = SortedWestHandValue(WestDiamondCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestDiamondCtr), SortedWestHandValue(WestDiamondCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestDiamondCtr)
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingDiamondsCount -= 1
        ' The trump range is reset when diamonds are trump, or when West's selection is "N" with
        ' "D" held.
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC

BypassToHereLC:
GetNextWestDiamondLC:
        WestDiamondCtr = WestDiamondCtr + 1
        If WestDiamondEndAt >= WestDiamondCtr Then GoTo FindLowDiamond

PlayDiamondAboveTheUnderLC:
        ' A 1 is played only when the scan accepted no candidate.
        If HighestDiamondIndex = -1 Then
            If LowDiamondIndex <> -1 Then
                WestDiamondCtr = LowDiamondIndex
                GoTo ThrowHighestOrLowestLC
            End If
        End If

        '-- Throw the Lowest
        If HighestDiamondIndex <> -1 And PlayLead = "N" Then
            WestDiamondCtr = HighestDiamondIndex
            GoTo ThrowHighestOrLowestLC
        End If
        If (((LowDiamondIndex <= HighestDiamondIndex)) And (LowDiamondValue < HighestDiamondValue) And LowDiamondValue <> 0) Then
            WestDiamondCtr = LowDiamondIndex
            GoTo ThrowHighestOrLowestLC
        End If

        '-- Throw the Highest
        If HighestDiamondIndex > -1 Then WestDiamondCtr = HighestDiamondIndex : GoTo ThrowHighestOrLowestLC
TrumpedDiamondNotHitTheFloor:

        '-- Play Higest NonBonus
        If LowDiamondIndex = -1 Then
            WestDiamondCtr = WestDiamondStartAt
            Do Until WestHandDiscard(WestDiamondCtr) <> "P"
                WestDiamondCtr = WestDiamondCtr + 1
                If WestDiamondCtr > WestDiamondEndAt Then GoTo ThrowHighestOrLowestLC
            Loop
            GoTo ThrowHighestOrLowestLC
        End If
PlayHighestDiamondLC:
        WestDiamondCtr = WestDiamondEndAt
GetHighestWestDiamondLC:
        If WestHandDiscard(WestDiamondCtr) = "P" Then GoTo NextHighestWestDiamondLC
ThrowTheHighestOrLowestDiamondLC:
        WestHandDiscard(WestDiamondCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestDiamondCtr)
        WestCardValuePlayed = SortedWestHandValue(WestDiamondCtr)
        PlayToDiamondValue = SortedWestHandValue(WestDiamondCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestDiamondCtr), SortedWestHandValue(WestDiamondCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestDiamondCtr)
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingDiamondsCount -= 1
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC

NextHighestWestDiamondLC:
        WestDiamondCtr = WestDiamondCtr - 1
        If WestDiamondCtr >= WestDiamondStartAt Then GoTo GetHighestWestDiamondLC
        If PlayTrumpSuit <> "D" Then
            If WasTrumped = "Y" Then GoTo GetLowestWestDiamondLC
        End If
        WestDiamondCtr = WestDiamondStartAt
        If WestHandDiscard(WestDiamondCtr) = "P" Then GoTo GetNextLowestWestDiamondLC
TheEndOfTheGameTaysLC:

        WestHandDiscard(WestDiamondCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestDiamondCtr)
        WestCardValuePlayed = SortedWestHandValue(WestDiamondCtr)
        PlayToDiamondValue = SortedWestHandValue(WestDiamondCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestDiamondCtr), SortedWestHandValue(WestDiamondCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestDiamondCtr)
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingDiamondsCount -= 1
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
GetNextLowestWestDiamondLC:
        WestDiamondCtr = WestDiamondCtr + 1
        If WestDiamondEndAt >= WestDiamondCtr Then GoTo FindLowDiamond
        Exit Sub

        '-- Play the highest Diamond that does not beat the winning card
PlayUnderTheWinningDiamondLC:
        ' Downward search for the highest unplayed diamond not above WinningCardValue; after a
        ' failed pass CardFound makes the restart take the top unplayed diamond.
        WestDiamondCtr = WestDiamondEndAt
GetUnderTheWinningDiamondLC:
        If WestHandDiscard(WestDiamondCtr) = "P" Then GoTo NextUnderTheWinningDiamondLC
        If CardFound = "Y" Then GoTo ThrowUnderTheWinningDiamondLC
        If SortedWestHandValue(WestDiamondCtr) > WinningCardValue Then GoTo NextUnderTheWinningDiamondLC
ThrowUnderTheWinningDiamondLC:
        WestHandDiscard(WestDiamondCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestDiamondCtr)
        WestCardValuePlayed = SortedWestHandValue(WestDiamondCtr)
        PlayToDiamondValue = SortedWestHandValue(WestDiamondCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestDiamondCtr), SortedWestHandValue(WestDiamondCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestDiamondCtr)
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        PlayWestRemainingDiamondsCount -= 1
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
NextUnderTheWinningDiamondLC:
        HighestDiamondIndex = WestDiamondCtr
        WestDiamondCtr = WestDiamondCtr - 1
        If WestDiamondCtr >= WestDiamondStartAt Then GoTo GetUnderTheWinningDiamondLC
        '-- None under the winning card, so take the highest one left
        CardFound = "Y"
        GoTo PlayUnderTheWinningDiamondLC

        '-- Play the Lowest Diamond Available


GetLowestWestDiamondLC:
        WestDiamondCtr = WestDiamondStartAt
PlayLowestNonDesiredWestDiamondLC:
        If WestHandDiscard(WestDiamondCtr) <> "P" Then
            If SortedWestHandValue(WestDiamondCtr) = 1 Then
                GoTo NextLowestWestDiamondLC
            End If
        End If
        If WestHandDiscard(WestDiamondCtr) = "P" Then GoTo GetNextWestDiamondLC
SpecialLowestPlayLC:
        WestHandDiscard(WestDiamondCtr) = "P"
        WestCardSuitPlayed = SortedWestHandSuit(WestDiamondCtr)
        WestCardValuePlayed = SortedWestHandValue(WestDiamondCtr)
        PlayToDiamondValue = SortedWestHandValue(WestDiamondCtr)
        RecordPlayedCard("W", SortedWestHandSuit(WestDiamondCtr), SortedWestHandValue(WestDiamondCtr))
        frmPlayTable.WestCard.Image = SortedWestHand(WestDiamondCtr)
        WestTotalDiamondCount = WestTotalDiamondCount - 1
        'UPGRADEWARNING: Decrement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6B35FFAC-C387-4657-BE89-31C323FCCDC7"'
        PlayWestRemainingDiamondsCount -= 1
        If PlayTrumpSuit = "D" Or (SelectedWestTrumpSuit = "N" And HoldSelectedWestTrumpSuit = "D") Then ResetWestTrumpRange()
        GoTo UpdateTheScreenLC
NextLowestWestDiamondLC:
        '-- Record the Highest Index in case More than one under
        HighestDiamondIndex = WestDiamondCtr

        WestDiamondCtr = WestDiamondCtr + 1
        If WestDiamondEndAt >= WestDiamondCtr Then GoTo PlayLowestNonDesiredWestDiamondLC
        If SortedWestHandValue(WestDiamondStartAt) = 1 Then
            If WestHandDiscard(WestDiamondStartAt) <> "P" Then
                WestDiamondCtr = WestDiamondStartAt
                GoTo SpecialLowestPlayLC
            End If
        End If
UpdateTheScreenLC:
        ' Final step for every diamond play: the suit range is reset before the result is
        ' recorded.
        ResetWestSuitRange("D")
        RecordWestResults(WestCardSuitPlayed, WestCardValuePlayed)
    End Sub
End Module
