Partial Module West
    Public Sub PlayWestCard()
        Throw New NotImplementedException("PlayWestCard")
    End Sub

End Module
