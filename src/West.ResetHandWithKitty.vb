' Rebuilds West's per-card state from the sorted hand arrays, so other code can test single cards
' through the flag strings. ResetWestHand first blanks every card flag and zeroes the four suit
' totals. It then walks SortedWestHandSuit and SortedWestHandValue in step, position by position.
' For each card it sets the matching flag to "Y", marks that rank in the suit's count array and
' adds one to the suit total. The sorted arrays must be filled before the call, since every value
' read here comes from them.
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Outlook


Partial Module West


    ''' <summary>
    ''' Reads the first 12 sorted positions, or the first 16 when TypeReset is "K". Each card's
    ''' value and suit are turned into flags, rank markers and suit totals. TypeReset is only read,
    ''' never assigned.
    ''' </summary>
    Public Sub ResetWestHand(ByRef TypeReset As String)
        Dim Suit As String
        Dim Pos As Integer
        ' Positions 0 through TotalReset-1 are read, so the sorted arrays need at least 12 filled
        ' entries, or 16 for a "K" reset.
        Dim TotalReset As Integer = 12
        Dim EndCount As Integer
        If TypeReset = "K" Then
            TotalReset = 16
        End If


        'Reset all variables
        WestSpadesAce = ""
        WestSpadesKing = ""
        WestSpadesQueen = ""
        WestSpadesJack = ""
        WestSpadesFour = ""
        WestSpadesThree = ""
        WestSpadesTwo = ""
        WestHeartsAce = ""
        WestHeartsKing = ""
        WestHeartsQueen = ""
        WestHeartsJack = ""
        WestHeartsFour = ""
        WestHeartsThree = ""
        WestHeartsTwo = ""
        WestClubsAce = ""
        WestClubsKing = ""
        WestClubsQueen = ""
        WestClubsJack = ""
        WestClubsFour = ""
        WestClubsThree = ""
        WestClubsTwo = ""
        WestDiamondsAce = ""
        WestDiamondsKing = ""
        WestDiamondsQueen = ""
        WestDiamondsJack = ""
        WestDiamondsFour = ""
        WestDiamondsThree = ""
        WestDiamondsTwo = ""
        WestSpadesTen = ""
        WestSpadesNine = ""
        WestSpadesEight = ""
        WestSpadesSeven = ""
        WestSpadesSix = ""
        WestSpadesFive = ""
        WestHeartsTen = ""
        WestHeartsNine = ""
        WestHeartsEight = ""
        WestHeartsSeven = ""
        WestHeartsSix = ""
        WestHeartsFive = ""
        WestClubsTen = ""
        WestClubsNine = ""
        WestClubsEight = ""
        WestClubsSeven = ""
        WestClubsSix = ""
        WestClubsFive = ""
        WestDiamondsTen = ""
        WestDiamondsNine = ""
        WestDiamondsEight = ""
        WestDiamondsSeven = ""
        WestDiamondsSix = ""
        WestDiamondsFive = ""
        ' The totals start from zero so that the increments below count only the cards read in
        ' this call.
        WestTotalSpadeCount = 0
        WestTotalHeartCount = 0
        WestTotalClubCount = 0
        WestTotalDiamondCount = 0

        'Set card variables for names
        Pos = 0
        EndCount = 0
        ' The body runs before the test, and TotalReset is never below 12, so at least one card is
        ' always processed.
        Do
            Suit = SortedWestHandSuit(Pos)
            ' The stored value is one-based and becomes a zero-based rank index. For example,
            ' value 1 gives EndCount 0 (Ace), value 5 gives 4 (Ten) and value 13 gives 12 (Two).
            EndCount = SortedWestHandValue(Pos) - 1
            ' This runs before the suit test, so a card with any suit code still adds to
            ' CardCount. The method never clears CardCount, so the tally adds to what it held
            ' before the call.
            CardCount(EndCount) = CardCount(EndCount) + 1
            ' Suit codes are "S", "H", "C" and "D". Any other code leaves the per-suit flags,
            ' arrays and totals untouched for that card.
            If Suit = "S" Then
                ' The rank slot is set to 1 rather than incremented, so it records presence only.
                ' This method sets slots but never clears them.
                WestSpadeCount(EndCount) = 1
                WestTotalSpadeCount = WestTotalSpadeCount + 1
                If EndCount = 0 Then
                    WestSpadesAce = "Y"
                ElseIf EndCount = 1 Then
                    WestSpadesKing = "Y"
                ElseIf EndCount = 2 Then
                    WestSpadesQueen = "Y"
                ElseIf EndCount = 3 Then
                    WestSpadesJack = "Y"
                Else
                    ' EndCount 4 to 9 map to Ten down to Five. These are separate If tests, but
                    ' only one can match a given EndCount.
                    If EndCount = 4 Then WestSpadesTen = "Y"
                    If EndCount = 5 Then WestSpadesNine = "Y"
                    If EndCount = 6 Then WestSpadesEight = "Y"
                    If EndCount = 7 Then WestSpadesSeven = "Y"
                    If EndCount = 8 Then WestSpadesSix = "Y"
                    If EndCount = 9 Then WestSpadesFive = "Y"
                    ' EndCount 10, 11 and 12 map to Four, Three and Two. Any larger index sets no
                    ' flag but has already been counted above.
                    If EndCount = 10 Then
                        WestSpadesFour = "Y"
                    ElseIf EndCount = 11 Then
                        WestSpadesThree = "Y"
                    ElseIf EndCount = 12 Then
                        WestSpadesTwo = "Y"
                    Else
                    End If
                End If
            ElseIf Suit = "H" Then
                ' Hearts follow the same rank-to-flag mapping as spades.
                WestHeartCount(EndCount) = 1
                WestTotalHeartCount = WestTotalHeartCount + 1
                If EndCount = 0 Then
                    WestHeartsAce = "Y"
                ElseIf EndCount = 1 Then
                    WestHeartsKing = "Y"
                ElseIf EndCount = 2 Then
                    WestHeartsQueen = "Y"
                ElseIf EndCount = 3 Then
                    WestHeartsJack = "Y"
                Else
                    If EndCount = 4 Then WestHeartsTen = "Y"
                    If EndCount = 5 Then WestHeartsNine = "Y"
                    If EndCount = 6 Then WestHeartsEight = "Y"
                    If EndCount = 7 Then WestHeartsSeven = "Y"
                    If EndCount = 8 Then WestHeartsSix = "Y"
                    If EndCount = 9 Then WestHeartsFive = "Y"
                    If EndCount = 10 Then
                        WestHeartsFour = "Y"
                    ElseIf EndCount = 11 Then
                        WestHeartsThree = "Y"
                    ElseIf EndCount = 12 Then
                        WestHeartsTwo = "Y"
                    Else
                    End If
                End If
            ElseIf Suit = "C" Then
                ' Clubs follow the same rank-to-flag mapping as spades.
                WestClubCount(EndCount) = 1
                WestTotalClubCount = WestTotalClubCount + 1
                If EndCount = 0 Then
                    WestClubsAce = "Y"
                ElseIf EndCount = 1 Then
                    WestClubsKing = "Y"
                ElseIf EndCount = 2 Then
                    WestClubsQueen = "Y"
                ElseIf EndCount = 3 Then
                    WestClubsJack = "Y"
                Else
                    If EndCount = 4 Then WestClubsTen = "Y"
                    If EndCount = 5 Then WestClubsNine = "Y"
                    If EndCount = 6 Then WestClubsEight = "Y"
                    If EndCount = 7 Then WestClubsSeven = "Y"
                    If EndCount = 8 Then WestClubsSix = "Y"
                    If EndCount = 9 Then WestClubsFive = "Y"
                    If EndCount = 10 Then
                        WestClubsFour = "Y"
                    ElseIf EndCount = 11 Then
                        WestClubsThree = "Y"
                    ElseIf EndCount = 12 Then
                        WestClubsTwo = "Y"
                    Else
                    End If
                End If
            ElseIf Suit = "D" Then
                ' Diamonds add to their total before marking the rank slot; the order makes no
                ' difference here, since neither step reads the other.
                WestTotalDiamondCount = WestTotalDiamondCount + 1
                WestDiamondCount(EndCount) = 1
                If EndCount = 0 Then
                    WestDiamondsAce = "Y"
                ElseIf EndCount = 1 Then
                    WestDiamondsKing = "Y"
                ElseIf EndCount = 2 Then
                    WestDiamondsQueen = "Y"
                ElseIf EndCount = 3 Then
                    WestDiamondsJack = "Y"
                Else
                    If EndCount = 4 Then WestDiamondsTen = "Y"
                    If EndCount = 5 Then WestDiamondsNine = "Y"
                    If EndCount = 6 Then WestDiamondsEight = "Y"
                    If EndCount = 7 Then WestDiamondsSeven = "Y"
                    If EndCount = 8 Then WestDiamondsSix = "Y"
                    If EndCount = 9 Then WestDiamondsFive = "Y"
                    If EndCount = 10 Then
                        WestDiamondsFour = "Y"
                    Else
                        ' The Three and Two tests are nested under the Four test's Else, but they
                        ' give the same result as the other suits' ElseIf chains.
                        If EndCount = 11 Then WestDiamondsThree = "Y"
                        If EndCount = 12 Then
                            WestDiamondsTwo = "Y"
                        Else
                        End If
                    End If
                End If
            Else
            End If

            'Loop back
            Pos = Pos + 1
        Loop While Pos < TotalReset


    End Sub

End Module
