' Acts as the MDI host of the glossary tool: on load it shows one shared search form as a child,
' and the glossary handlers read that form's selected glossary and write progress or errors to its
' status bar. The glossary tables held in ds are the other shared state: the exports find the
' selected glossary's table after calling CheckIfGlossaryOpen, deleting a glossary removes its
' table, and managing glossaries empties them all. Exports go to an Export folder beside the
' running assembly, named after the selected glossary file with its three-character extension
' replaced. Other menu items open child forms or modal dialogs, toggle the save button, show help
' or end the program.
Partial Public Class frmParent

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' One search form instance is created with this form and used by every handler that touches
    ''' the selected glossary, the status bar or the results grid.
    ''' </summary>
    Dim frmSearch As New frmSearch
    ''' <summary>
    ''' Used here only to check that the help file exists before opening it.
    ''' </summary>
    Dim cDefaults As New Defaults

#Region "Form Loading"
    Private Sub Parent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The search form becomes a child window, opened together with the parent.
        frmSearch.MdiParent = Me
        frmSearch.Show()
    End Sub

#End Region

#Region "Glossary Submenu"
    Private Sub mnuGlossaryCustomGlossary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlossaryCustomGlossary.Click
        ' A new instance opens on each click, so several custom glossary windows can be open at
        ' once.
        Dim frmMyCustomDic As New CustomDic
        frmMyCustomDic.MdiParent = Me
        frmMyCustomDic.Show()
    End Sub

    Private Sub mnuExportToMultiterm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToMultiterm.Click
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        Dim Response As Boolean
        Dim Row As Long, Column As Integer, TableNo As Integer
        Dim Output As String, FileName As String
        Dim err1 As Exception, err2 As Exception

        'closes the output file if it was left open.
        Try
            ' The Catch at the end of this handler does not close file 1, so an export that failed
            ' mid-write leaves it open until this call; when nothing is open the error is ignored.
            FileClose(1)
        Catch err1
        End Try
        Try

            If frmSearch.cboGlossary.SelectedIndex <> -1 Then
                ' Refresh repaints the status bar now, because the export loop keeps the UI thread
                ' busy until it ends.
                frmSearch.stBar.Panels(0).Text = "Exporting to Multiterm text file..."
                frmSearch.stBar.Refresh()
                ' The folder is the assembly's directory plus Export, e.g. C:\App\prog.exe gives
                ' C:\App\Export; the folder is not created here, so a missing one fails at
                ' FileOpen.
                Output = Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly().Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly().Location, "\")) + "Export"
                ' Takes the text after the last backslash, then swaps the last three characters
                ' for txt: C:\Gl\terms.abc (length 15, last backslash at 6) gives terms.abc, then
                ' terms.txt.
                FileName = Microsoft.VisualBasic.Right(frmSearch.cboGlossary.Text, Len(frmSearch.cboGlossary.Text) - InStrRev(frmSearch.cboGlossary.Text, "\", , CompareMethod.Text))
                FileName = Microsoft.VisualBasic.Left(FileName, Len(FileName) - 3) & "txt"
                ' Dir returns the name when the file exists; Response becomes True only when the
                ' user refuses to overwrite, which skips the export.
                If Dir(Output & "\" & FileName) = FileName Then
                    If MsgBox("The output file already exists in " & Output & ". Do you want to override it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Response = True
                    End If
                End If
                If Response = False Then
                    FileOpen(1, Output & "\" & FileName, OpenMode.Output)

                    'Does not write the column header names
                    TableNo = CheckIfGlossaryOpen(frmSearch.cboGlossary.SelectedItem)
                    ' Each row starts with a ** line followed by one <ColumnName>value line per
                    ' column, e.g. <Term>apple; a final ** closes the last record, so an empty
                    ' table yields a single ** line.
                    For Row = 0 To ds.Tables(TableNo).Rows.Count - 1
                        Print(1, "**" & vbCrLf)
                        For Column = 0 To ds.Tables(TableNo).Columns.Count - 1

                            Print(1, "<" & ds.Tables(TableNo).Columns(Column).ColumnName & ">" & ds.Tables(TableNo).Rows(Row)(Column) & vbCrLf)
                        Next Column
                    Next Row

                    Print(1, "**" & vbCrLf)
                    FileClose(1)

                    System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    frmSearch.stBar.Panels(0).Text = "Multiterm file created: " & Output & "\" & FileName
                    frmSearch.stBar.Refresh()
                End If
            Else
                MsgBox("Please select a glossary to export.", MsgBoxStyle.Exclamation, "Warning!")
            End If
        Catch err2
            ' A missing Export folder or a failed write is shown in place of the progress text.
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            frmSearch.stBar.Panels(0).Text = err2.Message
        End Try
    End Sub

    Private Sub mnuGlossaryExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlossaryExit.Click
        ' End stops the program at once, without running the forms' closing events.
        ds = Nothing
        End
    End Sub

    Private Sub mnuGlossaryDeleteGlossary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlossaryDeleteGlossary.Click
        Dim a As Integer
        Dim err1 As Exception, err2 As Exception
        If frmSearch.cboGlossary.SelectedIndex <> -1 Then
            If MsgBox("Are you sure you want to permanently delete the selected glossary?", MsgBoxStyle.YesNo, "Warning!") = MsgBoxResult.Yes Then
                Try
                    ' Kill has its own Try so a missing or locked file still lets the registry
                    ' entry and the table be removed.
                    Kill(frmSearch.cboGlossary.SelectedItem)
                Catch err1
                End Try
                Try
                    ' If this call throws, the outer Catch skips both the table removal and the
                    ' reset of the combo boxes and grid below.
                    fDeleteRegistryKey(frmSearch.cboGlossary.SelectedItem)
                    Try

                        'Delete the table too
                        For a = 0 To ds.Tables.Count - 1
                            ' The table is matched by the name RetrieveFileName derives from the
                            ' selected path; any exception in this loop is caught by the inner
                            ' Catch, so the form reset below still runs.
                            If ds.Tables(a).TableName = RetrieveFileName(frmSearch.cboGlossary.SelectedItem) Then
                                ds.Tables.RemoveAt(a)
                            End If
                        Next a
                    Catch err2
                        'assuming data is not cached
                    End Try

                    ' The deleted glossary leaves the list, and the text, source languages and
                    ' grid are emptied so nothing from it stays on screen.
                    frmSearch.cboGlossary.Items.RemoveAt(frmSearch.cboGlossary.SelectedIndex)
                    frmSearch.cboGlossary.Text = ""
                    frmSearch.cboSourceLanguage.Items.Clear()
                    frmSearch.cboSourceLanguage.Text = ""
                    frmSearch.grdResults.DataSource = Nothing
                Catch err2
                End Try
            End If
        Else
            MsgBox("Please select a glossary to delete.", MsgBoxStyle.Exclamation, "Warning!")
        End If
    End Sub

    Private Sub mnuGlossaryAllowChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlossaryAllowChanges.Click
        ' The menu check mark and the visibility of the search form's save button are kept in
        ' step.
        If mnuGlossaryAllowChanges.Checked Then
            mnuGlossaryAllowChanges.Checked = False
            frmSearch.cmdSaveChanges.Visible = False
        Else
            mnuGlossaryAllowChanges.Checked = True
            frmSearch.cmdSaveChanges.Visible = True
        End If

    End Sub
    Private Sub mnuExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToExcel.Click
        Dim Response As Boolean
        Dim X As Integer, Output As String, ExcelOutput As String, FileName As String, ExcelFileName As String, res As String
        If frmSearch.cboGlossary.SelectedIndex > -1 Then
            Output = Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly().Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly().Location, "\")) + "Export"
            FileName = Microsoft.VisualBasic.Right(frmSearch.cboGlossary.Text, Len(frmSearch.cboGlossary.Text) - InStrRev(frmSearch.cboGlossary.Text, "\", , CompareMethod.Text))
            ' ExcelFileName keeps the original extension for matching the table name; FileName
            ' gets xls for the existence check, and ExcelOutput is the full target path.
            ExcelFileName = FileName
            FileName = Microsoft.VisualBasic.Left(FileName, Len(FileName) - 3) & "xls"
            ExcelOutput = Output & "\" & Microsoft.VisualBasic.Left(ExcelFileName, Len(ExcelFileName) - 3) & "xls"
            If Dir(Output & "\" & FileName) = FileName Then
                If MsgBox("The output file already exists in " & Output & ". Do you want to override it?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Response = True
                End If
            End If
            Try
                If Response = False Then
                    frmSearch.stBar.Panels(0).Text = "Exporting to MS Excel file..."
                    frmSearch.stBar.Refresh()
                    ' The glossary is loaded if it is not yet, as for the Multiterm export; a table
                    ' that is still not found leaves "File not created." as the result.
                    CheckIfGlossaryOpen(frmSearch.cboGlossary.SelectedItem)
                    res = "File not created."
                    For X = 0 To ds.Tables.Count - 1
                        If ds.Tables(X).TableName = RetrieveFileName(ExcelFileName) Then
                            ' Per the check below, CreateExcel returns an empty string on success
                            ' and otherwise the text to show; if several tables match, the last
                            ' result wins.
                            res = CreateExcel(ds.Tables(X), ExcelOutput)
                        End If
                    Next X
                    ' A non-empty result is shown as the status text.
                    If res = "" Then
                        frmSearch.stBar.Panels(0).Text = "Excel file created: " & ExcelOutput
                    Else
                        frmSearch.stBar.Panels(0).Text = res
                    End If
                Else
                    frmSearch.stBar.Panels(0).Text = "File not created."
                End If
            Catch errExcel As Exception
                frmSearch.stBar.Text = errExcel.Message
            End Try
        Else
            MsgBox("Please select a glossary to export.")
        End If
    End Sub

#End Region

#Region "Help Submenu & Disposal"
    Private Sub mnuHelpShowHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpShowHelp.Click
        Dim path As String
        Try
            If cDefaults.FileExists("GL Digger Help.html") Then
                ' The path is the assembly's directory plus the help file name, built the same way
                ' as the export folder.
                path = Microsoft.VisualBasic.Left(System.Reflection.Assembly.GetExecutingAssembly().Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly().Location, "\")) + "GL Digger Help.html"
                Try
                    ' Opens the file with its associated program; the outer Catch also swallows a
                    ' failure of the fallback, so nothing is reported.
                    Process.Start(path)
                Catch errShell As Exception
                    ' Mono cannot open a file through the shell: xdg-open hands it to the desktop's browser.
                    Process.Start("xdg-open", """" + path + """")
                End Try
            Else
                MsgBox("Help file could not be found in install directory. Please check for GL Digger Help.html and copy it to the directory where GL Digger is installed.")
            End If
        Catch err As Exception

        End Try
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmMyAbout As New frmAbout()
        ' ShowDialog keeps the about box modal, unlike the glossary forms, which open as MDI
        ' children.
        frmMyAbout.ShowDialog()
    End Sub

#End Region

#Region "Form Disposals"
    Private Sub mnuGlossaryAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGlossaryAddNew.Click
        ' Each click opens a new add-glossaries child window.
        Dim frmMyAddGlossaries As New frmAddGlossaries
        frmMyAddGlossaries.MdiParent = Me
        frmMyAddGlossaries.Show()
    End Sub

    Private Sub mnuGlossaryManageGlossaries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGlossaryManageGlossaries.Click
        ' bolChange flags grid edits that may be unsaved; answering No leaves everything
        ' untouched.
        If bolChange Then
            If MsgBox("The contents in the grid might have changed. If you want to retain those changes, activate the Save Changes feature and click the Save button before opening the Manage Glossaries form. Click Yes to continue without saving and thereby loosing all your changes or No to cancel the operation.", MsgBoxStyle.YesNo, "Confirm Action") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim a As Integer
        'Clear the arraylist cache
        Try
            ' The count is fixed when the loop starts and table 0 is removed on each pass, so
            ' every table goes; an exception stops the clearing silently.
            For a = 0 To ds.Tables.Count - 1
                ds.Tables.Remove(ds.Tables(0).TableName)
            Next a
        Catch err As Exception

        End Try
        ' Selecting index 0 and blanking the text resets the combo box; this runs only when items
        ' exist, since index 0 cannot be selected in an empty list.
        If frmSearch.cboGlossary.Items.Count > 0 Then
            frmSearch.cboGlossary.SelectedIndex = 0
            frmSearch.cboGlossary.Text = ""
        End If
        frmSearch.cboSourceLanguage.Items.Clear()
        frmSearch.cboSourceLanguage.Text = ""
        frmSearch.cboSearchString.Text = ""
        frmSearch.cboSearchString2.Text = ""
        frmSearch.grdResults.DataSource = Nothing
        ' The manage form is modal, so it runs against the emptied tables and the cleared search
        ' form.
        Dim frmMyManageGlossaries As New frmManageGLossaries()
        frmMyManageGlossaries.ShowDialog()
    End Sub
#End Region


    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub mnuExportToExcel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExportToExcel.Disposed

    End Sub
End Class
