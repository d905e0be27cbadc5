' Decides, from shared game state, whether North should step aside on the suit just led. The
' single sub clears its ByRef answer, then walks the suits in spade, heart, club, diamond order
' via labels, testing only the block that matches the led suit.
Partial Module NorthSharedCode


    Dim Resp As String
    Dim R As Integer

    Dim LongestSuit As String
    Dim SecondLongestSuit As String
    Dim ThirdLongestSuit As String
    Dim FourthLongestSuit As String
    Dim TertiaryControlSuit As String

    Dim SpadeStartAt As Integer
    Dim SpadeEndAt As Integer
    Dim HeartStartAt As Integer
    Dim HeartEndAt As Integer
    Dim ClubStartAt As Integer
    Dim ClubEndAt As Integer
    Dim DiamondStartAt As Integer
    Dim DiamondEndAt As Integer
    Dim StrongestWouldHaveExited As String

    Dim ReduceSpadesBy As Integer
    Dim ReduceHeartsBy As Integer
    Dim ReduceClubsBy As Integer
    Dim ReduceDiamondsBy As Integer

    ''' <summary>
    ''' Ans comes back "Y" to step aside, and empty otherwise, including when the led suit is none
    ''' of S, H, C or D.
    ''' </summary>
    Public Sub NorthCheckIfIShoudGetOutOfTheWay(ByRef Ans As String)

        ' Cleared first so that every early exit reports no.
        Ans = ""
        If DataVariables.LeadCardSuitPlayed <> "S" Then
            GoTo TryHeartsNext
        End If
        ' East and West must both be flagged "Y" as having discarded on this suit; if either flag
        ' is missing, the check ends with no.
        If DataVariables.EastHasDiscardedOnSpades <> "Y" Or DataVariables.WestHasDiscardedOnSpades <> "Y" Then
            Exit Sub
        End If
        ' Yes when the remaining count less North's count is at least North's count: 6 remaining
        ' with North holding 3 gives 3 >= 3, yes; with North holding 4, 2 >= 4, no.
        If ((DataVariables.PlayRemainingSpadesCount - DataVariables.NorthTotalSpadeCount) >= DataVariables.NorthTotalSpadeCount) Then
            Ans = "Y"
            Exit Sub
        End If
TryHeartsNext:
        If DataVariables.LeadCardSuitPlayed <> "H" Then
            GoTo TryClubsNext
        End If
        If DataVariables.EastHasDiscardedOnHearts <> "Y" Or DataVariables.WestHasDiscardedOnHearts <> "Y" Then
            Exit Sub
        End If
        If ((DataVariables.PlayRemainingHeartsCount - DataVariables.NorthTotalHeartCount) >= DataVariables.NorthTotalHeartCount) Then
            Ans = "Y"
            Exit Sub
        End If
TryClubsNext:
        If DataVariables.LeadCardSuitPlayed <> "C" Then
            GoTo TryDiamondsNext
        End If
        If DataVariables.EastHasDiscardedOnClubs <> "Y" Or DataVariables.WestHasDiscardedOnClubs <> "Y" Then
            Exit Sub
        End If
        If ((DataVariables.PlayRemainingClubsCount - DataVariables.NorthTotalClubCount) >= DataVariables.NorthTotalClubCount) Then
            Ans = "Y"
            Exit Sub
        End If
TryDiamondsNext:
        If DataVariables.LeadCardSuitPlayed <> "D" Then
            Exit Sub
        End If
        If DataVariables.EastHasDiscardedOnDiamonds <> "Y" Or DataVariables.WestHasDiscardedOnDiamonds <> "Y" Then
            Exit Sub
        End If
        ' Same rule as the spade test; if it fails, the sub ends with Ans empty.
        If ((DataVariables.PlayRemainingDiamondsCount - DataVariables.NorthTotalDiamondCount) >= DataVariables.NorthTotalDiamondCount) Then
            Ans = "Y"
            Exit Sub
        End If
    End Sub

End Module
