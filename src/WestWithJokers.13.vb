Partial Module WestWithJokers
    Public Sub WestPWithJokers()
        Throw New NotImplementedException("WestPWithJokers")
    End Sub

End Module
