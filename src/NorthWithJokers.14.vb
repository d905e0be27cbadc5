Partial Module NorthWithJokers
    Public Sub PlayNorthCardWithJokers()
        Throw New NotImplementedException("PlayNorthCardWithJokers")
    End Sub

End Module
