Partial Module SuitsWithJokers
    Public Sub WestSuitsWithJokers()
        Throw New NotImplementedException("WestSuitsWithJokers")
    End Sub

    Public Sub NorthSuitsWithJokers()
        Throw New NotImplementedException("NorthSuitsWithJokers")
    End Sub

    Public Sub EastSuitsWithJokers()
        Throw New NotImplementedException("EastSuitsWithJokers")
    End Sub

End Module
