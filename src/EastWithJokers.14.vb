Partial Module EastWithJokers
    Public Sub ResetEastHandWithTrumpJokers()
        Throw New NotImplementedException("ResetEastHandWithTrumpJokers")
    End Sub

End Module
