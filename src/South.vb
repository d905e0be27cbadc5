' Rebuilds the South player's hand summary, which is held in shared module-level variables.
' ResetSouthHand first blanks every per-card flag and the four suit counters. It then walks the
' parallel arrays SortedSouthHandSuit and SortedSouthHandValue slot by slot, marking each held
' card with "Y" and counting it toward its suit. Those arrays must already be filled before the
' call, since this routine only reads them, and the flags and counts it leaves behind reflect only
' the slots it visits.
Option Strict Off
Option Explicit On
Module South
    ''' <summary>
    ''' Call this after the sorted South arrays change. The parsing loop only ever sets flags and
    ''' never clears them, so the blanking steps below are what stops a card from an earlier hand
    ''' still showing as held.
    ''' </summary>
    Public Sub ResetSouthHand()

        Dim SuitLetter As String
        Dim CardValue As Integer
        Dim z, CardCount As Integer
        ' The loop runs while z is below this value, so it reads slots 0 through 11, twelve slots
        ' in all.
        CardCount = 12 'minus 1 for zero based array

        ' The counters start at zero because the loop only adds to them.
        SouthTotalSpadeCount = 0
        SouthTotalHeartCount = 0
        SouthTotalClubCount = 0
        SouthTotalDiamondCount = 0

        'clear all games cards
        SouthSpadesAce = ""
        SouthSpadesKing = ""
        SouthSpadesQueen = ""
        SouthSpadesJack = ""
        SouthSpadesFour = ""
        SouthSpadesThree = ""
        SouthSpadesTwo = ""
        SouthHeartsAce = ""
        SouthHeartsKing = ""
        SouthHeartsQueen = ""
        SouthHeartsJack = ""
        SouthHeartsFour = ""
        SouthHeartsThree = ""
        SouthHeartsTwo = ""
        SouthClubsAce = ""
        SouthClubsKing = ""
        SouthClubsQueen = ""
        SouthClubsJack = ""
        SouthClubsFour = ""
        SouthClubsThree = ""
        SouthClubsTwo = ""
        SouthDiamondsAce = ""
        SouthDiamondsKing = ""
        SouthDiamondsQueen = ""
        SouthDiamondsJack = ""
        SouthDiamondsFour = ""
        SouthDiamondsThree = ""
        SouthDiamondsTwo = ""
        ' The Ten down to Five flags are blanked too, so all thirteen ranks of each suit start
        ' empty.
        SouthSpadesTen = ""
        SouthSpadesNine = ""
        SouthSpadesEight = ""
        SouthSpadesSeven = ""
        SouthSpadesSix = ""
        SouthSpadesFive = ""
        SouthHeartsTen = ""
        SouthHeartsNine = ""
        SouthHeartsEight = ""
        SouthHeartsSeven = ""
        SouthHeartsSix = ""
        SouthHeartsFive = ""
        SouthClubsTen = ""
        SouthClubsNine = ""
        SouthClubsEight = ""
        SouthClubsSeven = ""
        SouthClubsSix = ""
        SouthClubsFive = ""
        SouthDiamondsTen = ""
        SouthDiamondsNine = ""
        SouthDiamondsEight = ""
        SouthDiamondsSeven = ""
        SouthDiamondsSix = ""
        SouthDiamondsFive = ""

        'start deciphering hand
        z = 0

        Do
            'set variables
            SuitLetter = SortedSouthHandSuit(z)
            ' Stored values are shifted down by one, so a stored 1 becomes 0 (Ace) and a stored 13
            ' becomes 12 (Two), while a stored 0 becomes -1.
            CardValue = SortedSouthHandValue(z) - 1

            'empty card slot
            If (CardValue = -1) Then
                ' The label sits just before the index increment, so an empty slot is skipped and
                ' the loop moves on to the next slot instead of ending.
                GoTo exit_loop
            End If

            'spades
            If SuitLetter = "S" Then
                ' The suit count rises before the rank is checked, so a card whose value falls
                ' outside 0 to 12 still counts toward its suit without setting any flag.
                SouthTotalSpadeCount = SouthTotalSpadeCount + 1
                ' For example, suit "S" with stored value 1 gives CardValue 0, which sets
                ' SouthSpadesAce and jumps to the next slot. Ranks without a jump fall through the
                ' remaining tests, and none of those tests can match.
                If CardValue = 0 Then SouthSpadesAce = "Y" : GoTo exit_loop
                If CardValue = 1 Then SouthSpadesKing = "Y" : GoTo exit_loop
                If CardValue = 2 Then SouthSpadesQueen = "Y" : GoTo exit_loop
                If CardValue = 3 Then SouthSpadesJack = "Y" : GoTo exit_loop
                If CardValue = 4 Then SouthSpadesTen = "Y"
                If CardValue = 5 Then SouthSpadesNine = "Y"
                If CardValue = 6 Then SouthSpadesEight = "Y"
                If CardValue = 7 Then SouthSpadesSeven = "Y"
                If CardValue = 8 Then SouthSpadesSix = "Y"
                If CardValue = 9 Then SouthSpadesFive = "Y"
                If CardValue = 10 Then SouthSpadesFour = "Y" : GoTo exit_loop
                If CardValue = 11 Then SouthSpadesThree = "Y" : GoTo exit_loop
                If CardValue = 12 Then SouthSpadesTwo = "Y" : GoTo exit_loop
            End If

            'hearts
            If SuitLetter = "H" Then
                ' Hearts, clubs and diamonds use the same rank order and counting as spades.
                SouthTotalHeartCount = SouthTotalHeartCount + 1
                If CardValue = 0 Then SouthHeartsAce = "Y" : GoTo exit_loop
                If CardValue = 1 Then SouthHeartsKing = "Y" : GoTo exit_loop
                If CardValue = 2 Then SouthHeartsQueen = "Y" : GoTo exit_loop
                If CardValue = 3 Then SouthHeartsJack = "Y" : GoTo exit_loop
                If CardValue = 4 Then SouthHeartsTen = "Y"
                If CardValue = 5 Then SouthHeartsNine = "Y"
                If CardValue = 6 Then SouthHeartsEight = "Y"
                If CardValue = 7 Then SouthHeartsSeven = "Y"
                If CardValue = 8 Then SouthHeartsSix = "Y"
                If CardValue = 9 Then SouthHeartsFive = "Y"
                If CardValue = 10 Then SouthHeartsFour = "Y" : GoTo exit_loop
                If CardValue = 11 Then SouthHeartsThree = "Y" : GoTo exit_loop
                If CardValue = 12 Then SouthHeartsTwo = "Y" : GoTo exit_loop
            End If

            'clubs
            If SuitLetter = "C" Then
                SouthTotalClubCount = SouthTotalClubCount + 1
                If CardValue = 0 Then SouthClubsAce = "Y" : GoTo exit_loop
                If CardValue = 1 Then SouthClubsKing = "Y" : GoTo exit_loop
                If CardValue = 2 Then SouthClubsQueen = "Y" : GoTo exit_loop
                If CardValue = 3 Then SouthClubsJack = "Y" : GoTo exit_loop
                If CardValue = 4 Then SouthClubsTen = "Y"
                If CardValue = 5 Then SouthClubsNine = "Y"
                If CardValue = 6 Then SouthClubsEight = "Y"
                If CardValue = 7 Then SouthClubsSeven = "Y"
                If CardValue = 8 Then SouthClubsSix = "Y"
                If CardValue = 9 Then SouthClubsFive = "Y"
                If CardValue = 10 Then SouthClubsFour = "Y" : GoTo exit_loop
                If CardValue = 11 Then SouthClubsThree = "Y" : GoTo exit_loop
                If CardValue = 12 Then SouthClubsTwo = "Y" : GoTo exit_loop
            End If

            'diamonds
            If SuitLetter = "D" Then
                SouthTotalDiamondCount = SouthTotalDiamondCount + 1
                If CardValue = 0 Then SouthDiamondsAce = "Y" : GoTo exit_loop
                If CardValue = 1 Then SouthDiamondsKing = "Y" : GoTo exit_loop
                If CardValue = 2 Then SouthDiamondsQueen = "Y" : GoTo exit_loop
                If CardValue = 3 Then SouthDiamondsJack = "Y" : GoTo exit_loop
                If CardValue = 4 Then SouthDiamondsTen = "Y"
                If CardValue = 5 Then SouthDiamondsNine = "Y"
                If CardValue = 6 Then SouthDiamondsEight = "Y"
                If CardValue = 7 Then SouthDiamondsSeven = "Y"
                If CardValue = 8 Then SouthDiamondsSix = "Y"
                If CardValue = 9 Then SouthDiamondsFive = "Y"
                If CardValue = 10 Then SouthDiamondsFour = "Y" : GoTo exit_loop
                If CardValue = 11 Then SouthDiamondsThree = "Y"
                If CardValue = 12 Then SouthDiamondsTwo = "Y" : GoTo exit_loop
            End If

' Every path through the body reaches this increment, so each slot is read once. A suit letter
' other than S, H, C or D leaves the flags and counts unchanged.
exit_loop:
            z = z + 1
        Loop While z < CardCount

    End Sub

End Module
