Public Class SearchTests
    ' Selects the glossary, types the term and clicks Search; returns the hits in the grid.
    Private Function SearchFor(ByVal strColumn As String, ByVal strTerm As String) As List(Of String)
        Dim lstHits As New List(Of String)
        Program.UI(Sub()
                       If Program.Search.cboGlossary.Text <> Program.Terms Then Program.Search.cboGlossary.SelectedItem = Program.Terms
                       Program.Search.cboSourceLanguage.SelectedItem = strColumn
                       Program.Search.cboSearchString.Text = strTerm
                   End Sub)
        Program.Click(Program.Search.cmdSearch)
        Program.UI(Sub()
                       For Each drv As DataRowView In CType(Program.Search.grdResults.DataSource, DataView)
                           lstHits.Add(drv("English"))
                       Next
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
End Class
