Partial Class frmReplay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReplay))
        Me.DataGridView4c = New System.Windows.Forms.DataGridView
        Me.DataGridView4b = New System.Windows.Forms.DataGridView
        Me.DataGridView4a = New System.Windows.Forms.DataGridView
        Me.DataGridView3c = New System.Windows.Forms.DataGridView
        Me.DataGridView3b = New System.Windows.Forms.DataGridView
        Me.DataGridView3a = New System.Windows.Forms.DataGridView
        Me.DataGridView2c = New System.Windows.Forms.DataGridView
        Me.DataGridView2b = New System.Windows.Forms.DataGridView
        Me.DataGridView2a = New System.Windows.Forms.DataGridView
        Me.DataGridView1c = New System.Windows.Forms.DataGridView
        Me.DataGridView1b = New System.Windows.Forms.DataGridView
        Me.DataGridView1a = New System.Windows.Forms.DataGridView
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.Label12 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.txtBid1 = New System.Windows.Forms.Label
        Me.txtWinner1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtDealRound = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.PicPlayer = New System.Windows.Forms.PictureBox
        Me.PicTrash = New System.Windows.Forms.PictureBox
        Me.PicDiamond = New System.Windows.Forms.PictureBox
        Me.PicClub = New System.Windows.Forms.PictureBox
        Me.PicHeart = New System.Windows.Forms.PictureBox
        Me.PicSpade = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBlue1 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtWH1 = New System.Windows.Forms.Label
        Me.txtRed1 = New System.Windows.Forms.Label
        Me.txtRed2 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBlue2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtBid2 = New System.Windows.Forms.Label
        Me.txtWinner2 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtReplayHand2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtRed3 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtBlue3 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtBid3 = New System.Windows.Forms.Label
        Me.txtWinner3 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtReplayHand3 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.txtRed4 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtBlue4 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtBid4 = New System.Windows.Forms.Label
        Me.txtWinner4 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtReplayHand4 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.txtWH3 = New System.Windows.Forms.Label
        Me.txtWH2 = New System.Windows.Forms.Label
        Me.txtWH4 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtMsg = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        CType(Me.DataGridView4c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'DataGridView4c
        Me.DataGridView4c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView4c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4c.ColumnHeadersVisible = False
        Me.DataGridView4c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView4c.Location = New System.Drawing.Point(1191, 540)
        Me.DataGridView4c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView4c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView4c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView4c.Name = "DataGridView4c"
        Me.DataGridView4c.RowHeadersVisible = False
        Me.DataGridView4c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView4c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView4c.TabIndex = 147
        'DataGridView4b
        Me.DataGridView4b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView4b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4b.ColumnHeadersVisible = False
        Me.DataGridView4b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView4b.Location = New System.Drawing.Point(1191, 389)
        Me.DataGridView4b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView4b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView4b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView4b.Name = "DataGridView4b"
        Me.DataGridView4b.RowHeadersVisible = False
        Me.DataGridView4b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView4b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView4b.TabIndex = 146
        'DataGridView4a
        Me.DataGridView4a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView4a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4a.ColumnHeadersVisible = False
        Me.DataGridView4a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView4a.Location = New System.Drawing.Point(1089, 389)
        Me.DataGridView4a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView4a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView4a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView4a.Name = "DataGridView4a"
        Me.DataGridView4a.RowHeadersVisible = False
        Me.DataGridView4a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView4a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView4a.TabIndex = 145
        'DataGridView3c
        Me.DataGridView3c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView3c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3c.ColumnHeadersVisible = False
        Me.DataGridView3c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView3c.Location = New System.Drawing.Point(545, 540)
        Me.DataGridView3c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView3c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView3c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView3c.Name = "DataGridView3c"
        Me.DataGridView3c.RowHeadersVisible = False
        Me.DataGridView3c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView3c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView3c.TabIndex = 144
        'DataGridView3b
        Me.DataGridView3b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView3b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3b.ColumnHeadersVisible = False
        Me.DataGridView3b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView3b.Location = New System.Drawing.Point(545, 389)
        Me.DataGridView3b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView3b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView3b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView3b.Name = "DataGridView3b"
        Me.DataGridView3b.RowHeadersVisible = False
        Me.DataGridView3b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView3b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView3b.TabIndex = 143
        'DataGridView3a
        Me.DataGridView3a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView3a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3a.ColumnHeadersVisible = False
        Me.DataGridView3a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView3a.Location = New System.Drawing.Point(439, 389)
        Me.DataGridView3a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView3a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView3a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView3a.Name = "DataGridView3a"
        Me.DataGridView3a.RowHeadersVisible = False
        Me.DataGridView3a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView3a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView3a.TabIndex = 142
        'DataGridView2c
        Me.DataGridView2c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2c.ColumnHeadersVisible = False
        Me.DataGridView2c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2c.Location = New System.Drawing.Point(1191, 191)
        Me.DataGridView2c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.Name = "DataGridView2c"
        Me.DataGridView2c.RowHeadersVisible = False
        Me.DataGridView2c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.TabIndex = 141
        'DataGridView2b
        Me.DataGridView2b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2b.ColumnHeadersVisible = False
        Me.DataGridView2b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2b.Location = New System.Drawing.Point(1191, 40)
        Me.DataGridView2b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.Name = "DataGridView2b"
        Me.DataGridView2b.RowHeadersVisible = False
        Me.DataGridView2b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.TabIndex = 140
        'DataGridView2a
        Me.DataGridView2a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2a.ColumnHeadersVisible = False
        Me.DataGridView2a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2a.Location = New System.Drawing.Point(1089, 40)
        Me.DataGridView2a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.Name = "DataGridView2a"
        Me.DataGridView2a.RowHeadersVisible = False
        Me.DataGridView2a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.TabIndex = 139
        'DataGridView1c
        Me.DataGridView1c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1c.ColumnHeadersVisible = False
        Me.DataGridView1c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1c.Location = New System.Drawing.Point(545, 191)
        Me.DataGridView1c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.Name = "DataGridView1c"
        Me.DataGridView1c.RowHeadersVisible = False
        Me.DataGridView1c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.TabIndex = 138
        'DataGridView1b
        Me.DataGridView1b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1b.ColumnHeadersVisible = False
        Me.DataGridView1b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1b.Location = New System.Drawing.Point(545, 40)
        Me.DataGridView1b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.Name = "DataGridView1b"
        Me.DataGridView1b.RowHeadersVisible = False
        Me.DataGridView1b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.TabIndex = 137
        'DataGridView1a
        Me.DataGridView1a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1a.ColumnHeadersVisible = False
        Me.DataGridView1a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1a.Location = New System.Drawing.Point(439, 40)
        Me.DataGridView1a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.Name = "DataGridView1a"
        Me.DataGridView1a.RowHeadersVisible = False
        Me.DataGridView1a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.TabIndex = 135
        'Button2
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button2.Location = New System.Drawing.Point(-6, 331)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(1496, 10)
        Me.Button2.TabIndex = 134
        Me.Button2.UseVisualStyleBackColor = False
        'Button1
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button1.Location = New System.Drawing.Point(636, -2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(12, 692)
        Me.Button1.TabIndex = 133
        Me.Button1.UseVisualStyleBackColor = False
        'DataGridView4
        Me.DataGridView4.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView4.Location = New System.Drawing.Point(656, 389)
        Me.DataGridView4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView4.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView4.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowHeadersVisible = False
        Me.DataGridView4.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView4.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView4.TabIndex = 124
        'DataGridView3
        Me.DataGridView3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView3.Location = New System.Drawing.Point(7, 389)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView3.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView3.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.RowHeadersVisible = False
        Me.DataGridView3.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView3.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView3.TabIndex = 115
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(1165, 19)
        Me.Label12.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(0, 33)
        Me.Label12.TabIndex = 110
        'DataGridView2
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2.Location = New System.Drawing.Point(656, 40)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView2.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView2.TabIndex = 106
        'txtBid1
        Me.txtBid1.AutoSize = True
        Me.txtBid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid1.ForeColor = System.Drawing.Color.Black
        Me.txtBid1.Location = New System.Drawing.Point(184, 2)
        Me.txtBid1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid1.Name = "txtBid1"
        Me.txtBid1.Size = New System.Drawing.Size(16, 15)
        Me.txtBid1.TabIndex = 104
        Me.txtBid1.Text = "1"
        'txtWinner1
        Me.txtWinner1.AutoSize = True
        Me.txtWinner1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner1.ForeColor = System.Drawing.Color.Black
        Me.txtWinner1.Location = New System.Drawing.Point(120, 2)
        Me.txtWinner1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner1.Name = "txtWinner1"
        Me.txtWinner1.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner1.TabIndex = 102
        Me.txtWinner1.Text = "1"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(71, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 101
        Me.Label3.Text = "Bidder"
        'txtDealRound
        Me.txtDealRound.AutoSize = True
        Me.txtDealRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDealRound.Location = New System.Drawing.Point(588, 19)
        Me.txtDealRound.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtDealRound.Name = "txtDealRound"
        Me.txtDealRound.Size = New System.Drawing.Size(0, 33)
        Me.txtDealRound.TabIndex = 100
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(44, 2)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 15)
        Me.Label2.TabIndex = 99
        Me.Label2.Text = "1"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 13)
        Me.Label1.TabIndex = 98
        Me.Label1.Text = "Deal"
        'DataGridView1
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1.Location = New System.Drawing.Point(7, 40)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView1.TabIndex = 96
        'PicPlayer
        Me.PicPlayer.BackColor = System.Drawing.Color.White
        Me.PicPlayer.Image = My.Resources.Resources.Player2
        Me.PicPlayer.InitialImage = Nothing
        Me.PicPlayer.Location = New System.Drawing.Point(413, 331)
        Me.PicPlayer.Name = "PicPlayer"
        Me.PicPlayer.Size = New System.Drawing.Size(29, 20)
        Me.PicPlayer.TabIndex = 159
        Me.PicPlayer.TabStop = False
        Me.PicPlayer.Visible = False
        'PicTrash
        Me.PicTrash.BackColor = System.Drawing.Color.White
        Me.PicTrash.Image = My.Resources.Resources.TRASH
        Me.PicTrash.InitialImage = Nothing
        Me.PicTrash.Location = New System.Drawing.Point(352, 331)
        Me.PicTrash.Name = "PicTrash"
        Me.PicTrash.Size = New System.Drawing.Size(29, 20)
        Me.PicTrash.TabIndex = 158
        Me.PicTrash.TabStop = False
        Me.PicTrash.Visible = False
        'PicDiamond
        Me.PicDiamond.BackColor = System.Drawing.Color.White
        Me.PicDiamond.Image = My.Resources.Resources.DIAMOND
        Me.PicDiamond.InitialImage = Nothing
        Me.PicDiamond.Location = New System.Drawing.Point(304, 331)
        Me.PicDiamond.Name = "PicDiamond"
        Me.PicDiamond.Size = New System.Drawing.Size(29, 20)
        Me.PicDiamond.TabIndex = 157
        Me.PicDiamond.TabStop = False
        Me.PicDiamond.Visible = False
        'PicClub
        Me.PicClub.BackColor = System.Drawing.Color.White
        Me.PicClub.Image = My.Resources.Resources.CLUB
        Me.PicClub.InitialImage = Nothing
        Me.PicClub.Location = New System.Drawing.Point(266, 331)
        Me.PicClub.Name = "PicClub"
        Me.PicClub.Size = New System.Drawing.Size(29, 20)
        Me.PicClub.TabIndex = 156
        Me.PicClub.TabStop = False
        Me.PicClub.Visible = False
        'PicHeart
        Me.PicHeart.BackColor = System.Drawing.Color.White
        Me.PicHeart.Image = My.Resources.Resources.HEART
        Me.PicHeart.InitialImage = Nothing
        Me.PicHeart.Location = New System.Drawing.Point(212, 331)
        Me.PicHeart.Name = "PicHeart"
        Me.PicHeart.Size = New System.Drawing.Size(29, 20)
        Me.PicHeart.TabIndex = 155
        Me.PicHeart.TabStop = False
        Me.PicHeart.Visible = False
        'PicSpade
        Me.PicSpade.BackColor = System.Drawing.Color.White
        Me.PicSpade.Image = My.Resources.Resources.SPADE
        Me.PicSpade.InitialImage = Nothing
        Me.PicSpade.Location = New System.Drawing.Point(162, 331)
        Me.PicSpade.Name = "PicSpade"
        Me.PicSpade.Size = New System.Drawing.Size(29, 20)
        Me.PicSpade.TabIndex = 154
        Me.PicSpade.TabStop = False
        Me.PicSpade.Visible = False
        'PictureBox4
        Me.PictureBox4.BackColor = System.Drawing.Color.Beige
        Me.PictureBox4.Location = New System.Drawing.Point(1547, 813)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(42, 27)
        Me.PictureBox4.TabIndex = 125
        Me.PictureBox4.TabStop = False
        'PictureBox3
        Me.PictureBox3.BackColor = System.Drawing.Color.Beige
        Me.PictureBox3.Location = New System.Drawing.Point(969, 813)
        Me.PictureBox3.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(42, 27)
        Me.PictureBox3.TabIndex = 116
        Me.PictureBox3.TabStop = False
        'PictureBox1
        Me.PictureBox1.BackColor = System.Drawing.Color.Beige
        Me.PictureBox1.Location = New System.Drawing.Point(1547, 452)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(42, 27)
        Me.PictureBox1.TabIndex = 107
        Me.PictureBox1.TabStop = False
        'PictureBox2
        Me.PictureBox2.BackColor = System.Drawing.Color.Beige
        Me.PictureBox2.Location = New System.Drawing.Point(969, 452)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(42, 27)
        Me.PictureBox2.TabIndex = 97
        Me.PictureBox2.TabStop = False
        'Button3
        Me.Button3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Button3.Location = New System.Drawing.Point(-6, 680)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(1496, 10)
        Me.Button3.TabIndex = 160
        Me.Button3.UseVisualStyleBackColor = False
        'Button5
        Me.Button5.BackColor = System.Drawing.Color.Peru
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(435, 696)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(209, 36)
        Me.Button5.TabIndex = 161
        Me.Button5.Text = "Start Over"
        Me.Button5.UseVisualStyleBackColor = False
        'Button4
        Me.Button4.BackColor = System.Drawing.Color.Peru
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(48, 698)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(234, 34)
        Me.Button4.TabIndex = 162
        Me.Button4.Text = "Show Next Replay Set"
        Me.Button4.UseVisualStyleBackColor = False
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(343, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 163
        Me.Label5.Text = "Blue"
        'txtBlue1
        Me.txtBlue1.AutoSize = True
        Me.txtBlue1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue1.ForeColor = System.Drawing.Color.Black
        Me.txtBlue1.Location = New System.Drawing.Point(377, 2)
        Me.txtBlue1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue1.Name = "txtBlue1"
        Me.txtBlue1.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue1.TabIndex = 164
        Me.txtBlue1.Text = "1"
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(402, 2)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 165
        Me.Label9.Text = "Red"
        'txtWH1
        Me.txtWH1.AutoSize = True
        Me.txtWH1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH1.ForeColor = System.Drawing.Color.Black
        Me.txtWH1.Location = New System.Drawing.Point(567, 2)
        Me.txtWH1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH1.Name = "txtWH1"
        Me.txtWH1.Size = New System.Drawing.Size(49, 15)
        Me.txtWH1.TabIndex = 166
        Me.txtWH1.Text = "Winner"
        'txtRed1
        Me.txtRed1.AutoSize = True
        Me.txtRed1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed1.ForeColor = System.Drawing.Color.Black
        Me.txtRed1.Location = New System.Drawing.Point(447, 2)
        Me.txtRed1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed1.Name = "txtRed1"
        Me.txtRed1.Size = New System.Drawing.Size(16, 15)
        Me.txtRed1.TabIndex = 167
        Me.txtRed1.Text = "1"
        'txtRed2
        Me.txtRed2.AutoSize = True
        Me.txtRed2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed2.ForeColor = System.Drawing.Color.Black
        Me.txtRed2.Location = New System.Drawing.Point(1107, 2)
        Me.txtRed2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed2.Name = "txtRed2"
        Me.txtRed2.Size = New System.Drawing.Size(16, 15)
        Me.txtRed2.TabIndex = 176
        Me.txtRed2.Text = "1"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1063, 2)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 175
        Me.Label6.Text = "Red"
        'txtBlue2
        Me.txtBlue2.AutoSize = True
        Me.txtBlue2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue2.ForeColor = System.Drawing.Color.Black
        Me.txtBlue2.Location = New System.Drawing.Point(1037, 2)
        Me.txtBlue2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue2.Name = "txtBlue2"
        Me.txtBlue2.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue2.TabIndex = 174
        Me.txtBlue2.Text = "1"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(1004, 2)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 173
        Me.Label8.Text = "Blue"
        'txtBid2
        Me.txtBid2.AutoSize = True
        Me.txtBid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid2.ForeColor = System.Drawing.Color.Black
        Me.txtBid2.Location = New System.Drawing.Point(845, 2)
        Me.txtBid2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid2.Name = "txtBid2"
        Me.txtBid2.Size = New System.Drawing.Size(16, 15)
        Me.txtBid2.TabIndex = 172
        Me.txtBid2.Text = "1"
        'txtWinner2
        Me.txtWinner2.AutoSize = True
        Me.txtWinner2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner2.ForeColor = System.Drawing.Color.Black
        Me.txtWinner2.Location = New System.Drawing.Point(781, 2)
        Me.txtWinner2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner2.Name = "txtWinner2"
        Me.txtWinner2.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner2.TabIndex = 171
        Me.txtWinner2.Text = "1"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(732, 2)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 170
        Me.Label14.Text = "Bidder"
        'txtReplayHand2
        Me.txtReplayHand2.AutoSize = True
        Me.txtReplayHand2.BackColor = System.Drawing.SystemColors.Control
        Me.txtReplayHand2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplayHand2.ForeColor = System.Drawing.Color.Black
        Me.txtReplayHand2.Location = New System.Drawing.Point(705, 2)
        Me.txtReplayHand2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtReplayHand2.Name = "txtReplayHand2"
        Me.txtReplayHand2.Size = New System.Drawing.Size(14, 13)
        Me.txtReplayHand2.TabIndex = 169
        Me.txtReplayHand2.Text = "1"
        'Label16
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(664, 2)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 13)
        Me.Label16.TabIndex = 168
        Me.Label16.Text = "Deal"
        'txtRed3
        Me.txtRed3.AutoSize = True
        Me.txtRed3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed3.ForeColor = System.Drawing.Color.Black
        Me.txtRed3.Location = New System.Drawing.Point(447, 352)
        Me.txtRed3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed3.Name = "txtRed3"
        Me.txtRed3.Size = New System.Drawing.Size(16, 15)
        Me.txtRed3.TabIndex = 185
        Me.txtRed3.Text = "1"
        'Label18
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(402, 352)
        Me.Label18.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(30, 13)
        Me.Label18.TabIndex = 184
        Me.Label18.Text = "Red"
        'txtBlue3
        Me.txtBlue3.AutoSize = True
        Me.txtBlue3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue3.ForeColor = System.Drawing.Color.Black
        Me.txtBlue3.Location = New System.Drawing.Point(377, 352)
        Me.txtBlue3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue3.Name = "txtBlue3"
        Me.txtBlue3.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue3.TabIndex = 183
        Me.txtBlue3.Text = "1"
        'Label20
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(343, 352)
        Me.Label20.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(32, 13)
        Me.Label20.TabIndex = 182
        Me.Label20.Text = "Blue"
        'txtBid3
        Me.txtBid3.AutoSize = True
        Me.txtBid3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid3.ForeColor = System.Drawing.Color.Black
        Me.txtBid3.Location = New System.Drawing.Point(184, 352)
        Me.txtBid3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid3.Name = "txtBid3"
        Me.txtBid3.Size = New System.Drawing.Size(16, 15)
        Me.txtBid3.TabIndex = 181
        Me.txtBid3.Text = "1"
        'txtWinner3
        Me.txtWinner3.AutoSize = True
        Me.txtWinner3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner3.ForeColor = System.Drawing.Color.Black
        Me.txtWinner3.Location = New System.Drawing.Point(132, 352)
        Me.txtWinner3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner3.Name = "txtWinner3"
        Me.txtWinner3.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner3.TabIndex = 180
        Me.txtWinner3.Text = "1"
        'Label24
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(71, 352)
        Me.Label24.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(43, 13)
        Me.Label24.TabIndex = 179
        Me.Label24.Text = "Bidder"
        'txtReplayHand3
        Me.txtReplayHand3.AutoSize = True
        Me.txtReplayHand3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReplayHand3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReplayHand3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplayHand3.ForeColor = System.Drawing.Color.Black
        Me.txtReplayHand3.Location = New System.Drawing.Point(44, 352)
        Me.txtReplayHand3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtReplayHand3.Name = "txtReplayHand3"
        Me.txtReplayHand3.Size = New System.Drawing.Size(16, 15)
        Me.txtReplayHand3.TabIndex = 178
        Me.txtReplayHand3.Text = "1"
        'Label26
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(3, 352)
        Me.Label26.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 13)
        Me.Label26.TabIndex = 177
        Me.Label26.Text = "Deal"
        'txtRed4
        Me.txtRed4.AutoSize = True
        Me.txtRed4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed4.ForeColor = System.Drawing.Color.Black
        Me.txtRed4.Location = New System.Drawing.Point(1107, 352)
        Me.txtRed4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed4.Name = "txtRed4"
        Me.txtRed4.Size = New System.Drawing.Size(16, 15)
        Me.txtRed4.TabIndex = 194
        Me.txtRed4.Text = "1"
        'Label28
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(1063, 352)
        Me.Label28.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 13)
        Me.Label28.TabIndex = 193
        Me.Label28.Text = "Red"
        'txtBlue4
        Me.txtBlue4.AutoSize = True
        Me.txtBlue4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue4.ForeColor = System.Drawing.Color.Black
        Me.txtBlue4.Location = New System.Drawing.Point(1037, 352)
        Me.txtBlue4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue4.Name = "txtBlue4"
        Me.txtBlue4.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue4.TabIndex = 192
        Me.txtBlue4.Text = "1"
        'Label31
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(1004, 352)
        Me.Label31.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 13)
        Me.Label31.TabIndex = 191
        Me.Label31.Text = "Blue"
        'txtBid4
        Me.txtBid4.AutoSize = True
        Me.txtBid4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid4.ForeColor = System.Drawing.Color.Black
        Me.txtBid4.Location = New System.Drawing.Point(845, 352)
        Me.txtBid4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid4.Name = "txtBid4"
        Me.txtBid4.Size = New System.Drawing.Size(16, 15)
        Me.txtBid4.TabIndex = 190
        Me.txtBid4.Text = "1"
        'txtWinner4
        Me.txtWinner4.AutoSize = True
        Me.txtWinner4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner4.ForeColor = System.Drawing.Color.Black
        Me.txtWinner4.Location = New System.Drawing.Point(781, 352)
        Me.txtWinner4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner4.Name = "txtWinner4"
        Me.txtWinner4.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner4.TabIndex = 189
        Me.txtWinner4.Text = "1"
        'Label34
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(732, 352)
        Me.Label34.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 13)
        Me.Label34.TabIndex = 188
        Me.Label34.Text = "Bidder"
        'txtReplayHand4
        Me.txtReplayHand4.AutoSize = True
        Me.txtReplayHand4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReplayHand4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReplayHand4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplayHand4.ForeColor = System.Drawing.Color.Black
        Me.txtReplayHand4.Location = New System.Drawing.Point(705, 352)
        Me.txtReplayHand4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtReplayHand4.Name = "txtReplayHand4"
        Me.txtReplayHand4.Size = New System.Drawing.Size(16, 15)
        Me.txtReplayHand4.TabIndex = 187
        Me.txtReplayHand4.Text = "1"
        'Label36
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(664, 352)
        Me.Label36.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(33, 13)
        Me.Label36.TabIndex = 186
        Me.Label36.Text = "Deal"
        'txtWH3
        Me.txtWH3.AutoSize = True
        Me.txtWH3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH3.ForeColor = System.Drawing.Color.Black
        Me.txtWH3.Location = New System.Drawing.Point(567, 352)
        Me.txtWH3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH3.Name = "txtWH3"
        Me.txtWH3.Size = New System.Drawing.Size(49, 15)
        Me.txtWH3.TabIndex = 195
        Me.txtWH3.Text = "Winner"
        'txtWH2
        Me.txtWH2.AutoSize = True
        Me.txtWH2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH2.ForeColor = System.Drawing.Color.Black
        Me.txtWH2.Location = New System.Drawing.Point(1202, 2)
        Me.txtWH2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH2.Name = "txtWH2"
        Me.txtWH2.Size = New System.Drawing.Size(49, 15)
        Me.txtWH2.TabIndex = 196
        Me.txtWH2.Text = "Winner"
        'txtWH4
        Me.txtWH4.AutoSize = True
        Me.txtWH4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH4.ForeColor = System.Drawing.Color.Black
        Me.txtWH4.Location = New System.Drawing.Point(1202, 352)
        Me.txtWH4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH4.Name = "txtWH4"
        Me.txtWH4.Size = New System.Drawing.Size(49, 15)
        Me.txtWH4.TabIndex = 197
        Me.txtWH4.Text = "Winner"
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(493, 2)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 198
        Me.Label4.Text = "Won By:"
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(493, 352)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 199
        Me.Label7.Text = "Won By:"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1147, 2)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 200
        Me.Label10.Text = "Won By:"
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(1133, 352)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 201
        Me.Label11.Text = "Won By:"
        'txtMsg
        Me.txtMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.Location = New System.Drawing.Point(735, 702)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(453, 26)
        Me.txtMsg.TabIndex = 202
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(1084, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 252
        Me.Label13.Text = "SouthHand"
        'Label22
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(1191, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 251
        Me.Label22.Text = "Discards"
        'Label23
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1199, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 250
        Me.Label23.Text = "Kitty"
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(887, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 249
        Me.Label15.Text = "Hand Play"
        'Label17
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(434, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 248
        Me.Label17.Text = "SouthHand"
        'Label19
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(549, 177)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 13)
        Me.Label19.TabIndex = 247
        Me.Label19.Text = "Discards"
        'Label25
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(564, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(32, 13)
        Me.Label25.TabIndex = 246
        Me.Label25.Text = "Kitty"
        'Label27
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(230, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 13)
        Me.Label27.TabIndex = 245
        Me.Label27.Text = "Hand Play"
        'Label29
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(1084, 372)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(70, 13)
        Me.Label29.TabIndex = 260
        Me.Label29.Text = "SouthHand"
        'Label32
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(1191, 526)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 13)
        Me.Label32.TabIndex = 259
        Me.Label32.Text = "Discards"
        'Label33
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(1199, 372)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 258
        Me.Label33.Text = "Kitty"
        'Label35
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(887, 372)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 13)
        Me.Label35.TabIndex = 257
        Me.Label35.Text = "Hand Play"
        'Label37
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(434, 372)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 13)
        Me.Label37.TabIndex = 256
        Me.Label37.Text = "SouthHand"
        'Label38
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(549, 526)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 13)
        Me.Label38.TabIndex = 255
        Me.Label38.Text = "Discards"
        'Label39
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(564, 372)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(32, 13)
        Me.Label39.TabIndex = 254
        Me.Label39.Text = "Kitty"
        'Label40
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(230, 372)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(65, 13)
        Me.Label40.TabIndex = 253
        Me.Label40.Text = "Hand Play"
        'frmReplay
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1276, 744)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWH4)
        Me.Controls.Add(Me.txtWH2)
        Me.Controls.Add(Me.txtWH3)
        Me.Controls.Add(Me.txtRed4)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtBlue4)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.txtBid4)
        Me.Controls.Add(Me.txtWinner4)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.txtReplayHand4)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.txtRed3)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtBlue3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.txtBid3)
        Me.Controls.Add(Me.txtWinner3)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.txtReplayHand3)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.txtRed2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtBlue2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtBid2)
        Me.Controls.Add(Me.txtWinner2)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtReplayHand2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtRed1)
        Me.Controls.Add(Me.txtWH1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtBlue1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.PicPlayer)
        Me.Controls.Add(Me.PicTrash)
        Me.Controls.Add(Me.PicDiamond)
        Me.Controls.Add(Me.PicClub)
        Me.Controls.Add(Me.PicHeart)
        Me.Controls.Add(Me.PicSpade)
        Me.Controls.Add(Me.DataGridView4c)
        Me.Controls.Add(Me.DataGridView4b)
        Me.Controls.Add(Me.DataGridView4a)
        Me.Controls.Add(Me.DataGridView3c)
        Me.Controls.Add(Me.DataGridView3b)
        Me.Controls.Add(Me.DataGridView3a)
        Me.Controls.Add(Me.DataGridView2c)
        Me.Controls.Add(Me.DataGridView2b)
        Me.Controls.Add(Me.DataGridView2a)
        Me.Controls.Add(Me.DataGridView1c)
        Me.Controls.Add(Me.DataGridView1b)
        Me.Controls.Add(Me.DataGridView1a)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.txtBid1)
        Me.Controls.Add(Me.txtWinner1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtDealRound)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Label38)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReplay"
        Me.Text = "frmReplay"
        CType(Me.DataGridView4c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
