Partial Module WestSharedCode
    Public Sub WestNo(ByVal TrumpSuit As String)
        Throw New NotImplementedException("WestNo")
    End Sub

End Module
