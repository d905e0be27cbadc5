' Keeps private module-level state shared by code in this module: joker names and images, plus an
' integer value, count and best intermediate card for each suit in each of the uptown and downtown
' directions.
Partial Module SuitsWithJokers
    ''' <summary>
    ''' As a module field, J keeps its value between calls instead of resetting each time.
    ''' </summary>
    Dim J As Integer
    Dim JokersInserted As String
    'Jokers 37th through 42nd Cards
    Dim Jokers() As String
    ''' <summary>
    ''' Like Jokers, this array stays Nothing until code creates it, so indexing either one earlier
    ''' throws.
    ''' </summary>
    Dim JokersLocation() As Image
    ''' <summary>
    ''' Each integer field starts at zero until assigned.
    ''' </summary>
    Dim SpadesUptownIntermediateValue As Integer
    Dim SpadesUptownIntermediateCount As Integer
    Dim HeartsUptownIntermediateValue As Integer
    Dim HeartsUptownIntermediateCount As Integer
    Dim ClubsUptownIntermediateValue As Integer
    Dim ClubsUptownIntermediateCount As Integer
    Dim DiamondsUptownIntermediateValue As Integer
    Dim DiamondsUptownIntermediateCount As Integer
    Dim SpadesDowntownIntermediateValue As Integer
    Dim SpadesDowntownIntermediateCount As Integer
    Dim HeartsDowntownIntermediateValue As Integer
    Dim HeartsDowntownIntermediateCount As Integer
    Dim ClubsDowntownIntermediateValue As Integer
    Dim ClubsDowntownIntermediateCount As Integer
    Dim DiamondsDowntownIntermediateValue As Integer
    Dim DiamondsDowntownIntermediateCount As Integer

    'Which of these is included in the final ranking
    Dim SpadesUptownBestIntermediateCard As Integer
    Dim SpadesDowntownBestIntermediateCard As Integer
    Dim HeartsUptownBestIntermediateCard As Integer
    Dim HeartsDowntownBestIntermediateCard As Integer
    Dim ClubsUptownBestIntermediateCard As Integer
    Dim ClubsDowntownBestIntermediateCard As Integer
    Dim DiamondsUptownBestIntermediateCard As Integer
    Dim DiamondsDowntownBestIntermediateCard As Integer
End Module
