<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplay2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtWinner1 = New System.Windows.Forms.Label
        Me.txtBid1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBlue1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtRed1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWH1 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DataGridView1a = New System.Windows.Forms.DataGridView
        Me.DataGridView1b = New System.Windows.Forms.DataGridView
        Me.DataGridView1c = New System.Windows.Forms.DataGridView
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.Text = "Deal"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(44, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 15)
        Me.Label2.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(71, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.Text = "Bidder"
        '
        'txtWinner1
        '
        Me.txtWinner1.AutoSize = True
        Me.txtWinner1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner1.ForeColor = System.Drawing.Color.Black
        Me.txtWinner1.Location = New System.Drawing.Point(120, 2)
        Me.txtWinner1.Name = "txtWinner1"
        Me.txtWinner1.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner1.Text = "1"
        '
        'txtBid1
        '
        Me.txtBid1.AutoSize = True
        Me.txtBid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid1.ForeColor = System.Drawing.Color.Black
        Me.txtBid1.Location = New System.Drawing.Point(184, 2)
        Me.txtBid1.Name = "txtBid1"
        Me.txtBid1.Size = New System.Drawing.Size(16, 15)
        Me.txtBid1.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(343, 2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.Text = "Blue"
        '
        'txtBlue1
        '
        Me.txtBlue1.AutoSize = True
        Me.txtBlue1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue1.ForeColor = System.Drawing.Color.Black
        Me.txtBlue1.Location = New System.Drawing.Point(377, 2)
        Me.txtBlue1.Name = "txtBlue1"
        Me.txtBlue1.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue1.Text = "1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(402, 2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.Text = "Red"
        '
        'txtRed1
        '
        Me.txtRed1.AutoSize = True
        Me.txtRed1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed1.ForeColor = System.Drawing.Color.Black
        Me.txtRed1.Location = New System.Drawing.Point(447, 2)
        Me.txtRed1.Name = "txtRed1"
        Me.txtRed1.Size = New System.Drawing.Size(16, 15)
        Me.txtRed1.Text = "1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(493, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.Text = "Won By:"
        '
        'txtWH1
        '
        Me.txtWH1.AutoSize = True
        Me.txtWH1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH1.ForeColor = System.Drawing.Color.Black
        Me.txtWH1.Location = New System.Drawing.Point(567, 2)
        Me.txtWH1.Name = "txtWH1"
        Me.txtWH1.Size = New System.Drawing.Size(49, 15)
        Me.txtWH1.Text = "Winner"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(230, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.Text = "Hand Play"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(434, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.Text = "SouthHand"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(564, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.Text = "Kitty"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(549, 177)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.Text = "Discards"
        '
        'DataGridView1
        '
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1.Location = New System.Drawing.Point(7, 40)
        Me.DataGridView1.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(423, 284)
        '
        'DataGridView1a
        '
        Me.DataGridView1a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1a.ColumnHeadersVisible = False
        Me.DataGridView1a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1a.Location = New System.Drawing.Point(439, 40)
        Me.DataGridView1a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.Name = "DataGridView1a"
        Me.DataGridView1a.RowHeadersVisible = False
        Me.DataGridView1a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1a.Size = New System.Drawing.Size(66, 266)
        '
        'DataGridView1b
        '
        Me.DataGridView1b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1b.ColumnHeadersVisible = False
        Me.DataGridView1b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1b.Location = New System.Drawing.Point(545, 40)
        Me.DataGridView1b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.Name = "DataGridView1b"
        Me.DataGridView1b.RowHeadersVisible = False
        Me.DataGridView1b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1b.Size = New System.Drawing.Size(66, 133)
        '
        'DataGridView1c
        '
        Me.DataGridView1c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1c.ColumnHeadersVisible = False
        Me.DataGridView1c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1c.Location = New System.Drawing.Point(545, 191)
        Me.DataGridView1c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.Name = "DataGridView1c"
        Me.DataGridView1c.RowHeadersVisible = False
        Me.DataGridView1c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1c.Size = New System.Drawing.Size(66, 133)
        '
        'frmReplay2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 332)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWinner1)
        Me.Controls.Add(Me.txtBid1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBlue1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtRed1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWH1)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.DataGridView1a)
        Me.Controls.Add(Me.DataGridView1b)
        Me.Controls.Add(Me.DataGridView1c)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "frmReplay2"
        Me.Text = "frmReplay2"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWinner1 As System.Windows.Forms.Label
    Friend WithEvents txtBid1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBlue1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtRed1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWH1 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1a As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1b As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1c As System.Windows.Forms.DataGridView
End Class
