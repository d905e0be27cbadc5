Partial Class frmJokers
    Inherits System.Windows.Forms.Form

    ' The tan panel behind the blue team's scores, as PictureBox6 is behind the red team's.
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJokers))
        Me.txtBoston = New System.Windows.Forms.TextBox
        Me.WBN = New System.Windows.Forms.TextBox
        Me.WBS = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.WBD = New System.Windows.Forms.TextBox
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.WB = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.txtGSBlueTeamName2 = New System.Windows.Forms.Label
        Me.txtGSBlueTeamName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBlueBooks = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.BTU = New System.Windows.Forms.TextBox
        Me.Label105 = New System.Windows.Forms.Label
        Me.Label106 = New System.Windows.Forms.Label
        Me.BTB = New System.Windows.Forms.TextBox
        Me.txtGSRedTeamName2 = New System.Windows.Forms.Label
        Me.txtGSRedTeamName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtRedBooks = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.RTU = New System.Windows.Forms.TextBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.Label101 = New System.Windows.Forms.Label
        Me.RTB = New System.Windows.Forms.TextBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripTextBox6 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox7 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox8 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox9 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox10 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox12 = New System.Windows.Forms.ToolStripTextBox
        Me.WBB = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MsgE = New System.Windows.Forms.TextBox
        Me.MsgN = New System.Windows.Forms.TextBox
        Me.MsgW = New System.Windows.Forms.TextBox
        Me.Msg = New System.Windows.Forms.TextBox
        Me.WS = New System.Windows.Forms.TextBox
        Me.ES = New System.Windows.Forms.TextBox
        Me.NS = New System.Windows.Forms.TextBox
        Me.SS = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.SB = New System.Windows.Forms.TextBox
        Me.SHD = New System.Windows.Forms.TextBox
        Me.txtSouthName = New System.Windows.Forms.Label
        Me.EB = New System.Windows.Forms.TextBox
        Me.txtEastName = New System.Windows.Forms.Label
        Me.EHD = New System.Windows.Forms.TextBox
        Me.WHB = New System.Windows.Forms.TextBox
        Me.WHD = New System.Windows.Forms.TextBox
        Me.txtWestName = New System.Windows.Forms.Label
        Me.NB = New System.Windows.Forms.TextBox
        Me.NHD = New System.Windows.Forms.TextBox
        Me.txtNorthName = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer10 = New System.Windows.Forms.Timer(Me.components)
        Me.Button12 = New System.Windows.Forms.Button
        Me.BtnLet = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.CardD12 = New System.Windows.Forms.PictureBox
        Me.CardD11 = New System.Windows.Forms.PictureBox
        Me.CardD10 = New System.Windows.Forms.PictureBox
        Me.CardD9 = New System.Windows.Forms.PictureBox
        Me.CardD8 = New System.Windows.Forms.PictureBox
        Me.CardD7 = New System.Windows.Forms.PictureBox
        Me.CardD6 = New System.Windows.Forms.PictureBox
        Me.CardD5 = New System.Windows.Forms.PictureBox
        Me.CardD4 = New System.Windows.Forms.PictureBox
        Me.CardD3 = New System.Windows.Forms.PictureBox
        Me.CardD2 = New System.Windows.Forms.PictureBox
        Me.CardD1 = New System.Windows.Forms.PictureBox
        Me.CardC13 = New System.Windows.Forms.PictureBox
        Me.CardC12 = New System.Windows.Forms.PictureBox
        Me.CardC11 = New System.Windows.Forms.PictureBox
        Me.CardC10 = New System.Windows.Forms.PictureBox
        Me.CardC9 = New System.Windows.Forms.PictureBox
        Me.CardC8 = New System.Windows.Forms.PictureBox
        Me.CardC7 = New System.Windows.Forms.PictureBox
        Me.CardC6 = New System.Windows.Forms.PictureBox
        Me.CardC5 = New System.Windows.Forms.PictureBox
        Me.CardC4 = New System.Windows.Forms.PictureBox
        Me.CardC3 = New System.Windows.Forms.PictureBox
        Me.CardC2 = New System.Windows.Forms.PictureBox
        Me.CardC1 = New System.Windows.Forms.PictureBox
        Me.CardH13 = New System.Windows.Forms.PictureBox
        Me.CardH12 = New System.Windows.Forms.PictureBox
        Me.CardH11 = New System.Windows.Forms.PictureBox
        Me.CardH10 = New System.Windows.Forms.PictureBox
        Me.CardH9 = New System.Windows.Forms.PictureBox
        Me.CardH8 = New System.Windows.Forms.PictureBox
        Me.CardH7 = New System.Windows.Forms.PictureBox
        Me.CardH6 = New System.Windows.Forms.PictureBox
        Me.CardH5 = New System.Windows.Forms.PictureBox
        Me.CardH4 = New System.Windows.Forms.PictureBox
        Me.CardH3 = New System.Windows.Forms.PictureBox
        Me.CardH2 = New System.Windows.Forms.PictureBox
        Me.CardH1 = New System.Windows.Forms.PictureBox
        Me.CardS13 = New System.Windows.Forms.PictureBox
        Me.CardS12 = New System.Windows.Forms.PictureBox
        Me.CardS11 = New System.Windows.Forms.PictureBox
        Me.CardS10 = New System.Windows.Forms.PictureBox
        Me.CardS9 = New System.Windows.Forms.PictureBox
        Me.CardS8 = New System.Windows.Forms.PictureBox
        Me.CardS7 = New System.Windows.Forms.PictureBox
        Me.CardS6 = New System.Windows.Forms.PictureBox
        Me.CardS5 = New System.Windows.Forms.PictureBox
        Me.CardS4 = New System.Windows.Forms.PictureBox
        Me.CardS3 = New System.Windows.Forms.PictureBox
        Me.CardS2 = New System.Windows.Forms.PictureBox
        Me.CardS1 = New System.Windows.Forms.PictureBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.BackImage = New System.Windows.Forms.PictureBox
        Me.N12 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.S12 = New System.Windows.Forms.PictureBox
        Me.RedBackImage = New System.Windows.Forms.PictureBox
        Me.BlueBackImage = New System.Windows.Forms.PictureBox
        Me.DeckOfCards = New System.Windows.Forms.PictureBox
        Me.D4 = New System.Windows.Forms.PictureBox
        Me.D3 = New System.Windows.Forms.PictureBox
        Me.D2 = New System.Windows.Forms.PictureBox
        Me.D1 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.E12 = New System.Windows.Forms.PictureBox
        Me.E11 = New System.Windows.Forms.PictureBox
        Me.E10 = New System.Windows.Forms.PictureBox
        Me.E9 = New System.Windows.Forms.PictureBox
        Me.E8 = New System.Windows.Forms.PictureBox
        Me.E7 = New System.Windows.Forms.PictureBox
        Me.E6 = New System.Windows.Forms.PictureBox
        Me.E5 = New System.Windows.Forms.PictureBox
        Me.E4 = New System.Windows.Forms.PictureBox
        Me.E3 = New System.Windows.Forms.PictureBox
        Me.E2 = New System.Windows.Forms.PictureBox
        Me.E1 = New System.Windows.Forms.PictureBox
        Me.W12 = New System.Windows.Forms.PictureBox
        Me.W11 = New System.Windows.Forms.PictureBox
        Me.W10 = New System.Windows.Forms.PictureBox
        Me.W9 = New System.Windows.Forms.PictureBox
        Me.W8 = New System.Windows.Forms.PictureBox
        Me.W7 = New System.Windows.Forms.PictureBox
        Me.W6 = New System.Windows.Forms.PictureBox
        Me.W5 = New System.Windows.Forms.PictureBox
        Me.W4 = New System.Windows.Forms.PictureBox
        Me.W3 = New System.Windows.Forms.PictureBox
        Me.W2 = New System.Windows.Forms.PictureBox
        Me.W1 = New System.Windows.Forms.PictureBox
        Me.S11 = New System.Windows.Forms.PictureBox
        Me.S10 = New System.Windows.Forms.PictureBox
        Me.S9 = New System.Windows.Forms.PictureBox
        Me.S8 = New System.Windows.Forms.PictureBox
        Me.S7 = New System.Windows.Forms.PictureBox
        Me.S6 = New System.Windows.Forms.PictureBox
        Me.S5 = New System.Windows.Forms.PictureBox
        Me.S4 = New System.Windows.Forms.PictureBox
        Me.S3 = New System.Windows.Forms.PictureBox
        Me.S2 = New System.Windows.Forms.PictureBox
        Me.S1 = New System.Windows.Forms.PictureBox
        Me.N11 = New System.Windows.Forms.PictureBox
        Me.N10 = New System.Windows.Forms.PictureBox
        Me.N9 = New System.Windows.Forms.PictureBox
        Me.N8 = New System.Windows.Forms.PictureBox
        Me.N7 = New System.Windows.Forms.PictureBox
        Me.N6 = New System.Windows.Forms.PictureBox
        Me.N5 = New System.Windows.Forms.PictureBox
        Me.N4 = New System.Windows.Forms.PictureBox
        Me.N3 = New System.Windows.Forms.PictureBox
        Me.EastCard = New System.Windows.Forms.PictureBox
        Me.SouthCard = New System.Windows.Forms.PictureBox
        Me.WestCard = New System.Windows.Forms.PictureBox
        Me.NorthCard = New System.Windows.Forms.PictureBox
        Me.N2 = New System.Windows.Forms.PictureBox
        Me.N1 = New System.Windows.Forms.PictureBox
        Me.Button4 = New System.Windows.Forms.PictureBox
        Me.Button5 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.Button13 = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.CardSJ = New System.Windows.Forms.PictureBox
        Me.CardBJ = New System.Windows.Forms.PictureBox
        Me.CardD13 = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.BJ4 = New System.Windows.Forms.Button
        Me.BJ1 = New System.Windows.Forms.Button
        Me.BJ2 = New System.Windows.Forms.Button
        Me.RJ3 = New System.Windows.Forms.Button
        Me.RJ4 = New System.Windows.Forms.Button
        Me.RJ1 = New System.Windows.Forms.Button
        Me.RJ2 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Button11 = New System.Windows.Forms.Button
        Me.lblTournament = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.D5 = New System.Windows.Forms.PictureBox
        Me.D6 = New System.Windows.Forms.PictureBox
        Me.ToolStripTextBox1 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripTextBox2 = New System.Windows.Forms.ToolStripTextBox
        Me.Tlabel = New System.Windows.Forms.Label
        Me.TRound = New System.Windows.Forms.TextBox
        Me.BTH = New System.Windows.Forms.TextBox
        Me.RTH = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.BB2 = New System.Windows.Forms.Button
        Me.BB1 = New System.Windows.Forms.Button
        Me.BB3 = New System.Windows.Forms.Button
        Me.BB4 = New System.Windows.Forms.Button
        Me.RB1 = New System.Windows.Forms.Button
        Me.RB2 = New System.Windows.Forms.Button
        Me.RB3 = New System.Windows.Forms.Button
        Me.RB4 = New System.Windows.Forms.Button
        Me.BJ3 = New System.Windows.Forms.Button
        Me.ToolStrip1.SuspendLayout()
        CType(Me.CardD12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardC1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardH1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardS1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RedBackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BlueBackImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DeckOfCards, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.W1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.S1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EastCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SouthCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.WestCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NorthCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Button13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardSJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardBJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CardD13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.D6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtBoston
        '
        Me.txtBoston.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.txtBoston.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBoston.Font = New System.Drawing.Font("African", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBoston.ForeColor = System.Drawing.Color.Gold
        Me.txtBoston.Location = New System.Drawing.Point(377, 474)
        Me.txtBoston.Name = "txtBoston"
        Me.txtBoston.Size = New System.Drawing.Size(410, 70)
        Me.txtBoston.TabIndex = 1117
        Me.txtBoston.Visible = False
        '
        'WBN
        '
        Me.WBN.BackColor = System.Drawing.Color.YellowGreen
        Me.WBN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WBN.Location = New System.Drawing.Point(882, 222)
        Me.WBN.Name = "WBN"
        Me.WBN.Size = New System.Drawing.Size(123, 26)
        Me.WBN.TabIndex = 1091
        Me.WBN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WBS
        '
        Me.WBS.BackColor = System.Drawing.Color.YellowGreen
        Me.WBS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WBS.Location = New System.Drawing.Point(882, 278)
        Me.WBS.Name = "WBS"
        Me.WBS.Size = New System.Drawing.Size(123, 26)
        Me.WBS.TabIndex = 1090
        Me.WBS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.YellowGreen
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.Black
        Me.Label96.Location = New System.Drawing.Point(850, 228)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(26, 16)
        Me.Label96.TabIndex = 1089
        Me.Label96.Text = "By"
        '
        'WBD
        '
        Me.WBD.BackColor = System.Drawing.Color.YellowGreen
        Me.WBD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WBD.Location = New System.Drawing.Point(910, 250)
        Me.WBD.Name = "WBD"
        Me.WBD.Size = New System.Drawing.Size(95, 26)
        Me.WBD.TabIndex = 1086
        Me.WBD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.YellowGreen
        Me.Label82.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(847, 284)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(34, 16)
        Me.Label82.TabIndex = 1088
        Me.Label82.Text = "Suit"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.YellowGreen
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(850, 257)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(31, 16)
        Me.Label81.TabIndex = 1087
        Me.Label81.Text = "Bid"
        '
        'WB
        '
        Me.WB.BackColor = System.Drawing.Color.YellowGreen
        Me.WB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WB.Location = New System.Drawing.Point(882, 250)
        Me.WB.Name = "WB"
        Me.WB.Size = New System.Drawing.Size(27, 26)
        Me.WB.TabIndex = 1085
        Me.WB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.YellowGreen
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(859, 188)
        Me.Label80.MinimumSize = New System.Drawing.Size(0, 26)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(137, 26)
        Me.Label80.TabIndex = 1084
        Me.Label80.Text = "WINNING BID"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGSBlueTeamName2
        '
        Me.txtGSBlueTeamName2.AutoSize = True
        Me.txtGSBlueTeamName2.BackColor = System.Drawing.Color.Tan
        Me.txtGSBlueTeamName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGSBlueTeamName2.ForeColor = System.Drawing.Color.Black
        Me.txtGSBlueTeamName2.Location = New System.Drawing.Point(160, 222)
        Me.txtGSBlueTeamName2.MinimumSize = New System.Drawing.Size(150, 26)
        Me.txtGSBlueTeamName2.Name = "txtGSBlueTeamName2"
        Me.txtGSBlueTeamName2.Size = New System.Drawing.Size(150, 26)
        Me.txtGSBlueTeamName2.TabIndex = 1101
        Me.txtGSBlueTeamName2.Text = "Blue Team"
        Me.txtGSBlueTeamName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGSBlueTeamName
        '
        Me.txtGSBlueTeamName.AutoSize = True
        Me.txtGSBlueTeamName.BackColor = System.Drawing.Color.Tan
        Me.txtGSBlueTeamName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGSBlueTeamName.ForeColor = System.Drawing.Color.Black
        Me.txtGSBlueTeamName.Location = New System.Drawing.Point(160, 178)
        Me.txtGSBlueTeamName.MinimumSize = New System.Drawing.Size(150, 26)
        Me.txtGSBlueTeamName.Name = "txtGSBlueTeamName"
        Me.txtGSBlueTeamName.Size = New System.Drawing.Size(150, 26)
        Me.txtGSBlueTeamName.TabIndex = 1094
        Me.txtGSBlueTeamName.Text = "Blue Team"
        Me.txtGSBlueTeamName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Tan
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(212, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 24)
        Me.Label5.TabIndex = 1102
        Me.Label5.Text = "and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBlueBooks
        '
        Me.txtBlueBooks.BackColor = System.Drawing.Color.Tan
        Me.txtBlueBooks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBlueBooks.ForeColor = System.Drawing.Color.Black
        Me.txtBlueBooks.Location = New System.Drawing.Point(254, 272)
        Me.txtBlueBooks.Name = "txtBlueBooks"
        Me.txtBlueBooks.Size = New System.Drawing.Size(49, 26)
        Me.txtBlueBooks.TabIndex = 1100
        Me.txtBlueBooks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Tan
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(255, 255)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 16)
        Me.Label3.TabIndex = 1099
        Me.Label3.Text = "Books"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Tan
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(272, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 16)
        Me.Label6.TabIndex = 1211
        Me.Label6.Text = "Hand"
        '
        'BTH
        '
        Me.BTH.BackColor = System.Drawing.Color.Tan
        Me.BTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTH.ForeColor = System.Drawing.Color.Black
        Me.BTH.Location = New System.Drawing.Point(272, 272)
        Me.BTH.Name = "BTH"
        Me.BTH.Size = New System.Drawing.Size(48, 26)
        Me.BTH.TabIndex = 1212
        Me.BTH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BTU
        '
        Me.BTU.BackColor = System.Drawing.Color.Tan
        Me.BTU.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTU.ForeColor = System.Drawing.Color.Black
        Me.BTU.Location = New System.Drawing.Point(179, 272)
        Me.BTU.Name = "BTU"
        Me.BTU.Size = New System.Drawing.Size(48, 26)
        Me.BTU.TabIndex = 1095
        Me.BTU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Tan
        Me.Label105.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(179, 256)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(50, 16)
        Me.Label105.TabIndex = 1098
        Me.Label105.Text = "Board"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Tan
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(165, 309)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(102, 16)
        Me.Label106.TabIndex = 1097
        Me.Label106.Text = "Have A Bump"
        '
        'BTB
        '
        Me.BTB.BackColor = System.Drawing.Color.Tan
        Me.BTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTB.ForeColor = System.Drawing.Color.Black
        Me.BTB.Location = New System.Drawing.Point(273, 303)
        Me.BTB.Name = "BTB"
        Me.BTB.Size = New System.Drawing.Size(48, 26)
        Me.BTB.TabIndex = 1096
        Me.BTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtGSRedTeamName2
        '
        Me.txtGSRedTeamName2.AutoSize = True
        Me.txtGSRedTeamName2.BackColor = System.Drawing.Color.Tan
        Me.txtGSRedTeamName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGSRedTeamName2.ForeColor = System.Drawing.Color.Black
        Me.txtGSRedTeamName2.Location = New System.Drawing.Point(160, 423)
        Me.txtGSRedTeamName2.MinimumSize = New System.Drawing.Size(150, 0)
        Me.txtGSRedTeamName2.Name = "txtGSRedTeamName2"
        Me.txtGSRedTeamName2.Size = New System.Drawing.Size(150, 24)
        Me.txtGSRedTeamName2.TabIndex = 1110
        Me.txtGSRedTeamName2.Text = "Red Team"
        Me.txtGSRedTeamName2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGSRedTeamName
        '
        Me.txtGSRedTeamName.AutoSize = True
        Me.txtGSRedTeamName.BackColor = System.Drawing.Color.Tan
        Me.txtGSRedTeamName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGSRedTeamName.ForeColor = System.Drawing.Color.Black
        Me.txtGSRedTeamName.Location = New System.Drawing.Point(160, 377)
        Me.txtGSRedTeamName.MaximumSize = New System.Drawing.Size(150, 0)
        Me.txtGSRedTeamName.MinimumSize = New System.Drawing.Size(150, 0)
        Me.txtGSRedTeamName.Name = "txtGSRedTeamName"
        Me.txtGSRedTeamName.Size = New System.Drawing.Size(150, 24)
        Me.txtGSRedTeamName.TabIndex = 1103
        Me.txtGSRedTeamName.Text = "Red Team"
        Me.txtGSRedTeamName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Tan
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(206, 401)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 24)
        Me.Label2.TabIndex = 1111
        Me.Label2.Text = "and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtRedBooks
        '
        Me.txtRedBooks.BackColor = System.Drawing.Color.Tan
        Me.txtRedBooks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRedBooks.ForeColor = System.Drawing.Color.Black
        Me.txtRedBooks.Location = New System.Drawing.Point(252, 470)
        Me.txtRedBooks.Name = "txtRedBooks"
        Me.txtRedBooks.Size = New System.Drawing.Size(48, 26)
        Me.txtRedBooks.TabIndex = 1109
        Me.txtRedBooks.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Tan
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(248, 455)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 16)
        Me.Label1.TabIndex = 1108
        Me.Label1.Text = "Books"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Tan
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(272, 455)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 16)
        Me.Label7.TabIndex = 1213
        Me.Label7.Text = "Hand"
        '
        'RTH
        '
        Me.RTH.BackColor = System.Drawing.Color.Tan
        Me.RTH.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTH.ForeColor = System.Drawing.Color.Black
        Me.RTH.Location = New System.Drawing.Point(272, 471)
        Me.RTH.Name = "RTH"
        Me.RTH.Size = New System.Drawing.Size(48, 26)
        Me.RTH.TabIndex = 1214
        Me.RTH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RTU
        '
        Me.RTU.BackColor = System.Drawing.Color.Tan
        Me.RTU.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTU.ForeColor = System.Drawing.Color.Black
        Me.RTU.Location = New System.Drawing.Point(183, 471)
        Me.RTU.Name = "RTU"
        Me.RTU.Size = New System.Drawing.Size(48, 26)
        Me.RTU.TabIndex = 1104
        Me.RTU.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Tan
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Black
        Me.Label102.Location = New System.Drawing.Point(181, 454)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(50, 16)
        Me.Label102.TabIndex = 1107
        Me.Label102.Text = "Board"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Tan
        Me.Label101.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.Black
        Me.Label101.Location = New System.Drawing.Point(161, 508)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(102, 16)
        Me.Label101.TabIndex = 1106
        Me.Label101.Text = "Have A Bump"
        '
        'RTB
        '
        Me.RTB.BackColor = System.Drawing.Color.Tan
        Me.RTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTB.ForeColor = System.Drawing.Color.Black
        Me.RTB.Location = New System.Drawing.Point(273, 502)
        Me.RTB.Name = "RTB"
        Me.RTB.Size = New System.Drawing.Size(48, 26)
        Me.RTB.TabIndex = 1105
        Me.RTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.Tan
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBox6, Me.ToolStripSeparator11, Me.ToolStripSeparator12, Me.ToolStripTextBox7, Me.ToolStripSeparator13, Me.ToolStripSeparator14, Me.ToolStripTextBox8, Me.ToolStripSeparator15, Me.ToolStripSeparator16, Me.ToolStripTextBox9, Me.ToolStripSeparator17, Me.ToolStripSeparator18, Me.ToolStripTextBox10, Me.ToolStripSeparator19, Me.ToolStripSeparator20, Me.ToolStripTextBox12, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.ToolStripTextBox1, Me.ToolStripSeparator3, Me.ToolStripSeparator4, Me.ToolStripTextBox2, Me.ToolStripLabel1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1166, 29)
        Me.ToolStrip1.TabIndex = 1113
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripTextBox6
        '
        Me.ToolStripTextBox6.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox6.Name = "ToolStripTextBox6"
        Me.ToolStripTextBox6.Size = New System.Drawing.Size(105, 29)
        Me.ToolStripTextBox6.Text = "Enter Names"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox7
        '
        Me.ToolStripTextBox7.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox7.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox7.Name = "ToolStripTextBox7"
        Me.ToolStripTextBox7.Size = New System.Drawing.Size(100, 29)
        Me.ToolStripTextBox7.Text = "Play Bumps"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox8
        '
        Me.ToolStripTextBox8.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox8.Name = "ToolStripTextBox8"
        Me.ToolStripTextBox8.Size = New System.Drawing.Size(120, 29)
        Me.ToolStripTextBox8.Text = "Play To Game"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox9
        '
        Me.ToolStripTextBox9.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox9.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox9.Name = "ToolStripTextBox9"
        Me.ToolStripTextBox9.Size = New System.Drawing.Size(112, 29)
        Me.ToolStripTextBox9.Text = "Play Half Bids"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.BackColor = System.Drawing.Color.Tan
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox10
        '
        Me.ToolStripTextBox10.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox10.Name = "ToolStripTextBox10"
        Me.ToolStripTextBox10.Size = New System.Drawing.Size(110, 29)
        Me.ToolStripTextBox10.Text = "No Half Bids"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox12
        '
        Me.ToolStripTextBox12.BackColor = System.Drawing.Color.Black
        Me.ToolStripTextBox12.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox12.ForeColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox12.Name = "ToolStripTextBox12"
        Me.ToolStripTextBox12.Size = New System.Drawing.Size(100, 29)
        Me.ToolStripTextBox12.Text = "With Jokers"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox1
        '
        Me.ToolStripTextBox1.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox1.Name = "ToolStripTextBox1"
        Me.ToolStripTextBox1.Size = New System.Drawing.Size(125, 29)
        Me.ToolStripTextBox1.Text = "Without Jokers"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 29)
        '
        'ToolStripTextBox2
        '
        Me.ToolStripTextBox2.BackColor = System.Drawing.Color.Tan
        Me.ToolStripTextBox2.Enabled = False
        Me.ToolStripTextBox2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripTextBox2.Name = "ToolStripTextBox2"
        Me.ToolStripTextBox2.Size = New System.Drawing.Size(165, 29)
        Me.ToolStripTextBox2.Text = "Tournament Rules"
        Me.ToolStripTextBox2.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Tan
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(110, 26)
        Me.ToolStripLabel1.Text = "Select Player"
        Me.ToolStripLabel1.Visible = False
        '
        'WBB
        '
        Me.WBB.BackColor = System.Drawing.Color.Tan
        Me.WBB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WBB.Location = New System.Drawing.Point(882, 222)
        Me.WBB.Name = "WBB"
        Me.WBB.Size = New System.Drawing.Size(123, 26)
        Me.WBB.TabIndex = 1092
        Me.WBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.YellowGreen
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(513, 275)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 24)
        Me.TextBox1.TabIndex = 1074
        Me.TextBox1.Text = "Kitty"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'MsgE
        '
        Me.MsgE.BackColor = System.Drawing.Color.Tan
        Me.MsgE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsgE.ForeColor = System.Drawing.Color.Black
        Me.MsgE.Location = New System.Drawing.Point(1035, 278)
        Me.MsgE.Name = "MsgE"
        Me.MsgE.Size = New System.Drawing.Size(116, 26)
        Me.MsgE.TabIndex = 1073
        Me.MsgE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MsgE.Visible = False
        '
        'MsgN
        '
        Me.MsgN.BackColor = System.Drawing.Color.Tan
        Me.MsgN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsgN.ForeColor = System.Drawing.Color.Black
        Me.MsgN.Location = New System.Drawing.Point(517, 75)
        Me.MsgN.Name = "MsgN"
        Me.MsgN.Size = New System.Drawing.Size(122, 26)
        Me.MsgN.TabIndex = 1072
        Me.MsgN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MsgN.Visible = False
        '
        'MsgW
        '
        Me.MsgW.BackColor = System.Drawing.Color.Tan
        Me.MsgW.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MsgW.ForeColor = System.Drawing.Color.Black
        Me.MsgW.Location = New System.Drawing.Point(12, 278)
        Me.MsgW.Name = "MsgW"
        Me.MsgW.Size = New System.Drawing.Size(119, 26)
        Me.MsgW.TabIndex = 1071
        Me.MsgW.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MsgW.Visible = False
        '
        'Msg
        '
        Me.Msg.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Msg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Msg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Msg.ForeColor = System.Drawing.Color.White
        Me.Msg.Location = New System.Drawing.Point(402, 548)
        Me.Msg.MinimumSize = New System.Drawing.Size(398, 25)
        Me.Msg.Name = "Msg"
        Me.Msg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Msg.Size = New System.Drawing.Size(398, 19)
        Me.Msg.TabIndex = 1070
        Me.Msg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'WS
        '
        Me.WS.BackColor = System.Drawing.Color.Red
        Me.WS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WS.ForeColor = System.Drawing.Color.White
        Me.WS.Location = New System.Drawing.Point(170, 242)
        Me.WS.Name = "WS"
        Me.WS.Size = New System.Drawing.Size(79, 22)
        Me.WS.TabIndex = 1069
        Me.WS.Visible = False
        '
        'ES
        '
        Me.ES.BackColor = System.Drawing.Color.Red
        Me.ES.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ES.ForeColor = System.Drawing.Color.White
        Me.ES.Location = New System.Drawing.Point(170, 214)
        Me.ES.Name = "ES"
        Me.ES.Size = New System.Drawing.Size(79, 22)
        Me.ES.TabIndex = 1068
        Me.ES.Visible = False
        '
        'NS
        '
        Me.NS.BackColor = System.Drawing.Color.Blue
        Me.NS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NS.ForeColor = System.Drawing.Color.White
        Me.NS.Location = New System.Drawing.Point(174, 281)
        Me.NS.Name = "NS"
        Me.NS.Size = New System.Drawing.Size(79, 22)
        Me.NS.TabIndex = 1067
        Me.NS.Visible = False
        '
        'SS
        '
        Me.SS.BackColor = System.Drawing.Color.Blue
        Me.SS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SS.ForeColor = System.Drawing.Color.White
        Me.SS.Location = New System.Drawing.Point(169, 179)
        Me.SS.Name = "SS"
        Me.SS.Size = New System.Drawing.Size(84, 22)
        Me.SS.TabIndex = 1066
        Me.SS.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(1027, 676)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 36)
        Me.Button1.TabIndex = 1065
        Me.Button1.Text = "Show Kitty"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'SB
        '
        Me.SB.BackColor = System.Drawing.Color.Blue
        Me.SB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SB.ForeColor = System.Drawing.Color.White
        Me.SB.Location = New System.Drawing.Point(518, 498)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(33, 26)
        Me.SB.TabIndex = 1064
        Me.SB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SB.Visible = False
        '
        'SHD
        '
        Me.SHD.BackColor = System.Drawing.Color.Blue
        Me.SHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SHD.ForeColor = System.Drawing.Color.White
        Me.SHD.Location = New System.Drawing.Point(551, 498)
        Me.SHD.Name = "SHD"
        Me.SHD.Size = New System.Drawing.Size(81, 26)
        Me.SHD.TabIndex = 1062
        Me.SHD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.SHD.Visible = False
        '
        'txtSouthName
        '
        Me.txtSouthName.AutoSize = True
        Me.txtSouthName.BackColor = System.Drawing.Color.Tan
        Me.txtSouthName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtSouthName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSouthName.ForeColor = System.Drawing.Color.Black
        Me.txtSouthName.Location = New System.Drawing.Point(513, 664)
        Me.txtSouthName.MinimumSize = New System.Drawing.Size(115, 0)
        Me.txtSouthName.Name = "txtSouthName"
        Me.txtSouthName.Size = New System.Drawing.Size(115, 26)
        Me.txtSouthName.TabIndex = 1063
        Me.txtSouthName.Text = "Your Bid"
        Me.txtSouthName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EB
        '
        Me.EB.BackColor = System.Drawing.Color.Tan
        Me.EB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EB.ForeColor = System.Drawing.Color.Black
        Me.EB.Location = New System.Drawing.Point(1035, 278)
        Me.EB.Name = "EB"
        Me.EB.Size = New System.Drawing.Size(30, 26)
        Me.EB.TabIndex = 1056
        Me.EB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.EB.Visible = False
        '
        'txtEastName
        '
        Me.txtEastName.AutoSize = True
        Me.txtEastName.BackColor = System.Drawing.Color.Tan
        Me.txtEastName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtEastName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEastName.ForeColor = System.Drawing.Color.Black
        Me.txtEastName.Location = New System.Drawing.Point(1035, 249)
        Me.txtEastName.MinimumSize = New System.Drawing.Size(117, 0)
        Me.txtEastName.Name = "txtEastName"
        Me.txtEastName.Size = New System.Drawing.Size(117, 26)
        Me.txtEastName.TabIndex = 1055
        Me.txtEastName.Text = "Right Hand"
        Me.txtEastName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'EHD
        '
        Me.EHD.BackColor = System.Drawing.Color.Tan
        Me.EHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EHD.ForeColor = System.Drawing.Color.Black
        Me.EHD.Location = New System.Drawing.Point(1061, 278)
        Me.EHD.Name = "EHD"
        Me.EHD.Size = New System.Drawing.Size(90, 26)
        Me.EHD.TabIndex = 1054
        Me.EHD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.EHD.Visible = False
        '
        'WHB
        '
        Me.WHB.BackColor = System.Drawing.Color.Tan
        Me.WHB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WHB.ForeColor = System.Drawing.Color.Black
        Me.WHB.Location = New System.Drawing.Point(12, 278)
        Me.WHB.Name = "WHB"
        Me.WHB.Size = New System.Drawing.Size(30, 26)
        Me.WHB.TabIndex = 1053
        Me.WHB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WHB.Visible = False
        '
        'WHD
        '
        Me.WHD.BackColor = System.Drawing.Color.Tan
        Me.WHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WHD.ForeColor = System.Drawing.Color.Black
        Me.WHD.Location = New System.Drawing.Point(41, 278)
        Me.WHD.Name = "WHD"
        Me.WHD.Size = New System.Drawing.Size(90, 26)
        Me.WHD.TabIndex = 1051
        Me.WHD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WHD.Visible = False
        '
        'txtWestName
        '
        Me.txtWestName.AutoSize = True
        Me.txtWestName.BackColor = System.Drawing.Color.Tan
        Me.txtWestName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtWestName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWestName.ForeColor = System.Drawing.Color.Black
        Me.txtWestName.Location = New System.Drawing.Point(11, 249)
        Me.txtWestName.MinimumSize = New System.Drawing.Size(120, 0)
        Me.txtWestName.Name = "txtWestName"
        Me.txtWestName.Size = New System.Drawing.Size(120, 26)
        Me.txtWestName.TabIndex = 1052
        Me.txtWestName.Text = "Left Hand"
        Me.txtWestName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NB
        '
        Me.NB.BackColor = System.Drawing.Color.Tan
        Me.NB.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NB.ForeColor = System.Drawing.Color.Black
        Me.NB.Location = New System.Drawing.Point(517, 75)
        Me.NB.Name = "NB"
        Me.NB.Size = New System.Drawing.Size(33, 26)
        Me.NB.TabIndex = 1050
        Me.NB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NB.Visible = False
        '
        'NHD
        '
        Me.NHD.BackColor = System.Drawing.Color.Tan
        Me.NHD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NHD.ForeColor = System.Drawing.Color.Black
        Me.NHD.Location = New System.Drawing.Point(549, 75)
        Me.NHD.Name = "NHD"
        Me.NHD.Size = New System.Drawing.Size(90, 26)
        Me.NHD.TabIndex = 1048
        Me.NHD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NHD.Visible = False
        '
        'txtNorthName
        '
        Me.txtNorthName.AutoSize = True
        Me.txtNorthName.BackColor = System.Drawing.Color.Tan
        Me.txtNorthName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.txtNorthName.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNorthName.ForeColor = System.Drawing.Color.Black
        Me.txtNorthName.Location = New System.Drawing.Point(517, 46)
        Me.txtNorthName.MinimumSize = New System.Drawing.Size(122, 0)
        Me.txtNorthName.Name = "txtNorthName"
        Me.txtNorthName.Size = New System.Drawing.Size(122, 26)
        Me.txtNorthName.TabIndex = 1049
        Me.txtNorthName.Text = "Partner"
        Me.txtNorthName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Tan
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(861, 348)
        Me.Label4.MaximumSize = New System.Drawing.Size(150, 0)
        Me.Label4.MinimumSize = New System.Drawing.Size(150, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 24)
        Me.Label4.TabIndex = 1123
        Me.Label4.Text = "COMMANDS" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button6.Enabled = False
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(24, 615)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(90, 43)
        Me.Button6.TabIndex = 1186
        Me.Button6.Text = "TESTING"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(1096, 676)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 36)
        Me.Button9.TabIndex = 1187
        Me.Button9.Text = "Replay Hand"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button3.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(1027, 634)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 36)
        Me.Button3.TabIndex = 1185
        Me.Button3.Text = "Show Play"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button7.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(1016, 34)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(72, 36)
        Me.Button7.TabIndex = 1184
        Me.Button7.Text = "Show Scores"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button8.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.White
        Me.Button8.Location = New System.Drawing.Point(1096, 634)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 36)
        Me.Button8.TabIndex = 1183
        Me.Button8.Text = "Show Hands"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Button10.Enabled = False
        Me.Button10.FlatAppearance.BorderColor = System.Drawing.Color.DarkOliveGreen
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.White
        Me.Button10.Location = New System.Drawing.Point(1090, 34)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(74, 36)
        Me.Button10.TabIndex = 1204
        Me.Button10.Text = "Comparison"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button11.Enabled = False
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(1016, 72)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(148, 36)
        Me.Button11.TabIndex = 1206
        Me.Button11.Text = "Replay Tournament Sets"
        Me.Button11.UseVisualStyleBackColor = False
        Me.Button11.Visible = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Tan
        Me.Button14.Enabled = False
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.ForeColor = System.Drawing.Color.Black
        Me.Button14.Location = New System.Drawing.Point(883, 484)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(107, 72)
        Me.Button14.TabIndex = 1207
        Me.Button14.Text = "Close"
        Me.Button14.UseVisualStyleBackColor = False
        Me.Button14.Visible = False
        '
        'lblTournament
        '
        Me.lblTournament.BackColor = System.Drawing.Color.Tan
        Me.lblTournament.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTournament.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTournament.ForeColor = System.Drawing.Color.Black
        Me.lblTournament.Location = New System.Drawing.Point(1016, 76)
        Me.lblTournament.Name = "lblTournament"
        Me.lblTournament.Size = New System.Drawing.Size(148, 26)
        Me.lblTournament.TabIndex = 1208
        Me.lblTournament.Text = "TOURNAMENT"
        Me.lblTournament.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTournament.Visible = False
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'Timer10
        '
        Me.Timer10.Interval = 200
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.Button12.Location = New System.Drawing.Point(29, 81)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 1190
        Me.Button12.UseVisualStyleBackColor = True
        '
        'BtnLet
        '
        Me.BtnLet.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BtnLet.Enabled = False
        Me.BtnLet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnLet.Location = New System.Drawing.Point(24, 664)
        Me.BtnLet.Name = "BtnLet"
        Me.BtnLet.Size = New System.Drawing.Size(90, 43)
        Me.BtnLet.TabIndex = 1191
        Me.BtnLet.Text = "LET"
        Me.BtnLet.UseVisualStyleBackColor = False
        Me.BtnLet.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button2.Enabled = False
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(4, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 44)
        Me.Button2.TabIndex = 1205
        Me.Button2.Text = "Start Replay Tournament Round"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'CardD12
        '
        Me.CardD12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD12.Image = My.Resources.Resources._48
        Me.CardD12.Location = New System.Drawing.Point(41, 377)
        Me.CardD12.Name = "CardD12"
        Me.CardD12.Size = New System.Drawing.Size(95, 132)
        Me.CardD12.TabIndex = 1179
        Me.CardD12.TabStop = False
        Me.CardD12.Visible = False
        '
        'CardD11
        '
        Me.CardD11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD11.Image = My.Resources.Resources._44
        Me.CardD11.Location = New System.Drawing.Point(41, 377)
        Me.CardD11.Name = "CardD11"
        Me.CardD11.Size = New System.Drawing.Size(95, 132)
        Me.CardD11.TabIndex = 1177
        Me.CardD11.TabStop = False
        Me.CardD11.Visible = False
        '
        'CardD10
        '
        Me.CardD10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD10.Image = My.Resources.Resources._40
        Me.CardD10.Location = New System.Drawing.Point(41, 377)
        Me.CardD10.Name = "CardD10"
        Me.CardD10.Size = New System.Drawing.Size(92, 132)
        Me.CardD10.TabIndex = 1178
        Me.CardD10.TabStop = False
        Me.CardD10.Visible = False
        '
        'CardD9
        '
        Me.CardD9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD9.Image = My.Resources.Resources._36
        Me.CardD9.Location = New System.Drawing.Point(41, 377)
        Me.CardD9.Name = "CardD9"
        Me.CardD9.Size = New System.Drawing.Size(92, 132)
        Me.CardD9.TabIndex = 1176
        Me.CardD9.TabStop = False
        Me.CardD9.Visible = False
        '
        'CardD8
        '
        Me.CardD8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD8.Image = My.Resources.Resources._32
        Me.CardD8.Location = New System.Drawing.Point(41, 377)
        Me.CardD8.Name = "CardD8"
        Me.CardD8.Size = New System.Drawing.Size(95, 132)
        Me.CardD8.TabIndex = 1175
        Me.CardD8.TabStop = False
        Me.CardD8.Visible = False
        '
        'CardD7
        '
        Me.CardD7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD7.Image = My.Resources.Resources._281
        Me.CardD7.Location = New System.Drawing.Point(41, 377)
        Me.CardD7.Name = "CardD7"
        Me.CardD7.Size = New System.Drawing.Size(92, 132)
        Me.CardD7.TabIndex = 1174
        Me.CardD7.TabStop = False
        Me.CardD7.Visible = False
        '
        'CardD6
        '
        Me.CardD6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD6.Image = My.Resources.Resources._24
        Me.CardD6.Location = New System.Drawing.Point(41, 377)
        Me.CardD6.Name = "CardD6"
        Me.CardD6.Size = New System.Drawing.Size(95, 132)
        Me.CardD6.TabIndex = 1173
        Me.CardD6.TabStop = False
        Me.CardD6.Visible = False
        '
        'CardD5
        '
        Me.CardD5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD5.Image = My.Resources.Resources._20
        Me.CardD5.Location = New System.Drawing.Point(41, 377)
        Me.CardD5.Name = "CardD5"
        Me.CardD5.Size = New System.Drawing.Size(92, 132)
        Me.CardD5.TabIndex = 1172
        Me.CardD5.TabStop = False
        Me.CardD5.Visible = False
        '
        'CardD4
        '
        Me.CardD4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD4.Image = My.Resources.Resources._16
        Me.CardD4.Location = New System.Drawing.Point(41, 377)
        Me.CardD4.Name = "CardD4"
        Me.CardD4.Size = New System.Drawing.Size(95, 132)
        Me.CardD4.TabIndex = 1171
        Me.CardD4.TabStop = False
        Me.CardD4.Visible = False
        '
        'CardD3
        '
        Me.CardD3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD3.Image = My.Resources.Resources._12
        Me.CardD3.Location = New System.Drawing.Point(41, 377)
        Me.CardD3.Name = "CardD3"
        Me.CardD3.Size = New System.Drawing.Size(92, 132)
        Me.CardD3.TabIndex = 1170
        Me.CardD3.TabStop = False
        Me.CardD3.Visible = False
        '
        'CardD2
        '
        Me.CardD2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD2.Image = My.Resources.Resources._8
        Me.CardD2.Location = New System.Drawing.Point(41, 377)
        Me.CardD2.Name = "CardD2"
        Me.CardD2.Size = New System.Drawing.Size(95, 132)
        Me.CardD2.TabIndex = 1169
        Me.CardD2.TabStop = False
        Me.CardD2.Visible = False
        '
        'CardD1
        '
        Me.CardD1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD1.Image = My.Resources.Resources._4
        Me.CardD1.Location = New System.Drawing.Point(41, 377)
        Me.CardD1.Name = "CardD1"
        Me.CardD1.Size = New System.Drawing.Size(95, 132)
        Me.CardD1.TabIndex = 1168
        Me.CardD1.TabStop = False
        Me.CardD1.Visible = False
        '
        'CardC13
        '
        Me.CardC13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC13.Image = My.Resources.Resources._49
        Me.CardC13.Location = New System.Drawing.Point(41, 377)
        Me.CardC13.Name = "CardC13"
        Me.CardC13.Size = New System.Drawing.Size(95, 132)
        Me.CardC13.TabIndex = 1167
        Me.CardC13.TabStop = False
        Me.CardC13.Visible = False
        '
        'CardC12
        '
        Me.CardC12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC12.Image = My.Resources.Resources._45
        Me.CardC12.Location = New System.Drawing.Point(41, 377)
        Me.CardC12.Name = "CardC12"
        Me.CardC12.Size = New System.Drawing.Size(95, 132)
        Me.CardC12.TabIndex = 1166
        Me.CardC12.TabStop = False
        Me.CardC12.Visible = False
        '
        'CardC11
        '
        Me.CardC11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC11.Image = My.Resources.Resources._41
        Me.CardC11.Location = New System.Drawing.Point(41, 377)
        Me.CardC11.Name = "CardC11"
        Me.CardC11.Size = New System.Drawing.Size(95, 132)
        Me.CardC11.TabIndex = 1164
        Me.CardC11.TabStop = False
        Me.CardC11.Visible = False
        '
        'CardC10
        '
        Me.CardC10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC10.Image = My.Resources.Resources._37
        Me.CardC10.Location = New System.Drawing.Point(41, 377)
        Me.CardC10.Name = "CardC10"
        Me.CardC10.Size = New System.Drawing.Size(92, 132)
        Me.CardC10.TabIndex = 1165
        Me.CardC10.TabStop = False
        Me.CardC10.Visible = False
        '
        'CardC9
        '
        Me.CardC9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC9.Image = My.Resources.Resources._33
        Me.CardC9.Location = New System.Drawing.Point(41, 377)
        Me.CardC9.Name = "CardC9"
        Me.CardC9.Size = New System.Drawing.Size(92, 132)
        Me.CardC9.TabIndex = 1163
        Me.CardC9.TabStop = False
        Me.CardC9.Visible = False
        '
        'CardC8
        '
        Me.CardC8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC8.Image = My.Resources.Resources._29
        Me.CardC8.Location = New System.Drawing.Point(41, 377)
        Me.CardC8.Name = "CardC8"
        Me.CardC8.Size = New System.Drawing.Size(95, 132)
        Me.CardC8.TabIndex = 1162
        Me.CardC8.TabStop = False
        Me.CardC8.Visible = False
        '
        'CardC7
        '
        Me.CardC7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC7.Image = My.Resources.Resources._25
        Me.CardC7.Location = New System.Drawing.Point(41, 377)
        Me.CardC7.Name = "CardC7"
        Me.CardC7.Size = New System.Drawing.Size(92, 132)
        Me.CardC7.TabIndex = 1161
        Me.CardC7.TabStop = False
        Me.CardC7.Visible = False
        '
        'CardC6
        '
        Me.CardC6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC6.Image = My.Resources.Resources._21
        Me.CardC6.Location = New System.Drawing.Point(41, 377)
        Me.CardC6.Name = "CardC6"
        Me.CardC6.Size = New System.Drawing.Size(95, 132)
        Me.CardC6.TabIndex = 1160
        Me.CardC6.TabStop = False
        Me.CardC6.Visible = False
        '
        'CardC5
        '
        Me.CardC5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC5.Image = My.Resources.Resources._171
        Me.CardC5.Location = New System.Drawing.Point(41, 377)
        Me.CardC5.Name = "CardC5"
        Me.CardC5.Size = New System.Drawing.Size(92, 132)
        Me.CardC5.TabIndex = 1159
        Me.CardC5.TabStop = False
        Me.CardC5.Visible = False
        '
        'CardC4
        '
        Me.CardC4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC4.Image = My.Resources.Resources._13
        Me.CardC4.Location = New System.Drawing.Point(41, 377)
        Me.CardC4.Name = "CardC4"
        Me.CardC4.Size = New System.Drawing.Size(95, 132)
        Me.CardC4.TabIndex = 1158
        Me.CardC4.TabStop = False
        Me.CardC4.Visible = False
        '
        'CardC3
        '
        Me.CardC3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC3.Image = My.Resources.Resources._9
        Me.CardC3.Location = New System.Drawing.Point(41, 377)
        Me.CardC3.Name = "CardC3"
        Me.CardC3.Size = New System.Drawing.Size(92, 132)
        Me.CardC3.TabIndex = 1157
        Me.CardC3.TabStop = False
        Me.CardC3.Visible = False
        '
        'CardC2
        '
        Me.CardC2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC2.Image = My.Resources.Resources._5
        Me.CardC2.Location = New System.Drawing.Point(41, 377)
        Me.CardC2.Name = "CardC2"
        Me.CardC2.Size = New System.Drawing.Size(95, 132)
        Me.CardC2.TabIndex = 1156
        Me.CardC2.TabStop = False
        Me.CardC2.Visible = False
        '
        'CardC1
        '
        Me.CardC1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardC1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardC1.Image = My.Resources.Resources._1
        Me.CardC1.Location = New System.Drawing.Point(41, 377)
        Me.CardC1.Name = "CardC1"
        Me.CardC1.Size = New System.Drawing.Size(95, 132)
        Me.CardC1.TabIndex = 1155
        Me.CardC1.TabStop = False
        Me.CardC1.Visible = False
        '
        'CardH13
        '
        Me.CardH13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH13.Image = My.Resources.Resources._51
        Me.CardH13.Location = New System.Drawing.Point(41, 377)
        Me.CardH13.Name = "CardH13"
        Me.CardH13.Size = New System.Drawing.Size(95, 132)
        Me.CardH13.TabIndex = 1154
        Me.CardH13.TabStop = False
        Me.CardH13.Visible = False
        '
        'CardH12
        '
        Me.CardH12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH12.Image = My.Resources.Resources._47
        Me.CardH12.Location = New System.Drawing.Point(41, 377)
        Me.CardH12.Name = "CardH12"
        Me.CardH12.Size = New System.Drawing.Size(95, 132)
        Me.CardH12.TabIndex = 1153
        Me.CardH12.TabStop = False
        Me.CardH12.Visible = False
        '
        'CardH11
        '
        Me.CardH11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH11.Image = My.Resources.Resources._43
        Me.CardH11.Location = New System.Drawing.Point(41, 377)
        Me.CardH11.Name = "CardH11"
        Me.CardH11.Size = New System.Drawing.Size(95, 132)
        Me.CardH11.TabIndex = 1151
        Me.CardH11.TabStop = False
        Me.CardH11.Visible = False
        '
        'CardH10
        '
        Me.CardH10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH10.Image = My.Resources.Resources._39
        Me.CardH10.Location = New System.Drawing.Point(41, 377)
        Me.CardH10.Name = "CardH10"
        Me.CardH10.Size = New System.Drawing.Size(92, 132)
        Me.CardH10.TabIndex = 1152
        Me.CardH10.TabStop = False
        Me.CardH10.Visible = False
        '
        'CardH9
        '
        Me.CardH9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH9.Image = My.Resources.Resources._35
        Me.CardH9.Location = New System.Drawing.Point(41, 377)
        Me.CardH9.Name = "CardH9"
        Me.CardH9.Size = New System.Drawing.Size(92, 132)
        Me.CardH9.TabIndex = 1150
        Me.CardH9.TabStop = False
        Me.CardH9.Visible = False
        '
        'CardH8
        '
        Me.CardH8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH8.Image = My.Resources.Resources._31
        Me.CardH8.Location = New System.Drawing.Point(41, 377)
        Me.CardH8.Name = "CardH8"
        Me.CardH8.Size = New System.Drawing.Size(95, 132)
        Me.CardH8.TabIndex = 1149
        Me.CardH8.TabStop = False
        Me.CardH8.Visible = False
        '
        'CardH7
        '
        Me.CardH7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH7.Image = My.Resources.Resources._27
        Me.CardH7.Location = New System.Drawing.Point(41, 377)
        Me.CardH7.Name = "CardH7"
        Me.CardH7.Size = New System.Drawing.Size(92, 132)
        Me.CardH7.TabIndex = 1148
        Me.CardH7.TabStop = False
        Me.CardH7.Visible = False
        '
        'CardH6
        '
        Me.CardH6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH6.Image = My.Resources.Resources._23
        Me.CardH6.Location = New System.Drawing.Point(41, 377)
        Me.CardH6.Name = "CardH6"
        Me.CardH6.Size = New System.Drawing.Size(95, 132)
        Me.CardH6.TabIndex = 1147
        Me.CardH6.TabStop = False
        Me.CardH6.Visible = False
        '
        'CardH5
        '
        Me.CardH5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH5.Image = My.Resources.Resources._19
        Me.CardH5.Location = New System.Drawing.Point(41, 377)
        Me.CardH5.Name = "CardH5"
        Me.CardH5.Size = New System.Drawing.Size(92, 132)
        Me.CardH5.TabIndex = 1146
        Me.CardH5.TabStop = False
        Me.CardH5.Visible = False
        '
        'CardH4
        '
        Me.CardH4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH4.Image = My.Resources.Resources._15
        Me.CardH4.Location = New System.Drawing.Point(41, 377)
        Me.CardH4.Name = "CardH4"
        Me.CardH4.Size = New System.Drawing.Size(95, 132)
        Me.CardH4.TabIndex = 1145
        Me.CardH4.TabStop = False
        Me.CardH4.Visible = False
        '
        'CardH3
        '
        Me.CardH3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH3.Image = My.Resources.Resources._11
        Me.CardH3.Location = New System.Drawing.Point(41, 377)
        Me.CardH3.Name = "CardH3"
        Me.CardH3.Size = New System.Drawing.Size(92, 132)
        Me.CardH3.TabIndex = 1144
        Me.CardH3.TabStop = False
        Me.CardH3.Visible = False
        '
        'CardH2
        '
        Me.CardH2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH2.Image = My.Resources.Resources._7
        Me.CardH2.Location = New System.Drawing.Point(41, 377)
        Me.CardH2.Name = "CardH2"
        Me.CardH2.Size = New System.Drawing.Size(95, 132)
        Me.CardH2.TabIndex = 1143
        Me.CardH2.TabStop = False
        Me.CardH2.Visible = False
        '
        'CardH1
        '
        Me.CardH1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardH1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardH1.Image = My.Resources.Resources._3
        Me.CardH1.Location = New System.Drawing.Point(41, 377)
        Me.CardH1.Name = "CardH1"
        Me.CardH1.Size = New System.Drawing.Size(95, 132)
        Me.CardH1.TabIndex = 1142
        Me.CardH1.TabStop = False
        Me.CardH1.Visible = False
        '
        'CardS13
        '
        Me.CardS13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS13.Image = My.Resources.Resources._50
        Me.CardS13.Location = New System.Drawing.Point(41, 377)
        Me.CardS13.Name = "CardS13"
        Me.CardS13.Size = New System.Drawing.Size(95, 132)
        Me.CardS13.TabIndex = 1141
        Me.CardS13.TabStop = False
        Me.CardS13.Visible = False
        '
        'CardS12
        '
        Me.CardS12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS12.Image = My.Resources.Resources._46
        Me.CardS12.Location = New System.Drawing.Point(41, 377)
        Me.CardS12.Name = "CardS12"
        Me.CardS12.Size = New System.Drawing.Size(95, 132)
        Me.CardS12.TabIndex = 1140
        Me.CardS12.TabStop = False
        Me.CardS12.Visible = False
        '
        'CardS11
        '
        Me.CardS11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS11.Image = My.Resources.Resources._42
        Me.CardS11.Location = New System.Drawing.Point(41, 377)
        Me.CardS11.Name = "CardS11"
        Me.CardS11.Size = New System.Drawing.Size(95, 132)
        Me.CardS11.TabIndex = 1138
        Me.CardS11.TabStop = False
        Me.CardS11.Visible = False
        '
        'CardS10
        '
        Me.CardS10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS10.Image = My.Resources.Resources._38
        Me.CardS10.Location = New System.Drawing.Point(41, 377)
        Me.CardS10.Name = "CardS10"
        Me.CardS10.Size = New System.Drawing.Size(92, 132)
        Me.CardS10.TabIndex = 1139
        Me.CardS10.TabStop = False
        Me.CardS10.Visible = False
        '
        'CardS9
        '
        Me.CardS9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS9.Image = My.Resources.Resources._34
        Me.CardS9.Location = New System.Drawing.Point(41, 377)
        Me.CardS9.Name = "CardS9"
        Me.CardS9.Size = New System.Drawing.Size(92, 132)
        Me.CardS9.TabIndex = 1137
        Me.CardS9.TabStop = False
        Me.CardS9.Visible = False
        '
        'CardS8
        '
        Me.CardS8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS8.Image = My.Resources.Resources._30
        Me.CardS8.Location = New System.Drawing.Point(41, 377)
        Me.CardS8.Name = "CardS8"
        Me.CardS8.Size = New System.Drawing.Size(95, 132)
        Me.CardS8.TabIndex = 1136
        Me.CardS8.TabStop = False
        Me.CardS8.Visible = False
        '
        'CardS7
        '
        Me.CardS7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS7.Image = My.Resources.Resources._26
        Me.CardS7.Location = New System.Drawing.Point(41, 377)
        Me.CardS7.Name = "CardS7"
        Me.CardS7.Size = New System.Drawing.Size(92, 132)
        Me.CardS7.TabIndex = 1135
        Me.CardS7.TabStop = False
        Me.CardS7.Visible = False
        '
        'CardS6
        '
        Me.CardS6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS6.Image = My.Resources.Resources._22
        Me.CardS6.Location = New System.Drawing.Point(41, 377)
        Me.CardS6.Name = "CardS6"
        Me.CardS6.Size = New System.Drawing.Size(95, 132)
        Me.CardS6.TabIndex = 1134
        Me.CardS6.TabStop = False
        Me.CardS6.Visible = False
        '
        'CardS5
        '
        Me.CardS5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS5.Image = My.Resources.Resources._18
        Me.CardS5.Location = New System.Drawing.Point(41, 377)
        Me.CardS5.Name = "CardS5"
        Me.CardS5.Size = New System.Drawing.Size(92, 132)
        Me.CardS5.TabIndex = 1133
        Me.CardS5.TabStop = False
        Me.CardS5.Visible = False
        '
        'CardS4
        '
        Me.CardS4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS4.Image = My.Resources.Resources._14
        Me.CardS4.Location = New System.Drawing.Point(41, 377)
        Me.CardS4.Name = "CardS4"
        Me.CardS4.Size = New System.Drawing.Size(95, 132)
        Me.CardS4.TabIndex = 1132
        Me.CardS4.TabStop = False
        Me.CardS4.Visible = False
        '
        'CardS3
        '
        Me.CardS3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS3.Image = My.Resources.Resources._10
        Me.CardS3.Location = New System.Drawing.Point(41, 377)
        Me.CardS3.Name = "CardS3"
        Me.CardS3.Size = New System.Drawing.Size(92, 132)
        Me.CardS3.TabIndex = 1131
        Me.CardS3.TabStop = False
        Me.CardS3.Visible = False
        '
        'CardS2
        '
        Me.CardS2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS2.Image = My.Resources.Resources._6
        Me.CardS2.Location = New System.Drawing.Point(41, 377)
        Me.CardS2.Name = "CardS2"
        Me.CardS2.Size = New System.Drawing.Size(95, 132)
        Me.CardS2.TabIndex = 1130
        Me.CardS2.TabStop = False
        Me.CardS2.Visible = False
        '
        'CardS1
        '
        Me.CardS1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardS1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardS1.Image = My.Resources.Resources._2
        Me.CardS1.Location = New System.Drawing.Point(41, 377)
        Me.CardS1.Name = "CardS1"
        Me.CardS1.Size = New System.Drawing.Size(95, 132)
        Me.CardS1.TabIndex = 1129
        Me.CardS1.TabStop = False
        Me.CardS1.Visible = False
        '
        'PictureBox14
        '
        Me.PictureBox14.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.PictureBox14.Image = My.Resources.Resources.GrayChallange7
        Me.PictureBox14.Location = New System.Drawing.Point(484, 290)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(286, 191)
        Me.PictureBox14.TabIndex = 1128
        Me.PictureBox14.TabStop = False
        Me.PictureBox14.Visible = False
        '
        'BackImage
        '
        Me.BackImage.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.BackImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BackImage.Location = New System.Drawing.Point(520, 309)
        Me.BackImage.Name = "BackImage"
        Me.BackImage.Size = New System.Drawing.Size(95, 132)
        Me.BackImage.TabIndex = 1077
        Me.BackImage.TabStop = False
        '
        'N12
        '
        Me.N12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N12.Location = New System.Drawing.Point(918, 30)
        Me.N12.Name = "N12"
        Me.N12.Size = New System.Drawing.Size(95, 132)
        Me.N12.TabIndex = 1011
        Me.N12.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackColor = System.Drawing.Color.YellowGreen
        Me.PictureBox8.Location = New System.Drawing.Point(848, 171)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(163, 142)
        Me.PictureBox8.TabIndex = 1116
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackColor = System.Drawing.Color.Tan
        Me.PictureBox7.Location = New System.Drawing.Point(164, 170)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(163, 169)
        Me.PictureBox7.TabIndex = 1115
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackColor = System.Drawing.Color.Tan
        Me.PictureBox6.Location = New System.Drawing.Point(159, 369)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(165, 169)
        Me.PictureBox6.TabIndex = 1114
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = My.Resources.Resources.parchment9
        Me.PictureBox5.Location = New System.Drawing.Point(141, 364)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(202, 184)
        Me.PictureBox5.TabIndex = 1112
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = My.Resources.Resources.parchment9
        Me.PictureBox4.Location = New System.Drawing.Point(143, 165)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(202, 184)
        Me.PictureBox4.TabIndex = 1093
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.parchment6
        Me.PictureBox3.Location = New System.Drawing.Point(827, 167)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(202, 151)
        Me.PictureBox3.TabIndex = 1083
        Me.PictureBox3.TabStop = False
        '
        'S12
        '
        Me.S12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S12.Location = New System.Drawing.Point(918, 585)
        Me.S12.Name = "S12"
        Me.S12.Size = New System.Drawing.Size(95, 132)
        Me.S12.TabIndex = 1023
        Me.S12.TabStop = False
        '
        'RedBackImage
        '
        Me.RedBackImage.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.RedBackImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.RedBackImage.Image = My.Resources.Resources.back_red_150_1
        Me.RedBackImage.Location = New System.Drawing.Point(262, 167)
        Me.RedBackImage.Name = "RedBackImage"
        Me.RedBackImage.Size = New System.Drawing.Size(95, 132)
        Me.RedBackImage.TabIndex = 1078
        Me.RedBackImage.TabStop = False
        Me.RedBackImage.Visible = False
        '
        'BlueBackImage
        '
        Me.BlueBackImage.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.BlueBackImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.BlueBackImage.Image = My.Resources.Resources.back_blue_150_1
        Me.BlueBackImage.Location = New System.Drawing.Point(204, 179)
        Me.BlueBackImage.Name = "BlueBackImage"
        Me.BlueBackImage.Size = New System.Drawing.Size(95, 132)
        Me.BlueBackImage.TabIndex = 1076
        Me.BlueBackImage.TabStop = False
        Me.BlueBackImage.Visible = False
        '
        'DeckOfCards
        '
        Me.DeckOfCards.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.DeckOfCards.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DeckOfCards.Location = New System.Drawing.Point(520, 309)
        Me.DeckOfCards.Name = "DeckOfCards"
        Me.DeckOfCards.Size = New System.Drawing.Size(95, 132)
        Me.DeckOfCards.TabIndex = 1075
        Me.DeckOfCards.TabStop = False
        '
        'D4
        '
        Me.D4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D4.Location = New System.Drawing.Point(557, 307)
        Me.D4.MinimumSize = New System.Drawing.Size(71, 98)
        Me.D4.Name = "D4"
        Me.D4.Size = New System.Drawing.Size(95, 132)
        Me.D4.TabIndex = 1060
        Me.D4.TabStop = False
        '
        'D3
        '
        Me.D3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D3.Location = New System.Drawing.Point(495, 307)
        Me.D3.MinimumSize = New System.Drawing.Size(71, 98)
        Me.D3.Name = "D3"
        Me.D3.Size = New System.Drawing.Size(95, 132)
        Me.D3.TabIndex = 1059
        Me.D3.TabStop = False
        '
        'D2
        '
        Me.D2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D2.Location = New System.Drawing.Point(433, 307)
        Me.D2.MinimumSize = New System.Drawing.Size(71, 98)
        Me.D2.Name = "D2"
        Me.D2.Size = New System.Drawing.Size(95, 132)
        Me.D2.TabIndex = 1058
        Me.D2.TabStop = False
        '
        'D1
        '
        Me.D1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D1.Location = New System.Drawing.Point(371, 307)
        Me.D1.Name = "D1"
        Me.D1.Size = New System.Drawing.Size(95, 132)
        Me.D1.TabIndex = 1057
        Me.D1.TabStop = False
        '
        'D5
        '
        Me.D5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D5.Location = New System.Drawing.Point(619, 307)
        Me.D5.MinimumSize = New System.Drawing.Size(71, 98)
        Me.D5.Name = "D5"
        Me.D5.Size = New System.Drawing.Size(95, 132)
        Me.D5.TabIndex = 1232
        Me.D5.TabStop = False
        '
        'D6
        '
        Me.D6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.D6.Location = New System.Drawing.Point(681, 307)
        Me.D6.MinimumSize = New System.Drawing.Size(71, 98)
        Me.D6.Name = "D6"
        Me.D6.Size = New System.Drawing.Size(95, 132)
        Me.D6.TabIndex = 1233
        Me.D6.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.YellowGreen
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(363, 253)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(424, 215)
        Me.PictureBox1.TabIndex = 1061
        Me.PictureBox1.TabStop = False
        '
        'E12
        '
        Me.E12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E12.Location = New System.Drawing.Point(1044, 473)
        Me.E12.Name = "E12"
        Me.E12.Size = New System.Drawing.Size(95, 132)
        Me.E12.TabIndex = 1047
        Me.E12.TabStop = False
        '
        'E11
        '
        Me.E11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E11.Location = New System.Drawing.Point(1044, 440)
        Me.E11.Name = "E11"
        Me.E11.Size = New System.Drawing.Size(95, 132)
        Me.E11.TabIndex = 1046
        Me.E11.TabStop = False
        '
        'E10
        '
        Me.E10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E10.Location = New System.Drawing.Point(1044, 407)
        Me.E10.Name = "E10"
        Me.E10.Size = New System.Drawing.Size(95, 132)
        Me.E10.TabIndex = 1045
        Me.E10.TabStop = False
        '
        'E9
        '
        Me.E9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E9.Location = New System.Drawing.Point(1044, 374)
        Me.E9.Name = "E9"
        Me.E9.Size = New System.Drawing.Size(95, 132)
        Me.E9.TabIndex = 1044
        Me.E9.TabStop = False
        '
        'E8
        '
        Me.E8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E8.Location = New System.Drawing.Point(1044, 341)
        Me.E8.Name = "E8"
        Me.E8.Size = New System.Drawing.Size(95, 132)
        Me.E8.TabIndex = 1043
        Me.E8.TabStop = False
        '
        'E7
        '
        Me.E7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E7.Location = New System.Drawing.Point(1044, 308)
        Me.E7.Name = "E7"
        Me.E7.Size = New System.Drawing.Size(95, 132)
        Me.E7.TabIndex = 1042
        Me.E7.TabStop = False
        '
        'E6
        '
        Me.E6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E6.Location = New System.Drawing.Point(1044, 275)
        Me.E6.Name = "E6"
        Me.E6.Size = New System.Drawing.Size(95, 132)
        Me.E6.TabIndex = 1041
        Me.E6.TabStop = False
        '
        'E5
        '
        Me.E5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E5.Location = New System.Drawing.Point(1044, 242)
        Me.E5.Name = "E5"
        Me.E5.Size = New System.Drawing.Size(95, 132)
        Me.E5.TabIndex = 1040
        Me.E5.TabStop = False
        '
        'E4
        '
        Me.E4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E4.Location = New System.Drawing.Point(1044, 209)
        Me.E4.Name = "E4"
        Me.E4.Size = New System.Drawing.Size(95, 132)
        Me.E4.TabIndex = 1039
        Me.E4.TabStop = False
        '
        'E3
        '
        Me.E3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E3.Location = New System.Drawing.Point(1044, 176)
        Me.E3.Name = "E3"
        Me.E3.Size = New System.Drawing.Size(95, 132)
        Me.E3.TabIndex = 1038
        Me.E3.TabStop = False
        '
        'E2
        '
        Me.E2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E2.Location = New System.Drawing.Point(1044, 143)
        Me.E2.Name = "E2"
        Me.E2.Size = New System.Drawing.Size(95, 132)
        Me.E2.TabIndex = 1037
        Me.E2.TabStop = False
        '
        'E1
        '
        Me.E1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.E1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.E1.Location = New System.Drawing.Point(1044, 110)
        Me.E1.Name = "E1"
        Me.E1.Size = New System.Drawing.Size(95, 132)
        Me.E1.TabIndex = 1036
        Me.E1.TabStop = False
        '
        'W12
        '
        Me.W12.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W12.Location = New System.Drawing.Point(24, 473)
        Me.W12.Name = "W12"
        Me.W12.Size = New System.Drawing.Size(95, 132)
        Me.W12.TabIndex = 1035
        Me.W12.TabStop = False
        '
        'W11
        '
        Me.W11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W11.Location = New System.Drawing.Point(24, 440)
        Me.W11.Name = "W11"
        Me.W11.Size = New System.Drawing.Size(95, 132)
        Me.W11.TabIndex = 1034
        Me.W11.TabStop = False
        '
        'W10
        '
        Me.W10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W10.Location = New System.Drawing.Point(24, 407)
        Me.W10.Name = "W10"
        Me.W10.Size = New System.Drawing.Size(95, 132)
        Me.W10.TabIndex = 1033
        Me.W10.TabStop = False
        '
        'W9
        '
        Me.W9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W9.Location = New System.Drawing.Point(24, 374)
        Me.W9.Name = "W9"
        Me.W9.Size = New System.Drawing.Size(95, 132)
        Me.W9.TabIndex = 1032
        Me.W9.TabStop = False
        '
        'W8
        '
        Me.W8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W8.Location = New System.Drawing.Point(24, 341)
        Me.W8.Name = "W8"
        Me.W8.Size = New System.Drawing.Size(95, 132)
        Me.W8.TabIndex = 1031
        Me.W8.TabStop = False
        '
        'W7
        '
        Me.W7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W7.Location = New System.Drawing.Point(24, 308)
        Me.W7.Name = "W7"
        Me.W7.Size = New System.Drawing.Size(95, 132)
        Me.W7.TabIndex = 1030
        Me.W7.TabStop = False
        '
        'W6
        '
        Me.W6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W6.Location = New System.Drawing.Point(24, 275)
        Me.W6.Name = "W6"
        Me.W6.Size = New System.Drawing.Size(95, 132)
        Me.W6.TabIndex = 1029
        Me.W6.TabStop = False
        '
        'W5
        '
        Me.W5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W5.Location = New System.Drawing.Point(24, 242)
        Me.W5.Name = "W5"
        Me.W5.Size = New System.Drawing.Size(95, 132)
        Me.W5.TabIndex = 1028
        Me.W5.TabStop = False
        '
        'W4
        '
        Me.W4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W4.Location = New System.Drawing.Point(24, 209)
        Me.W4.Name = "W4"
        Me.W4.Size = New System.Drawing.Size(95, 132)
        Me.W4.TabIndex = 1027
        Me.W4.TabStop = False
        '
        'W3
        '
        Me.W3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W3.Location = New System.Drawing.Point(24, 176)
        Me.W3.Name = "W3"
        Me.W3.Size = New System.Drawing.Size(95, 132)
        Me.W3.TabIndex = 1026
        Me.W3.TabStop = False
        '
        'W2
        '
        Me.W2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W2.Location = New System.Drawing.Point(24, 143)
        Me.W2.Name = "W2"
        Me.W2.Size = New System.Drawing.Size(95, 132)
        Me.W2.TabIndex = 1025
        Me.W2.TabStop = False
        '
        'W1
        '
        Me.W1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.W1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.W1.Location = New System.Drawing.Point(24, 110)
        Me.W1.Name = "W1"
        Me.W1.Size = New System.Drawing.Size(95, 132)
        Me.W1.TabIndex = 1024
        Me.W1.TabStop = False
        '
        'S11
        '
        Me.S11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S11.Location = New System.Drawing.Point(848, 585)
        Me.S11.Name = "S11"
        Me.S11.Size = New System.Drawing.Size(95, 132)
        Me.S11.TabIndex = 1021
        Me.S11.TabStop = False
        '
        'S10
        '
        Me.S10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S10.Location = New System.Drawing.Point(778, 585)
        Me.S10.Name = "S10"
        Me.S10.Size = New System.Drawing.Size(92, 132)
        Me.S10.TabIndex = 1022
        Me.S10.TabStop = False
        '
        'S9
        '
        Me.S9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S9.Location = New System.Drawing.Point(708, 585)
        Me.S9.Name = "S9"
        Me.S9.Size = New System.Drawing.Size(92, 132)
        Me.S9.TabIndex = 1020
        Me.S9.TabStop = False
        '
        'S8
        '
        Me.S8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S8.Location = New System.Drawing.Point(638, 585)
        Me.S8.Name = "S8"
        Me.S8.Size = New System.Drawing.Size(95, 132)
        Me.S8.TabIndex = 1019
        Me.S8.TabStop = False
        '
        'S7
        '
        Me.S7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S7.Location = New System.Drawing.Point(568, 585)
        Me.S7.Name = "S7"
        Me.S7.Size = New System.Drawing.Size(92, 132)
        Me.S7.TabIndex = 1018
        Me.S7.TabStop = False
        '
        'S6
        '
        Me.S6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S6.Location = New System.Drawing.Point(498, 585)
        Me.S6.Name = "S6"
        Me.S6.Size = New System.Drawing.Size(95, 132)
        Me.S6.TabIndex = 1017
        Me.S6.TabStop = False
        '
        'S5
        '
        Me.S5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S5.Location = New System.Drawing.Point(438, 585)
        Me.S5.Name = "S5"
        Me.S5.Size = New System.Drawing.Size(92, 132)
        Me.S5.TabIndex = 1016
        Me.S5.TabStop = False
        '
        'S4
        '
        Me.S4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S4.Location = New System.Drawing.Point(368, 585)
        Me.S4.Name = "S4"
        Me.S4.Size = New System.Drawing.Size(95, 132)
        Me.S4.TabIndex = 1015
        Me.S4.TabStop = False
        '
        'S3
        '
        Me.S3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S3.Location = New System.Drawing.Point(298, 585)
        Me.S3.Name = "S3"
        Me.S3.Size = New System.Drawing.Size(92, 132)
        Me.S3.TabIndex = 1014
        Me.S3.TabStop = False
        '
        'S2
        '
        Me.S2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S2.Location = New System.Drawing.Point(228, 585)
        Me.S2.Name = "S2"
        Me.S2.Size = New System.Drawing.Size(95, 132)
        Me.S2.TabIndex = 1013
        Me.S2.TabStop = False
        '
        'S1
        '
        Me.S1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.S1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.S1.Location = New System.Drawing.Point(158, 585)
        Me.S1.Name = "S1"
        Me.S1.Size = New System.Drawing.Size(95, 132)
        Me.S1.TabIndex = 1012
        Me.S1.TabStop = False
        '
        'N11
        '
        Me.N11.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N11.Location = New System.Drawing.Point(848, 30)
        Me.N11.Name = "N11"
        Me.N11.Size = New System.Drawing.Size(95, 132)
        Me.N11.TabIndex = 1009
        Me.N11.TabStop = False
        '
        'N10
        '
        Me.N10.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N10.Location = New System.Drawing.Point(778, 30)
        Me.N10.Name = "N10"
        Me.N10.Size = New System.Drawing.Size(92, 132)
        Me.N10.TabIndex = 1010
        Me.N10.TabStop = False
        '
        'N9
        '
        Me.N9.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N9.Location = New System.Drawing.Point(708, 30)
        Me.N9.Name = "N9"
        Me.N9.Size = New System.Drawing.Size(92, 132)
        Me.N9.TabIndex = 1008
        Me.N9.TabStop = False
        '
        'N8
        '
        Me.N8.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N8.Location = New System.Drawing.Point(638, 30)
        Me.N8.Name = "N8"
        Me.N8.Size = New System.Drawing.Size(95, 132)
        Me.N8.TabIndex = 1007
        Me.N8.TabStop = False
        '
        'N7
        '
        Me.N7.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N7.Location = New System.Drawing.Point(568, 30)
        Me.N7.Name = "N7"
        Me.N7.Size = New System.Drawing.Size(92, 132)
        Me.N7.TabIndex = 1006
        Me.N7.TabStop = False
        '
        'N6
        '
        Me.N6.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N6.Location = New System.Drawing.Point(498, 30)
        Me.N6.Name = "N6"
        Me.N6.Size = New System.Drawing.Size(95, 132)
        Me.N6.TabIndex = 1005
        Me.N6.TabStop = False
        '
        'N5
        '
        Me.N5.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N5.Location = New System.Drawing.Point(438, 30)
        Me.N5.Name = "N5"
        Me.N5.Size = New System.Drawing.Size(92, 132)
        Me.N5.TabIndex = 1004
        Me.N5.TabStop = False
        '
        'N4
        '
        Me.N4.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N4.Location = New System.Drawing.Point(368, 30)
        Me.N4.Name = "N4"
        Me.N4.Size = New System.Drawing.Size(95, 132)
        Me.N4.TabIndex = 1003
        Me.N4.TabStop = False
        '
        'N3
        '
        Me.N3.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N3.Location = New System.Drawing.Point(298, 30)
        Me.N3.Name = "N3"
        Me.N3.Size = New System.Drawing.Size(92, 132)
        Me.N3.TabIndex = 1002
        Me.N3.TabStop = False
        '
        'EastCard
        '
        Me.EastCard.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.EastCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.EastCard.Location = New System.Drawing.Point(658, 269)
        Me.EastCard.Name = "EastCard"
        Me.EastCard.Size = New System.Drawing.Size(95, 132)
        Me.EastCard.TabIndex = 1001
        Me.EastCard.TabStop = False
        '
        'SouthCard
        '
        Me.SouthCard.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.SouthCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SouthCard.Location = New System.Drawing.Point(521, 336)
        Me.SouthCard.Name = "SouthCard"
        Me.SouthCard.Size = New System.Drawing.Size(92, 132)
        Me.SouthCard.TabIndex = 1000
        Me.SouthCard.TabStop = False
        '
        'WestCard
        '
        Me.WestCard.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.WestCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.WestCard.Location = New System.Drawing.Point(383, 269)
        Me.WestCard.Name = "WestCard"
        Me.WestCard.Size = New System.Drawing.Size(95, 132)
        Me.WestCard.TabIndex = 999
        Me.WestCard.TabStop = False
        '
        'NorthCard
        '
        Me.NorthCard.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.NorthCard.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.NorthCard.Location = New System.Drawing.Point(521, 198)
        Me.NorthCard.Name = "NorthCard"
        Me.NorthCard.Size = New System.Drawing.Size(92, 132)
        Me.NorthCard.TabIndex = 998
        Me.NorthCard.TabStop = False
        '
        'N2
        '
        Me.N2.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N2.Location = New System.Drawing.Point(228, 30)
        Me.N2.Name = "N2"
        Me.N2.Size = New System.Drawing.Size(95, 132)
        Me.N2.TabIndex = 997
        Me.N2.TabStop = False
        '
        'N1
        '
        Me.N1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.N1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.N1.Location = New System.Drawing.Point(158, 30)
        Me.N1.Name = "N1"
        Me.N1.Size = New System.Drawing.Size(95, 132)
        Me.N1.TabIndex = 996
        Me.N1.TabStop = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Tan
        Me.Button4.Image = My.Resources.Resources.Red3
        Me.Button4.Location = New System.Drawing.Point(883, 365)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(107, 68)
        Me.Button4.TabIndex = 1119
        Me.Button4.TabStop = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Tan
        Me.Button5.Image = My.Resources.Resources.Green6
        Me.Button5.Location = New System.Drawing.Point(883, 434)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(107, 72)
        Me.Button5.TabIndex = 1118
        Me.Button5.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Tan
        Me.PictureBox11.Image = My.Resources.Resources.GrayStop
        Me.PictureBox11.Location = New System.Drawing.Point(883, 365)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(107, 68)
        Me.PictureBox11.TabIndex = 1125
        Me.PictureBox11.TabStop = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Tan
        Me.Button13.Image = My.Resources.Resources.Black3
        Me.Button13.Location = New System.Drawing.Point(883, 484)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(107, 72)
        Me.Button13.TabIndex = 1120
        Me.Button13.TabStop = False
        '
        'PictureBox12
        '
        Me.PictureBox12.BackColor = System.Drawing.Color.Tan
        Me.PictureBox12.Image = My.Resources.Resources.GrayDeal
        Me.PictureBox12.Location = New System.Drawing.Point(883, 484)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(107, 72)
        Me.PictureBox12.TabIndex = 1126
        Me.PictureBox12.TabStop = False
        '
        'PictureBox13
        '
        Me.PictureBox13.BackColor = System.Drawing.Color.Tan
        Me.PictureBox13.Image = My.Resources.Resources.GrayDiscard
        Me.PictureBox13.Location = New System.Drawing.Point(883, 434)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(107, 72)
        Me.PictureBox13.TabIndex = 1127
        Me.PictureBox13.TabStop = False
        Me.PictureBox13.Visible = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.Tan
        Me.PictureBox9.Location = New System.Drawing.Point(846, 332)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(165, 235)
        Me.PictureBox9.TabIndex = 1121
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = My.Resources.Resources.parchment51
        Me.PictureBox10.Location = New System.Drawing.Point(828, 324)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(202, 255)
        Me.PictureBox10.TabIndex = 1122
        Me.PictureBox10.TabStop = False
        '
        'CardSJ
        '
        Me.CardSJ.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardSJ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardSJ.Image = My.Resources.Resources._54
        Me.CardSJ.Location = New System.Drawing.Point(41, 377)
        Me.CardSJ.Name = "CardSJ"
        Me.CardSJ.Size = New System.Drawing.Size(95, 132)
        Me.CardSJ.TabIndex = 1182
        Me.CardSJ.TabStop = False
        Me.CardSJ.Visible = False
        '
        'CardBJ
        '
        Me.CardBJ.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardBJ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardBJ.Image = My.Resources.Resources._53
        Me.CardBJ.Location = New System.Drawing.Point(41, 377)
        Me.CardBJ.Name = "CardBJ"
        Me.CardBJ.Size = New System.Drawing.Size(95, 132)
        Me.CardBJ.TabIndex = 1181
        Me.CardBJ.TabStop = False
        Me.CardBJ.Visible = False
        '
        'CardD13
        '
        Me.CardD13.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.CardD13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CardD13.Image = My.Resources.Resources._52
        Me.CardD13.Location = New System.Drawing.Point(41, 377)
        Me.CardD13.Name = "CardD13"
        Me.CardD13.Size = New System.Drawing.Size(95, 132)
        Me.CardD13.TabIndex = 1180
        Me.CardD13.TabStop = False
        Me.CardD13.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Tan
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(1039, 618)
        Me.Label9.MaximumSize = New System.Drawing.Size(100, 0)
        Me.Label9.MinimumSize = New System.Drawing.Size(100, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 16)
        Me.Label9.TabIndex = 1203
        Me.Label9.Text = "Options"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 710)
        Me.Label8.MaximumSize = New System.Drawing.Size(39, 13)
        Me.Label8.MinimumSize = New System.Drawing.Size(39, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 1215
        '
        'Tlabel
        '
        Me.Tlabel.AutoSize = True
        Me.Tlabel.BackColor = System.Drawing.Color.YellowGreen
        Me.Tlabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlabel.ForeColor = System.Drawing.Color.Black
        Me.Tlabel.Location = New System.Drawing.Point(368, 261)
        Me.Tlabel.Name = "Tlabel"
        Me.Tlabel.Size = New System.Drawing.Size(52, 16)
        Me.Tlabel.TabIndex = 1209
        Me.Tlabel.Text = "Round"
        Me.Tlabel.Visible = False
        '
        'TRound
        '
        Me.TRound.BackColor = System.Drawing.Color.YellowGreen
        Me.TRound.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TRound.ForeColor = System.Drawing.Color.Black
        Me.TRound.Location = New System.Drawing.Point(422, 256)
        Me.TRound.Name = "TRound"
        Me.TRound.Size = New System.Drawing.Size(33, 26)
        Me.TRound.TabIndex = 1210
        Me.TRound.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TRound.Visible = False
        '
        'PictureBox15
        '
        Me.PictureBox15.BackColor = System.Drawing.Color.Beige
        Me.PictureBox15.Image = My.Resources.Resources.parchment1
        Me.PictureBox15.Location = New System.Drawing.Point(1019, 611)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(147, 109)
        Me.PictureBox15.TabIndex = 1202
        Me.PictureBox15.TabStop = False
        '
        'BJ4
        '
        Me.BJ4.Location = New System.Drawing.Point(179, 272)
        Me.BJ4.Name = "BJ4"
        Me.BJ4.Size = New System.Drawing.Size(48, 26)
        Me.BJ4.TabIndex = 1223
        Me.BJ4.TabStop = False
        Me.BJ4.UseVisualStyleBackColor = True
        Me.BJ4.Visible = False
        '
        'BJ1
        '
        Me.BJ1.Location = New System.Drawing.Point(255, 255)
        Me.BJ1.Name = "BJ1"
        Me.BJ1.Size = New System.Drawing.Size(48, 26)
        Me.BJ1.TabIndex = 1220
        Me.BJ1.TabStop = False
        Me.BJ1.UseVisualStyleBackColor = True
        Me.BJ1.Visible = False
        '
        'BJ2
        '
        Me.BJ2.Location = New System.Drawing.Point(254, 272)
        Me.BJ2.Name = "BJ2"
        Me.BJ2.Size = New System.Drawing.Size(48, 26)
        Me.BJ2.TabIndex = 1221
        Me.BJ2.TabStop = False
        Me.BJ2.UseVisualStyleBackColor = True
        Me.BJ2.Visible = False
        '
        'RJ3
        '
        Me.RJ3.Location = New System.Drawing.Point(181, 454)
        Me.RJ3.Name = "RJ3"
        Me.RJ3.Size = New System.Drawing.Size(48, 26)
        Me.RJ3.TabIndex = 1230
        Me.RJ3.TabStop = False
        Me.RJ3.UseVisualStyleBackColor = True
        Me.RJ3.Visible = False
        '
        'RJ4
        '
        Me.RJ4.Location = New System.Drawing.Point(183, 471)
        Me.RJ4.Name = "RJ4"
        Me.RJ4.Size = New System.Drawing.Size(48, 26)
        Me.RJ4.TabIndex = 1231
        Me.RJ4.TabStop = False
        Me.RJ4.UseVisualStyleBackColor = True
        Me.RJ4.Visible = False
        '
        'RJ1
        '
        Me.RJ1.Location = New System.Drawing.Point(248, 455)
        Me.RJ1.Name = "RJ1"
        Me.RJ1.Size = New System.Drawing.Size(48, 26)
        Me.RJ1.TabIndex = 1228
        Me.RJ1.TabStop = False
        Me.RJ1.UseVisualStyleBackColor = True
        Me.RJ1.Visible = False
        '
        'RJ2
        '
        Me.RJ2.Location = New System.Drawing.Point(252, 470)
        Me.RJ2.Name = "RJ2"
        Me.RJ2.Size = New System.Drawing.Size(48, 26)
        Me.RJ2.TabIndex = 1229
        Me.RJ2.TabStop = False
        Me.RJ2.UseVisualStyleBackColor = True
        Me.RJ2.Visible = False
        '
        'BB2
        '
        Me.BB2.Location = New System.Drawing.Point(220, 272)
        Me.BB2.Name = "BB2"
        Me.BB2.Size = New System.Drawing.Size(48, 26)
        Me.BB2.TabIndex = 1217
        Me.BB2.TabStop = False
        Me.BB2.UseVisualStyleBackColor = True
        Me.BB2.Visible = False
        '
        'BB1
        '
        Me.BB1.Location = New System.Drawing.Point(220, 255)
        Me.BB1.Name = "BB1"
        Me.BB1.Size = New System.Drawing.Size(48, 26)
        Me.BB1.TabIndex = 1216
        Me.BB1.TabStop = False
        Me.BB1.UseVisualStyleBackColor = True
        Me.BB1.Visible = False
        '
        'BB3
        '
        Me.BB3.Location = New System.Drawing.Point(168, 256)
        Me.BB3.Name = "BB3"
        Me.BB3.Size = New System.Drawing.Size(48, 26)
        Me.BB3.TabIndex = 1218
        Me.BB3.TabStop = False
        Me.BB3.UseVisualStyleBackColor = True
        Me.BB3.Visible = False
        '
        'BB4
        '
        Me.BB4.Location = New System.Drawing.Point(168, 272)
        Me.BB4.Name = "BB4"
        Me.BB4.Size = New System.Drawing.Size(48, 26)
        Me.BB4.TabIndex = 1219
        Me.BB4.TabStop = False
        Me.BB4.UseVisualStyleBackColor = True
        Me.BB4.Visible = False
        '
        'RB1
        '
        Me.RB1.Location = New System.Drawing.Point(220, 455)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(48, 26)
        Me.RB1.TabIndex = 1224
        Me.RB1.TabStop = False
        Me.RB1.UseVisualStyleBackColor = True
        Me.RB1.Visible = False
        '
        'RB2
        '
        Me.RB2.Location = New System.Drawing.Point(220, 471)
        Me.RB2.Name = "RB2"
        Me.RB2.Size = New System.Drawing.Size(48, 26)
        Me.RB2.TabIndex = 1225
        Me.RB2.TabStop = False
        Me.RB2.UseVisualStyleBackColor = True
        Me.RB2.Visible = False
        '
        'RB3
        '
        Me.RB3.Location = New System.Drawing.Point(168, 454)
        Me.RB3.Name = "RB3"
        Me.RB3.Size = New System.Drawing.Size(48, 26)
        Me.RB3.TabIndex = 1226
        Me.RB3.TabStop = False
        Me.RB3.UseVisualStyleBackColor = True
        Me.RB3.Visible = False
        '
        'RB4
        '
        Me.RB4.Location = New System.Drawing.Point(168, 471)
        Me.RB4.Name = "RB4"
        Me.RB4.Size = New System.Drawing.Size(48, 26)
        Me.RB4.TabIndex = 1227
        Me.RB4.TabStop = False
        Me.RB4.UseVisualStyleBackColor = True
        Me.RB4.Visible = False
        '
        'BJ3
        '
        Me.BJ3.Location = New System.Drawing.Point(179, 256)
        Me.BJ3.Name = "BJ3"
        Me.BJ3.Size = New System.Drawing.Size(48, 26)
        Me.BJ3.TabIndex = 1222
        Me.BJ3.TabStop = False
        Me.BJ3.UseVisualStyleBackColor = True
        Me.BJ3.Visible = False
        '
        'frmJokers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.ClientSize = New System.Drawing.Size(1166, 724)
        Me.Controls.Add(Me.Tlabel)
        Me.Controls.Add(Me.TRound)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblTournament)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.CardD12)
        Me.Controls.Add(Me.CardD11)
        Me.Controls.Add(Me.CardD10)
        Me.Controls.Add(Me.CardD9)
        Me.Controls.Add(Me.CardD8)
        Me.Controls.Add(Me.CardD7)
        Me.Controls.Add(Me.CardD6)
        Me.Controls.Add(Me.CardD5)
        Me.Controls.Add(Me.CardD4)
        Me.Controls.Add(Me.CardD3)
        Me.Controls.Add(Me.CardD2)
        Me.Controls.Add(Me.CardD1)
        Me.Controls.Add(Me.CardC13)
        Me.Controls.Add(Me.CardC12)
        Me.Controls.Add(Me.CardC11)
        Me.Controls.Add(Me.CardC10)
        Me.Controls.Add(Me.CardC9)
        Me.Controls.Add(Me.CardC8)
        Me.Controls.Add(Me.CardC7)
        Me.Controls.Add(Me.CardC6)
        Me.Controls.Add(Me.CardC5)
        Me.Controls.Add(Me.CardC4)
        Me.Controls.Add(Me.CardC3)
        Me.Controls.Add(Me.CardC2)
        Me.Controls.Add(Me.CardC1)
        Me.Controls.Add(Me.CardH13)
        Me.Controls.Add(Me.CardH12)
        Me.Controls.Add(Me.CardH11)
        Me.Controls.Add(Me.CardH10)
        Me.Controls.Add(Me.CardH9)
        Me.Controls.Add(Me.CardH8)
        Me.Controls.Add(Me.CardH7)
        Me.Controls.Add(Me.CardH6)
        Me.Controls.Add(Me.CardH5)
        Me.Controls.Add(Me.CardH4)
        Me.Controls.Add(Me.CardH3)
        Me.Controls.Add(Me.CardH2)
        Me.Controls.Add(Me.CardH1)
        Me.Controls.Add(Me.CardS13)
        Me.Controls.Add(Me.CardS12)
        Me.Controls.Add(Me.CardS11)
        Me.Controls.Add(Me.CardS10)
        Me.Controls.Add(Me.CardS9)
        Me.Controls.Add(Me.CardS8)
        Me.Controls.Add(Me.CardS7)
        Me.Controls.Add(Me.CardS6)
        Me.Controls.Add(Me.CardS5)
        Me.Controls.Add(Me.CardS4)
        Me.Controls.Add(Me.CardS3)
        Me.Controls.Add(Me.CardS2)
        Me.Controls.Add(Me.CardS1)
        Me.Controls.Add(Me.PictureBox14)
        Me.Controls.Add(Me.txtBoston)
        Me.Controls.Add(Me.BackImage)
        Me.Controls.Add(Me.N12)
        Me.Controls.Add(Me.WBN)
        Me.Controls.Add(Me.WBS)
        Me.Controls.Add(Me.Label96)
        Me.Controls.Add(Me.WBD)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.WB)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.txtGSBlueTeamName2)
        Me.Controls.Add(Me.txtGSBlueTeamName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBlueBooks)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.BTU)
        Me.Controls.Add(Me.BTH)
        Me.Controls.Add(Me.Label105)
        Me.Controls.Add(Me.Label106)
        Me.Controls.Add(Me.BTB)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.txtGSRedTeamName2)
        Me.Controls.Add(Me.txtGSRedTeamName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRedBooks)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RTU)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.RTH)
        Me.Controls.Add(Me.Label102)
        Me.Controls.Add(Me.Label101)
        Me.Controls.Add(Me.RTB)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.WBB)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.S12)
        Me.Controls.Add(Me.RedBackImage)
        Me.Controls.Add(Me.BlueBackImage)
        Me.Controls.Add(Me.DeckOfCards)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MsgE)
        Me.Controls.Add(Me.MsgN)
        Me.Controls.Add(Me.MsgW)
        Me.Controls.Add(Me.Msg)
        Me.Controls.Add(Me.WS)
        Me.Controls.Add(Me.ES)
        Me.Controls.Add(Me.NS)
        Me.Controls.Add(Me.SS)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.SHD)
        Me.Controls.Add(Me.txtSouthName)
        Me.Controls.Add(Me.D6)
        Me.Controls.Add(Me.D5)
        Me.Controls.Add(Me.D4)
        Me.Controls.Add(Me.D3)
        Me.Controls.Add(Me.D2)
        Me.Controls.Add(Me.D1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.EB)
        Me.Controls.Add(Me.txtEastName)
        Me.Controls.Add(Me.EHD)
        Me.Controls.Add(Me.WHB)
        Me.Controls.Add(Me.WHD)
        Me.Controls.Add(Me.txtWestName)
        Me.Controls.Add(Me.NB)
        Me.Controls.Add(Me.NHD)
        Me.Controls.Add(Me.txtNorthName)
        Me.Controls.Add(Me.E12)
        Me.Controls.Add(Me.E11)
        Me.Controls.Add(Me.E10)
        Me.Controls.Add(Me.E9)
        Me.Controls.Add(Me.E8)
        Me.Controls.Add(Me.E7)
        Me.Controls.Add(Me.E6)
        Me.Controls.Add(Me.E5)
        Me.Controls.Add(Me.E4)
        Me.Controls.Add(Me.E3)
        Me.Controls.Add(Me.E2)
        Me.Controls.Add(Me.E1)
        Me.Controls.Add(Me.W12)
        Me.Controls.Add(Me.W11)
        Me.Controls.Add(Me.W10)
        Me.Controls.Add(Me.W9)
        Me.Controls.Add(Me.W8)
        Me.Controls.Add(Me.W7)
        Me.Controls.Add(Me.W6)
        Me.Controls.Add(Me.W5)
        Me.Controls.Add(Me.W4)
        Me.Controls.Add(Me.W3)
        Me.Controls.Add(Me.W2)
        Me.Controls.Add(Me.W1)
        Me.Controls.Add(Me.S11)
        Me.Controls.Add(Me.S10)
        Me.Controls.Add(Me.S9)
        Me.Controls.Add(Me.S8)
        Me.Controls.Add(Me.S7)
        Me.Controls.Add(Me.S6)
        Me.Controls.Add(Me.S5)
        Me.Controls.Add(Me.S4)
        Me.Controls.Add(Me.S3)
        Me.Controls.Add(Me.S2)
        Me.Controls.Add(Me.S1)
        Me.Controls.Add(Me.N11)
        Me.Controls.Add(Me.N10)
        Me.Controls.Add(Me.N9)
        Me.Controls.Add(Me.N8)
        Me.Controls.Add(Me.N7)
        Me.Controls.Add(Me.N6)
        Me.Controls.Add(Me.N5)
        Me.Controls.Add(Me.N4)
        Me.Controls.Add(Me.N3)
        Me.Controls.Add(Me.EastCard)
        Me.Controls.Add(Me.SouthCard)
        Me.Controls.Add(Me.WestCard)
        Me.Controls.Add(Me.NorthCard)
        Me.Controls.Add(Me.N2)
        Me.Controls.Add(Me.N1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.PictureBox12)
        Me.Controls.Add(Me.PictureBox13)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.BtnLet)
        Me.Controls.Add(Me.CardSJ)
        Me.Controls.Add(Me.CardBJ)
        Me.Controls.Add(Me.CardD13)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PictureBox15)
        Me.Controls.Add(Me.BJ4)
        Me.Controls.Add(Me.BJ1)
        Me.Controls.Add(Me.BJ2)
        Me.Controls.Add(Me.RJ3)
        Me.Controls.Add(Me.RJ4)
        Me.Controls.Add(Me.RJ1)
        Me.Controls.Add(Me.RJ2)
        Me.Controls.Add(Me.BB2)
        Me.Controls.Add(Me.BB1)
        Me.Controls.Add(Me.BB3)
        Me.Controls.Add(Me.BB4)
        Me.Controls.Add(Me.RB1)
        Me.Controls.Add(Me.RB2)
        Me.Controls.Add(Me.RB3)
        Me.Controls.Add(Me.RB4)
        Me.Controls.Add(Me.BJ3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1182, 760)
        Me.MinimumSize = New System.Drawing.Size(1182, 760)
        Me.Name = "frmJokers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmJokers"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.CardD12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardH1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardS1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BackImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RedBackImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BlueBackImage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DeckOfCards, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.E1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.W1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.S1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EastCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SouthCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.WestCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NorthCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.N1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Button13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardSJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardBJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CardD13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.D6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
