Partial Module EastSharedCode
    Public Sub EastNo(ByVal TrumpSuit As String)
        Throw New NotImplementedException("EastNo")
    End Sub

End Module
