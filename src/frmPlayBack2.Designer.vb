<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayBack2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayBack2))
        Me.DataGridView1c = New System.Windows.Forms.DataGridView
        Me.DataGridView1b = New System.Windows.Forms.DataGridView
        Me.DataGridView1a = New System.Windows.Forms.DataGridView
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.PicTrash = New System.Windows.Forms.PictureBox
        Me.PicDiamond = New System.Windows.Forms.PictureBox
        Me.PicClub = New System.Windows.Forms.PictureBox
        Me.PicHeart = New System.Windows.Forms.PictureBox
        Me.PicSpade = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBid = New System.Windows.Forms.TextBox
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1c
        '
        Me.DataGridView1c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1c.ColumnHeadersVisible = False
        Me.DataGridView1c.EnableHeadersVisualStyles = False
        Me.DataGridView1c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1c.Location = New System.Drawing.Point(545, 197)
        Me.DataGridView1c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.Name = "DataGridView1c"
        Me.DataGridView1c.RowHeadersVisible = False
        Me.DataGridView1c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.TabIndex = 177
        '
        'DataGridView1b
        '
        Me.DataGridView1b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1b.ColumnHeadersVisible = False
        Me.DataGridView1b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1b.Location = New System.Drawing.Point(545, 43)
        Me.DataGridView1b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.Name = "DataGridView1b"
        Me.DataGridView1b.RowHeadersVisible = False
        Me.DataGridView1b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.TabIndex = 176
        '
        'DataGridView1a
        '
        Me.DataGridView1a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1a.ColumnHeadersVisible = False
        Me.DataGridView1a.EnableHeadersVisualStyles = False
        Me.DataGridView1a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1a.Location = New System.Drawing.Point(456, 46)
        Me.DataGridView1a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.Name = "DataGridView1a"
        Me.DataGridView1a.RowHeadersVisible = False
        Me.DataGridView1a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.TabIndex = 174
        '
        'DataGridView1
        '
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1.Location = New System.Drawing.Point(10, 46)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView1.TabIndex = 166
        '
        'PicTrash
        '
        Me.PicTrash.BackColor = System.Drawing.Color.White
        Me.PicTrash.Image = My.Resources.Resources.TRASH
        Me.PicTrash.InitialImage = Nothing
        Me.PicTrash.Location = New System.Drawing.Point(423, 169)
        Me.PicTrash.Name = "PicTrash"
        Me.PicTrash.Size = New System.Drawing.Size(29, 20)
        Me.PicTrash.TabIndex = 182
        Me.PicTrash.TabStop = False
        Me.PicTrash.Visible = False
        '
        'PicDiamond
        '
        Me.PicDiamond.BackColor = System.Drawing.Color.White
        Me.PicDiamond.Image = My.Resources.Resources.DIAMOND
        Me.PicDiamond.InitialImage = Nothing
        Me.PicDiamond.Location = New System.Drawing.Point(376, 169)
        Me.PicDiamond.Name = "PicDiamond"
        Me.PicDiamond.Size = New System.Drawing.Size(29, 20)
        Me.PicDiamond.TabIndex = 181
        Me.PicDiamond.TabStop = False
        Me.PicDiamond.Visible = False
        '
        'PicClub
        '
        Me.PicClub.BackColor = System.Drawing.Color.White
        Me.PicClub.Image = My.Resources.Resources.CLUB
        Me.PicClub.InitialImage = Nothing
        Me.PicClub.Location = New System.Drawing.Point(337, 169)
        Me.PicClub.Name = "PicClub"
        Me.PicClub.Size = New System.Drawing.Size(29, 20)
        Me.PicClub.TabIndex = 180
        Me.PicClub.TabStop = False
        Me.PicClub.Visible = False
        '
        'PicHeart
        '
        Me.PicHeart.BackColor = System.Drawing.Color.White
        Me.PicHeart.Image = My.Resources.Resources.HEART
        Me.PicHeart.InitialImage = Nothing
        Me.PicHeart.Location = New System.Drawing.Point(283, 169)
        Me.PicHeart.Name = "PicHeart"
        Me.PicHeart.Size = New System.Drawing.Size(29, 20)
        Me.PicHeart.TabIndex = 179
        Me.PicHeart.TabStop = False
        Me.PicHeart.Visible = False
        '
        'PicSpade
        '
        Me.PicSpade.BackColor = System.Drawing.Color.White
        Me.PicSpade.Image = My.Resources.Resources.SPADE
        Me.PicSpade.InitialImage = Nothing
        Me.PicSpade.Location = New System.Drawing.Point(233, 169)
        Me.PicSpade.Name = "PicSpade"
        Me.PicSpade.Size = New System.Drawing.Size(29, 20)
        Me.PicSpade.TabIndex = 178
        Me.PicSpade.TabStop = False
        Me.PicSpade.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(62, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 183
        Me.Label1.Text = "Hand Play"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(565, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 184
        Me.Label2.Text = "Kitty"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(555, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Discards"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(452, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 186
        Me.Label4.Text = "SouthHand"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(153, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(25, 13)
        Me.Label5.TabIndex = 187
        Me.Label5.Text = "Bid"
        '
        'txtBid
        '
        Me.txtBid.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid.Location = New System.Drawing.Point(184, 12)
        Me.txtBid.Name = "txtBid"
        Me.txtBid.Size = New System.Drawing.Size(249, 20)
        Me.txtBid.TabIndex = 188
        '
        'frmPlayBack2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(635, 358)
        Me.Controls.Add(Me.txtBid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicTrash)
        Me.Controls.Add(Me.PicDiamond)
        Me.Controls.Add(Me.PicClub)
        Me.Controls.Add(Me.PicHeart)
        Me.Controls.Add(Me.PicSpade)
        Me.Controls.Add(Me.DataGridView1c)
        Me.Controls.Add(Me.DataGridView1b)
        Me.Controls.Add(Me.DataGridView1a)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPlayBack2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPlayBack2"
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicTrash As System.Windows.Forms.PictureBox
    Friend WithEvents PicDiamond As System.Windows.Forms.PictureBox
    Friend WithEvents PicClub As System.Windows.Forms.PictureBox
    Friend WithEvents PicHeart As System.Windows.Forms.PictureBox
    Friend WithEvents PicSpade As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1c As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1b As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1a As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtBid As System.Windows.Forms.TextBox
End Class
