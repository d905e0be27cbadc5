Partial Module North
    Public Sub PlayNorthCard()
        Throw New NotImplementedException("PlayNorthCard")
    End Sub

End Module
