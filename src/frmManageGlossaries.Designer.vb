Partial Class frmManageGLossaries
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboAvailableGlossaries As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstAvailableColumns As System.Windows.Forms.ListBox
    Friend WithEvents txtColumnName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents txtOldLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtNewLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents stBar As System.Windows.Forms.StatusBar
    Friend WithEvents txtOldFileName As System.Windows.Forms.TextBox
    Friend WithEvents cmdSave As System.Windows.Forms.PictureBox
    Friend WithEvents cmdSaveColumn As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDeleteColumn As System.Windows.Forms.PictureBox
    Friend WithEvents cmdEditColumn As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAddGlossary As System.Windows.Forms.PictureBox
    Friend WithEvents cmdDeleteGlossary As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents cmdExit As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmManageGLossaries))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdDeleteGlossary = New System.Windows.Forms.PictureBox
        Me.cmdAddGlossary = New System.Windows.Forms.PictureBox
        Me.cboAvailableGlossaries = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdEditColumn = New System.Windows.Forms.PictureBox
        Me.cmdDeleteColumn = New System.Windows.Forms.PictureBox
        Me.cmdSaveColumn = New System.Windows.Forms.PictureBox
        Me.txtColumnName = New System.Windows.Forms.TextBox
        Me.lstAvailableColumns = New System.Windows.Forms.ListBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmdBrowse = New System.Windows.Forms.PictureBox
        Me.cmdSave = New System.Windows.Forms.PictureBox
        Me.txtOldFileName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNewLocation = New System.Windows.Forms.TextBox
        Me.txtOldLocation = New System.Windows.Forms.TextBox
        Me.txtFileName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.stBar = New System.Windows.Forms.StatusBar
        Me.cmdExit = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDeleteGlossary)
        Me.GroupBox1.Controls.Add(Me.cmdAddGlossary)
        Me.GroupBox1.Controls.Add(Me.cboAvailableGlossaries)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(568, 64)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available GLossaries"
        '
        'cmdDeleteGlossary
        '
        Me.cmdDeleteGlossary.Image = CType(resources.GetObject("cmdDeleteGlossary.Image"), System.Drawing.Image)
        Me.cmdDeleteGlossary.Location = New System.Drawing.Point(520, 24)
        Me.cmdDeleteGlossary.Name = "cmdDeleteGlossary"
        Me.cmdDeleteGlossary.Size = New System.Drawing.Size(32, 32)
        Me.cmdDeleteGlossary.TabIndex = 10
        Me.cmdDeleteGlossary.TabStop = False
        '
        'cmdAddGlossary
        '
        Me.cmdAddGlossary.Image = CType(resources.GetObject("cmdAddGlossary.Image"), System.Drawing.Image)
        Me.cmdAddGlossary.Location = New System.Drawing.Point(480, 24)
        Me.cmdAddGlossary.Name = "cmdAddGlossary"
        Me.cmdAddGlossary.Size = New System.Drawing.Size(32, 32)
        Me.cmdAddGlossary.TabIndex = 9
        Me.cmdAddGlossary.TabStop = False
        '
        'cboAvailableGlossaries
        '
        Me.cboAvailableGlossaries.Location = New System.Drawing.Point(16, 24)
        Me.cboAvailableGlossaries.Name = "cboAvailableGlossaries"
        Me.cboAvailableGlossaries.Size = New System.Drawing.Size(448, 21)
        Me.cboAvailableGlossaries.TabIndex = 1
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdEditColumn)
        Me.GroupBox2.Controls.Add(Me.cmdDeleteColumn)
        Me.GroupBox2.Controls.Add(Me.cmdSaveColumn)
        Me.GroupBox2.Controls.Add(Me.txtColumnName)
        Me.GroupBox2.Controls.Add(Me.lstAvailableColumns)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 96)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(568, 152)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Available Columns"
        '
        'cmdEditColumn
        '
        Me.cmdEditColumn.Image = CType(resources.GetObject("cmdEditColumn.Image"), System.Drawing.Image)
        Me.cmdEditColumn.Location = New System.Drawing.Point(488, 80)
        Me.cmdEditColumn.Name = "cmdEditColumn"
        Me.cmdEditColumn.Size = New System.Drawing.Size(32, 32)
        Me.cmdEditColumn.TabIndex = 7
        Me.cmdEditColumn.TabStop = False
        '
        'cmdDeleteColumn
        '
        Me.cmdDeleteColumn.Image = CType(resources.GetObject("cmdDeleteColumn.Image"), System.Drawing.Image)
        Me.cmdDeleteColumn.Location = New System.Drawing.Point(344, 80)
        Me.cmdDeleteColumn.Name = "cmdDeleteColumn"
        Me.cmdDeleteColumn.Size = New System.Drawing.Size(32, 32)
        Me.cmdDeleteColumn.TabIndex = 6
        Me.cmdDeleteColumn.TabStop = False
        '
        'cmdSaveColumn
        '
        Me.cmdSaveColumn.Image = CType(resources.GetObject("cmdSaveColumn.Image"), System.Drawing.Image)
        Me.cmdSaveColumn.Location = New System.Drawing.Point(416, 80)
        Me.cmdSaveColumn.Name = "cmdSaveColumn"
        Me.cmdSaveColumn.Size = New System.Drawing.Size(32, 32)
        Me.cmdSaveColumn.TabIndex = 5
        Me.cmdSaveColumn.TabStop = False
        '
        'txtColumnName
        '
        Me.txtColumnName.Location = New System.Drawing.Point(312, 24)
        Me.txtColumnName.Name = "txtColumnName"
        Me.txtColumnName.Size = New System.Drawing.Size(232, 20)
        Me.txtColumnName.TabIndex = 2
        Me.txtColumnName.Text = ""
        '
        'lstAvailableColumns
        '
        Me.lstAvailableColumns.Location = New System.Drawing.Point(16, 24)
        Me.lstAvailableColumns.Name = "lstAvailableColumns"
        Me.lstAvailableColumns.Size = New System.Drawing.Size(272, 108)
        Me.lstAvailableColumns.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdBrowse)
        Me.GroupBox3.Controls.Add(Me.cmdSave)
        Me.GroupBox3.Controls.Add(Me.txtOldFileName)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtNewLocation)
        Me.GroupBox3.Controls.Add(Me.txtOldLocation)
        Me.GroupBox3.Controls.Add(Me.txtFileName)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 264)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(568, 128)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Change File Name/Location"
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Image = CType(resources.GetObject("cmdBrowse.Image"), System.Drawing.Image)
        Me.cmdBrowse.Location = New System.Drawing.Point(480, 88)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(32, 32)
        Me.cmdBrowse.TabIndex = 11
        Me.cmdBrowse.TabStop = False
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.Location = New System.Drawing.Point(520, 88)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(32, 32)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.TabStop = False
        '
        'txtOldFileName
        '
        Me.txtOldFileName.Location = New System.Drawing.Point(376, 24)
        Me.txtOldFileName.Name = "txtOldFileName"
        Me.txtOldFileName.Size = New System.Drawing.Size(124, 20)
        Me.txtOldFileName.TabIndex = 9
        Me.txtOldFileName.Text = ""
        Me.txtOldFileName.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(520, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = ".xml"
        '
        'txtNewLocation
        '
        Me.txtNewLocation.BackColor = System.Drawing.SystemColors.Control
        Me.txtNewLocation.Enabled = False
        Me.txtNewLocation.Location = New System.Drawing.Point(120, 88)
        Me.txtNewLocation.Name = "txtNewLocation"
        Me.txtNewLocation.Size = New System.Drawing.Size(344, 20)
        Me.txtNewLocation.TabIndex = 5
        Me.txtNewLocation.Text = ""
        '
        'txtOldLocation
        '
        Me.txtOldLocation.BackColor = System.Drawing.SystemColors.Control
        Me.txtOldLocation.Enabled = False
        Me.txtOldLocation.Location = New System.Drawing.Point(120, 56)
        Me.txtOldLocation.Name = "txtOldLocation"
        Me.txtOldLocation.Size = New System.Drawing.Size(424, 20)
        Me.txtOldLocation.TabIndex = 4
        Me.txtOldLocation.Text = ""
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(120, 24)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(400, 20)
        Me.txtFileName.TabIndex = 3
        Me.txtFileName.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "New Location:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Old Location:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Name:"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 432)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(600, 22)
        Me.stBar.TabIndex = 9
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(552, 400)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(32, 32)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.TabStop = False
        '
        'frmManageGLossaries
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 454)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmManageGLossaries"
        Me.Text = "Manage GLossaries"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
