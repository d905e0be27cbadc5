Option Strict Off
Option Explicit On
Partial Module EastSharedCode
	
    ''' <summary>
    ''' Ans is "Y" or stays "". Only the led suit is tested, because each matching branch exits.
    ''' </summary>
    Public Sub EastCheckIfIShoudGetOutOfTheWay(ByRef Ans As String)
        ' Cleared first so every early Exit Sub returns "".
        Ans = ""
        'Check Spades
        Dim Holder As Integer
        If Not LeadCardSuitPlayed = "S" Then
            'do nothing
        ElseIf NorthHasDiscardedOnSpades <> "Y" Or SouthHasDiscardedOnSpades <> "Y" Then
            ' Both flags must be exactly "Y"; any other value means not shown out, so the answer
            ' stays "".
            Exit Sub
        Else
            ' Example: 9 spades remain and East holds 3, so Holder is 6, which is at least 3,
            ' giving "Y".
            Holder = PlayRemainingSpadesCount - EastTotalSpadeCount
            If Holder >= EastTotalSpadeCount Then 'we can probably win and can control the suit
                Ans = "Y"
            End If
            Exit Sub
        End If
        'Check Hearts
        If Not LeadCardSuitPlayed = "H" Then
            'do nothing
        ElseIf NorthHasDiscardedOnHearts <> "Y" Or SouthHasDiscardedOnHearts <> "Y" Then
            Exit Sub
        Else
            Holder = PlayRemainingHeartsCount - EastTotalHeartCount
            If Holder >= EastTotalHeartCount Then 'we can probably win and can control the suit
                Ans = "Y"
            End If
            Exit Sub
        End If
        'Check Clubs
        If Not LeadCardSuitPlayed = "C" Then
            'do nothing
        ElseIf NorthHasDiscardedOnClubs <> "Y" Or SouthHasDiscardedOnClubs <> "Y" Then
            Exit Sub
        Else
            Holder = PlayRemainingClubsCount - EastTotalClubCount
            If Holder >= EastTotalClubCount Then 'we can probably win and can control the suit
                Ans = "Y"
            End If
            Exit Sub
        End If
        'Check Diamonds
        If Not LeadCardSuitPlayed = "D" Then
            'do nothing
        ElseIf NorthHasDiscardedOnDiamonds <> "Y" Or SouthHasDiscardedOnDiamonds <> "Y" Then
            Exit Sub
        Else
            Holder = PlayRemainingDiamondsCount - EastTotalDiamondCount
            If Holder >= EastTotalDiamondCount Then 'we can probably win and can control the suit
                Ans = "Y"
                Exit Sub
            End If
        End If
    End Sub
	
End Module
