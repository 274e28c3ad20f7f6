Imports System.IO

Public Class frmManageGLossaries

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmManageGLossaries_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If this form is openen, load the available Glossaries
        Dim strRegistryKeyName, strFileName, strPath As String
        Dim x, y As Integer
        Try
            ' Registry slots run from File001 to File099. x=7 gives "File007" and x=42 gives
            ' "File042".
            For x = 1 To 99
                If x < 10 Then strRegistryKeyName = "File00" & x
                If x > 9 Then strRegistryKeyName = "File0" & x
                strFileName = fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files")
                ' strPath takes the text after the last backslash. For "C:\g\a.xml", y is 5 and
                ' strPath is "a.xml".
                y = InStrRev(strFileName, "\")
                If x > 0 Then strPath = Microsoft.VisualBasic.Right(strFileName, Len(strFileName) - y)
                ' Dir returns the bare file name only when the file exists, so listed paths whose
                ' file is gone are not shown. An exception on any slot ends the loop, and later
                ' slots are not listed.
                If Dir(strFileName) = strPath Then cboAvailableGlossaries.Items.Add(fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files"))
            Next
        Catch exc As Exception
            ' Do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Every field is cleared first, so a failed lookup never leaves values from the previously
    ''' chosen glossary.
    ''' </summary>
    Private Sub cboAvailableGlossaries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAvailableGlossaries.SelectedIndexChanged
        ' Show wait cursor
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Clean up the form
        lstAvailableColumns.Items.Clear()
        txtColumnName.Text = ""
        txtFileName.Text = ""
        txtOldLocation.Text = ""
        txtNewLocation.Text = ""
        txtOldFileName.Text = ""

        Dim intCounter As Integer
        Dim intTableNumber As Integer
        Dim intPos As Integer
        Dim strSelection As String

        ' If a glossary is selected from the Available Glossaries list, then show the available columns
        If cboAvailableGlossaries.SelectedIndex > -1 Then

            ' 1. Get available columns
            intTableNumber = CheckIfGlossaryOpen(cboAvailableGlossaries.SelectedItem)

            Try
                ' The index returned for the selected path addresses a table in ds. An exception
                ' leaves the column list empty.
                For intCounter = 0 To ds.Tables(intTableNumber).Columns.Count - 1
                    lstAvailableColumns.Items.Add(ds.Tables(intTableNumber).Columns(intCounter).ColumnName)
                Next
            Catch exc As Exception

            End Try

            ' 2. Get file name and location
            Try
                strSelection = cboAvailableGlossaries.SelectedItem
                ' For "C:\Data\terms.xml", intPos is 8, the file name becomes "terms" once the
                ' 4-character ".xml" is dropped, and the location is "C:\Data". A path without a
                ' backslash makes Left get -1 and throw, so the fields stay partly filled.
                intPos = InStrRev(strSelection, "\")
                txtFileName.Text = Microsoft.VisualBasic.Right(strSelection, Len(strSelection) - intPos)
                txtFileName.Text = Microsoft.VisualBasic.Left(txtFileName.Text, Len(txtFileName.Text) - 4)
                txtOldLocation.Text = Microsoft.VisualBasic.Left(strSelection, intPos - 1)
                txtNewLocation.Text = Microsoft.VisualBasic.Left(strSelection, intPos - 1)
                ' The hidden box keeps the name as loaded, so later edits to txtFileName do not
                ' lose the original.
                txtOldFileName.Text = txtFileName.Text
            Catch exc As Exception

            End Try
        End If

        ' Focus to text box column name
        txtColumnName.Focus()

        ' Set default cursor
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub lstAvailableColumns_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAvailableColumns.SelectedIndexChanged
        ' Insert the selected column name in the edit box
        Try
            If lstAvailableColumns.Items.Count > 0 Then
                txtColumnName.Text = lstAvailableColumns.SelectedItem
                txtColumnName.Focus()
            End If
        Catch exc As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This scans all 99 slots to learn whether the old and new paths are already stored. If both
    ''' are, the old entry is dropped so the file is listed once. If only the old one is, its slot
    ''' is rewritten with the new path.
    ''' </summary>
    Private Sub UpdateRegistry(ByVal strOld As String, ByVal strNew As String, ByVal strOldFileNAme As String)
        Dim blnNewExists As Boolean
        Dim blnOldExists As Boolean
        Dim x As Integer
        Dim strRegistryKeyName As String

        ' CHeck if file name exists already in registry
        Try
            For x = 1 To 99
                If x < 10 Then strRegistryKeyName = "File00" & x
                If x > 9 Then strRegistryKeyName = "File0" & x
                If fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files") = strNew Then blnNewExists = True
                If fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files") = strOld Then blnOldExists = True
            Next
        Catch exc As Exception

        End Try

        ' Update registry key
        If blnNewExists = True Then
            If blnOldExists = True Then
                fDeleteRegistryKey(strOld)
            End If
        Else
            If blnOldExists = True Then
                ' Change registry key path
                Try
                    For x = 1 To 99
                        If x < 10 Then strRegistryKeyName = "File00" & x
                        If x > 9 Then strRegistryKeyName = "File0" & x
                        If fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files") = strOld Then
                            ' The new path is saved under the key name that held the old one.
                            fSaveRegistry("Files", strNew, strRegistryKeyName)
                            Exit For
                        End If
                    Next
                Catch exc As Exception

                End Try
            Else
                ' First time file is being added to list: the first empty slot takes it. "Error"
                ' means the Files key is not there yet, so every slot is empty.
                Try
                    For x = 1 To 99
                        If x < 10 Then strRegistryKeyName = "File00" & x
                        If x > 9 Then strRegistryKeyName = "File0" & x
                        If fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files") = "" Or fReadRegistry(strRegistryKeyName, strMainKey & "\" & strRegistryKey & "\Files") = "Error" Then Exit For
                    Next
                    fSaveRegistry("Files", strNew, strRegistryKeyName)
                Catch exc As Exception
                End Try
            End If
        End If
    End Sub

    Private Sub cmdSaveColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveColumn.Click
        Dim x As Integer
        Dim intTableNumber As Integer
        Dim objRow As DataRow
        Dim objNewTable As New DataTable
        Dim objNewCol As DataColumn
        Dim blnColumnExists As Boolean

        stBar.Text = ""

        ' Check to make sure column name is not empty
        If Trim(txtColumnName.Text) = "" Then
            MsgBox("Please enter a column name.")
            Exit Sub
        End If

        ' Check if column name exists already
        intTableNumber = CheckIfGlossaryOpen(cboAvailableGlossaries.SelectedItem)
        Try
            For x = 0 To ds.Tables(intTableNumber).Columns.Count - 1
                If ds.Tables(intTableNumber).Columns(x).ColumnName = Trim(txtColumnName.Text) Then blnColumnExists = True
            Next
            If blnColumnExists = True Then
                MsgBox("This column name already exists. Column names need to be unique.")
            Else
                '   Add new column
                objNewTable = ds.Tables(intTableNumber)
                objNewCol = New DataColumn
                objNewCol.DataType = System.Type.GetType("System.String")
                objNewCol.ColumnName = Trim(txtColumnName.Text)
                objNewTable.Columns.Add(objNewCol)
                ' The blank row gives the new column a value. WriteXml without a schema leaves out
                ' elements whose value is DBNull, and every existing row is DBNull in the new
                ' column, so without this row the column would not appear in the saved file.
                objRow = objNewTable.NewRow
                For x = 0 To ds.Tables(intTableNumber).Columns.Count - 1
                    objRow(x) = ""
                Next
                objNewTable.Rows.Add(objRow)
                ' Only this glossary's table is written to the selected path, as ds may hold other
                ' glossaries too. After a successful save, ds is left with no tables.
                ds.Tables(intTableNumber).WriteXml(cboAvailableGlossaries.SelectedItem) ' Save datatset changes to file
                lstAvailableColumns.Items.Add(Trim(txtColumnName.Text)) ' Add column also for the listbox
                txtColumnName.Text = ""
                txtColumnName.Focus()
                stBar.Text = "Column successfully added."
                ' Remove table from dataset tables
                RemoveDSTables(ds)
            End If
        Catch exc As Exception
            ' The column is not kept when the file could not be written.
            stBar.Text = exc.Message
            RemoveDSTables(ds)
        End Try
    End Sub

    Public Sub RemoveDSTables(ByVal dsRemove As DataSet)
        Dim x As Integer
        ' Remove tables in dataset
        Try
            ' The loop runs once per table and always removes index 0, because each removal shifts
            ' the rest down. For example, 3 tables means index 0 is removed three times. An
            ' exception ends the loop early and leaves the remaining tables in ds.
            For x = 0 To dsRemove.Tables.Count - 1
                dsRemove.Tables.Remove(dsRemove.Tables(0).TableName)
            Next
        Catch exc As Exception

        End Try
    End Sub

    Private Sub cmdDeleteColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteColumn.Click
        Dim x As Integer
        Dim intTableNumber As Integer

        stBar.Text = ""

        ' First check if any column is select for deletion
        If lstAvailableColumns.SelectedIndex = -1 Then
            MsgBox("Please select a column to delete.")
            Exit Sub
        End If

        ' Ask user if he really wants to delete the selected column
        If MsgBox("Do you really want to delete the selected column?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            intTableNumber = CheckIfGlossaryOpen(cboAvailableGlossaries.SelectedItem)

            ' Find and delete column from datatable and listbox
            For x = 0 To ds.Tables(intTableNumber).Columns.Count - 1
                If ds.Tables(intTableNumber).Columns(x).ColumnName = lstAvailableColumns.SelectedItem Then
                    ' The list index is used as the column index. This holds only while the list
                    ' was filled in column order, as the selection handler does.
                    lstAvailableColumns.Items.RemoveAt(x)
                    ds.Tables(intTableNumber).Columns.RemoveAt(x)
                    ' This moves x past the end so the loop stops. The bound was fixed at the old
                    ' column count when the loop started, so after Next, x is above it.
                    x = ds.Tables(intTableNumber).Columns.Count
                End If
            Next

            ' Write datatable changes back to XML file
            ds.Tables(intTableNumber).WriteXml(cboAvailableGlossaries.SelectedItem)
            txtColumnName.Text = ""

            ' Remove table from dataset tables
            RemoveDSTables(ds)
            stBar.Text = "Column successfully deleted."
        End If
    End Sub

    Private Sub cmdEditColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditColumn.Click
        Dim x As Integer
        Dim intTableNumber As Integer
        Dim intIndex As Integer

        stBar.Text = ""

        ' Check to make sure column name is not empty
        If Trim(txtColumnName.Text) = "" Then
            MsgBox("Please select a new column name.")
            Exit Sub
        End If

        ' Check if column name has changed
        If Trim(txtColumnName.Text) = lstAvailableColumns.SelectedItem Then Exit Sub

        ' Find column in datatable and change name
        intTableNumber = CheckIfGlossaryOpen(cboAvailableGlossaries.SelectedItem)
        For x = 0 To ds.Tables(intTableNumber).Columns.Count - 1
            If ds.Tables(intTableNumber).Columns(x).ColumnName = lstAvailableColumns.SelectedItem Then
                Try
                    ds.Tables(intTableNumber).Columns(x).ColumnName = Trim(txtColumnName.Text)
                Catch exc As DuplicateNameException
                    MsgBox("This column name already exists. Column names need to be unique.")
                    Exit Sub
                End Try
                intIndex = lstAvailableColumns.SelectedIndex
                ' Inserting the new name at the same index and then removing the old entry, now
                ' one below, keeps the column's place in the list.
                lstAvailableColumns.Items.Insert(intIndex, txtColumnName.Text)
                lstAvailableColumns.Items.RemoveAt(intIndex + 1)
            End If
        Next
        ds.Tables(intTableNumber).WriteXml(cboAvailableGlossaries.SelectedItem) ' Save datatset changes to file
        RemoveDSTables(ds)
        stBar.Text = "Column name successfully changed."
    End Sub

    Private Sub cmdDeleteColumn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteColumn.MouseHover
        stBar.Text = "Delete the currently selected column from glossary."
    End Sub

    Private Sub cmdDeleteColumn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteColumn.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdSaveColumn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveColumn.MouseHover
        stBar.Text = "Add new column to glossary."
    End Sub

    Private Sub cmdSaveColumn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveColumn.MouseLeave
        ' This clears the status bar only while it still shows the hover hint, so a click result
        ' such as "Column successfully added." stays visible.
        If stBar.Text = "Add new column to glossary." Then stBar.Text = ""
    End Sub

    Private Sub cmdEditColumn_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditColumn.MouseHover
        stBar.Text = "Edit the currently selected column name."
    End Sub

    Private Sub cmdEditColumn_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEditColumn.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdAddGlossary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddGlossary.Click
        stBar.Text = ""
        Dim objFileDialog As OpenFileDialog
        Dim objNewDataSet As New DataSet
        Dim strFileName As String
        Dim strFilePath As String
        Dim intPos As Integer

        stBar.Text = ""
        objFileDialog = New OpenFileDialog
        objFileDialog.Multiselect = False
        objFileDialog.ShowDialog()

        ' If user presses cancel button
        ' The code splits paths on "\", while the dialog gives them with "/".
        strFileName = Replace(objFileDialog.FileName, "/", "\")
        ' Cancel leaves FileName empty.
        If strFileName = "" Then Exit Sub

        Try
            ' Get filename and close file dialog
            If LCase(Microsoft.VisualBasic.Right(strFileName, 3)) = "xml" Then
                Try
                    ' Test if file is a valid XML
                    objNewDataSet.ReadXml(strFileName)
                    objNewDataSet = Nothing
                    ' Add filename to combobox and registry, each once, as the registry check does
                    If Not cboAvailableGlossaries.Items.Contains(strFileName) Then cboAvailableGlossaries.Items.Add(strFileName)
                    intPos = InStrRev(strFileName, "\")
                    strFilePath = Microsoft.VisualBasic.Left(strFileName, intPos - 1)
                    strFileName = Microsoft.VisualBasic.Right(strFileName, Len(strFileName) - intPos)
                    ' Add file to list
                    AddFileToRegistry(strFilePath, strFileName)
                Catch exc As Exception
                    MsgBox("The tool cannot open this file. Please open the file in a browser to make sure that it is a valid xml file.")
                End Try
            Else
                MsgBox("Only xml files can be added to this list.")
            End If
        Catch exc As Exception

        End Try

    End Sub

    Private Sub cmdAddGlossary_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddGlossary.MouseHover
        stBar.Text = "Add new glossary to list."
    End Sub

    Private Sub cmdAddGlossary_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddGlossary.MouseLeave
        stBar.Text = ""
    End Sub


    Private Sub cmdDeleteGlossary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteGlossary.Click
        Dim x As Integer
        stBar.Text = ""

        ' If no glossary is selected, return error message
        If cboAvailableGlossaries.SelectedIndex > -1 Then
            If MsgBox("Are you sure you want to permanently delete the selected glossary?", MsgBoxStyle.YesNo, "Warning!") = MsgBoxResult.Yes Then
                ' Remove the correct glossary from dataset table
                Try
                    For x = 0 To ds.Tables.Count - 1
                        If ds.Tables(x).TableName = RetrieveFileName(cboAvailableGlossaries.SelectedItem) Then ds.Tables.Remove(RetrieveFileName(cboAvailableGlossaries.SelectedItem))
                    Next
                Catch exc As Exception

                End Try

                ' Delete file from harddisk
                Try
                    ' A failed delete is ignored, so the registry entry and list item are still
                    ' removed.
                    Kill(cboAvailableGlossaries.SelectedItem)
                Catch exc As Exception
                End Try

                ' Delete entry from registry
                Try
                    fDeleteRegistryKey(cboAvailableGlossaries.SelectedItem)
                    ' Remove file from combobox
                    cboAvailableGlossaries.Items.RemoveAt(cboAvailableGlossaries.SelectedIndex)
                    ' Set item to 0 in list
                    If cboAvailableGlossaries.Items.Count > 0 Then cboAvailableGlossaries.SelectedIndex = 0
                    stBar.Text = "XML glossary successfully deleted."
                Catch exc As Exception
                    ' Do nothing
                End Try
            End If
        Else
            MsgBox("Please select a glossary to delete.", MsgBoxStyle.Exclamation, "Warning!")
        End If
    End Sub

    Private Sub cmdDeleteGlossary_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteGlossary.MouseHover
        stBar.Text = "Delete glossary from system."
    End Sub

    Private Sub cmdDeleteGlossary_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDeleteGlossary.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim objDialog As New FolderBrowserDialog
        stBar.Text = ""

        If cboAvailableGlossaries.SelectedIndex < 0 Then
            MsgBox("Please select a glossary in the Available Glossaries list first.")
        Else
            Try
                ' Set to old path
                Try
                    If txtOldLocation.Text <> "" Then objDialog.SelectedPath = txtOldLocation.Text
                Catch exc As Exception
                End Try

                ' Show dialog and get results
                objDialog.ShowDialog()
                ' If the dialog is cancelled, SelectedPath keeps the preset old location.
                txtNewLocation.Text = objDialog.SelectedPath
            Catch exc As Exception

            End Try
        End If
    End Sub

    Private Sub cmdBrowse_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseHover
        stBar.Text = "Browse and select the new location of the glossary."
    End Sub

    Private Sub cmdBrowse_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseLeave
        stBar.Text = ""
    End Sub

    ''' <summary>
    ''' This writes the renamed table to the old path, updates the registry, copies the file over
    ''' any existing target, deletes the old file (all three only when the name or location
    ''' changed), and swaps the list entry in place. The overwrite question comes up only when Dir
    ''' returns the bare target name, which means the target already exists.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim x As Integer
        Dim y As Integer
        Dim strOldFileName As String
        Dim strNewFileName As String
        Dim strOldFileNameVB As String
        Dim blnContinue As Boolean
        Dim objNewDataSet As New DataSet

        strOldFileName = cboAvailableGlossaries.SelectedItem
        ' Location "D:\New" and name "terms" give "D:\New\terms.xml".
        strNewFileName = Me.txtNewLocation.Text & "\" & Me.txtFileName.Text & ".xml"
        strOldFileNameVB = Me.txtOldFileName.Text & ".xml"
        stBar.Text = ""

        ' Check that file name is not empty
        If txtFileName.Text = "" Then
            MsgBox("Please enter a file name.")
            Exit Sub
        End If

        ' Check that file name and path are not empty
        If txtOldLocation.Text = "" Then
            MsgBox("Please select a glossary in the available glossaries list.")
            Exit Sub
        End If

        ' Check that file does not exist already in new location
        If Dir(strNewFileName) = txtFileName.Text & ".xml" Then
            ' Ask user if he wants to replace existing file
            If MsgBox("This file already exists at the new location. Do you want to overwrite the existing file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                blnContinue = True
            Else
                stBar.Text = "Action aborted."
            End If
        Else
            blnContinue = True
        End If

        ' If continue, close and save file to new location
        If blnContinue = True Then
            ' Change name of table in memory (dataset)
            For x = 0 To ds.Tables.Count - 1
                If ds.Tables(x).TableName = RetrieveFileName(cboAvailableGlossaries.SelectedItem) Then
                    ds.Tables(x).TableName = txtFileName.Text & ".xml"
                    ' Copy table from dataset ds to new dataset
                    objNewDataSet.Merge(ds.Tables(x))
                    objNewDataSet.WriteXml(cboAvailableGlossaries.SelectedItem)
                    objNewDataSet = Nothing
                End If
            Next

            ' With the same name and location there is nothing to move.
            If strNewFileName <> strOldFileName Then
                ' Change file name in registry.
                UpdateRegistry(strOldFileName, strNewFileName, strOldFileNameVB)

                ' Copy file to new location
                File.Copy(strOldFileName, strNewFileName, True)
                ' Kill file
                Kill(strOldFileName)
            End If

            ' Change entry in Available Glossaries list - Combobox - cboAvailableGlossaries
            y = cboAvailableGlossaries.SelectedIndex
            cboAvailableGlossaries.Items.Insert(y, strNewFileName)
            cboAvailableGlossaries.Items.RemoveAt(y + 1)
            ' Reselecting index y points the selection at the new path.
            cboAvailableGlossaries.SelectedIndex = y
            stBar.Text = "File name/location successfully changed."
        End If
    End Sub

    Private Sub cmdSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.MouseHover
        stBar.Text = "Save new path and/or filename."
    End Sub

    Private Sub cmdSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseHover
        stBar.Text = "Exit form."
    End Sub

    Private Sub cmdExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseLeave
        stBar.Text = ""
    End Sub

End Class
