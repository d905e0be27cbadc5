Partial Public Class frmJokers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the tournament replay: the four hands of each saved replay set, from set 0.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        FR1 = New frmReplay
        FR1.Show()
    End Sub

End Class
