Imports System.IO

Public Class GlossaryListTests
    <Fact>
    Public Sub ListHoldsSampleAndRegisteredGlossariesAndRefreshAddsNewOnes()
        Assert.Contains("SampleGL.xml", Program.StartList)
        Assert.Contains(Program.Terms, Program.StartList)
        Program.WriteGlossary(Program.Folder & "\later.xml", "tree|Baum|arbre")
        AddFileToRegistry(Program.Folder, "later.xml")
        Dim lstRefreshed As List(Of String) = Program.Refresh()
        Assert.Contains(Program.Folder & "\later.xml", lstRefreshed)
        Assert.Empty(Program.StartList.Except(lstRefreshed))
    End Sub

    <Fact>
    Public Sub DeleteGlossaryRemovesFileRegistryValueAndListEntry()
        Dim strGone As String = Program.Folder & "\gone.xml"
        Program.WriteGlossary(strGone, "tree|Baum|arbre")
        AddFileToRegistry(Program.Folder, "gone.xml")
        Program.Refresh()
        Program.UI(Sub() Program.Search.cboGlossary.SelectedItem = strGone)
        Program.Answer("Yes")
        Program.Pick(Program.Parent.mnuGlossaryDeleteGlossary)
        Assert.False(File.Exists(strGone))
        Assert.Equal(0, Program.Registered(strGone))
        Program.UI(Sub()
                       Assert.DoesNotContain(strGone, Program.Search.cboGlossary.Items.Cast(Of String))
                       Assert.Null(Program.Search.grdResults.DataSource)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ShowHelpFindsThePageBesideTheProgramOrSaysItIsMissing()
        Program.Answer("OK")
        Program.Pick(Program.Parent.mnuHelpShowHelp)
        Assert.Empty(Program.Messages)
        File.Move("GL Digger Help.html", "help.moved")
        Try
            Program.Pick(Program.Parent.mnuHelpShowHelp)
        Finally
            File.Move("help.moved", "GL Digger Help.html")
        End Try
        Assert.StartsWith("Help file could not be found", Program.Messages.Single)
    End Sub
End Class
