Partial Public Class frmParent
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
    Friend WithEvents mnuMenu As System.Windows.Forms.MainMenu
    Friend WithEvents mnuGlossary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryAddNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryDeleteGlossary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryCustomGlossary As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportToMultiterm As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpShowHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExportToExcel As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryAllowChanges As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGlossaryManageGlossaries As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmParent))
        Me.mnuMenu = New System.Windows.Forms.MainMenu
        Me.mnuGlossary = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryAddNew = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryDeleteGlossary = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryManageGlossaries = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryAllowChanges = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryCustomGlossary = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuGlossaryExit = New System.Windows.Forms.MenuItem
        Me.mnuExport = New System.Windows.Forms.MenuItem
        Me.mnuExportToMultiterm = New System.Windows.Forms.MenuItem
        Me.mnuExportToExcel = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
        Me.mnuHelpShowHelp = New System.Windows.Forms.MenuItem
        '
        'mnuMenu
        '
        Me.mnuMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGlossary, Me.mnuExport, Me.mnuHelp})
        '
        'mnuGlossary
        '
        Me.mnuGlossary.Index = 0
        Me.mnuGlossary.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuGlossaryAddNew, Me.mnuGlossaryDeleteGlossary, Me.MenuItem1, Me.mnuGlossaryManageGlossaries, Me.MenuItem3, Me.mnuGlossaryAllowChanges, Me.mnuGlossaryCustomGlossary, Me.MenuItem2, Me.mnuGlossaryExit})
        Me.mnuGlossary.Text = "&Glossary"
        '
        'mnuGlossaryAddNew
        '
        Me.mnuGlossaryAddNew.Index = 0
        Me.mnuGlossaryAddNew.Text = "&Import Glossary"
        '
        'mnuGlossaryDeleteGlossary
        '
        Me.mnuGlossaryDeleteGlossary.Index = 1
        Me.mnuGlossaryDeleteGlossary.Text = "&Delete Glossary"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuGlossaryManageGlossaries
        '
        Me.mnuGlossaryManageGlossaries.Index = 3
        Me.mnuGlossaryManageGlossaries.Text = "Manage Glossaries"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 4
        Me.MenuItem3.Text = "-"
        '
        'mnuGlossaryAllowChanges
        '
        Me.mnuGlossaryAllowChanges.Index = 5
        Me.mnuGlossaryAllowChanges.Text = "Allow &Changes"
        '
        'mnuGlossaryCustomGlossary
        '
        Me.mnuGlossaryCustomGlossary.Index = 6
        Me.mnuGlossaryCustomGlossary.Text = "Custom &Glossary"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        '
        'mnuGlossaryExit
        '
        Me.mnuGlossaryExit.Index = 8
        Me.mnuGlossaryExit.Text = "&Exit"
        '
        'mnuExport
        '
        Me.mnuExport.Index = 1
        Me.mnuExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuExportToMultiterm, Me.mnuExportToExcel})
        Me.mnuExport.Text = "Ex&port"
        '
        'mnuExportToMultiterm
        '
        Me.mnuExportToMultiterm.Index = 0
        Me.mnuExportToMultiterm.Text = "To Trados &Multiterm"
        '
        'mnuExportToExcel
        '
        Me.mnuExportToExcel.Index = 1
        Me.mnuExportToExcel.Text = "To MS &Excel"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpAbout, Me.mnuHelpShowHelp})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 0
        Me.mnuHelpAbout.Text = "&About GL Digger"
        '
        'mnuHelpShowHelp
        '
        Me.mnuHelpShowHelp.Index = 1
        Me.mnuHelpShowHelp.Text = "&Show Help"
        '
        'frmParent
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(896, 569)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.mnuMenu
        Me.Name = "frmParent"
        Me.Text = "GL Digger"

    End Sub
End Class
