<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPlayer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayer))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPlayerNumber = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ckTeam = New System.Windows.Forms.CheckBox()
        Me.ckCutThroat = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtTournamentNumber = New System.Windows.Forms.TextBox()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(50, 19)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(286, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tournament Entry Information"
        '
        'txtPlayerNumber
        '
        Me.txtPlayerNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPlayerNumber.Location = New System.Drawing.Point(68, 102)
        Me.txtPlayerNumber.Name = "txtPlayerNumber"
        Me.txtPlayerNumber.Size = New System.Drawing.Size(38, 22)
        Me.txtPlayerNumber.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(123, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Player Number"
        '
        'ckTeam
        '
        Me.ckTeam.AutoSize = True
        Me.ckTeam.Location = New System.Drawing.Point(68, 151)
        Me.ckTeam.Name = "ckTeam"
        Me.ckTeam.Size = New System.Drawing.Size(188, 20)
        Me.ckTeam.TabIndex = 3
        Me.ckTeam.Text = "Team Tournament Play"
        Me.ckTeam.UseVisualStyleBackColor = True
        '
        'ckCutThroat
        '
        Me.ckCutThroat.AutoSize = True
        Me.ckCutThroat.Location = New System.Drawing.Point(68, 195)
        Me.ckCutThroat.Name = "ckCutThroat"
        Me.ckCutThroat.Size = New System.Drawing.Size(253, 20)
        Me.ckCutThroat.TabIndex = 4
        Me.ckCutThroat.Text = "Head-To-Head Tournament Play"
        Me.ckCutThroat.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Peru
        Me.Button1.Location = New System.Drawing.Point(41, 287)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 52)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Save and Play"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Peru
        Me.Button2.Location = New System.Drawing.Point(206, 287)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 52)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "Cancel Request"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Tournament Number"
        '
        'txtTournamentNumber
        '
        Me.txtTournamentNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtTournamentNumber.Location = New System.Drawing.Point(68, 58)
        Me.txtTournamentNumber.Name = "txtTournamentNumber"
        Me.txtTournamentNumber.Size = New System.Drawing.Size(38, 22)
        Me.txtTournamentNumber.TabIndex = 1
        '
        'txtMsg
        '
        Me.txtMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtMsg.Location = New System.Drawing.Point(26, 233)
        Me.txtMsg.MinimumSize = New System.Drawing.Size(4, 44)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMsg.Size = New System.Drawing.Size(310, 44)
        Me.txtMsg.TabIndex = 9
        '
        'frmPlayer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 351)
        Me.Controls.Add(Me.txtMsg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTournamentNumber)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ckCutThroat)
        Me.Controls.Add(Me.ckTeam)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPlayerNumber)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPlayer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmPlayer"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPlayerNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ckTeam As System.Windows.Forms.CheckBox
    Friend WithEvents ckCutThroat As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtTournamentNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
End Class
