Partial Module North
    Public Sub NorthP()
        Throw New NotImplementedException("NorthP")
    End Sub

End Module
