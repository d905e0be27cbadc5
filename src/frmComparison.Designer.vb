Partial Class frmComparison
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComparison))
        Me.DataGridView2c = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView2b = New System.Windows.Forms.DataGridView()
        Me.DataGridView2a = New System.Windows.Forms.DataGridView()
        Me.DataGridView1c = New System.Windows.Forms.DataGridView()
        Me.DataGridView1b = New System.Windows.Forms.DataGridView()
        Me.DataGridView1a = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PicPlayer = New System.Windows.Forms.PictureBox()
        Me.PicTrash = New System.Windows.Forms.PictureBox()
        Me.PicDiamond = New System.Windows.Forms.PictureBox()
        Me.PicClub = New System.Windows.Forms.PictureBox()
        Me.PicHeart = New System.Windows.Forms.PictureBox()
        Me.PicSpade = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWH2 = New System.Windows.Forms.Label()
        Me.txtRed2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBlue2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBid2 = New System.Windows.Forms.Label()
        Me.txtWinner2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtReplayHand2 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtRed1 = New System.Windows.Forms.Label()
        Me.txtWH1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBlue1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBid1 = New System.Windows.Forms.Label()
        Me.txtWinner1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtReplayHand1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtReplay = New System.Windows.Forms.TextBox()
        Me.txtHand = New System.Windows.Forms.TextBox()
        Me.txtHand1 = New System.Windows.Forms.Label()
        Me.txtHand2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        CType(Me.DataGridView2c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPlayer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView2c
        '
        Me.DataGridView2c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2c.ColumnHeadersVisible = False
        Me.DataGridView2c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2c.Location = New System.Drawing.Point(1190, 234)
        Me.DataGridView2c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.Name = "DataGridView2c"
        Me.DataGridView2c.RowHeadersVisible = False
        Me.DataGridView2c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView2c.TabIndex = 141
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button2.Location = New System.Drawing.Point(4, 405)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(1482, 10)
        Me.Button2.TabIndex = 139
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DataGridView2b
        '
        Me.DataGridView2b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2b.ColumnHeadersVisible = False
        Me.DataGridView2b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2b.Location = New System.Drawing.Point(1190, 76)
        Me.DataGridView2b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.Name = "DataGridView2b"
        Me.DataGridView2b.RowHeadersVisible = False
        Me.DataGridView2b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView2b.TabIndex = 136
        '
        'DataGridView2a
        '
        Me.DataGridView2a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2a.ColumnHeadersVisible = False
        Me.DataGridView2a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2a.Location = New System.Drawing.Point(1101, 76)
        Me.DataGridView2a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.Name = "DataGridView2a"
        Me.DataGridView2a.RowHeadersVisible = False
        Me.DataGridView2a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView2a.TabIndex = 135
        '
        'DataGridView1c
        '
        Me.DataGridView1c.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1c.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1c.ColumnHeadersVisible = False
        Me.DataGridView1c.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1c.Location = New System.Drawing.Point(529, 236)
        Me.DataGridView1c.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1c.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.Name = "DataGridView1c"
        Me.DataGridView1c.RowHeadersVisible = False
        Me.DataGridView1c.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1c.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1c.TabIndex = 134
        '
        'DataGridView1b
        '
        Me.DataGridView1b.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1b.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1b.ColumnHeadersVisible = False
        Me.DataGridView1b.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1b.Location = New System.Drawing.Point(529, 76)
        Me.DataGridView1b.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1b.MaximumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.MinimumSize = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.Name = "DataGridView1b"
        Me.DataGridView1b.RowHeadersVisible = False
        Me.DataGridView1b.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1b.Size = New System.Drawing.Size(66, 133)
        Me.DataGridView1b.TabIndex = 133
        '
        'DataGridView1a
        '
        Me.DataGridView1a.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1a.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1a.ColumnHeadersVisible = False
        Me.DataGridView1a.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1a.Location = New System.Drawing.Point(437, 83)
        Me.DataGridView1a.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1a.MaximumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.MinimumSize = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.Name = "DataGridView1a"
        Me.DataGridView1a.RowHeadersVisible = False
        Me.DataGridView1a.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1a.Size = New System.Drawing.Size(66, 266)
        Me.DataGridView1a.TabIndex = 131
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Button1.Location = New System.Drawing.Point(654, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(12, 357)
        Me.Button1.TabIndex = 130
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView2.Location = New System.Drawing.Point(668, 76)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView2.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView2.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView2.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView2.TabIndex = 124
        '
        'DataGridView1
        '
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.GridColor = System.Drawing.Color.DarkOliveGreen
        Me.DataGridView1.Location = New System.Drawing.Point(4, 83)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.DataGridView1.MaximumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.MinimumSize = New System.Drawing.Size(423, 284)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView1.Size = New System.Drawing.Size(423, 284)
        Me.DataGridView1.TabIndex = 117
        '
        'PicPlayer
        '
        Me.PicPlayer.BackColor = System.Drawing.Color.White
        Me.PicPlayer.Image = Global.Bid2GoEval.My.Resources.Resources.Player2
        Me.PicPlayer.InitialImage = Nothing
        Me.PicPlayer.Location = New System.Drawing.Point(496, 379)
        Me.PicPlayer.Name = "PicPlayer"
        Me.PicPlayer.Size = New System.Drawing.Size(30, 20)
        Me.PicPlayer.TabIndex = 165
        Me.PicPlayer.TabStop = False
        Me.PicPlayer.Visible = False
        '
        'PicTrash
        '
        Me.PicTrash.BackColor = System.Drawing.Color.White
        Me.PicTrash.Image = Global.Bid2GoEval.My.Resources.Resources.TRASH
        Me.PicTrash.InitialImage = Nothing
        Me.PicTrash.Location = New System.Drawing.Point(437, 379)
        Me.PicTrash.Name = "PicTrash"
        Me.PicTrash.Size = New System.Drawing.Size(30, 20)
        Me.PicTrash.TabIndex = 164
        Me.PicTrash.TabStop = False
        Me.PicTrash.Visible = False
        '
        'PicDiamond
        '
        Me.PicDiamond.BackColor = System.Drawing.Color.White
        Me.PicDiamond.Image = Global.Bid2GoEval.My.Resources.Resources.DIAMOND
        Me.PicDiamond.InitialImage = Nothing
        Me.PicDiamond.Location = New System.Drawing.Point(388, 379)
        Me.PicDiamond.Name = "PicDiamond"
        Me.PicDiamond.Size = New System.Drawing.Size(30, 20)
        Me.PicDiamond.TabIndex = 163
        Me.PicDiamond.TabStop = False
        Me.PicDiamond.Visible = False
        '
        'PicClub
        '
        Me.PicClub.BackColor = System.Drawing.Color.White
        Me.PicClub.Image = Global.Bid2GoEval.My.Resources.Resources.CLUB
        Me.PicClub.InitialImage = Nothing
        Me.PicClub.Location = New System.Drawing.Point(348, 379)
        Me.PicClub.Name = "PicClub"
        Me.PicClub.Size = New System.Drawing.Size(30, 20)
        Me.PicClub.TabIndex = 162
        Me.PicClub.TabStop = False
        Me.PicClub.Visible = False
        '
        'PicHeart
        '
        Me.PicHeart.BackColor = System.Drawing.Color.White
        Me.PicHeart.Image = Global.Bid2GoEval.My.Resources.Resources.HEART
        Me.PicHeart.InitialImage = Nothing
        Me.PicHeart.Location = New System.Drawing.Point(297, 379)
        Me.PicHeart.Name = "PicHeart"
        Me.PicHeart.Size = New System.Drawing.Size(30, 20)
        Me.PicHeart.TabIndex = 161
        Me.PicHeart.TabStop = False
        Me.PicHeart.Visible = False
        '
        'PicSpade
        '
        Me.PicSpade.BackColor = System.Drawing.Color.White
        Me.PicSpade.Image = Global.Bid2GoEval.My.Resources.Resources.SPADE
        Me.PicSpade.InitialImage = Nothing
        Me.PicSpade.Location = New System.Drawing.Point(245, 379)
        Me.PicSpade.Name = "PicSpade"
        Me.PicSpade.Size = New System.Drawing.Size(30, 20)
        Me.PicSpade.TabIndex = 160
        Me.PicSpade.TabStop = False
        Me.PicSpade.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(1152, 36)
        Me.Label10.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(55, 13)
        Me.Label10.TabIndex = 222
        Me.Label10.Text = "Won By:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(507, 34)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 221
        Me.Label4.Text = "Won By:"
        '
        'txtWH2
        '
        Me.txtWH2.AutoSize = True
        Me.txtWH2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH2.ForeColor = System.Drawing.Color.Black
        Me.txtWH2.Location = New System.Drawing.Point(1212, 34)
        Me.txtWH2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH2.Name = "txtWH2"
        Me.txtWH2.Size = New System.Drawing.Size(49, 15)
        Me.txtWH2.TabIndex = 220
        Me.txtWH2.Text = "Winner"
        '
        'txtRed2
        '
        Me.txtRed2.AutoSize = True
        Me.txtRed2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed2.ForeColor = System.Drawing.Color.Black
        Me.txtRed2.Location = New System.Drawing.Point(1112, 36)
        Me.txtRed2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed2.Name = "txtRed2"
        Me.txtRed2.Size = New System.Drawing.Size(16, 15)
        Me.txtRed2.TabIndex = 219
        Me.txtRed2.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1068, 36)
        Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 13)
        Me.Label6.TabIndex = 218
        Me.Label6.Text = "Red"
        '
        'txtBlue2
        '
        Me.txtBlue2.AutoSize = True
        Me.txtBlue2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue2.ForeColor = System.Drawing.Color.Black
        Me.txtBlue2.Location = New System.Drawing.Point(1045, 36)
        Me.txtBlue2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue2.Name = "txtBlue2"
        Me.txtBlue2.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue2.TabIndex = 217
        Me.txtBlue2.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(1009, 36)
        Me.Label8.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 13)
        Me.Label8.TabIndex = 216
        Me.Label8.Text = "Blue"
        '
        'txtBid2
        '
        Me.txtBid2.AutoSize = True
        Me.txtBid2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid2.ForeColor = System.Drawing.Color.Black
        Me.txtBid2.Location = New System.Drawing.Point(850, 36)
        Me.txtBid2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid2.Name = "txtBid2"
        Me.txtBid2.Size = New System.Drawing.Size(16, 15)
        Me.txtBid2.TabIndex = 215
        Me.txtBid2.Text = "1"
        '
        'txtWinner2
        '
        Me.txtWinner2.AutoSize = True
        Me.txtWinner2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner2.ForeColor = System.Drawing.Color.Black
        Me.txtWinner2.Location = New System.Drawing.Point(786, 36)
        Me.txtWinner2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner2.Name = "txtWinner2"
        Me.txtWinner2.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner2.TabIndex = 214
        Me.txtWinner2.Text = "1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(737, 36)
        Me.Label14.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(43, 13)
        Me.Label14.TabIndex = 213
        Me.Label14.Text = "Bidder"
        '
        'txtReplayHand2
        '
        Me.txtReplayHand2.AutoSize = True
        Me.txtReplayHand2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReplayHand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReplayHand2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplayHand2.ForeColor = System.Drawing.Color.Black
        Me.txtReplayHand2.Location = New System.Drawing.Point(719, 11)
        Me.txtReplayHand2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtReplayHand2.Name = "txtReplayHand2"
        Me.txtReplayHand2.Size = New System.Drawing.Size(16, 15)
        Me.txtReplayHand2.TabIndex = 212
        Me.txtReplayHand2.Text = "1"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(669, 11)
        Me.Label16.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 13)
        Me.Label16.TabIndex = 211
        Me.Label16.Text = "Replay"
        '
        'txtRed1
        '
        Me.txtRed1.AutoSize = True
        Me.txtRed1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtRed1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtRed1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRed1.ForeColor = System.Drawing.Color.Black
        Me.txtRed1.Location = New System.Drawing.Point(460, 34)
        Me.txtRed1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtRed1.Name = "txtRed1"
        Me.txtRed1.Size = New System.Drawing.Size(16, 15)
        Me.txtRed1.TabIndex = 210
        Me.txtRed1.Text = "1"
        '
        'txtWH1
        '
        Me.txtWH1.AutoSize = True
        Me.txtWH1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWH1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWH1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWH1.ForeColor = System.Drawing.Color.Black
        Me.txtWH1.Location = New System.Drawing.Point(580, 34)
        Me.txtWH1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtWH1.Name = "txtWH1"
        Me.txtWH1.Size = New System.Drawing.Size(49, 15)
        Me.txtWH1.TabIndex = 209
        Me.txtWH1.Text = "Winner"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(416, 34)
        Me.Label9.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 208
        Me.Label9.Text = "Red"
        '
        'txtBlue1
        '
        Me.txtBlue1.AutoSize = True
        Me.txtBlue1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBlue1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBlue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlue1.ForeColor = System.Drawing.Color.Black
        Me.txtBlue1.Location = New System.Drawing.Point(396, 34)
        Me.txtBlue1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.txtBlue1.Name = "txtBlue1"
        Me.txtBlue1.Size = New System.Drawing.Size(16, 15)
        Me.txtBlue1.TabIndex = 207
        Me.txtBlue1.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(356, 34)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 206
        Me.Label5.Text = "Blue"
        '
        'txtBid1
        '
        Me.txtBid1.AutoSize = True
        Me.txtBid1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtBid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBid1.ForeColor = System.Drawing.Color.Black
        Me.txtBid1.Location = New System.Drawing.Point(197, 34)
        Me.txtBid1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtBid1.Name = "txtBid1"
        Me.txtBid1.Size = New System.Drawing.Size(16, 15)
        Me.txtBid1.TabIndex = 205
        Me.txtBid1.Text = "1"
        '
        'txtWinner1
        '
        Me.txtWinner1.AutoSize = True
        Me.txtWinner1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtWinner1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWinner1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWinner1.ForeColor = System.Drawing.Color.Black
        Me.txtWinner1.Location = New System.Drawing.Point(133, 34)
        Me.txtWinner1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtWinner1.Name = "txtWinner1"
        Me.txtWinner1.Size = New System.Drawing.Size(16, 15)
        Me.txtWinner1.TabIndex = 204
        Me.txtWinner1.Text = "1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(84, 34)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Bidder"
        '
        'txtReplayHand1
        '
        Me.txtReplayHand1.AutoSize = True
        Me.txtReplayHand1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtReplayHand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtReplayHand1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplayHand1.ForeColor = System.Drawing.Color.Black
        Me.txtReplayHand1.Location = New System.Drawing.Point(61, 9)
        Me.txtReplayHand1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtReplayHand1.Name = "txtReplayHand1"
        Me.txtReplayHand1.Size = New System.Drawing.Size(16, 15)
        Me.txtReplayHand1.TabIndex = 202
        Me.txtReplayHand1.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(1, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.MaximumSize = New System.Drawing.Size(52, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 201
        Me.Label1.Text = "Master"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(1, 44)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.MaximumSize = New System.Drawing.Size(52, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 223
        Me.Label7.Text = "Hand"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(669, 46)
        Me.Label11.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label11.MaximumSize = New System.Drawing.Size(52, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 224
        Me.Label11.Text = "Hand"
        '
        'txtMsg
        '
        Me.txtMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMsg.Location = New System.Drawing.Point(313, 376)
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Size = New System.Drawing.Size(458, 26)
        Me.txtMsg.TabIndex = 225
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Peru
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(964, 469)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(194, 53)
        Me.Button6.TabIndex = 226
        Me.Button6.Text = "Show Next Alternative"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Peru
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(211, 469)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(194, 53)
        Me.Button7.TabIndex = 227
        Me.Button7.Text = "Start Comparisons"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Peru
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(539, 469)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(194, 53)
        Me.Button8.TabIndex = 228
        Me.Button8.Text = "Set Next Master"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(538, 426)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 229
        Me.Label2.Text = "Start At Replay"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(538, 453)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 13)
        Me.Label12.TabIndex = 230
        Me.Label12.Text = "Start At Hand"
        '
        'txtReplay
        '
        Me.txtReplay.BackColor = System.Drawing.SystemColors.Control
        Me.txtReplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtReplay.Location = New System.Drawing.Point(654, 421)
        Me.txtReplay.Name = "txtReplay"
        Me.txtReplay.Size = New System.Drawing.Size(30, 22)
        Me.txtReplay.TabIndex = 231
        Me.txtReplay.Text = "0"
        '
        'txtHand
        '
        Me.txtHand.BackColor = System.Drawing.SystemColors.Control
        Me.txtHand.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHand.Location = New System.Drawing.Point(654, 444)
        Me.txtHand.Name = "txtHand"
        Me.txtHand.Size = New System.Drawing.Size(30, 22)
        Me.txtHand.TabIndex = 232
        Me.txtHand.Text = "0"
        '
        'txtHand1
        '
        Me.txtHand1.AutoSize = True
        Me.txtHand1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHand1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtHand1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHand1.ForeColor = System.Drawing.Color.Black
        Me.txtHand1.Location = New System.Drawing.Point(61, 44)
        Me.txtHand1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtHand1.Name = "txtHand1"
        Me.txtHand1.Size = New System.Drawing.Size(16, 15)
        Me.txtHand1.TabIndex = 233
        Me.txtHand1.Text = "1"
        '
        'txtHand2
        '
        Me.txtHand2.AutoSize = True
        Me.txtHand2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtHand2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtHand2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHand2.ForeColor = System.Drawing.Color.Black
        Me.txtHand2.Location = New System.Drawing.Point(719, 46)
        Me.txtHand2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.txtHand2.Name = "txtHand2"
        Me.txtHand2.Size = New System.Drawing.Size(16, 15)
        Me.txtHand2.TabIndex = 234
        Me.txtHand2.Text = "1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(710, 426)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(152, 13)
        Me.Label13.TabIndex = 235
        Me.Label13.Text = "First File in sequence is 0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(710, 449)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(162, 13)
        Me.Label15.TabIndex = 236
        Me.Label15.Text = "First Hand in sequence is 1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(438, 66)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(70, 13)
        Me.Label17.TabIndex = 240
        Me.Label17.Text = "SouthHand"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(538, 219)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(56, 13)
        Me.Label18.TabIndex = 239
        Me.Label18.Text = "Discards"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(538, 59)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 13)
        Me.Label19.TabIndex = 238
        Me.Label19.Text = "Kitty"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(228, 66)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 13)
        Me.Label20.TabIndex = 237
        Me.Label20.Text = "Hand Play"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1102, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 13)
        Me.Label21.TabIndex = 244
        Me.Label21.Text = "SouthHand"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(1196, 217)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 13)
        Me.Label22.TabIndex = 243
        Me.Label22.Text = "Discards"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(1209, 59)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 13)
        Me.Label23.TabIndex = 242
        Me.Label23.Text = "Kitty"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(847, 59)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 13)
        Me.Label24.TabIndex = 241
        Me.Label24.Text = "Hand Play"
        '
        'frmComparison
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1276, 534)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtHand2)
        Me.Controls.Add(Me.txtHand1)
        Me.Controls.Add(Me.txtHand)
        Me.Controls.Add(Me.txtReplay)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtWH2)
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
        Me.Controls.Add(Me.txtBid1)
        Me.Controls.Add(Me.txtWinner1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtReplayHand1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PicPlayer)
        Me.Controls.Add(Me.PicTrash)
        Me.Controls.Add(Me.PicDiamond)
        Me.Controls.Add(Me.PicClub)
        Me.Controls.Add(Me.PicHeart)
        Me.Controls.Add(Me.PicSpade)
        Me.Controls.Add(Me.DataGridView2c)
        Me.Controls.Add(Me.DataGridView2b)
        Me.Controls.Add(Me.DataGridView2a)
        Me.Controls.Add(Me.DataGridView1c)
        Me.Controls.Add(Me.DataGridView1b)
        Me.Controls.Add(Me.DataGridView1a)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmComparison"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmComparison"
        CType(Me.DataGridView2c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1c, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPlayer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicTrash, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDiamond, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicClub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicHeart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicSpade, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
