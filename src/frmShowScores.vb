Public Class frmShowScores
    Inherits System.Windows.Forms.Form
    ' Placeholder until issue "Review windows" writes the score sheet.
End Class
