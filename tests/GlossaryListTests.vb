Imports System.IO

Public Class GlossaryListTests
    <Fact>
    Public Sub ListHoldsSampleAndRegisteredGlossariesAndRefreshAddsNewOnes()
        ' Both the sample glossary and the registered Terms glossary are in the list built at
        ' start.
        Assert.Contains("SampleGL.xml", Program.StartList)
        Assert.Contains(Program.Terms, Program.StartList)
        Program.WriteGlossary(Program.Folder & "\later.xml", "tree|Baum|arbre")
        AddFileToRegistry(Program.Folder, "later.xml")
        ' A glossary registered after start appears in the list only after Refresh.
        Dim lstRefreshed As List(Of String) = Program.Refresh()
        Assert.Contains(Program.Folder & "\later.xml", lstRefreshed)
        ' Except leaves nothing over, so Refresh keeps every entry of the start list and loses
        ' none.
        Assert.Empty(Program.StartList.Except(lstRefreshed))
    End Sub

    <Fact>
    Public Sub RefreshAndRegistrationWorkBeforeTheFilesKeyIsMade()
        Dim rkFiles As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files")
        ' The values are copied into a dictionary before the key is deleted so that the Finally
        ' block can write them back; GetValue keeps each value's stored type.
        Dim dicValues As Dictionary(Of String, Object) = rkFiles.GetValueNames.ToDictionary(Function(strName) strName, Function(strName) rkFiles.GetValue(strName))
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Digger\Files")
        Try
            ' With the Files key gone, Refresh still returns a list, and no entry in it contains
            ' "Error".
            Assert.DoesNotContain("Error", Program.Refresh())
            AddFileToRegistry(Program.Folder, "first.xml")
            ' The first registration creates the key again, and its value is named File001.
            Assert.Equal(Program.Folder & "\first.xml", Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files").GetValue("File001"))
        Finally
            ' Passing False stops DeleteSubKeyTree from throwing when the key is absent, as it is
            ' if the registration above failed before creating it.
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\Digger\Files", False)
            ' CreateSubKey opens the new key for writing, which SetValue needs.
            rkFiles = Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Digger\Files")
            For Each kvValue As KeyValuePair(Of String, Object) In dicValues
                rkFiles.SetValue(kvValue.Key, kvValue.Value)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub DeleteGlossaryRemovesFileRegistryValueAndListEntry()
        Dim strGone As String = Program.Folder & "\gone.xml"
        Program.WriteGlossary(strGone, "tree|Baum|arbre")
        AddFileToRegistry(Program.Folder, "gone.xml")
        Program.Refresh()
        Program.UI(Sub() Program.Search.cboGlossary.SelectedItem = strGone)
        ' Yes answers the delete confirmation before the menu pick that asks it.
        Program.Answer("Yes")
        Program.Pick(Program.Parent.mnuGlossaryDeleteGlossary)
        Assert.False(File.Exists(strGone))
        Assert.Equal(0, Program.Registered(strGone))
        Program.UI(Sub()
                       Assert.DoesNotContain(strGone, Program.Search.cboGlossary.Items.Cast(Of String))
                       ' Deleting the selected glossary also clears the results grid, since its
                       ' data came from the deleted file.
                       Assert.Null(Program.Search.grdResults.DataSource)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ShowHelpHandsThePageBesideTheProgramToTheBrowserOrSaysItIsMissing()
        ' xdg-open runs the command in BROWSER: here a script that records the page it is given.
        Dim strRecord As String = Path.Combine(Program.Folder, "browser.txt")
        ' The script writes its first argument into browser.txt; the doubled quotes in the VB
        ' string become a plain double quote in the script.
        File.WriteAllText(Path.Combine(Program.Folder, "browser.sh"), "echo ""$1"" > '" & strRecord & "'" & vbLf)
        Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(Program.Folder, "browser.sh"))
        Program.Answer("OK")
        Program.Pick(Program.Parent.mnuHelpShowHelp)
        ' When the help page is found, no message is shown.
        Assert.Empty(Program.Messages)
        Dim strRecorded As String = ""
        ' The browser runs as its own process, so the record is polled up to 100 times at 100 ms,
        ' about ten seconds, before the test gives up.
        For intTry As Integer = 1 To 100
            If File.Exists(strRecord) Then strRecorded = File.ReadAllText(strRecord)
            If strRecorded.Contains("GL Digger Help.html") Then Exit For
            System.Threading.Thread.Sleep(100)
        Next
        Assert.Contains("GL Digger Help.html", strRecorded)
        ' The help page is moved away and moved back in Finally, so later tests find it even if
        ' the pick throws.
        File.Move("GL Digger Help.html", "help.moved")
        Try
            Program.Pick(Program.Parent.mnuHelpShowHelp)
        Finally
            File.Move("help.moved", "GL Digger Help.html")
        End Try
        ' Without the page, a single message beginning "Help file could not be found" is shown.
        Assert.StartsWith("Help file could not be found", Program.Messages.Single)
    End Sub
End Class
