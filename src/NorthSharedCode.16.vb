Partial Module NorthSharedCode
    Public Sub NorthNo(ByVal TrumpSuit As String)
        Throw New NotImplementedException("NorthNo")
    End Sub

End Module
