Imports System.IO

Public Class ImportTests
    ' Opens Glossary > Import Glossary and browses to strFile.
    Public Shared Function Browse(ByVal strFile As String) As frmAddGlossaries
        Program.Pick(Program.Parent.mnuGlossaryAddNew)
        Dim frmImport As frmAddGlossaries = Program.Parent.MdiChildren.OfType(Of frmAddGlossaries).Last
        ' The answer for the Open dialog, with the file to pick, is set up before the click that
        ' shows that dialog.
        Program.Answer("Open", strFile)
        Program.Click(frmImport.cmdBrowse)
        Return frmImport
    End Function

    ' Analyzes the file and returns the columns found.
    Public Shared Function Analyze(ByVal frmImport As frmAddGlossaries) As List(Of String)
        Dim lstFields As New List(Of String)
        Program.Click(frmImport.cmdAnalyze)
        ' The field names are copied into a separate list, so the result stays as it was when
        ' Analyze ran and is empty when the analysis failed.
        Program.UI(Sub() lstFields.AddRange(frmImport.lstFields.Items.Cast(Of String)))
        Return lstFields
    End Function

    ' Picks the columns ("name", or "name>new name" to rename it) and creates the glossary in
    ' strFolder.
    Public Shared Sub Create(ByVal frmImport As frmAddGlossaries, ByVal strFolder As String, ByVal ParamArray strColumns() As String)
        For Each strColumn As String In strColumns
            ' Split on ">" gives {"German", "DE"} for "German>DE" and {"English"} for a plain
            ' name.
            Dim strNames() As String = Split(strColumn, ">")
            Program.UI(Sub()
                           ' Clearing the selection first means only the named column is selected
                           ' in lstFields.
                           frmImport.lstFields.ClearSelected()
                           frmImport.lstFields.SelectedItem = strNames(0)
                           ' The last entry in lstSelectedFields is selected, which is where the
                           ' column just picked is expected to land, so that cmdRename acts on it.
                           frmImport.lstSelectedFields.SelectedIndex = frmImport.lstSelectedFields.Items.Count - 1
                           ' txtNewName is set only when a new name is given; otherwise it keeps
                           ' whatever text it already had.
                           If strNames.Length > 1 Then frmImport.txtNewName.Text = strNames(1)
                       End Sub)
            Program.Click(frmImport.cmdRename)
        Next
        Directory.CreateDirectory(strFolder)
        ' The folder must exist before the folder dialog's answer names it, and that answer is set
        ' up before cmdBrowseFolder shows the dialog.
        Program.Answer("OK", strFolder)
        Program.Click(frmImport.cmdBrowseFolder)
        Program.Click(frmImport.cmdCreateXMLFile)
    End Sub

    Public Shared Function Rows(ByVal dtGlossary As DataTable) As List(Of String)
        ' Convert.ToString turns DBNull into "", so a row holding tree and an empty value gives
        ' "tree|".
        Return dtGlossary.Rows.Cast(Of DataRow).Select(Function(dr) Join(dr.ItemArray.Select(Function(obj) Convert.ToString(obj)).ToArray, "|")).ToList
    End Function

    <Fact>
    Public Sub MultitermExportImportsWithPickedRenamedColumnsAndRegistersOnce()
        Dim strFile As String = Program.Folder & "/multiterm.txt"
        Dim strFolder As String = Program.Folder & "/imported"
        Dim strCreated As String = strFolder & "\multiterm.xml"
        ' Records are separated by "**" lines and fields are written as <Name>value; the second
        ' record has no Note, so analysis must gather field names across all records.
        File.WriteAllText(strFile, "**" & vbCrLf & "<English>house" & vbCrLf & "<German>Haus" & vbCrLf & "<Note>old" & vbCrLf & "**" & vbCrLf & "<English>garden" & vbCrLf & "<German>Garten" & vbCrLf & "**" & vbCrLf)
        Dim frmImport As frmAddGlossaries = Browse(strFile)
        ' The new file name defaults to the source name without its extension.
        Program.UI(Sub() Assert.Equal("multiterm", frmImport.txtNewFileName.Text))
        Assert.Equal({"English", "German", "Note"}, Analyze(frmImport))
        Create(frmImport, strFolder, "English>EN", "German")
        Dim dtCreated As DataTable = Program.ReadGlossary(strCreated)
        ' The created table is named after the file, extension included.
        Assert.Equal("multiterm.xml", dtCreated.TableName)
        Assert.Equal({"EN", "German"}, dtCreated.Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName))
        Assert.Equal({"house|Haus", "garden|Garten"}, Rows(dtCreated))
        Assert.Equal(1, Program.Registered(strCreated))
        Program.Answer("OK")
        ' Creating the same glossary a second time is refused with a message, and the glossary is
        ' not registered again.
        Program.Click(frmImport.cmdCreateXMLFile)
        Assert.StartsWith("The specified xml file already exists", Program.Messages.Single)
        Assert.Equal(1, Program.Registered(strCreated))
        ' The glossary from the first create is in the list that Refresh returns.
        Assert.Contains(strCreated, Program.Refresh())
        Program.Click(frmImport.cmdBack)
    End Sub

    <Fact>
    Public Sub FailedImportIsReportedAndNotRegistered()
        Dim strFile As String = Program.Folder & "/failed.txt"
        Dim strFolder As String = Program.Folder & "/failed"
        File.WriteAllText(strFile, "**" & vbCrLf & "<English>house" & vbCrLf & "<German>Haus" & vbCrLf & "**" & vbCrLf)
        Dim frmImport As frmAddGlossaries = Browse(strFile)
        Analyze(frmImport)
        ' Two columns under one new name: the concept table cannot be built.
        Create(frmImport, strFolder, "English>Term", "German>Term")
        ' The status bar reports the column error, and neither a file nor a registry value is
        ' made.
        Program.UI(Sub() Assert.Contains("column", frmImport.stBar.Text))
        Assert.False(File.Exists(strFolder & "\failed.xml"))
        Assert.Equal(0, Program.Registered(strFolder & "\failed.xml"))
        ' The text file was closed again: the same import with two names goes through.
        Program.UI(Sub() frmImport.lstSelectedFields.Items.Clear())
        Create(frmImport, strFolder, "English", "German")
        Assert.Equal({"house|Haus"}, Rows(Program.ReadGlossary(strFolder & "\failed.xml")))
        ' The save-in folder is gone by the time the file is created.
        Program.UI(Sub() frmImport.txtNewFileName.Text = "gone")
        Directory.Delete(strFolder, True)
        ' The folder is deleted after the name is changed, so the create must fail at writing the
        ' file.
        Program.Click(frmImport.cmdCreateXMLFile)
        Program.UI(Sub() Assert.DoesNotContain("XML file created", frmImport.stBar.Text))
        ' The failed create does not register gone.xml.
        Assert.Equal(0, Program.Registered(strFolder & "\gone.xml"))
        Program.Click(frmImport.cmdBack)
    End Sub

    <Fact>
    Public Sub ExportToMultitermWritesRecordsThatImportAgain()
        Program.Refresh()
        Program.UI(Sub() Program.Search.cboGlossary.SelectedItem = Program.Terms)
        Program.Pick(Program.Parent.mnuExportToMultiterm)
        Dim strLines() As String = File.ReadAllLines("Export/terms.txt")
        ' Each record starts with a "**" line followed by one "<Column>value" line per field; the
        ' file also ends with a "**" line.
        Assert.Equal({"**", "<English>house", "<German>Haus", "<French>maison", "**", "<English>House boat"}, strLines.Take(6))
        Assert.Equal(17, strLines.Length)
        Assert.Equal("**", strLines.Last)
        Dim frmImport As frmAddGlossaries = Browse(Path.GetFullPath("Export/terms.txt"))
        Assert.Equal({"English", "German", "French"}, Analyze(frmImport))
        Create(frmImport, Program.Folder & "/multiterm", "English", "German", "French")
        ' Exporting to MultiTerm and importing again gives the same rows as the source glossary.
        Assert.Equal(Rows(Program.ReadGlossary(Program.Terms)), Rows(Program.ReadGlossary(Program.Folder & "/multiterm\terms.xml")))
        Program.Click(frmImport.cmdBack)
        ' With the Export folder gone, the export reports terms.txt in the status bar; the Finally
        ' block makes the folder again for later tests.
        Directory.Delete("Export", True)
        Try
            Program.Pick(Program.Parent.mnuExportToMultiterm)
            Program.UI(Sub() Assert.Contains("terms.txt", Program.Search.stBar.Panels(0).Text))
        Finally
            Directory.CreateDirectory("Export")
        End Try
    End Sub
End Class
