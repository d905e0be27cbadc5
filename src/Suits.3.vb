Partial Module Suits
    Public Sub WestSuits()
        Throw New NotImplementedException("WestSuits")
    End Sub

    Public Sub NorthSuits()
        Throw New NotImplementedException("NorthSuits")
    End Sub

    Public Sub EastSuits()
        Throw New NotImplementedException("EastSuits")
    End Sub

End Module
