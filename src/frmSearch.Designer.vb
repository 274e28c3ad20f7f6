Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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
    Friend WithEvents cmdRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents cboGlossary As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveChanges As System.Windows.Forms.PictureBox
    Friend WithEvents cmdExit As System.Windows.Forms.PictureBox
    Friend WithEvents grdResults As System.Windows.Forms.DataGrid
    Friend WithEvents Box2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents chkSearchAllFields As System.Windows.Forms.CheckBox
    Friend WithEvents cboSourceLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkWildSearch As System.Windows.Forms.CheckBox
    Friend WithEvents cboAndOr As System.Windows.Forms.ComboBox
    Friend WithEvents cboSearchString2 As System.Windows.Forms.ComboBox
    Friend WithEvents chkMoreOptions As System.Windows.Forms.CheckBox
    Friend WithEvents cboSearchString As System.Windows.Forms.ComboBox
    Friend WithEvents chkCase As System.Windows.Forms.CheckBox
    Friend WithEvents lblSearchString As System.Windows.Forms.Label
    Friend WithEvents stBar As System.Windows.Forms.StatusBar
    Friend WithEvents pFile As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pActivity As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pResults As System.Windows.Forms.StatusBarPanel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSearch))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdRefresh = New System.Windows.Forms.PictureBox
        Me.cboGlossary = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmdSaveChanges = New System.Windows.Forms.PictureBox
        Me.cmdExit = New System.Windows.Forms.PictureBox
        Me.grdResults = New System.Windows.Forms.DataGrid
        Me.Box2 = New System.Windows.Forms.GroupBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.chkSearchAllFields = New System.Windows.Forms.CheckBox
        Me.cboSourceLanguage = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkWildSearch = New System.Windows.Forms.CheckBox
        Me.cboAndOr = New System.Windows.Forms.ComboBox
        Me.cboSearchString2 = New System.Windows.Forms.ComboBox
        Me.chkMoreOptions = New System.Windows.Forms.CheckBox
        Me.cboSearchString = New System.Windows.Forms.ComboBox
        Me.chkCase = New System.Windows.Forms.CheckBox
        Me.lblSearchString = New System.Windows.Forms.Label
        Me.stBar = New System.Windows.Forms.StatusBar
        Me.pFile = New System.Windows.Forms.StatusBarPanel
        Me.pActivity = New System.Windows.Forms.StatusBarPanel
        Me.pResults = New System.Windows.Forms.StatusBarPanel
        Me.GroupBox1.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Box2.SuspendLayout()
        CType(Me.pFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pActivity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.cmdRefresh)
        Me.GroupBox1.Controls.Add(Me.cboGlossary)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(744, 56)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available Glossaries"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.Location = New System.Drawing.Point(696, 20)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(32, 32)
        Me.cmdRefresh.TabIndex = 5
        Me.cmdRefresh.TabStop = False
        '
        'cboGlossary
        '
        Me.cboGlossary.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboGlossary.Location = New System.Drawing.Point(128, 24)
        Me.cboGlossary.Name = "cboGlossary"
        Me.cboGlossary.Size = New System.Drawing.Size(552, 21)
        Me.cboGlossary.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Glossar&y:"
        '
        'cmdSaveChanges
        '
        Me.cmdSaveChanges.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveChanges.Image = CType(resources.GetObject("cmdSaveChanges.Image"), System.Drawing.Image)
        Me.cmdSaveChanges.Location = New System.Drawing.Point(680, 448)
        Me.cmdSaveChanges.Name = "cmdSaveChanges"
        Me.cmdSaveChanges.Size = New System.Drawing.Size(32, 32)
        Me.cmdSaveChanges.TabIndex = 22
        Me.cmdSaveChanges.TabStop = False
        Me.cmdSaveChanges.Visible = False
        '
        'cmdExit
        '
        Me.cmdExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.Location = New System.Drawing.Point(720, 448)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(32, 32)
        Me.cmdExit.TabIndex = 21
        Me.cmdExit.TabStop = False
        '
        'grdResults
        '
        Me.grdResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grdResults.DataMember = ""
        Me.grdResults.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.grdResults.Location = New System.Drawing.Point(8, 208)
        Me.grdResults.Name = "grdResults"
        Me.grdResults.Size = New System.Drawing.Size(744, 224)
        Me.grdResults.TabIndex = 20
        '
        'Box2
        '
        Me.Box2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Box2.Controls.Add(Me.cmdSearch)
        Me.Box2.Controls.Add(Me.chkSearchAllFields)
        Me.Box2.Controls.Add(Me.cboSourceLanguage)
        Me.Box2.Controls.Add(Me.Label2)
        Me.Box2.Controls.Add(Me.chkWildSearch)
        Me.Box2.Controls.Add(Me.cboAndOr)
        Me.Box2.Controls.Add(Me.cboSearchString2)
        Me.Box2.Controls.Add(Me.chkMoreOptions)
        Me.Box2.Controls.Add(Me.cboSearchString)
        Me.Box2.Controls.Add(Me.chkCase)
        Me.Box2.Controls.Add(Me.lblSearchString)
        Me.Box2.Location = New System.Drawing.Point(8, 88)
        Me.Box2.Name = "Box2"
        Me.Box2.Size = New System.Drawing.Size(744, 104)
        Me.Box2.TabIndex = 19
        Me.Box2.TabStop = False
        Me.Box2.Text = "Search Parameters"
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSearch.BackColor = System.Drawing.Color.Transparent
        Me.cmdSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdSearch.ForeColor = System.Drawing.Color.Transparent
        Me.cmdSearch.Image = CType(resources.GetObject("cmdSearch.Image"), System.Drawing.Image)
        Me.cmdSearch.Location = New System.Drawing.Point(694, 25)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(32, 32)
        Me.cmdSearch.TabIndex = 16
        Me.cmdSearch.Text = "&Search"
        '
        'chkSearchAllFields
        '
        Me.chkSearchAllFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSearchAllFields.Location = New System.Drawing.Point(560, 64)
        Me.chkSearchAllFields.Name = "chkSearchAllFields"
        Me.chkSearchAllFields.Size = New System.Drawing.Size(144, 24)
        Me.chkSearchAllFields.TabIndex = 10
        Me.chkSearchAllFields.Text = "Search &all Columns"
        '
        'cboSourceLanguage
        '
        Me.cboSourceLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSourceLanguage.Location = New System.Drawing.Point(560, 32)
        Me.cboSourceLanguage.Name = "cboSourceLanguage"
        Me.cboSourceLanguage.Size = New System.Drawing.Size(120, 21)
        Me.cboSourceLanguage.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(472, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Search &Column:"
        '
        'chkWildSearch
        '
        Me.chkWildSearch.Location = New System.Drawing.Point(240, 64)
        Me.chkWildSearch.Name = "chkWildSearch"
        Me.chkWildSearch.TabIndex = 7
        Me.chkWildSearch.Text = "Use &Wildcards"
        '
        'cboAndOr
        '
        Me.cboAndOr.Location = New System.Drawing.Point(128, 64)
        Me.cboAndOr.Name = "cboAndOr"
        Me.cboAndOr.Size = New System.Drawing.Size(56, 21)
        Me.cboAndOr.TabIndex = 6
        Me.cboAndOr.Visible = False
        '
        'cboSearchString2
        '
        Me.cboSearchString2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearchString2.Location = New System.Drawing.Point(200, 64)
        Me.cboSearchString2.Name = "cboSearchString2"
        Me.cboSearchString2.Size = New System.Drawing.Size(256, 21)
        Me.cboSearchString2.TabIndex = 5
        Me.cboSearchString2.Visible = False
        '
        'chkMoreOptions
        '
        Me.chkMoreOptions.Location = New System.Drawing.Point(360, 64)
        Me.chkMoreOptions.Name = "chkMoreOptions"
        Me.chkMoreOptions.Size = New System.Drawing.Size(112, 24)
        Me.chkMoreOptions.TabIndex = 4
        Me.chkMoreOptions.Text = "More &Options"
        '
        'cboSearchString
        '
        Me.cboSearchString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboSearchString.Location = New System.Drawing.Point(128, 32)
        Me.cboSearchString.Name = "cboSearchString"
        Me.cboSearchString.Size = New System.Drawing.Size(328, 21)
        Me.cboSearchString.Sorted = True
        Me.cboSearchString.TabIndex = 3
        '
        'chkCase
        '
        Me.chkCase.Location = New System.Drawing.Point(128, 64)
        Me.chkCase.Name = "chkCase"
        Me.chkCase.TabIndex = 2
        Me.chkCase.Text = "&Match Case"
        '
        'lblSearchString
        '
        Me.lblSearchString.Location = New System.Drawing.Point(24, 32)
        Me.lblSearchString.Name = "lblSearchString"
        Me.lblSearchString.Size = New System.Drawing.Size(80, 16)
        Me.lblSearchString.TabIndex = 0
        Me.lblSearchString.Text = "S&earch String:"
        '
        'stBar
        '
        Me.stBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.stBar.Dock = System.Windows.Forms.DockStyle.None
        Me.stBar.Location = New System.Drawing.Point(0, 480)
        Me.stBar.Name = "stBar"
        Me.stBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.pFile, Me.pActivity, Me.pResults})
        Me.stBar.ShowPanels = True
        Me.stBar.Size = New System.Drawing.Size(768, 22)
        Me.stBar.TabIndex = 23
        '
        'pFile
        '
        Me.pFile.Width = 400
        '
        'pActivity
        '
        Me.pActivity.Width = 200
        '
        'pResults
        '
        Me.pResults.Width = 200
        '
        'frmSearch
        '
        Me.AcceptButton = Me.cmdSearch
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(768, 502)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.cmdSaveChanges)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.grdResults)
        Me.Controls.Add(Me.Box2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSearch"
        Me.Text = "Search Glossaries"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Box2.ResumeLayout(False)
        CType(Me.pFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pActivity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
