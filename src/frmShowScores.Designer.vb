<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowScores
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.SetColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BlueColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RedColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TieBreakerColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtMsg = New System.Windows.Forms.TextBox
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SetColumn, Me.BlueColumn, Me.RedColumn, Me.TieBreakerColumn})
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1.Location = New System.Drawing.Point(7, 7)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(353, 284)
        '
        'SetColumn
        '
        Me.SetColumn.HeaderText = "Set"
        Me.SetColumn.Name = "SetColumn"
        Me.SetColumn.Width = 50
        '
        'BlueColumn
        '
        Me.BlueColumn.HeaderText = "Blue"
        Me.BlueColumn.Name = "BlueColumn"
        Me.BlueColumn.Width = 80
        '
        'RedColumn
        '
        Me.RedColumn.HeaderText = "Red"
        Me.RedColumn.Name = "RedColumn"
        Me.RedColumn.Width = 80
        '
        'TieBreakerColumn
        '
        Me.TieBreakerColumn.HeaderText = "Tie Breaker"
        Me.TieBreakerColumn.Name = "TieBreakerColumn"
        Me.TieBreakerColumn.Width = 120
        '
        'txtMsg
        '
        Me.txtMsg.Location = New System.Drawing.Point(7, 298)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(353, 20)
        '
        'frmShowScores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 325)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtMsg)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmShowScores"
        Me.Text = "frmShowScores"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SetColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BlueColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RedColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TieBreakerColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
End Class
