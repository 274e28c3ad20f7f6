Imports System.IO

Public Class ManageTests
    Private Function Columns(ByVal strFile As String) As IEnumerable(Of String)
        ' The columns are read from the file on disk, so each check sees what the last button
        ' actually saved.
        Return Program.ReadGlossary(strFile).Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName)
    End Function

    <Fact>
    Public Sub ManageAddsGlossaryChangesItsColumnsMovesAndDeletesIt()
        Dim strFolder As String = Program.Folder & "/manage"
        ' Every "/" in the folder is turned into "\", since the added glossary is registered and
        ' listed under that all-backslash path.
        Dim strAdded As String = Replace(strFolder, "/", "\") & "\added.xml"
        ' The moved glossary is expected at the path formed by joining the moved folder and the
        ' file name with a backslash.
        Dim strMoved As String = strFolder & "/moved\added.xml"
        Program.WriteGlossary(strFolder & "/added.xml", "tree|Baum|arbre")
        Directory.CreateDirectory(strFolder & "/moved")
        Program.Answer("Yes")
        Dim frmManage As frmManageGLossaries = Program.PickDialog(Of frmManageGLossaries)(Program.Parent.mnuGlossaryManageGlossaries)

        Program.Answer("Open", strFolder & "/added.xml")
        Program.Click(frmManage.cmdAddGlossary)
        Assert.Empty(Program.Messages)
        Assert.Equal(1, Program.Registered(strAdded))
        Program.Answer("Open", strFolder & "/added.xml")
        ' Adding the same file a second time does not register it again, and the dialog lists it
        ' only once.
        Program.Click(frmManage.cmdAddGlossary)
        Assert.Equal(1, Program.Registered(strAdded))
        Program.UI(Sub()
                       Assert.Equal(1, frmManage.cboAvailableGlossaries.Items.Cast(Of String).Count(Function(strItem) strItem = strAdded))
                       frmManage.cboAvailableGlossaries.SelectedItem = strAdded
                       Assert.Equal({"English", "German", "French"}, frmManage.lstAvailableColumns.Items.Cast(Of String))
                       frmManage.txtColumnName.Text = "Spanish"
                   End Sub)
        ' Saving a column appends it after the existing columns.
        Program.Click(frmManage.cmdSaveColumn)
        Assert.Equal({"English", "German", "French", "Spanish"}, Columns(strAdded))
        Program.UI(Sub()
                       frmManage.lstAvailableColumns.SelectedItem = "Spanish"
                       frmManage.txtColumnName.Text = "Italian"
                   End Sub)
        ' Edit renames the selected column in place, here Spanish to Italian, and keeps its
        ' position.
        Program.Click(frmManage.cmdEditColumn)
        Assert.Equal({"English", "German", "French", "Italian"}, Columns(strAdded))
        Program.UI(Sub() frmManage.txtColumnName.Text = "English")
        Program.Answer("OK")
        ' Renaming a column to a name that already exists is refused with a message, and the
        ' file's columns stay as they were.
        Program.Click(frmManage.cmdEditColumn)
        Assert.StartsWith("This column name already exists.", Program.Messages.Single)
        Assert.Equal({"English", "German", "French", "Italian"}, Columns(strAdded))
        Program.UI(Sub() frmManage.lstAvailableColumns.SelectedItem = "German")
        Program.Answer("Yes")
        ' Yes answers the confirmation, and only the selected German column is removed.
        Program.Click(frmManage.cmdDeleteColumn)
        Assert.Equal({"English", "French", "Italian"}, Columns(strAdded))

        Program.Answer("OK", strFolder & "/moved")
        Program.Click(frmManage.cmdBrowse)
        ' Saving after browsing to another folder moves the file: the old path is gone, the data
        ' is intact under English, and the registration follows the file to its new path.
        Program.Click(frmManage.cmdSave)
        Assert.False(File.Exists(strAdded))
        Assert.Equal("tree", Program.ReadGlossary(strMoved).Rows(0)("English"))
        Assert.Equal(0, Program.Registered(strAdded))
        Assert.Equal(1, Program.Registered(strMoved))

        Program.Answer("Yes")
        ' Deleting the glossary removes both its file and its registry value.
        Program.Click(frmManage.cmdDeleteGlossary)
        Assert.False(File.Exists(strMoved))
        Assert.Equal(0, Program.Registered(strMoved))
        Program.Click(frmManage.cmdExit)
    End Sub

    <Fact>
    Public Sub FirstListedGlossaryIsSavedInPlaceMovedWhenUnregisteredAndDeleted()
        Dim strFirst As String = Replace(Program.Folder, "/", "\") & "\first\first.xml"
        Dim strMoved As String = Program.Folder & "/first/moved\first.xml"
        ' The first registered value is kept so that the Finally block can restore it for later
        ' tests.
        Dim objSample As Object = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files").GetValue("File001")
        Program.WriteGlossary(strFirst, "tree|Baum|arbre")
        Directory.CreateDirectory(Program.Folder & "/first/moved")
        ' OpenSubKey with True opens the key for writing; File001 now points at the test glossary,
        ' so it is the first in the dialog's list.
        Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files", True).SetValue("File001", strFirst)
        Try
            Program.Answer("Yes")
            Dim frmManage As frmManageGLossaries = Program.PickDialog(Of frmManageGLossaries)(Program.Parent.mnuGlossaryManageGlossaries)
            Program.UI(Sub() frmManage.cboAvailableGlossaries.SelectedIndex = 0)
            ' Saving the first entry without choosing a new folder leaves the file where it is and
            ' keeps it registered once.
            Program.Click(frmManage.cmdSave)
            Assert.True(File.Exists(strFirst))
            Assert.Equal(1, Program.Registered(strFirst))

            ' Removing File001 leaves the glossary unregistered, and saving it into another folder
            ' then registers the new path once.
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files", True).DeleteValue("File001")
            Program.Answer("OK", Program.Folder & "/first/moved")
            Program.Click(frmManage.cmdBrowse)
            Program.Click(frmManage.cmdSave)
            Assert.Equal(1, Program.Registered(strMoved))

            Program.Answer("Yes")
            Program.Click(frmManage.cmdDeleteGlossary)
            Assert.False(File.Exists(strMoved))
            Program.Click(frmManage.cmdExit)
        Finally
            ' File001 is put back even if an assertion failed, so later tests find the sample
            ' glossary listed first.
            Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files", True).SetValue("File001", objSample)
        End Try
    End Sub
End Class
