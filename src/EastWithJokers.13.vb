Partial Module EastWithJokers
    Public Sub EastPWithJokers()
        Throw New NotImplementedException("EastPWithJokers")
    End Sub

End Module
