Partial Module NorthWithJokers
    Public Sub NorthPWithJokers()
        Throw New NotImplementedException("NorthPWithJokers")
    End Sub

End Module
