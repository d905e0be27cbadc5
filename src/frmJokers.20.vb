Partial Public Class frmJokers
    Private Sub StartNow()
        Throw New NotImplementedException("StartNow")
    End Sub

    Private Sub ShuffleCards(ByRef UseCardDeck() As Image, ByRef UsedSuit() As String, ByRef UsedPosition() As Integer)
        Throw New NotImplementedException("ShuffleCards")
    End Sub

    Private Sub SortSouth()
        Throw New NotImplementedException("SortSouth")
    End Sub

    Private Sub ContinueDeal1()
        Throw New NotImplementedException("ContinueDeal1")
    End Sub

    Private Sub ContinueDeal2()
        Throw New NotImplementedException("ContinueDeal2")
    End Sub

    Public Sub ShowKittyBacks()
        Throw New NotImplementedException("ShowKittyBacks")
    End Sub

    Public Sub SetForPlay()
        Throw New NotImplementedException("SetForPlay")
    End Sub

    Private Sub MergeSouth()
        Throw New NotImplementedException("MergeSouth")
    End Sub

End Class
