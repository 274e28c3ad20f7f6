Imports System.IO

''' <summary>
''' Tests run on the one search window that Program starts, setting its controls through Program.UI
''' and clicking through Program.Click, then reading hits from the grid's DataView. SearchFor sets
''' every option, the second term and the main term on each call, so a test's result does not depend
''' on the options an earlier test left. Message boxes are handled by calling Program.Answer before
''' the click that raises them. Program.Messages then holds their texts in order.
''' </summary>
Public Class SearchTests
    ' Sets the options ("Wild", "Case", "All", or "AND", "OR" or "NOT" with strTerm2) and the term,
    ' clicks Search in the glossary strGlossary and returns the English column of the hits.
    Private Function SearchFor(ByVal strColumn As String, ByVal strTerm As String, Optional ByVal strOptions As String = "", Optional ByVal strTerm2 As String = "", Optional ByVal strGlossary As String = Nothing) As List(Of String)
        Dim lstHits As New List(Of String)
        ' Nothing stands for the shared glossary, because Program.Terms is a shared field and
        ' cannot be an optional default.
        If strGlossary Is Nothing Then strGlossary = Program.Terms
        Program.UI(Sub()
                       If Program.Search.cboGlossary.Text <> strGlossary Then Program.Search.cboGlossary.SelectedItem = strGlossary
                       Program.Search.cboSourceLanguage.SelectedItem = strColumn
                       Program.Search.chkWildSearch.Checked = InStr(strOptions, "Wild") > 0
                       Program.Search.chkCase.Checked = InStr(strOptions, "Case") > 0
                       Program.Search.chkSearchAllFields.Checked = InStr(strOptions, "All") > 0
                       Program.Search.chkMoreOptions.Checked = strTerm2 <> ""
                       ' Split(strOptions) splits on spaces, so "Wild NOT" gives {"Wild", "NOT"}
                       ' and selects "NOT". With none of the three words, the item is set to "".
                       Program.Search.cboAndOr.SelectedItem = If({"AND", "OR", "NOT"}.FirstOrDefault(Function(strWord) Split(strOptions).Contains(strWord)), "")
                       Program.Search.cboSearchString2.Text = strTerm2
                       Program.Search.cboSearchString.Text = strTerm
                   End Sub)
        Program.Click(Program.Search.cmdSearch)
        Program.UI(Sub()
                       ' Hits are taken in the view's row order, so the expected lists in the
                       ' tests compare in that order.
                       For Each drv As DataRowView In CType(Program.Search.grdResults.DataSource, DataView)
                           lstHits.Add(drv("English"))
                       Next
                       ' The third status panel must match the number of hits read, for example
                       ' "Results: 2" for two rows.
                       Assert.Equal("Results: " & lstHits.Count, Program.Search.stBar.Panels(2).Text)
                   End Sub)
        Return lstHits
    End Function

    <Fact>
    Public Sub SearchShowsHitsAndTheirCount()
        Assert.Contains(Program.Terms, Program.Refresh())
        Assert.Equal({"house"}, SearchFor("English", "house"))
        Assert.Equal({"garden"}, SearchFor("German", "Garten"))
    End Sub

    <Fact>
    Public Sub SearchOptionsNarrowAndWidenTheHits()
        ' With Wild, "house" matches anywhere and ignores case. Adding Case drops "House boat".
        Assert.Equal({"house", "House boat", "greenhouse"}, SearchFor("English", "house", "Wild"))
        Assert.Equal({"house", "greenhouse"}, SearchFor("English", "house", "Wild Case"))
        ' Without Wild, a leading * matches endings and a trailing * matches beginnings, still
        ' ignoring case.
        Assert.Equal({"house", "greenhouse"}, SearchFor("English", "*house"))
        Assert.Equal({"house", "House boat"}, SearchFor("English", "house*"))
        Assert.Equal({"house", "garden"}, SearchFor("English", "house", "OR", "garden"))
        Assert.Equal({"greenhouse"}, SearchFor("English", "*house", "AND", "green*"))
        Assert.Equal({"house", "greenhouse"}, SearchFor("English", "house", "Wild NOT", "boat"))
        ' All searches every column, so "*boot" hits the German "Hausboot".
        Assert.Equal({"House boat"}, SearchFor("English", "*boot", "All"))
        ' "Garten" hits the German column of garden and "serre" the French column of greenhouse,
        ' and OR joins both rows.
        Assert.Equal({"garden", "greenhouse"}, SearchFor("English", "Garten", "All OR", "serre"))
    End Sub

    <Fact>
    Public Sub SearchFindsACopiedGlossaryAndReportsAFilterItCannotTake()
        Dim strCopy As String = Program.Folder & "\copy.xml"
        File.Copy(Program.Folder & "/terms.xml", Program.Folder & "/copy.xml", True)
        AddFileToRegistry(Program.Folder, "copy.xml")
        Program.Refresh()
        Assert.Equal({"garden"}, SearchFor("English", "garden", strGlossary:=strCopy))
        Program.UI(Sub()
                       Program.Search.chkWildSearch.Checked = True
                       Program.Search.cboSearchString.Text = "[x"
                   End Sub)
        ' Answer must come first: Click waits on Invoke, which returns only after the modal box is
        ' closed by the timer.
        Program.Answer("OK")
        Program.Click(Program.Search.cmdSearch)
        ' The unclosed bracket is expected to be named in the single message, and the results
        ' panel to stay empty.
        Assert.Contains("[x", Program.Messages.Single)
        Program.UI(Sub() Assert.Equal("", Program.Search.stBar.Panels(2).Text))
    End Sub

    <Fact>
    Public Sub SearchRefusesMissingGlossaryEmptyTermAndWildcardInside()
        Program.Refresh()
        ' One Answer covers all three boxes, since its timer keeps running and Messages collects
        ' each text.
        Program.Answer("OK")
        ' No glossary is selected at this point, so the first click is expected to give the
        ' select-glossary message.
        Program.Click(Program.Search.cmdSearch)
        Program.UI(Sub()
                       Program.Search.cboGlossary.SelectedItem = Program.Terms
                       ' A term of only a space counts as empty.
                       Program.Search.cboSearchString.Text = " "
                   End Sub)
        Program.Click(Program.Search.cmdSearch)
        Program.UI(Sub() Program.Search.cboSearchString.Text = "ho*se")
        Program.Click(Program.Search.cmdSearch)
        Assert.Equal({"Please select a glossary before performing a search.", "Please enter a search string before performing a search.", "Wildcards can not be used inside the search string."}, Program.Messages)
        ' None of the three refused searches may bind results to the grid.
        Program.UI(Sub() Assert.Null(Program.Search.grdResults.DataSource))
    End Sub

    <Fact>
    Public Sub ChangesInTheGridAreSavedToTheGlossaryFile()
        ' The mixed separators are kept in the name that is registered and selected. WriteGlossary
        ' replaces "\" only to find the folder it creates.
        Dim strEdited As String = Program.Folder & "/edit\edit.xml"
        Program.WriteGlossary(strEdited, "house|Haus|maison", "garden|Garten|jardin")
        AddFileToRegistry(Program.Folder & "/edit", "edit.xml")
        Program.Refresh()
        ' This menu item switches editing on. The Finally block picks it again so later tests find
        ' the save button hidden.
        Program.Pick(Program.Parent.mnuGlossaryAllowChanges)
        Try
            Program.UI(Sub() Assert.True(Program.Search.cmdSaveChanges.Visible))
            Assert.Equal({"garden"}, SearchFor("English", "garden", strGlossary:=strEdited))
            ' Cell (0, 1) is the German column of the first hit.
            Program.UI(Sub() Program.Search.grdResults(0, 1) = "Gartenhaus")
            Program.Answer("Yes")
            Program.Click(Program.Search.cmdSaveChanges)
            Assert.Equal({"house|Haus|maison", "garden|Gartenhaus|jardin"}, ImportTests.Rows(Program.ReadGlossary(strEdited)))
            ' The glossary's folder is gone: the failed save is reported.
            Directory.Delete(Program.Folder & "/edit", True)
            Program.UI(Sub() Program.Search.grdResults(0, 1) = "Gartenlaube")
            Program.Click(Program.Search.cmdSaveChanges)
            ' The first status panel must name the file whose save failed.
            Program.UI(Sub() Assert.Contains("edit.xml", Program.Search.stBar.Panels(0).Text))
        Finally
            Program.Pick(Program.Parent.mnuGlossaryAllowChanges)
        End Try
        Program.UI(Sub() Assert.False(Program.Search.cmdSaveChanges.Visible))
    End Sub
End Class
