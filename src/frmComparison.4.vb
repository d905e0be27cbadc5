Partial Public Class frmComparison
    Private Sub GetReplay5Files()
        Throw New NotImplementedException("GetReplay5Files")
    End Sub

End Class
