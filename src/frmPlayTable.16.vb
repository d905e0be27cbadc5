Partial Public Class frmPlayTable
    Private Sub StartNow()
        Throw New NotImplementedException("StartNow")
    End Sub

    Public Sub BeginForReal()
        Throw New NotImplementedException("BeginForReal")
    End Sub

    Public Sub NextDeal()
        Throw New NotImplementedException("NextDeal")
    End Sub

    Private Sub SortSouth()
        Throw New NotImplementedException("SortSouth")
    End Sub

    Private Sub SortEast()
        Throw New NotImplementedException("SortEast")
    End Sub

    Private Sub SortNorth()
        Throw New NotImplementedException("SortNorth")
    End Sub

    Private Sub SortWest()
        Throw New NotImplementedException("SortWest")
    End Sub

    Private Sub MergeSouth()
        Throw New NotImplementedException("MergeSouth")
    End Sub

End Class
