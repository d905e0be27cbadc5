Partial Module EastWithJokers
    Public Sub PlayEastCardWithJokers()
        Throw New NotImplementedException("PlayEastCardWithJokers")
    End Sub

End Module
