''' <summary>
''' Analysis window: the computer seats write their bidding notes into SBC.
''' </summary>
Public Class frmAnalyze
    Inherits System.Windows.Forms.Form

    Friend WithEvents SBC As System.Windows.Forms.TextBox

    Public Sub New()
        SBC = New System.Windows.Forms.TextBox()
        SBC.Multiline = True
        SBC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Controls.Add(SBC)
        Me.Text = "Analyze"
    End Sub
End Class
