' Keeps the glossary state shared across the program: one dataset in which each loaded glossary
' file becomes a table named after its file, and a list of up to 99 file paths stored as values
' File001 to File099 under HKEY_LOCAL_MACHINE\SOFTWARE\Digger\Files. CheckIfGlossaryOpen loads a
' file into that dataset once and hands back its table index, which ExportToExcel uses for the
' header row. AddFileToRegistry and fDeleteRegistryKey maintain the path list through
' fReadRegistry, fSaveRegistry and fDeleteRegistryValue. CreateExcel writes any DataTable to a
' workbook through the Jet OLE DB provider rather than Excel automation. Errors are caught inside
' the routines and surface, if at all, as "", "Error", -1 or a message string.
Imports Microsoft.Win32

Module modMain
    Private cDefaults As New Defaults

    ''' <summary>
    ''' Registry routines here open paths below HKEY_LOCAL_MACHINE\SOFTWARE; strRegistryKey adds the
    ''' Digger level for all but fSaveDateRegistry, which writes under Window instead.
    ''' </summary>
    Public strMainKey As String = "SOFTWARE"
    Public strRegistryKey As String = "Digger"
    ''' <summary>
    ''' Glossaries loaded by CheckIfGlossaryOpen land here as tables named by the bare file name,
    ''' which is how a later call finds them again.
    ''' </summary>
    Public ds As New DataSet
    Public bolChange As Boolean

    ''' <summary>
    ''' Opens Digger\sKey for writing and removes the value named sSubKey; a missing key leaves
    ''' oRegKey Nothing and the resulting exception is caught, so deleting something absent does
    ''' nothing.
    ''' </summary>
    Function fDeleteRegistryValue(ByVal sKey As String, ByVal sValue As String, ByVal sSubKey As String) As Boolean
        Dim oHive As Registry
        Dim oRegKey As RegistryKey
        Try
            oRegKey = oHive.LocalMachine.OpenSubKey(strMainKey & "\" & strRegistryKey & "\" & sKey, True)
            oRegKey.DeleteValue(sSubKey)
        Catch exp As Exception

        End Try
        oRegKey = Nothing
        oHive = Nothing
    End Function

    Function RetrieveFileName(ByVal strPath) As String
        Dim intPosition As Integer
        Try
            ' Example: for C:\Data\gloss.xml the last backslash is at 8 of 17 characters, so the
            ' rightmost 9 give gloss.xml; with no backslash InStrRev returns 0 and the whole
            ' string comes back.
            intPosition = InStrRev(strPath, "\", , CompareMethod.Text)
            RetrieveFileName = Microsoft.VisualBasic.Right(strPath, Len(strPath) - intPosition)
        Catch exp As Exception
        End Try
    End Function

    Public Function ExportToExcel(ByVal strXMLFile As String, ByVal strXLSFile As String) As String
        Dim xd As New Xml.XmlDocument
        Dim xl As New Excel.Application
        Dim dteNow As Date = Now()
        Dim xbParent As Excel.Workbook
        Dim strErrMessage As String
        Try
            xd.Load(strXMLFile)
            ' The root element, whose children are the glossary rows, with or without an XML
            ' declaration before it.
            Dim n1 As Xml.XmlNode = xd.DocumentElement
            xbParent = xl.Workbooks.Add

            Dim sh As Excel.Worksheet
            sh = xbParent.Sheets(1)
            Dim i, ii As Integer

            ' Loads the glossary into ds if needed; a -1 result makes the header loop throw, which
            ' is caught, so the sheet then gets data rows without headers.
            Dim intPosition As Integer = CheckIfGlossaryOpen(strXMLFile)

            Try
                For i = 0 To ds.Tables(intPosition).Columns.Count - 1
                    sh.Cells(1, i + 1) = ds.Tables(intPosition).Columns(i).ColumnName
                Next
            Catch exp As Exception
            End Try

            ' XML row i goes to sheet row i + 2, below the header, and its field ii to column ii +
            ' 1, since Excel cells count from 1.
            For i = 0 To n1.ChildNodes.Count - 1
                For ii = 0 To n1.ChildNodes(i).ChildNodes.Count - 1
                    sh.Cells(i + 2, ii + 1) = n1.ChildNodes(i).ChildNodes(ii).InnerText
                Next
            Next

            xbParent.SaveAs(strXLSFile)
            xbParent.Close()
            xbParent = Nothing
            xl.Quit()
            xl = Nothing

            'close all excel programs
            Dim proc As Process
            ' Only EXCEL processes whose start time prints the same as dteNow are ended; the
            ' default date text carries whole seconds, so this limits it to instances started in
            ' the second the export began.
            For Each proc In System.Diagnostics.Process.GetProcesses
                If UCase(proc.ProcessName) = "EXCEL" Then
                    If Convert.ToString(dteNow) = Convert.ToString(proc.StartTime) Then
                        proc.Kill()
                    End If
                End If
            Next proc

        Catch exp As Exception
            strErrMessage = exp.Message
            ' An export that fails partway leaves no hidden Excel running.
            If Not xl Is Nothing Then xl.Quit()
        End Try

        Return strErrMessage
    End Function

    Sub fDeleteRegistryKey(ByVal txtSelectedGlossary As String)
        Dim i As Integer
        Dim strFile As String
        Try
            ' Slot names are zero-padded to three digits: i = 7 gives File007, i = 42 gives
            ' File042.
            For i = 1 To 99
                If i < 10 Then
                    strFile = "File00" & i
                End If
                If i > 9 Then
                    strFile = "File0" & i
                End If
                ' Only the first slot holding this exact path is cleared; a duplicate in a later
                ' slot stays.
                If fReadRegistry(strFile, strMainKey & "\" & strRegistryKey & "\Files") = txtSelectedGlossary Then
                    fDeleteRegistryValue("Files", "", strFile)
                    Exit For
                End If
            Next
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns the named value from HKEY_LOCAL_MACHINE\sPath, "" when the key exists but the value
    ''' does not, and "Error" when the key cannot be opened or any step throws.
    ''' </summary>
    Function fReadRegistry(ByVal sKey As String, ByVal sPath As String) As String
        Try
            Dim oHive As Registry
            Dim oRegKey As RegistryKey
            oRegKey = oHive.LocalMachine.OpenSubKey(sPath)
            fReadRegistry = oRegKey.GetValue(sKey)
            oRegKey = Nothing
            oHive = Nothing
            ' A missing value arrives as Nothing; the string comparison with Nothing is also true
            ' for "", so callers get "" rather than Nothing.
            If fReadRegistry = Nothing Then fReadRegistry = ""
        Catch exp As Exception
            If exp.ToString.GetTypeCode = TypeCode.String Then

            End If
            Return "Error"
        End Try
    End Function

    ''' <summary>
    ''' Returns the index in ds of the table named after strGL's file name, reading the file in when
    ''' no such table exists, or -1 if reading or renaming fails.
    ''' </summary>
    Function CheckIfGlossaryOpen(ByVal strGL As String) As Integer
        Dim dsNew As New DataSet
        Dim i As Integer
        Dim boExists As Boolean
        Dim intTableNumber As Integer
        Dim strFileName As String
        Try
            i = InStrRev(strGL, "\", , CompareMethod.Text)
            strFileName = Microsoft.VisualBasic.Right(strGL, Len(strGL) - i)
        Catch exp As Exception
        End Try

        Try
            ' No early exit, so if several tables carry the name the last one's index wins.
            For i = 0 To ds.Tables.Count - 1
                If ds.Tables(i).TableName = RetrieveFileName(strGL) Then
                    boExists = True
                    intTableNumber = i
                End If
            Next
        Catch
        End Try
        Try
            If boExists = False Then
                ' The merged table is appended, so its index is the current count: with two tables
                ' loaded, a file yielding one table lands at index 2.
                If intTableNumber = 0 And ds.Tables.Count > 0 Then intTableNumber = ds.Tables.Count
                If intTableNumber = 0 Then
                    ' An empty dataset takes the file directly, and the loop below keeps index 0
                    ' unless a table is named after the file. That table is then named after the
                    ' file, as in the merge below, so a later lookup by name finds it.
                    ds.ReadXml(strGL)
                    For i = 0 To ds.Tables.Count - 1
                        If ds.Tables(i).TableName = RetrieveFileName(strGL) Then
                            intTableNumber = i
                        End If
                    Next
                    ds.Tables(intTableNumber).TableName = RetrieveFileName(strGL)
                Else
                    dsNew.ReadXml(strGL)
                    ' Renaming before the merge matters because Merge matches tables by name;
                    ' under a default name a new file's rows could fold into an existing table
                    ' instead of forming their own. Only the last table read from the file is
                    ' renamed.
                    dsNew.Tables(dsNew.Tables.Count - 1).TableName = RetrieveFileName(strGL)
                    ds.Merge(dsNew)
                End If
            End If
            CheckIfGlossaryOpen = intTableNumber
        Catch
            CheckIfGlossaryOpen = -1
        End Try
        dsNew = Nothing
    End Function

    ''' <summary>
    ''' Records a glossary path in the first free File slot unless the same full path is already
    ''' listed.
    ''' </summary>
    Public Sub AddFileToRegistry(ByVal strFolder As String, ByVal strNewFileName As String)
        Dim i As Integer
        Dim boExists As Boolean
        Dim strFile, strFileContents, strBlank As String
        Try
            ' Drops a trailing backslash so "C:\Gloss\" and "C:\Gloss" both yield "C:\Gloss\a.xml"
            ' for a.xml, keeping one form for the comparison below.
            If Microsoft.VisualBasic.Right(strFolder, 1) = "\" Then
                strFolder = Microsoft.VisualBasic.Left(strFolder, Len(strFolder) - 1)
            End If
            For i = 1 To 99
                If i < 10 Then
                    strFile = "File00" & i
                End If
                If i > 9 Then
                    strFile = "File0" & i
                End If
                strFileContents = fReadRegistry(strFile, strMainKey & "\" & strRegistryKey & "\Files")
                If strFileContents = strFolder & "\" & strNewFileName Then
                    boExists = True
                    Exit For
                Else
                    ' Remembers the first empty slot, where a new entry is written. "Error" means
                    ' the Files key is not there yet, so every slot is empty.
                    If (strFileContents = "" Or strFileContents = "Error") And strBlank = "" Then
                        strBlank = strFile
                    End If
                End If
            Next
            ' If all 99 slots are taken, strBlank stays empty and fSaveRegistry takes its
            ' no-subkey branch, writing the path as a value named Files directly under the Digger
            ' key.
            If boExists = False Then
                fSaveRegistry("Files", strFolder & "\" & strNewFileName, strBlank)
            End If
        Catch exp As Exception
        End Try
    End Sub

    ''' <summary>
    ''' CreateSubKey opens an existing key or creates it, so this both adds and overwrites. With no
    ''' sSubKey the value sKey goes straight under Digger; otherwise sKey names a child key of
    ''' Digger and sSubKey the value inside it. Failures such as lacking write access are swallowed.
    ''' </summary>
    Public Sub fSaveRegistry(ByVal sKey As String, ByVal sValue As String, Optional ByVal sSubKey As String = "")
        Dim oHive As Registry
        Dim oRegKey As RegistryKey
        Dim rkey As RegistryKey
        Try
            oRegKey = oHive.LocalMachine.OpenSubKey(strMainKey, True)
            If sSubKey = "" Then
                rkey = oRegKey.CreateSubKey(strRegistryKey)
                rkey.SetValue(sKey, sValue)
            Else
                rkey = oRegKey.CreateSubKey(strRegistryKey & "\" & sKey)
                rkey.SetValue(sSubKey, sValue)
            End If
            rkey.Close()
            oRegKey.Close()
        Catch exp As Exception
            If exp.ToString.GetTypeCode = TypeCode.String Then

            End If
        End Try
        oRegKey = Nothing
        oHive = Nothing
    End Sub

    ''' <summary>
    ''' Same layout as fSaveRegistry, but under SOFTWARE\Window rather than the Digger key.
    ''' </summary>
    Public Sub fSaveDateRegistry(ByVal sKey As String, ByVal sValue As String, Optional ByVal sSubKey As String = "")
        Dim oHive As Registry
        Dim oRegKey As RegistryKey
        Dim rkey As RegistryKey
        Try
            oRegKey = oHive.LocalMachine.OpenSubKey(strMainKey, True)
            If sSubKey = "" Then
                rkey = oRegKey.CreateSubKey("Window")
                rkey.SetValue(sKey, sValue)
            Else
                rkey = oRegKey.CreateSubKey("Window" & "\" & sKey)
                rkey.SetValue(sSubKey, sValue)
            End If
        Catch exp As Exception
            If exp.ToString.GetTypeCode = TypeCode.String Then

            End If
        End Try
        oRegKey = Nothing
        oHive = Nothing
    End Sub

    ''' <summary>
    ''' Writes dt to an Excel 8.0 workbook, one text column per captioned DataTable column, and
    ''' returns the first error's message, or Nothing when every row went in.
    ''' </summary>
    Public Function CreateExcel(ByVal dt As DataTable, ByVal strFileName As String) As String
        Dim cn As New System.Data.OleDb.OleDbConnection()
        Dim cmd As New System.Data.OleDb.OleDbCommand()
        Dim strErrorMessage As String
        Dim i As Integer
        Dim strSQL, strSQLi, strColumns, strColumn, strValue As String
        Try
            ' Columns with blank captions are left out of both lists. Example: captions Term and
            ' Definition give strColumn "([Term] text, [Definition] text);" and strColumns
            ' "([Term], [Definition]) ".
            For i = 0 To dt.Columns.Count - 1
                If Trim(dt.Columns(i).Caption) <> "" Then
                    strColumn = strColumn & "[" & Trim(dt.Columns(i).Caption) & "] text, "
                    strColumns = strColumns & "[" & Trim(dt.Columns(i).Caption) & "], "
                End If
            Next
            If Microsoft.VisualBasic.Right(strColumn, 2) = ", " Then
                strColumn = "(" + Microsoft.VisualBasic.Left(strColumn, Len(strColumn) - 2) + ");"
                strColumns = "(" + Microsoft.VisualBasic.Left(strColumns, Len(strColumns) - 2) + ") "
            End If
        Catch exp As Exception
        End Try
        Try
            ' Removes any old file so CREATE TABLE starts on a fresh workbook; a missing file
            ' throws here and is ignored.
            Kill(strFileName)
        Catch exp As Exception
        End Try
        Dim intCount As Integer
        Try
            cn.ConnectionString = "Data Source=" & strFileName & ";" & _
                        "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                        "Extended Properties=Excel 8.0;"
            cmd.Connection = cn
            cn.Open()
            ' Through this provider, CREATE TABLE [Digger] adds a worksheet named Digger, which
            ' the inserts then address as [Digger$]; with no captioned columns this statement
            ' fails and its message is returned.
            strSQL = "CREATE TABLE [Digger] " & strColumn
            cmd.CommandText = strSQL
            cmd.ExecuteNonQuery()
            Dim dr As DataRow
            For Each dr In dt.Rows
                intCount = intCount + 1
                cmd.CommandType = CommandType.Text

                strValue = ""
                strSQLi = "INSERT INTO [Digger$] " & strColumns
                cmd.Parameters.Clear()
                ' Parameters are added for exactly the captioned columns named in strColumns, in
                ' the same order, because the provider binds the ? markers by position; the @p
                ' names are only labels.
                For i = 0 To dt.Columns.Count - 1
                    If Trim(dt.Columns(i).Caption) <> "" Then
                        strValue = strValue & "?, "
                        cmd.Parameters.Add(New System.Data.OleDb.OleDbParameter("@p" & i, CStr(cDefaults.IsNull(dr(i), ""))))
                    End If
                Next
                strValue = Microsoft.VisualBasic.Left(strValue, Len(strValue) - 2)
                strSQLi = strSQLi & " VALUES (" & strValue & ");"
                cmd.CommandText = strSQLi
                cmd.ExecuteNonQuery()
            Next
        Catch exp As Exception
            ' The connection is closed below whether or not a statement failed.
            strErrorMessage = exp.Message
        End Try
        Try
            cn.Close()
            cn = Nothing
        Catch exp As Exception
        End Try
        Return strErrorMessage
    End Function

End Module
