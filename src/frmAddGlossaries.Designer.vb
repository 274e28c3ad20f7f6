Partial Class frmAddGlossaries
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
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstColumnsToBeDeleted As System.Windows.Forms.ListBox
    Friend WithEvents lstFields As System.Windows.Forms.ListBox
    Friend WithEvents lblAvailableFields As System.Windows.Forms.Label
    Friend WithEvents cboDummyRegistry As System.Windows.Forms.ComboBox
    Friend WithEvents lstSelectedFields As System.Windows.Forms.ListBox
    Friend WithEvents txtSaveIn As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNewFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtOldName As System.Windows.Forms.TextBox
    Friend WithEvents txtNewName As System.Windows.Forms.TextBox
    Friend WithEvents stBar As System.Windows.Forms.StatusBar
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdRemoveAll As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRemove As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAdd As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAddAll As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseFolder As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBack As System.Windows.Forms.PictureBox
    Friend WithEvents cmdRename As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCreateXMLFile As System.Windows.Forms.PictureBox
    Friend WithEvents cmdAnalyze As System.Windows.Forms.PictureBox
    Friend WithEvents lblSheet As System.Windows.Forms.Label
    Friend WithEvents cboSheet As System.Windows.Forms.ComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAddGlossaries))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboSheet = New System.Windows.Forms.ComboBox
        Me.lblSheet = New System.Windows.Forms.Label
        Me.cmdAnalyze = New System.Windows.Forms.PictureBox
        Me.cmdBrowseFolder = New System.Windows.Forms.PictureBox
        Me.cmdBrowse = New System.Windows.Forms.PictureBox
        Me.txtSaveIn = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboDummyRegistry = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNewFileName = New System.Windows.Forms.TextBox
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdRename = New System.Windows.Forms.PictureBox
        Me.cmdAddAll = New System.Windows.Forms.PictureBox
        Me.cmdAdd = New System.Windows.Forms.PictureBox
        Me.cmdRemove = New System.Windows.Forms.PictureBox
        Me.cmdRemoveAll = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNewName = New System.Windows.Forms.TextBox
        Me.txtOldName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lstSelectedFields = New System.Windows.Forms.ListBox
        Me.lstColumnsToBeDeleted = New System.Windows.Forms.ListBox
        Me.lstFields = New System.Windows.Forms.ListBox
        Me.lblAvailableFields = New System.Windows.Forms.Label
        Me.stBar = New System.Windows.Forms.StatusBar
        Me.cmdBack = New System.Windows.Forms.PictureBox
        Me.cmdCreateXMLFile = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboSheet)
        Me.GroupBox1.Controls.Add(Me.lblSheet)
        Me.GroupBox1.Controls.Add(Me.cmdAnalyze)
        Me.GroupBox1.Controls.Add(Me.cmdBrowseFolder)
        Me.GroupBox1.Controls.Add(Me.cmdBrowse)
        Me.GroupBox1.Controls.Add(Me.txtSaveIn)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboDummyRegistry)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtNewFileName)
        Me.GroupBox1.Controls.Add(Me.txtFile)
        Me.GroupBox1.Controls.Add(Me.lblFile)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(616, 120)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select File"
        '
        'cboSheet
        '
        Me.cboSheet.Location = New System.Drawing.Point(368, 88)
        Me.cboSheet.Name = "cboSheet"
        Me.cboSheet.Size = New System.Drawing.Size(184, 21)
        Me.cboSheet.TabIndex = 69
        '
        'lblSheet
        '
        Me.lblSheet.Location = New System.Drawing.Point(320, 88)
        Me.lblSheet.Name = "lblSheet"
        Me.lblSheet.Size = New System.Drawing.Size(40, 23)
        Me.lblSheet.TabIndex = 68
        Me.lblSheet.Text = "Sheet:"
        '
        'cmdAnalyze
        '
        Me.cmdAnalyze.Image = CType(resources.GetObject("cmdAnalyze.Image"), System.Drawing.Image)
        Me.cmdAnalyze.Location = New System.Drawing.Point(568, 85)
        Me.cmdAnalyze.Name = "cmdAnalyze"
        Me.cmdAnalyze.Size = New System.Drawing.Size(32, 32)
        Me.cmdAnalyze.TabIndex = 67
        Me.cmdAnalyze.TabStop = False
        '
        'cmdBrowseFolder
        '
        Me.cmdBrowseFolder.Image = CType(resources.GetObject("cmdBrowseFolder.Image"), System.Drawing.Image)
        Me.cmdBrowseFolder.Location = New System.Drawing.Point(568, 53)
        Me.cmdBrowseFolder.Name = "cmdBrowseFolder"
        Me.cmdBrowseFolder.Size = New System.Drawing.Size(32, 32)
        Me.cmdBrowseFolder.TabIndex = 66
        Me.cmdBrowseFolder.TabStop = False
        '
        'cmdBrowse
        '
        Me.cmdBrowse.Image = CType(resources.GetObject("cmdBrowse.Image"), System.Drawing.Image)
        Me.cmdBrowse.Location = New System.Drawing.Point(568, 21)
        Me.cmdBrowse.Name = "cmdBrowse"
        Me.cmdBrowse.Size = New System.Drawing.Size(32, 32)
        Me.cmdBrowse.TabIndex = 65
        Me.cmdBrowse.TabStop = False
        '
        'txtSaveIn
        '
        Me.txtSaveIn.BackColor = System.Drawing.SystemColors.Control
        Me.txtSaveIn.Enabled = False
        Me.txtSaveIn.Location = New System.Drawing.Point(80, 56)
        Me.txtSaveIn.Name = "txtSaveIn"
        Me.txtSaveIn.Size = New System.Drawing.Size(472, 20)
        Me.txtSaveIn.TabIndex = 63
        Me.txtSaveIn.Text = "C:\"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 23)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Save in:"
        '
        'cboDummyRegistry
        '
        Me.cboDummyRegistry.Location = New System.Drawing.Point(0, 72)
        Me.cboDummyRegistry.Name = "cboDummyRegistry"
        Me.cboDummyRegistry.Size = New System.Drawing.Size(32, 21)
        Me.cboDummyRegistry.TabIndex = 60
        Me.cboDummyRegistry.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(272, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 59
        Me.Label5.Text = ".xml"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 23)
        Me.Label4.TabIndex = 58
        Me.Label4.Text = "Save as:"
        '
        'txtNewFileName
        '
        Me.txtNewFileName.Location = New System.Drawing.Point(80, 88)
        Me.txtNewFileName.Name = "txtNewFileName"
        Me.txtNewFileName.Size = New System.Drawing.Size(192, 20)
        Me.txtNewFileName.TabIndex = 57
        Me.txtNewFileName.Text = ""
        '
        'txtFile
        '
        Me.txtFile.BackColor = System.Drawing.SystemColors.Control
        Me.txtFile.Enabled = False
        Me.txtFile.Location = New System.Drawing.Point(80, 24)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(472, 20)
        Me.txtFile.TabIndex = 1
        Me.txtFile.Text = ""
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(16, 24)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(40, 23)
        Me.lblFile.TabIndex = 0
        Me.lblFile.Text = "File:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdRename)
        Me.GroupBox2.Controls.Add(Me.cmdAddAll)
        Me.GroupBox2.Controls.Add(Me.cmdAdd)
        Me.GroupBox2.Controls.Add(Me.cmdRemove)
        Me.GroupBox2.Controls.Add(Me.cmdRemoveAll)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNewName)
        Me.GroupBox2.Controls.Add(Me.txtOldName)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lstSelectedFields)
        Me.GroupBox2.Controls.Add(Me.lstColumnsToBeDeleted)
        Me.GroupBox2.Controls.Add(Me.lstFields)
        Me.GroupBox2.Controls.Add(Me.lblAvailableFields)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(616, 296)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select Columns"
        '
        'cmdRename
        '
        Me.cmdRename.Image = CType(resources.GetObject("cmdRename.Image"), System.Drawing.Image)
        Me.cmdRename.Location = New System.Drawing.Point(560, 245)
        Me.cmdRename.Name = "cmdRename"
        Me.cmdRename.Size = New System.Drawing.Size(32, 32)
        Me.cmdRename.TabIndex = 70
        Me.cmdRename.TabStop = False
        '
        'cmdAddAll
        '
        Me.cmdAddAll.Image = CType(resources.GetObject("cmdAddAll.Image"), System.Drawing.Image)
        Me.cmdAddAll.Location = New System.Drawing.Point(200, 64)
        Me.cmdAddAll.Name = "cmdAddAll"
        Me.cmdAddAll.Size = New System.Drawing.Size(32, 32)
        Me.cmdAddAll.TabIndex = 69
        Me.cmdAddAll.TabStop = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = CType(resources.GetObject("cmdAdd.Image"), System.Drawing.Image)
        Me.cmdAdd.Location = New System.Drawing.Point(200, 96)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(32, 32)
        Me.cmdAdd.TabIndex = 68
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.Visible = False
        '
        'cmdRemove
        '
        Me.cmdRemove.Image = CType(resources.GetObject("cmdRemove.Image"), System.Drawing.Image)
        Me.cmdRemove.Location = New System.Drawing.Point(200, 136)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(32, 32)
        Me.cmdRemove.TabIndex = 67
        Me.cmdRemove.TabStop = False
        '
        'cmdRemoveAll
        '
        Me.cmdRemoveAll.Image = CType(resources.GetObject("cmdRemoveAll.Image"), System.Drawing.Image)
        Me.cmdRemoveAll.Location = New System.Drawing.Point(200, 168)
        Me.cmdRemoveAll.Name = "cmdRemoveAll"
        Me.cmdRemoveAll.Size = New System.Drawing.Size(32, 32)
        Me.cmdRemoveAll.TabIndex = 66
        Me.cmdRemoveAll.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(240, 248)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 23)
        Me.Label3.TabIndex = 60
        Me.Label3.Text = "New Name:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 23)
        Me.Label2.TabIndex = 59
        Me.Label2.Text = "Old Name:"
        '
        'txtNewName
        '
        Me.txtNewName.Location = New System.Drawing.Point(344, 248)
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(200, 20)
        Me.txtNewName.TabIndex = 58
        Me.txtNewName.Text = ""
        '
        'txtOldName
        '
        Me.txtOldName.BackColor = System.Drawing.SystemColors.Control
        Me.txtOldName.Enabled = False
        Me.txtOldName.Location = New System.Drawing.Point(344, 216)
        Me.txtOldName.Name = "txtOldName"
        Me.txtOldName.Size = New System.Drawing.Size(248, 20)
        Me.txtOldName.TabIndex = 57
        Me.txtOldName.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 23)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Selected Columns:"
        '
        'lstSelectedFields
        '
        Me.lstSelectedFields.Location = New System.Drawing.Point(240, 64)
        Me.lstSelectedFields.Name = "lstSelectedFields"
        Me.lstSelectedFields.Size = New System.Drawing.Size(352, 134)
        Me.lstSelectedFields.TabIndex = 55
        '
        'lstColumnsToBeDeleted
        '
        Me.lstColumnsToBeDeleted.Location = New System.Drawing.Point(472, 24)
        Me.lstColumnsToBeDeleted.Name = "lstColumnsToBeDeleted"
        Me.lstColumnsToBeDeleted.Size = New System.Drawing.Size(120, 30)
        Me.lstColumnsToBeDeleted.TabIndex = 54
        Me.lstColumnsToBeDeleted.Visible = False
        '
        'lstFields
        '
        Me.lstFields.Location = New System.Drawing.Point(16, 64)
        Me.lstFields.Name = "lstFields"
        Me.lstFields.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFields.Size = New System.Drawing.Size(176, 212)
        Me.lstFields.TabIndex = 10
        '
        'lblAvailableFields
        '
        Me.lblAvailableFields.Location = New System.Drawing.Point(16, 32)
        Me.lblAvailableFields.Name = "lblAvailableFields"
        Me.lblAvailableFields.Size = New System.Drawing.Size(176, 23)
        Me.lblAvailableFields.TabIndex = 3
        Me.lblAvailableFields.Text = "Available Columns:"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 454)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(640, 24)
        Me.stBar.TabIndex = 8
        '
        'cmdBack
        '
        Me.cmdBack.Image = CType(resources.GetObject("cmdBack.Image"), System.Drawing.Image)
        Me.cmdBack.Location = New System.Drawing.Point(592, 440)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(32, 32)
        Me.cmdBack.TabIndex = 21
        Me.cmdBack.TabStop = False
        '
        'cmdCreateXMLFile
        '
        Me.cmdCreateXMLFile.Image = CType(resources.GetObject("cmdCreateXMLFile.Image"), System.Drawing.Image)
        Me.cmdCreateXMLFile.Location = New System.Drawing.Point(544, 440)
        Me.cmdCreateXMLFile.Name = "cmdCreateXMLFile"
        Me.cmdCreateXMLFile.Size = New System.Drawing.Size(32, 32)
        Me.cmdCreateXMLFile.TabIndex = 71
        Me.cmdCreateXMLFile.TabStop = False
        '
        'frmAddGlossaries
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 478)
        Me.Controls.Add(Me.cmdCreateXMLFile)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAddGlossaries"
        Me.Text = "Import Glossary"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
