' A Windows form that turns an Excel worksheet or a tagged text glossary into an XML file. The
' user browses to a source file (for .xls its sheet names fill cboSheet) and analyzes it to list
' its fields in lstFields. Fields are then copied into lstSelectedFields as "old / new" pairs that
' can be renamed, and the user picks a folder and creates the XML. Each step picks the source type
' from the last three characters of txtFile. Each builder re-parses the " / " pairs in
' lstSelectedFields, so that text format is the contract between the list handlers and the
' builders. Text files are read through VB file number 1, and lstColumnsToBeDeleted is scratch
' storage shared by column pruning and renaming.
Imports System.IO
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Data.OleDb

Public Class frmAddGlossaries

    Dim cDefaults As New Defaults

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Fills lstFields with each distinct tag name found at the start of a line, so a line such as
    ''' "&lt;Term&gt;apple" contributes "Term" once however often it repeats. strItems records the
    ''' names already seen from slot 1 upward, leaving slot 0 empty. A 101st distinct tag raises an
    ''' index error; the Catch closes the file, and lstFields keeps the first 100 tags.
    ''' </summary>
    Private Sub ReadMultitermFile(ByVal strFile As String)
        Dim strTag As String
        Dim intCounter As Integer
        Dim strItems(100) As String
        Dim intCount As Integer
        Dim blnFound As Boolean

        stBar.Text = ""

        Try
            FileOpen(1, strFile, OpenMode.Input)

            ' Read lines of text until end of file
            Do While Not EOF(1)
                blnFound = False
                ' Get item and assign to strItem
                strTag = Trim(LineInput(1))
                ' Only lines whose first character is "<" are treated as tagged; all other lines,
                ' including "**" separators, are skipped.
                If Strings.Left(strTag, 1) = "<" Then
                    strTag = Strings.Right(strTag, Len(strTag) - 1)
                    If InStr(strTag, ">", CompareMethod.Text) > 0 Then
                        ' Trace: "<Term>apple" loses its "<" to become "Term>apple", ">" is found
                        ' at position 5, and Left(…, 4) leaves "Term".
                        strTag = Strings.Left(strTag, InStr(strTag, ">", CompareMethod.Text) - 1)
                        ' The scan runs to intCount inclusive, so on the first tag it only checks
                        ' the empty slot 0 and the name is always new.
                        For intCounter = 0 To intCount
                            If strItems(intCounter) = strTag Then
                                blnFound = True
                            End If
                        Next
                        If Not blnFound Then
                            intCount = intCount + 1
                            strItems(intCount) = strTag
                            lstFields.Items.Add(strTag)
                        End If
                    End If
                End If
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole sheet chosen in cboSheet only to learn its column names, which are appended
    ''' to lstFields in sheet order. cmdAnalyze clears lstFields before calling, so the duplicate
    ''' check compares a column only with the columns before it in the same sheet.
    ''' </summary>
    Private Sub ReadExcelFile(ByVal strFile As String)
        Dim intCounter As Integer
        Dim intCounter2 As Integer
        Dim blnFound As Boolean
        Dim dbConnection As OleDbConnection
        Dim excelAdapter As OleDbDataAdapter

        stBar.Text = ""

        Try
            Dim dsDataSet As New DataSet

            ' The OLE DB Excel provider opens the workbook at strFile; "Excel 8.0" in Extended
            ' Properties selects the .xls format the rest of the form expects.
            dbConnection = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; " & "data source=" & strFile & "; Extended Properties=""Excel 8.0;""")
            dbConnection.Open()
            ' The sheet name from cboSheet is used as the table name inside brackets, so it must
            ' match a name listed by cmdBrowse_Click.
            excelAdapter = New OleDbDataAdapter("SELECT * FROM [" & cboSheet.SelectedItem & "]", dbConnection)
            excelAdapter.TableMappings.Add("Table", "Excel")
            excelAdapter.Fill(dsDataSet)
            dbConnection.Close()
            ' blnFound is never reset inside the loop, so one repeated title anywhere is enough to
            ' show the warning once after all columns have been listed.
            For intCounter = 0 To dsDataSet.Tables(0).Columns.Count - 1
                For intCounter2 = 0 To lstFields.Items.Count - 1
                    If dsDataSet.Tables(0).Columns.Item(intCounter).ColumnName = lstFields.Items.Item(intCounter2) Then
                        blnFound = True
                    End If
                Next
                ' A column is added whether or not its title was a repeat, so lstFields can hold
                ' the same name twice.
                lstFields.Items.Add(dsDataSet.Tables(0).Columns.Item(intCounter).ColumnName)
            Next
            If blnFound Then
                MsgBox("At least 2 column titles are identical. Only unique titles can be converted to XML. Either change the name in the Excel file and run this process again, or do not add them to the XML file.")
            End If
            dsDataSet = Nothing
        Catch ex As Exception
            dbConnection.Close()
            MsgBox("The file could not be read. Please make sure that the selected worksheet matches the name in the Excel file.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Warning")
        End Try
    End Sub

    ''' <summary>
    ''' Each entry in lstSelectedFields has the form "old / new", and the duplicate test only looks
    ''' at the old part. A new field starts with both halves equal, such as "Term / Term".
    ''' </summary>
    Private Sub CopyFields(ByVal strField As String)
        'This function will copy a field from lstFields to lstSelectedFields
        Dim intCounter As Integer
        Dim intResult As Integer
        Dim blnFound As Boolean

        Try
            For intCounter = 0 To lstSelectedFields.Items.Count - 1
                ' For "Term / Begriff", InStr for " /" returns 5, so Left(…, 4) yields "Term" to
                ' compare with strField. When the list is empty, the loop does not run and the
                ' field is added.
                intResult = InStr(lstSelectedFields.Items.Item(intCounter), " /", CompareMethod.Text)
                If Strings.Left(lstSelectedFields.Items.Item(intCounter), intResult - 1) = strField Then
                    stBar.Text = "Field already added!"
                    blnFound = True
                End If
            Next
            If Not blnFound Then
                lstSelectedFields.Items.Add(strField & " / " & strField)
            End If
        Catch ex As Exception
            ' An entry without " /" makes Left get a length of -1; the error text then goes to the
            ' status bar and strField is not added.
            stBar.Text = ex.Message
        End Try

    End Sub

    ''' <summary>
    ''' Splits the clicked "old / new" entry into the two text boxes so cmdRename_Click can write
    ''' the edited new name back.
    ''' </summary>
    Private Sub lstSelectedFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSelectedFields.SelectedIndexChanged
        Dim lngStart As Integer

        stBar.Text = ""

        lngStart = InStr(lstSelectedFields.SelectedItem, " / ", CompareMethod.Text)
        Try
            txtOldName.Text = Strings.Left(lstSelectedFields.SelectedItem, lngStart - 1)
            ' Trace for "Term / Begriff": Len is 14 and lngStart is 5, so Right takes 14 - 5 - 2 =
            ' 7 characters, which gives "Begriff". When the selection is cleared, lngStart is 0,
            ' Left raises an error, and the empty Catch leaves the boxes as they were.
            txtNewName.Text = Trim(Strings.Right(lstSelectedFields.SelectedItem, Len(lstSelectedFields.SelectedItem) - lngStart - 2))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the dataset for the chosen source type and writes it to txtSaveIn\txtNewFileName.xml.
    ''' It returns the folder so the caller can register the file, or Nothing when building or
    ''' writing failed, with the reason in the status bar.
    ''' </summary>
    Private Function CreateXMLFile() As String
        'This function will create an xml file based on all the fields in lstSelectedFields from the data in strFile        
        Dim dsData As DataSet   'Dataset to hold the data
        Dim intCounter As Integer
        Dim intResult As Integer
        Dim strFileName As String
        Dim strOldName(lstFields.Items.Count) As String
        Dim strNewName(lstFields.Items.Count) As String
        Dim strDirectory As String

        dsData = New DataSet
        strDirectory = txtSaveIn.Text

        txtOldName.Text = ""
        txtNewName.Text = ""

        Try
            For intCounter = 0 To lstSelectedFields.Items.Count - 1
                intResult = InStr(lstSelectedFields.Items.Item(intCounter), " / ", CompareMethod.Text)
                strOldName(intCounter) = Strings.Left(lstSelectedFields.Items.Item(intCounter), intResult - 1)
                strNewName(intCounter) = Trim(Strings.Right(lstSelectedFields.Items.Item(intCounter), Len(lstSelectedFields.Items.Item(intCounter)) - intResult - 2))
            Next
        Catch ex As Exception

        End Try

        Try
            ' The output name comes from txtNewFileName, which cmdBrowse_Click prefills from the
            ' source file name and the user may edit.
            strFileName = txtNewFileName.Text & ".xml"
            ' Any extension other than "xls" or "txt" leaves dsData as the empty DataSet created
            ' above, and that empty set is what gets written.
            If Strings.Right(txtFile.Text, 3) = "xls" Then
                ' If CreateDatasetExcel returns Nothing, WriteXml below raises an error. That
                ' error lands in its Catch, which also makes this function return Nothing.
                dsData = CreateDatasetExcel(txtFile.Text, strFileName, dsData)
            ElseIf Strings.Right(txtFile.Text, 3) = "txt" Then
                dsData = CreateDatasetMultiterm(txtFile.Text, strFileName, dsData)
            End If
        Catch ex As Exception
            stBar.Text = ex.Message
            Exit Function
        End Try
        Try
            ' The folder and file name are joined with "\", so txtSaveIn is expected to hold a
            ' folder path without a trailing separator.
            dsData.WriteXml(strDirectory & "\" & strFileName)
        Catch ex As Exception
            stBar.Text = ex.Message
            Exit Function
        End Try
        ' The folder is returned only after the write has succeeded; every earlier Exit Function
        ' leaves the result as Nothing.
        CreateXMLFile = strDirectory

        dsData = Nothing
    End Function

    ''' <summary>
    ''' The strFile and dsExcel arguments are not used for reading: the data comes from
    ''' CreateDataset(txtFile.Text) for the sheet in cboSheet. Selected columns are renamed to their
    ''' new names and every other column is dropped.
    ''' </summary>
    Private Function CreateDatasetExcel(ByVal strFile As String, ByVal strNewFileName As String, ByVal dsExcel As DataSet) As DataSet
        Dim intCounter As Integer
        Dim intCounter2 As Integer
        Dim intResult As Integer
        Dim blnIsFound As Boolean
        Dim strOldName(lstSelectedFields.Items.Count) As String
        Dim strNewName(lstSelectedFields.Items.Count) As String
        
        Try
            ' Pair i of lstSelectedFields is split into strOldName(i) and strNewName(i) so the
            ' rename loop below can match sheet columns by their old name.
            For intCounter = 0 To lstSelectedFields.Items.Count - 1
                intResult = InStr(lstSelectedFields.Items.Item(intCounter), " / ", CompareMethod.Text)
                strOldName(intCounter) = Strings.Left(lstSelectedFields.Items.Item(intCounter), intResult - 1)
                strNewName(intCounter) = Trim(Strings.Right(lstSelectedFields.Items.Item(intCounter), Len(lstSelectedFields.Items.Item(intCounter)) - intResult - 2))
            Next
        Catch ex As Exception

        End Try

        dsExcel = CreateDataset(txtFile.Text)
        ' Naming the table after the output file makes WriteXml use that name as the element for
        ' each row.
        dsExcel.Tables(0).TableName = strNewFileName
        ' Loop through all columns of the fields that were selected and change those names 
        For intCounter = 0 To dsExcel.Tables(0).Columns.Count - 1
            For intCounter2 = 0 To lstSelectedFields.Items.Count - 1
                If dsExcel.Tables(0).Columns(intCounter).ColumnName = strOldName(intCounter2) Then
                    dsExcel.Tables(0).Columns(intCounter).ColumnName = strNewName(intCounter2)
                    blnIsFound = True
                End If
            Next
            If Not blnIsFound Then
                ' The name queued here is the column's unchanged sheet name, because only
                ' unmatched columns reach this line.
                lstColumnsToBeDeleted.Items.Add(dsExcel.Tables(0).Columns(intCounter).ColumnName)
            End If
            ' The flag is reset for each column so one match does not protect the columns after
            ' it.
            blnIsFound = False
        Next

        Try
            For intCounter = 0 To lstColumnsToBeDeleted.Items.Count - 1
                dsExcel.Tables(0).Columns.Remove(lstColumnsToBeDeleted.Items.Item(intCounter))
            Next
            ' The scratch list is cleared before returning so the next build or rename starts
            ' empty. If a removal fails, the Catch swallows the error and the function returns
            ' Nothing.
            lstColumnsToBeDeleted.Items.Clear()
            Return dsExcel

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Builds one table with a column per selected field, named by its new name and in list order.
    ''' Each "**" line ends a concept: the row collected so far is added and a fresh row begins.
    ''' Each "&lt;tag&gt;value" line fills the column whose old name equals the tag.
    ''' </summary>
    Private Function CreateDatasetMultiterm(ByVal strFile As String, ByVal strNewFileName As String, ByVal dsMulti As DataSet) As DataSet
        Dim intCounter As Integer
        Dim intResult As Integer
        Dim strOldName(lstFields.Items.Count) As String
        Dim strNewName(lstFields.Items.Count) As String
        Dim strItem As String
        Dim strLine As String
        Dim dcName As DataColumn
        Dim drRow As DataRow
        Dim dtName As DataTable
        Dim firstItem As Boolean

        dtName = New DataTable
        ' A row is created before reading so values found before the first "**" have somewhere to
        ' go.
        drRow = dtName.NewRow
        ' firstItem stays True until a tagged line is seen, so a "**" that opens the file does not
        ' add an empty row.
        firstItem = True
        dtName.TableName = strNewFileName

        Try
            For intCounter = 0 To lstSelectedFields.Items.Count - 1
                intResult = InStr(lstSelectedFields.Items.Item(intCounter), " / ", CompareMethod.Text)
                strOldName(intCounter) = Strings.Left(lstSelectedFields.Items.Item(intCounter), intResult - 1)
                strNewName(intCounter) = Trim(Strings.Right(lstSelectedFields.Items.Item(intCounter), Len(lstSelectedFields.Items.Item(intCounter)) - intResult - 2))
                dcName = New DataColumn
                dcName.ColumnName = strNewName(intCounter)
                dtName.Columns.Add(dcName)
            Next
        Catch ex As Exception

        End Try

        Try
            FileOpen(1, strFile, OpenMode.Input)

            ' Read lines of text until end of file
            Do While Not EOF(1)
                strItem = Trim(LineInput(1))
                strLine = strItem
                ' The separator test uses the trimmed line, so "**" with surrounding spaces still
                ' ends a concept.
                If strLine = "**" And Not firstItem Then
                    ' found new concept
                    dtName.Rows.Add(drRow)
                    drRow = dtName.NewRow
                Else
                    If Strings.Left(strItem, 1) = "<" Then
                        firstItem = False
                        strItem = Strings.Right(strItem, Len(strItem) - 1)
                        If InStr(strItem, ">", CompareMethod.Text) > 0 Then
                            strItem = Strings.Left(strItem, InStr(strItem, ">", CompareMethod.Text) - 1)
                            For intCounter = 0 To lstSelectedFields.Items.Count - 1
                                ' Column i was created from pair i, so the name test holds
                                ' whenever that pair was parsed. The real match is the tag against
                                ' the old name.
                                If dtName.Columns(intCounter).ColumnName = strNewName(intCounter) And strItem = strOldName(intCounter) Then
                                    ' Trace for "<Term>apple": Len is 11 and the tag "Term" has
                                    ' length 4, so Right takes 11 - 4 - 2 = 5 characters, which
                                    ' gives "apple".
                                    drRow.Item(strNewName(intCounter)) = Strings.Right(strLine, Len(strLine) - Len(strItem) - 2)
                                    ' Moving the counter to the last index makes the Next end the
                                    ' loop, so a tag fills only the first column whose old name
                                    ' matches.
                                    intCounter = dtName.Columns.Count - 1
                                End If
                            Next
                        End If
                    End If
                End If
            Loop
            FileClose(1)
            ' The finished table joins the DataSet that CreateXMLFile passed in, and that same
            ' DataSet is returned to be written.
            dsMulti.Tables.Add(dtName)
            Return dsMulti
        Catch ex As Exception
            ' The file is closed for the next import, and CreateXMLFile shows the error.
            FileClose(1)
            ' Rethrowing passes the error to CreateXMLFile, which shows its message and returns
            ' Nothing.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing for any file that is not .xls. A sheet that cannot be read raises its error.
    ''' </summary>
    Function CreateDataset(ByVal strFile As String) As DataSet
        'Create dataset from xls file. If more file types are to be added to the
        'conversion process then this  would be the place to add the necessary code.
        Dim dsData As New DataSet
        ' The adapter and connection are used only on the .xls path; for other extensions both
        ' stay Nothing and the function result is never set.
        Dim excelAdapter As OleDbDataAdapter
        Dim dbConnection As OleDbConnection

        Try
            'route the correct path based on the file type
            If Strings.Right(strFile, 3) = "xls" Then
                ' create an connection to the active excel file
                dbConnection = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; " & "data source=" & strFile & "; Extended Properties=""Excel 8.0;""")

                ' open the db connection
                dbConnection.Open()

                ' set up an adapter to pull the data out of 
                excelAdapter = New OleDbDataAdapter("SELECT * FROM [" & cboSheet.SelectedItem & "]", dbConnection)

                ' map the excel table to a dataset table 
                excelAdapter.TableMappings.Add("Table", "Excel")

                ' fill the dataset as you would if it were a typical query 
                excelAdapter.Fill(dsData)
                ' The result is assigned before the connection closes, so the returned DataSet
                ' already holds every row of the sheet.
                CreateDataset = dsData

                ' close the db connection
                dbConnection.Close()
            End If
        Catch ex As Exception
            dbConnection.Close()
            ' After closing the connection, the error goes on to the caller. CreateDatasetExcel
            ' has no handler around its call, so the error rises into CreateXMLFile's Catch.
            Throw
        End Try
    End Function

    ''' <summary>
    ''' A click in lstFields copies the field at once. SelectedIndex is -1 when the list is cleared
    ''' or nothing is selected, so the check keeps CopyFields from being called then.
    ''' </summary>
    Private Sub lstFields_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFields.SelectedIndexChanged
        stBar.Text = ""
        If lstFields.SelectedIndex <> -1 Then
            CopyFields(lstFields.Items(lstFields.SelectedIndex))
        End If
    End Sub

    Private Sub AddGlossaries_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Clearing the selected list also empties the rename boxes, so cmdRename cannot write back a
    ''' pair that no longer exists.
    ''' </summary>
    Private Sub cmdRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.Click
        stBar.Text = ""
        lstSelectedFields.Items.Clear()
        txtOldName.Text = ""
        txtNewName.Text = ""
    End Sub

    ''' <summary>
    ''' Only the selected entry is removed; the boxes are cleared in both branches so they never
    ''' show a removed pair.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        stBar.Text = ""
        If lstSelectedFields.SelectedIndex = -1 Then
            stBar.Text = "Please select a column before using this button."
        Else
            lstSelectedFields.Items.Remove(lstSelectedFields.SelectedItem)
        End If
        txtOldName.Text = ""
        txtNewName.Text = ""
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        stBar.Text = ""
        CopyFields(lstFields.SelectedItem)
    End Sub

    ''' <summary>
    ''' Fields that are already selected are skipped by CopyFields, which leaves "Field already
    ''' added!" in the status bar.
    ''' </summary>
    Private Sub cmdAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAll.Click
        Dim intCounter As Integer
        stBar.Text = ""

        For intCounter = 0 To lstFields.Items.Count - 1
            CopyFields(lstFields.Items.Item(intCounter))
        Next intCounter
    End Sub

    ''' <summary>
    ''' Resets every list and the sheet picker, then loads a new source file. For .xls files it
    ''' fills cboSheet with the sheet names from the workbook's schema.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        Dim objFile As New OpenFileDialog
        Dim dtName As DataTable
        Dim drName As DataRow
        Dim dbConnection As OleDbConnection

        stBar.Text = ""

        lstFields.Items.Clear()
        lstSelectedFields.Items.Clear()
        cboSheet.Items.Clear()
        cboSheet.Visible = False
        lblSheet.Visible = False

        objFile.Multiselect = False
        objFile.Filter = "MS Excel (*.xls)|*.xls|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        ' The dialog result is not checked; on Cancel FileName is empty, so txtFile becomes empty
        ' and the name and sheet steps below do nothing.
        objFile.ShowDialog()
        ' The code splits paths on "\", while the dialog gives them with "/".
        txtFile.Text = Replace(objFile.FileName, "/", "\")

        Try
            If Trim(txtFile.Text) <> "" Then
                ' Trace for "C:\data\gloss.xls": Len is 17 and InStrRev finds the last "\" at 8,
                ' so Right keeps 9 characters, "gloss.xls". The next line drops 4 characters to
                ' leave "gloss".
                txtNewFileName.Text = Strings.Right(txtFile.Text, Len(txtFile.Text) - InStrRev(txtFile.Text, "\", -1, CompareMethod.Text))
                ' Dropping exactly four characters assumes a dot plus a three-letter extension,
                ' which holds for the .xls and .txt types the form supports.
                txtNewFileName.Text = Strings.Left(txtNewFileName.Text, Len(txtNewFileName.Text) - 4)
            End If
        Catch ex As Exception

        End Try

        Try
            If Strings.Right(txtFile.Text, 3) = "xls" Then
                cboSheet.Visible = True
                lblSheet.Visible = True
                dbConnection = New OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0; " & "data source=" & txtFile.Text & "; Extended Properties=""Excel 8.0;""")
                dbConnection.Open()
                ' The four restrictions are catalog, schema, table name and table type. Only the
                ' type is fixed to "TABLE", so every worksheet or named range the provider reports
                ' as a table is listed.
                dtName = dbConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, New Object() {Nothing, Nothing, Nothing, "TABLE"})
                For Each drName In dtName.Rows
                    cboSheet.Items.Add(drName.Item("TABLE_NAME").ToString)
                Next
                dbConnection.Close()

                dtName = Nothing
                If cboSheet.Items.Count > 0 Then
                    ' Selecting the first sheet ensures cboSheet.SelectedItem has a value when
                    ' ReadExcelFile and CreateDataset later use it as the table name.
                    cboSheet.SelectedIndex = 0
                Else
                    MsgBox("There seems to be a problem with the Excel file. The sheet name could not be determined.")
                End If
            End If
        Catch ex As Exception

        End Try
        dbConnection = Nothing
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds lstSelectedFields with the selected entry replaced by "txtOldName / txtNewName".
    ''' The other entries keep their order, and lstColumnsToBeDeleted holds the copy during the
    ''' rebuild.
    ''' </summary>
    Private Sub cmdRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.Click
        Dim intCounter As Integer
        Dim intCount As Integer

        intCount = lstSelectedFields.SelectedIndex
        stBar.Text = ""
        lstColumnsToBeDeleted.Items.Clear()

        Try
            If txtNewName.Text <> "" Then
                For intCounter = 0 To lstSelectedFields.Items.Count - 1
                    ' With nothing selected, SelectedIndex is -1, no entry matches, and the list
                    ' is rebuilt unchanged.
                    If intCounter = lstSelectedFields.SelectedIndex Then
                        lstColumnsToBeDeleted.Items.Add(txtOldName.Text & " / " & txtNewName.Text)
                    Else
                        lstColumnsToBeDeleted.Items.Add(lstSelectedFields.Items.Item(intCounter))
                    End If
                Next
                ' Clearing the list drops its selection, so the user must click an entry again
                ' before the next rename.
                lstSelectedFields.Items.Clear()
                For intCounter = 0 To lstColumnsToBeDeleted.Items.Count - 1
                    lstSelectedFields.Items.Add(lstColumnsToBeDeleted.Items.Item(intCounter))
                Next intCounter
                lstColumnsToBeDeleted.Items.Clear()
            Else
                stBar.Text = "Please provide a new name for the column."
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order: at least one selected column, a target folder, then consent to
    ''' overwrite. The XML is created only after all three pass.
    ''' </summary>
    Private Sub cmdCreateXMLFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateXMLFile.Click
        Dim strDirectory As String
        Dim blnCreateXMLFile As Boolean

        Cursor.Current = Cursors.WaitCursor
        If lstSelectedFields.Items.Count = 0 Then
            MsgBox("Please select at least one column to be added to the xml file.")
        Else
            stBar.Text = "Creating xml file..."
            stBar.Refresh()
            ' The folder check runs after the status bar has been set, so an empty folder leaves
            ' "Creating xml file..." showing.
            If Trim(txtSaveIn.Text) = "" Then
                MsgBox("Please select a folder in which the xml file will be saved.")
            Else
                'Check to see if file exists.
                'Yes msgbox - Do you wnat to over ride Existing file.

                If Dir(txtSaveIn.Text & "\" & txtNewFileName.Text & ".xml") = txtNewFileName.Text & ".xml" Then
                    ' Dir returns the bare file name when the file exists in that folder. Choosing
                    ' Cancel leaves blnCreateXMLFile False and ends with "Action aborted!".
                    If MsgBox("The specified xml file already exists in the specified folder. Click OK to override the existing file or Cancel to change the file name and try again.", MsgBoxStyle.OKCancel) = MsgBoxResult.Ok Then
                        blnCreateXMLFile = True
                    End If
                Else
                    blnCreateXMLFile = True
                End If

                If blnCreateXMLFile Then
                    ' In VB a Nothing string compares equal to "", so the test below skips
                    ' registration and the success message whenever CreateXMLFile returned
                    ' Nothing.
                    strDirectory = CreateXMLFile()

                    ' Registration runs after the file has been written, using the folder that
                    ' CreateXMLFile returns. When it failed, its reason stays in the status bar.
                    If strDirectory <> "" Then
                        AddFileToRegistry(strDirectory, txtNewFileName.Text & ".xml")

                        stBar.Text = "XML file created in: " & strDirectory & "\" & txtNewFileName.Text & ".xml"
                    End If
                Else
                    stBar.Text = "Action aborted!"
                End If
            End If
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds lstFields from the current source file and clears any earlier selection and rename
    ''' text. The .xls and .txt paths differ only in which reader fills the list.
    ''' </summary>
    Private Sub cmdAnalyze_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyze.Click

        lstFields.Items.Clear()
        lstSelectedFields.Items.Clear()
        txtOldName.Text = ""
        txtNewName.Text = ""

        Cursor.Current = Cursors.WaitCursor

        Try
            If Strings.Right(txtFile.Text, 3) = "xls" Then
                stBar.Text = "Analyzing " & txtFile.Text & "..."
                stBar.Refresh()
                ReadExcelFile(txtFile.Text)
                ' cmdCreateXMLFile becomes visible only after a supported file type has been
                ' analyzed.
                cmdCreateXMLFile.Visible = True
                stBar.Text = "File analyzed! "
                stBar.Refresh()
            ElseIf Strings.Right(txtFile.Text, 3) = "txt" Then
                stBar.Text = "Analyzing " & txtFile.Text & "..."
                stBar.Refresh()
                ReadMultitermFile(txtFile.Text)
                cmdCreateXMLFile.Visible = True
                stBar.Text = "File analyzed! "
                stBar.Refresh()
            Else
                ' Any other extension, including an empty txtFile after a cancelled browse, ends
                ' here without touching the create button.
                MsgBox("Only .xls and .txt files can be analyzed. Please select an MS Excel or a text file.", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "Invalid File Type")
            End If
        Catch ex As Exception
        End Try
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Each MouseHover handler shows a hint in stBar, and the matching MouseLeave handler clears
    ''' it.
    ''' </summary>
    Private Sub cmdAddAll_MouseHover1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAll.MouseHover
        stBar.Text = "All all selected columns to Selected Columns list."
    End Sub

    Private Sub cmdAddAll_MouseLeave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAll.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdRemoveAll_MouseHover1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.MouseHover
        stBar.Text = "Remove all columns from Selected Columns list."
    End Sub

    Private Sub cmdRemoveAll_MouseLeave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAll.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdRemove_MouseHover1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.MouseHover
        stBar.Text = "Remove selected column from Selected Columns list."
    End Sub

    Private Sub cmdRemove_MouseLeave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdAdd_MouseHover1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.MouseHover
        stBar.Text = "Add selected column to Selected Columns list."
    End Sub

    Private Sub cmdAdd_MouseLeave1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdBrowse_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseHover
        stBar.Text = "Browse to MS Excel or Trados Multiterm text file that is to be added."
    End Sub

    Private Sub cmdBrowse_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.MouseLeave
        stBar.Text = ""
    End Sub

    ''' <summary>
    ''' The dialog result is not checked, so txtSaveIn takes whatever SelectedPath holds after the
    ''' dialog closes.
    ''' </summary>
    Private Sub cmdBrowseFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder.Click
        Dim objSaveIn As New FolderBrowserDialog

        stBar.Text = ""
        Try
            objSaveIn.ShowDialog()
            txtSaveIn.Text = objSaveIn.SelectedPath
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdBrowseFolder_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder.MouseHover
        stBar.Text = "Select folder in which to save new glossary."
    End Sub

    Private Sub cmdBrowseFolder_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseFolder.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdAnalyze_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyze.MouseHover
        stBar.Text = "Analyze selected file and determine available columns."
    End Sub

    Private Sub cmdAnalyze_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnalyze.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdRename_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.MouseHover
        stBar.Text = "Update column name."
    End Sub

    Private Sub cmdRename_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRename.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdCreateXMLFile_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateXMLFile.MouseHover
        stBar.Text = "Create XML file from selected file with selected columns."
    End Sub

    Private Sub cmdCreateXMLFile_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateXMLFile.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdBack_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.MouseHover
        stBar.Text = "Close form."
    End Sub

    Private Sub cmdBack_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter
    End Sub
End Class
