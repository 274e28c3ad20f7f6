Imports System.IO
Imports NPOI.HSSF.UserModel

Public Class ExcelTests
    ' Writes an .xls workbook with one sheet "Terms" whose first row names the columns.
    Private Function WriteSheet(ByVal strFile As String, ByVal ParamArray strRows() As String) As String
        Dim wbBook As New HSSFWorkbook
        Dim shTerms As NPOI.SS.UserModel.ISheet = wbBook.CreateSheet("Terms")
        For intRow As Integer = 0 To strRows.Length - 1
            ' Each row string is split on "|": "garden|Garten|" gives three cells, the last one
            ' empty, so that row still spans all three header columns.
            Dim strCells() As String = Split(strRows(intRow), "|")
            For intColumn As Integer = 0 To strCells.Length - 1
                ' The row is made only at its first cell, and every later cell goes into that same
                ' row.
                If intColumn = 0 Then shTerms.CreateRow(intRow)
                shTerms.GetRow(intRow).CreateCell(intColumn).SetCellValue(strCells(intColumn))
            Next
        Next
        ' CreateDirectory makes any missing folders and does nothing if they already exist.
        Directory.CreateDirectory(Path.GetDirectoryName(strFile))
        Using fsFile As New FileStream(strFile, FileMode.Create)
            wbBook.Write(fsFile)
        End Using
        Return strFile
    End Function

    <Fact>
    Public Sub ExcelSheetImportsWithPickedRenamedColumnsAndIsRegistered()
        Dim strFolder As String = Program.Folder & "/excel"
        ' The created glossary's path joins the folder with a backslash, and that is the form
        ' ReadGlossary and Registered are given.
        Dim strCreated As String = strFolder & "\sheet.xml"
        Dim frmImport As frmAddGlossaries = ImportTests.Browse(WriteSheet(strFolder & "/sheet.xls", "English|German|Note", "house|Haus|old", "garden|Garten|"))
        ' The sheet list shows each sheet name with "$" appended: the sheet Terms appears as
        ' "Terms$".
        Program.UI(Sub() Assert.Equal({"Terms$"}, frmImport.cboSheet.Items.Cast(Of String)))
        Assert.Equal({"English", "German", "Note"}, ImportTests.Analyze(frmImport))
        ' Only English and German are picked, and German is renamed DE, so the Note column and
        ' garden's empty Note cell stay out of the glossary.
        ImportTests.Create(frmImport, strFolder, "English", "German>DE")
        Dim dtCreated As DataTable = Program.ReadGlossary(strCreated)
        Assert.Equal({"English", "DE"}, dtCreated.Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName))
        Assert.Equal({"house|Haus", "garden|Garten"}, ImportTests.Rows(dtCreated))
        ' Creating the glossary registers it exactly once.
        Assert.Equal(1, Program.Registered(strCreated))
        Program.Click(frmImport.cmdBack)
    End Sub

    <Fact>
    Public Sub SheetThatIsNotInTheFileGivesMessageAndNoColumns()
        Dim frmImport As frmAddGlossaries = ImportTests.Browse(WriteSheet(Program.Folder & "/excel/missing.xls", "English|German", "house|Haus"))
        ' A sheet name that is not in the workbook is added to the list and selected, so that the
        ' analysis has to fail.
        Program.UI(Sub() frmImport.cboSheet.SelectedIndex = frmImport.cboSheet.Items.Add("Missing$"))
        Program.Answer("OK")
        Assert.Empty(ImportTests.Analyze(frmImport))
        ' The failed analysis lists no fields and shows a single message beginning "The file could
        ' not be read.".
        Assert.StartsWith("The file could not be read.", Program.Messages.Single)
        ' The workbook is gone by the time the glossary is created.
        Program.UI(Sub() frmImport.cboSheet.SelectedItem = "Terms$")
        ' The real sheet is analyzed first, so the only thing that fails at creation is the
        ' deleted workbook.
        ImportTests.Analyze(frmImport)
        File.Delete(Program.Folder & "/excel/missing.xls")
        ImportTests.Create(frmImport, Program.Folder & "/excel", "English")
        ' The status bar names the missing workbook, and no XML file is written for it.
        Program.UI(Sub() Assert.Contains("missing.xls", frmImport.stBar.Text))
        Assert.False(File.Exists(Program.Folder & "/excel\missing.xml"))
        Program.Click(frmImport.cmdBack)
    End Sub

    <Fact>
    Public Sub ExportToExcelWritesGlossaryThatImportsAgain()
        Program.Refresh()
        Program.UI(Sub() Program.Search.cboGlossary.SelectedItem = Program.Terms)
        Program.Pick(Program.Parent.mnuExportToExcel)
        ' The export goes to the Export folder under the working directory, named after the
        ' glossary: terms.xml gives terms.xls.
        Assert.True(File.Exists("Export/terms.xls"))
        Dim frmImport As frmAddGlossaries = ImportTests.Browse(Path.GetFullPath("Export/terms.xls"))
        ' The exported workbook has one sheet, Digger$.
        Program.UI(Sub() Assert.Equal({"Digger$"}, frmImport.cboSheet.Items.Cast(Of String)))
        Assert.Equal({"English", "German", "French"}, ImportTests.Analyze(frmImport))
        ImportTests.Create(frmImport, Program.Folder & "/reimported", "English", "German", "French")
        ' A round trip through Excel keeps every row and every value of the source glossary.
        Assert.Equal(ImportTests.Rows(Program.ReadGlossary(Program.Terms)), ImportTests.Rows(Program.ReadGlossary(Program.Folder & "/reimported\terms.xml")))
        Program.Click(frmImport.cmdBack)
        ' A listed glossary whose file is gone cannot be loaded, and is not exported.
        Program.WriteGlossary(Program.Folder & "\vanished.xml", "tree|Baum|arbre")
        ' The glossary is registered and listed by Refresh before its file is deleted, so it is
        ' still selectable when the export is tried.
        AddFileToRegistry(Program.Folder, "vanished.xml")
        Program.Refresh()
        File.Delete(Program.Folder & "/vanished.xml")
        Program.UI(Sub() Program.Search.cboGlossary.SelectedItem = Program.Folder & "\vanished.xml")
        Program.Pick(Program.Parent.mnuExportToExcel)
        ' The export of a glossary that cannot be loaded leaves "File not created." in the first
        ' status panel and writes no .xls file.
        Program.UI(Sub() Assert.Equal("File not created.", Program.Search.stBar.Panels(0).Text))
        Assert.False(File.Exists("Export/vanished.xls"))
    End Sub
End Class
