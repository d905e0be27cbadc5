Partial Module East
    Public Sub EastP()
        Throw New NotImplementedException("EastP")
    End Sub

End Module
