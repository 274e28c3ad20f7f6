Partial Class CustomDic
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents stBar As System.Windows.Forms.StatusBar
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents cmdHide As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSetup As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSave As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddRecord As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.PictureBox
    Friend WithEvents txtOrig6 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrig5 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrig4 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrig3 As System.Windows.Forms.TextBox
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents txtOrig2 As System.Windows.Forms.TextBox
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCF1 As System.Windows.Forms.TextBox
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCustomF1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomF3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomF2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomF4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomF5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomF6 As System.Windows.Forms.TextBox
    Friend WithEvents txtOrig1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents txtCF6 As System.Windows.Forms.TextBox
    Friend WithEvents txtCF5 As System.Windows.Forms.TextBox
    Friend WithEvents txtCF4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCF3 As System.Windows.Forms.TextBox
    Friend WithEvents txtCF2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCustomGL As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CustomDic))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCF6 = New System.Windows.Forms.TextBox
        Me.txtCF5 = New System.Windows.Forms.TextBox
        Me.txtCF4 = New System.Windows.Forms.TextBox
        Me.txtCF3 = New System.Windows.Forms.TextBox
        Me.txtCF1 = New System.Windows.Forms.TextBox
        Me.txtCF2 = New System.Windows.Forms.TextBox
        Me.lbl6 = New System.Windows.Forms.Label
        Me.lbl5 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtOrig6 = New System.Windows.Forms.TextBox
        Me.txtOrig5 = New System.Windows.Forms.TextBox
        Me.txtOrig4 = New System.Windows.Forms.TextBox
        Me.txtOrig3 = New System.Windows.Forms.TextBox
        Me.txtOrig2 = New System.Windows.Forms.TextBox
        Me.txtOrig1 = New System.Windows.Forms.TextBox
        Me.chk6 = New System.Windows.Forms.CheckBox
        Me.chk5 = New System.Windows.Forms.CheckBox
        Me.chk4 = New System.Windows.Forms.CheckBox
        Me.chk3 = New System.Windows.Forms.CheckBox
        Me.chk2 = New System.Windows.Forms.CheckBox
        Me.chk1 = New System.Windows.Forms.CheckBox
        Me.txtCustomF3 = New System.Windows.Forms.TextBox
        Me.txtCustomF2 = New System.Windows.Forms.TextBox
        Me.txtCustomF1 = New System.Windows.Forms.TextBox
        Me.txtCustomF4 = New System.Windows.Forms.TextBox
        Me.txtCustomF5 = New System.Windows.Forms.TextBox
        Me.txtCustomF6 = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtCustomGL = New System.Windows.Forms.TextBox
        Me.stBar = New System.Windows.Forms.StatusBar
        Me.cmdExit = New System.Windows.Forms.PictureBox
        Me.cmdAddRecord = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.PictureBox
        Me.cmdSetup = New System.Windows.Forms.PictureBox
        Me.cmdHide = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
         Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtCF6)
        Me.GroupBox1.Controls.Add(Me.txtCF5)
        Me.GroupBox1.Controls.Add(Me.txtCF4)
        Me.GroupBox1.Controls.Add(Me.txtCF3)
        Me.GroupBox1.Controls.Add(Me.txtCF1)
        Me.GroupBox1.Controls.Add(Me.txtCF2)
        Me.GroupBox1.Controls.Add(Me.lbl6)
        Me.GroupBox1.Controls.Add(Me.lbl5)
        Me.GroupBox1.Controls.Add(Me.lbl4)
        Me.GroupBox1.Controls.Add(Me.lbl3)
        Me.GroupBox1.Controls.Add(Me.lbl2)
        Me.GroupBox1.Controls.Add(Me.lbl1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(488, 368)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available Columns"
        '
        'txtCF6
        '
        Me.txtCF6.Location = New System.Drawing.Point(128, 304)
        Me.txtCF6.Multiline = True
        Me.txtCF6.Name = "txtCF6"
        Me.txtCF6.Size = New System.Drawing.Size(344, 40)
        Me.txtCF6.TabIndex = 12
        Me.txtCF6.Text = ""
        Me.txtCF6.Visible = False
        '
        'txtCF5
        '
        Me.txtCF5.Location = New System.Drawing.Point(128, 248)
        Me.txtCF5.Multiline = True
        Me.txtCF5.Name = "txtCF5"
        Me.txtCF5.Size = New System.Drawing.Size(344, 40)
        Me.txtCF5.TabIndex = 11
        Me.txtCF5.Text = ""
        Me.txtCF5.Visible = False
        '
        'txtCF4
        '
        Me.txtCF4.Location = New System.Drawing.Point(128, 192)
        Me.txtCF4.Multiline = True
        Me.txtCF4.Name = "txtCF4"
        Me.txtCF4.Size = New System.Drawing.Size(344, 40)
        Me.txtCF4.TabIndex = 10
        Me.txtCF4.Text = ""
        Me.txtCF4.Visible = False
        '
        'txtCF3
        '
        Me.txtCF3.Location = New System.Drawing.Point(128, 136)
        Me.txtCF3.Multiline = True
        Me.txtCF3.Name = "txtCF3"
        Me.txtCF3.Size = New System.Drawing.Size(344, 40)
        Me.txtCF3.TabIndex = 9
        Me.txtCF3.Text = ""
        Me.txtCF3.Visible = False
        '
        'txtCF1
        '
        Me.txtCF1.Location = New System.Drawing.Point(128, 24)
        Me.txtCF1.Multiline = True
        Me.txtCF1.Name = "txtCF1"
        Me.txtCF1.Size = New System.Drawing.Size(344, 40)
        Me.txtCF1.TabIndex = 0
        Me.txtCF1.Text = ""
        Me.txtCF1.Visible = False
        '
        'txtCF2
        '
        Me.txtCF2.Location = New System.Drawing.Point(128, 80)
        Me.txtCF2.Multiline = True
        Me.txtCF2.Name = "txtCF2"
        Me.txtCF2.Size = New System.Drawing.Size(344, 40)
        Me.txtCF2.TabIndex = 7
        Me.txtCF2.Text = ""
        Me.txtCF2.Visible = False
        '
        'lbl6
        '
        Me.lbl6.Location = New System.Drawing.Point(16, 304)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(100, 16)
        Me.lbl6.TabIndex = 5
        '
        'lbl5
        '
        Me.lbl5.Location = New System.Drawing.Point(16, 248)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(100, 16)
        Me.lbl5.TabIndex = 4
        '
        'lbl4
        '
        Me.lbl4.Location = New System.Drawing.Point(16, 192)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(100, 16)
        Me.lbl4.TabIndex = 3
        '
        'lbl3
        '
        Me.lbl3.Location = New System.Drawing.Point(16, 136)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(100, 16)
        Me.lbl3.TabIndex = 2
        '
        'lbl2
        '
        Me.lbl2.Location = New System.Drawing.Point(16, 80)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(100, 16)
        Me.lbl2.TabIndex = 1
        '
        'lbl1
        '
        Me.lbl1.Location = New System.Drawing.Point(16, 24)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(100, 16)
        Me.lbl1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
         Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.txtOrig6)
        Me.GroupBox2.Controls.Add(Me.txtOrig5)
        Me.GroupBox2.Controls.Add(Me.txtOrig4)
        Me.GroupBox2.Controls.Add(Me.txtOrig3)
        Me.GroupBox2.Controls.Add(Me.txtOrig2)
        Me.GroupBox2.Controls.Add(Me.txtOrig1)
        Me.GroupBox2.Controls.Add(Me.chk6)
        Me.GroupBox2.Controls.Add(Me.chk5)
        Me.GroupBox2.Controls.Add(Me.chk4)
        Me.GroupBox2.Controls.Add(Me.chk3)
        Me.GroupBox2.Controls.Add(Me.chk2)
        Me.GroupBox2.Controls.Add(Me.chk1)
        Me.GroupBox2.Controls.Add(Me.txtCustomF3)
        Me.GroupBox2.Controls.Add(Me.txtCustomF2)
        Me.GroupBox2.Controls.Add(Me.txtCustomF1)
        Me.GroupBox2.Controls.Add(Me.txtCustomF4)
        Me.GroupBox2.Controls.Add(Me.txtCustomF5)
        Me.GroupBox2.Controls.Add(Me.txtCustomF6)
        Me.GroupBox2.Location = New System.Drawing.Point(520, 64)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 368)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Create Columns"
        '
        'txtOrig6
        '
        Me.txtOrig6.Location = New System.Drawing.Point(152, 328)
        Me.txtOrig6.Name = "txtOrig6"
        Me.txtOrig6.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig6.TabIndex = 24
        Me.txtOrig6.Text = ""
        Me.txtOrig6.Visible = False
        '
        'txtOrig5
        '
        Me.txtOrig5.Location = New System.Drawing.Point(152, 272)
        Me.txtOrig5.Name = "txtOrig5"
        Me.txtOrig5.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig5.TabIndex = 23
        Me.txtOrig5.Text = ""
        Me.txtOrig5.Visible = False
        '
        'txtOrig4
        '
        Me.txtOrig4.Location = New System.Drawing.Point(152, 216)
        Me.txtOrig4.Name = "txtOrig4"
        Me.txtOrig4.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig4.TabIndex = 22
        Me.txtOrig4.Text = ""
        Me.txtOrig4.Visible = False
        '
        'txtOrig3
        '
        Me.txtOrig3.Location = New System.Drawing.Point(152, 160)
        Me.txtOrig3.Name = "txtOrig3"
        Me.txtOrig3.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig3.TabIndex = 21
        Me.txtOrig3.Text = ""
        Me.txtOrig3.Visible = False
        '
        'txtOrig2
        '
        Me.txtOrig2.Location = New System.Drawing.Point(152, 104)
        Me.txtOrig2.Name = "txtOrig2"
        Me.txtOrig2.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig2.TabIndex = 20
        Me.txtOrig2.Text = ""
        Me.txtOrig2.Visible = False
        '
        'txtOrig1
        '
        Me.txtOrig1.Location = New System.Drawing.Point(152, 48)
        Me.txtOrig1.Name = "txtOrig1"
        Me.txtOrig1.Size = New System.Drawing.Size(84, 20)
        Me.txtOrig1.TabIndex = 19
        Me.txtOrig1.Text = ""
        Me.txtOrig1.Visible = False
        '
        'chk6
        '
        Me.chk6.Location = New System.Drawing.Point(24, 296)
        Me.chk6.Name = "chk6"
        Me.chk6.Size = New System.Drawing.Size(136, 24)
        Me.chk6.TabIndex = 18
        Me.chk6.Text = "Custom Column &6"
        '
        'chk5
        '
        Me.chk5.Location = New System.Drawing.Point(24, 240)
        Me.chk5.Name = "chk5"
        Me.chk5.Size = New System.Drawing.Size(136, 24)
        Me.chk5.TabIndex = 17
        Me.chk5.Text = "Custom Column &5"
        '
        'chk4
        '
        Me.chk4.Location = New System.Drawing.Point(24, 184)
        Me.chk4.Name = "chk4"
        Me.chk4.Size = New System.Drawing.Size(128, 24)
        Me.chk4.TabIndex = 16
        Me.chk4.Text = "Custom Column &4"
        '
        'chk3
        '
        Me.chk3.Location = New System.Drawing.Point(24, 128)
        Me.chk3.Name = "chk3"
        Me.chk3.Size = New System.Drawing.Size(128, 24)
        Me.chk3.TabIndex = 15
        Me.chk3.Text = "Custom Column &3"
        '
        'chk2
        '
        Me.chk2.Location = New System.Drawing.Point(24, 72)
        Me.chk2.Name = "chk2"
        Me.chk2.Size = New System.Drawing.Size(128, 24)
        Me.chk2.TabIndex = 14
        Me.chk2.Text = "Custom Column &2"
        '
        'chk1
        '
        Me.chk1.Location = New System.Drawing.Point(24, 16)
        Me.chk1.Name = "chk1"
        Me.chk1.Size = New System.Drawing.Size(128, 24)
        Me.chk1.TabIndex = 13
        Me.chk1.Text = "Custom Column &1"
        '
        'txtCustomF3
        '
        Me.txtCustomF3.Location = New System.Drawing.Point(24, 160)
        Me.txtCustomF3.Name = "txtCustomF3"
        Me.txtCustomF3.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF3.TabIndex = 12
        Me.txtCustomF3.Text = ""
        Me.txtCustomF3.Visible = False
        '
        'txtCustomF2
        '
        Me.txtCustomF2.Location = New System.Drawing.Point(24, 104)
        Me.txtCustomF2.Name = "txtCustomF2"
        Me.txtCustomF2.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF2.TabIndex = 11
        Me.txtCustomF2.Text = ""
        Me.txtCustomF2.Visible = False
        '
        'txtCustomF1
        '
        Me.txtCustomF1.Location = New System.Drawing.Point(24, 48)
        Me.txtCustomF1.Name = "txtCustomF1"
        Me.txtCustomF1.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF1.TabIndex = 10
        Me.txtCustomF1.Text = ""
        Me.txtCustomF1.Visible = False
        '
        'txtCustomF4
        '
        Me.txtCustomF4.Location = New System.Drawing.Point(24, 216)
        Me.txtCustomF4.Name = "txtCustomF4"
        Me.txtCustomF4.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF4.TabIndex = 9
        Me.txtCustomF4.Text = ""
        Me.txtCustomF4.Visible = False
        '
        'txtCustomF5
        '
        Me.txtCustomF5.Location = New System.Drawing.Point(24, 272)
        Me.txtCustomF5.Name = "txtCustomF5"
        Me.txtCustomF5.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF5.TabIndex = 8
        Me.txtCustomF5.Text = ""
        Me.txtCustomF5.Visible = False
        '
        'txtCustomF6
        '
        Me.txtCustomF6.Location = New System.Drawing.Point(24, 328)
        Me.txtCustomF6.Name = "txtCustomF6"
        Me.txtCustomF6.Size = New System.Drawing.Size(208, 20)
        Me.txtCustomF6.TabIndex = 7
        Me.txtCustomF6.Text = ""
        Me.txtCustomF6.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtCustomGL)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(488, 48)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Location"
        '
        'txtCustomGL
        '
        Me.txtCustomGL.BackColor = System.Drawing.SystemColors.Control
        Me.txtCustomGL.Enabled = False
        Me.txtCustomGL.Location = New System.Drawing.Point(16, 16)
        Me.txtCustomGL.Name = "txtCustomGL"
        Me.txtCustomGL.Size = New System.Drawing.Size(456, 20)
        Me.txtCustomGL.TabIndex = 0
        Me.txtCustomGL.Text = ""
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 480)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(816, 22)
        Me.stBar.TabIndex = 10
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(472, 440)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(32, 32)
        Me.cmdExit.TabIndex = 12
        Me.cmdExit.TabStop = False
        '
        'cmdAddRecord
        '
        Me.cmdAddRecord.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAddRecord.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddRecord.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAddRecord.ForeColor = System.Drawing.Color.Transparent
        Me.cmdAddRecord.Image = CType(resources.GetObject("cmdAddRecord.Image"), System.Drawing.Image)
        Me.cmdAddRecord.Location = New System.Drawing.Point(424, 437)
        Me.cmdAddRecord.Name = "cmdAddRecord"
        Me.cmdAddRecord.Size = New System.Drawing.Size(32, 32)
        Me.cmdAddRecord.TabIndex = 17
        Me.cmdAddRecord.Text = "&Search"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(696, 440)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(32, 32)
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.TabStop = False
        '
        'cmdSetup
        '
        Me.cmdSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdSetup.Image = CType(resources.GetObject("cmdSetup.Image"), System.Drawing.Image)
        Me.cmdSetup.Location = New System.Drawing.Point(384, 440)
        Me.cmdSetup.Name = "cmdSetup"
        Me.cmdSetup.Size = New System.Drawing.Size(32, 32)
        Me.cmdSetup.TabIndex = 19
        Me.cmdSetup.TabStop = False
        '
        'cmdHide
        '
        Me.cmdHide.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdHide.Image = CType(resources.GetObject("cmdHide.Image"), System.Drawing.Image)
        Me.cmdHide.Location = New System.Drawing.Point(736, 440)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(32, 32)
        Me.cmdHide.TabIndex = 20
        Me.cmdHide.TabStop = False
        '
        'CustomDic
        '
        Me.AcceptButton = Me.cmdAddRecord
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(816, 502)
        Me.Controls.Add(Me.cmdHide)
        Me.Controls.Add(Me.cmdSetup)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAddRecord)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CustomDic"
        Me.Text = "Custom Glossary"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
