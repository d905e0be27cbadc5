Public Class frmReplay2
    Inherits System.Windows.Forms.Form
    ' Placeholder until issue "Review windows" writes the tie-breaker hand's window.
End Class
