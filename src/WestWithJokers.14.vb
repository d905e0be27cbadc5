Partial Module WestWithJokers
    Public Sub PlayWestCardWithJokers()
        Throw New NotImplementedException("PlayWestCardWithJokers")
    End Sub

End Module
