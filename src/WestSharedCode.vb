' Holds private module-level variables that every part of the partial WestSharedCode module
' shares; with Option Explicit On, a misspelled use of them fails to compile.
Option Explicit On

Partial Module WestSharedCode
    ''' <summary>
    ''' String fields are Nothing until some part of the module assigns them.
    ''' </summary>
    Private Resp As String
    Private R As Integer
    Private LongestSuit As String
    Private SecondLongestSuit As String
    Private ThirdLongestSuit As String
    Private FourthLongestSuit As String
    Private TertiaryControlSuit As String
    ''' <summary>
    ''' Start and end integers come in one pair per suit and read 0 until assigned.
    ''' </summary>
    Private SpadeStartAt As Integer
    Private SpadeEndAt As Integer
    Private HeartStartAt As Integer
    Private HeartEndAt As Integer
    Private ClubStartAt As Integer
    Private ClubEndAt As Integer
    Private DiamondStartAt As Integer
    Private DiamondEndAt As Integer
    Private StrongestWouldHaveExited As String
    Private ReduceSpadesBy As Integer
    Private ReduceHeartsBy As Integer
    Private ReduceClubsBy As Integer
    Private ReduceDiamondsBy As Integer
End Module
