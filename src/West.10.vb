Partial Module West
    Public Sub WestP()
        Throw New NotImplementedException("WestP")
    End Sub

End Module
