' Holds module-level fields, private to the module but shared by every Partial part of it, as
' common state for its code.
Partial Module EastSharedCode
    Dim Resp As String
    Dim R As Integer
    ''' <summary>
    ''' Until code assigns them, these String fields start as Nothing and the Integer fields start
    ''' at zero.
    ''' </summary>
    Dim LongestSuit, SecondLongestSuit, ThirdLongestSuit, FourthLongestSuit, TertiaryControlSuit As String
    Dim SpadeStartAt, SpadeEndAt, HeartStartAt, HeartEndAt, ClubStartAt, ClubEndAt, DiamondStartAt, DiamondEndAt As Integer
    Dim StrongestWouldHaveExited As String
    Dim ReduceSpadesBy, ReduceHeartsBy, ReduceClubsBy, ReduceDiamondsBy As Integer

End Module
