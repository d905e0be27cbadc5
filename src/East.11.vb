Partial Module East
    Public Sub PlayEastCard()
        Throw New NotImplementedException("PlayEastCard")
    End Sub

End Module
