' Stand-in for System.Data.OleDb with the Jet OLE DB provider's Excel driver
' ("Microsoft.Jet.OLEDB.4.0", "Excel 8.0"): the provider is Windows-only, and under Mono every OleDb
' call throws "OleDb is not implemented". Declared in System.Data.OleDb so that the program's calls
' bind to it unchanged, with only the members the program calls. It works on the .xls file named by
' "data source=" in the connection string, through NPOI's HSSF, and understands the statements the
' program sends: SELECT * FROM [Sheet$], CREATE TABLE [Sheet] ([col] text, ...) and
' INSERT INTO [Sheet$] ([col], ...) VALUES (?, ...).
Imports System.Data.Common
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.System.Data.OleDb

    Public Class OleDbSchemaGuid
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Public Class OleDbParameter
        Public Property Value As Object

        Public Sub New(ByVal strName As String, ByVal objValue As Object)
            Value = objValue
        End Sub
    End Class

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend wbBook As IWorkbook
        Friend blnChanged As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal strConnectionString As String)
            ConnectionString = strConnectionString
        End Sub

        ' The workbook file: the text after "data source=" up to the next ";".
        Private Function DataSource() As String
            Dim strSource As String = Mid(ConnectionString, InStr(ConnectionString, "data source=", CompareMethod.Text) + 12)
            If InStr(strSource, ";") > 0 Then strSource = Strings.Left(strSource, InStr(strSource, ";") - 1)
            Return Trim(strSource)
        End Function

        ' A file that is not there yet is made by the first CREATE TABLE.
        Public Sub Open()
            If File.Exists(DataSource()) Then
                Using fsFile As New FileStream(DataSource(), FileMode.Open, FileAccess.Read)
                    wbBook = New HSSFWorkbook(fsFile)
                End Using
            End If
        End Sub

        ' Changes are written to the file when the connection closes.
        Public Sub Close()
            If blnChanged Then
                Using fsFile As New FileStream(DataSource(), FileMode.Create)
                    wbBook.Write(fsFile)
                End Using
                blnChanged = False
            End If
            wbBook = Nothing
        End Sub

        ' One TABLE_NAME row for each sheet, named as the driver names them: "Sheet1$".
        Public Function GetOleDbSchemaTable(ByVal gSchema As Guid, ByVal objRestrictions As Object()) As DataTable
            Dim dtTables As New DataTable
            Dim i As Integer
            dtTables.Columns.Add("TABLE_NAME")
            For i = 0 To wbBook.NumberOfSheets - 1
                dtTables.Rows.Add(wbBook.GetSheetName(i) & "$")
            Next
            Return dtTables
        End Function

        ' "[Sheet1$]" and "[Sheet1]" both address the sheet Sheet1; a missing sheet is an error.
        Friend Function Sheet(ByVal strName As String) As ISheet
            If Strings.Right(strName, 1) = "$" Then strName = Strings.Left(strName, Len(strName) - 1)
            If wbBook IsNot Nothing AndAlso wbBook.GetSheet(strName) IsNot Nothing Then Return wbBook.GetSheet(strName)
            Throw New Exception("The sheet '" & strName & "' could not be found in " & DataSource() & ".")
        End Function

        ' The names in square brackets, in order: "INSERT INTO [Digger$] ([Term], [Def])" gives
        ' Digger$, Term and Def.
        Friend Shared Function BracketNames(ByVal strSQL As String) As List(Of String)
            Dim lstNames As New List(Of String)
            Dim mName As Match
            For Each mName In Regex.Matches(strSQL, "\[([^\]]*)\]")
                lstNames.Add(mName.Groups(1).Value)
            Next
            Return lstNames
        End Function
    End Class

    Public Class OleDbDataAdapter
        Private strSelect As String
        Private cnSelect As OleDbConnection
        Public ReadOnly Property TableMappings As New DataTableMappingCollection

        Public Sub New(ByVal strSelectCommand As String, ByVal cnConnection As OleDbConnection)
            strSelect = strSelectCommand
            cnSelect = cnConnection
        End Sub

        ' Fills one table, named through TableMappings, whose columns are the sheet's first row and
        ' whose rows are the other rows, as text.
        Public Function Fill(ByVal dsFill As DataSet) As Integer
            Dim shSheet As ISheet = cnSelect.Sheet(OleDbConnection.BracketNames(strSelect)(0))
            Dim dtFill As New DataTable("Table")
            Dim fmtCell As New DataFormatter
            Dim rwHeader As IRow = shSheet.GetRow(shSheet.FirstRowNum)
            Dim drNew As DataRow
            Dim i, j As Integer
            If TableMappings.Contains("Table") Then dtFill.TableName = TableMappings("Table").DataSetTable
            For j = 0 To rwHeader.LastCellNum - 1
                dtFill.Columns.Add(fmtCell.FormatCellValue(rwHeader.GetCell(j)))
            Next
            For i = shSheet.FirstRowNum + 1 To shSheet.LastRowNum
                If shSheet.GetRow(i) IsNot Nothing Then
                    drNew = dtFill.NewRow
                    For j = 0 To dtFill.Columns.Count - 1
                        drNew(j) = fmtCell.FormatCellValue(shSheet.GetRow(i).GetCell(j))
                    Next
                    dtFill.Rows.Add(drNew)
                End If
            Next
            dsFill.Tables.Add(dtFill)
            Return dtFill.Rows.Count
        End Function
    End Class

    Public Class OleDbCommand
        Public Property Connection As OleDbConnection
        Public Property CommandText As String
        Public Property CommandType As CommandType
        Public ReadOnly Property Parameters As New List(Of OleDbParameter)

        ' CREATE TABLE adds a sheet with the header row; INSERT INTO appends a row whose named
        ' columns take the parameters in order.
        Public Function ExecuteNonQuery() As Integer
            Dim lstNames As List(Of String) = OleDbConnection.BracketNames(CommandText)
            Dim shSheet As ISheet
            Dim rwNew As IRow
            Dim i, j As Integer
            If UCase(Strings.Left(Trim(CommandText), 12)) = "CREATE TABLE" Then
                If Connection.wbBook Is Nothing Then Connection.wbBook = New HSSFWorkbook
                shSheet = Connection.wbBook.CreateSheet(lstNames(0))
                rwNew = shSheet.CreateRow(0)
                For i = 1 To lstNames.Count - 1
                    rwNew.CreateCell(i - 1).SetCellValue(lstNames(i))
                Next
            Else
                shSheet = Connection.Sheet(lstNames(0))
                rwNew = shSheet.CreateRow(shSheet.LastRowNum + 1)
                For i = 1 To lstNames.Count - 1
                    For j = 0 To shSheet.GetRow(0).LastCellNum - 1
                        If shSheet.GetRow(0).GetCell(j).StringCellValue = lstNames(i) Then rwNew.CreateCell(j).SetCellValue(CStr(Parameters(i - 1).Value))
                    Next
                Next
            End If
            Connection.blnChanged = True
            Return 1
        End Function
    End Class

End Namespace
