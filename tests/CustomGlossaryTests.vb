Imports System.IO

Public Class CustomGlossaryTests
    ''' <summary>
    ''' Columns reads CustomGlossary.xml from disk on each call, so each assertion checks what the
    ''' last save wrote and not what the form still shows.
    ''' </summary>
    Private Function Columns() As IEnumerable(Of String)
        Return Program.ReadGlossary("CustomGlossary.xml").Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName)
    End Function

    <Fact>
    Public Sub CustomGlossaryIsSetUpFilledRenamedAndListed()
        Program.Pick(Program.Parent.mnuGlossaryCustomGlossary)
        ' The form is the last CustomDic among the MDI children, so a custom glossary form left
        ' open earlier is not the one driven here.
        Dim frmCustom As CustomDic = Program.Parent.MdiChildren.OfType(Of CustomDic).Last
        Program.UI(Sub()
                       frmCustom.chk1.Checked = True
                       frmCustom.txtCustomF1.Text = "English"
                       frmCustom.chk2.Checked = True
                       frmCustom.txtCustomF2.Text = "German"
                   End Sub)
        ' Saving with slots 1 and 2 checked gives a glossary with exactly those two columns, in
        ' slot order.
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"English", "German"}, Columns())
        Program.UI(Sub()
                       frmCustom.txtCF1.Text = "tree"
                       frmCustom.txtCF2.Text = "Baum"
                   End Sub)
        Program.Click(frmCustom.cmdAddRecord)
        ' Rows joins each row's values with "|", so the record entered in the two fields shows up
        ' as "tree|Baum".
        Assert.Contains("tree|Baum", ImportTests.Rows(Program.ReadGlossary("CustomGlossary.xml")))
        Program.UI(Sub() frmCustom.txtCustomF2.Text = "Deutsch")
        ' Renaming slot 2 and saving again replaces German with Deutsch in place rather than
        ' adding a third column.
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"English", "Deutsch"}, Columns())
        Program.UI(Sub() frmCustom.chk1.Checked = False)
        ' Unchecking slot 1 drops English on the next save, and the check after it shows that the
        ' Baum value of the kept column survives.
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"Deutsch"}, Columns())
        Assert.Contains("Baum", ImportTests.Rows(Program.ReadGlossary("CustomGlossary.xml")))

        ' Hide narrows the form to 528 and Setup widens it back to 800.
        Program.Click(frmCustom.cmdHide)
        Program.UI(Sub() Assert.Equal(528, frmCustom.Width))
        Program.Click(frmCustom.cmdSetup)
        Program.UI(Sub() Assert.Equal(800, frmCustom.Width))
        Program.Click(frmCustom.cmdExit)
        ' After the form exits, the glossary is among the entries that Refresh returns.
        Assert.Contains("CustomGlossary.xml", Program.Refresh())
    End Sub

    <Fact>
    Public Sub CustomGlossarySaveReportsItsErrorAndKeepsAllSixColumns()
        ' Refresh runs before the file is deleted, so the list is built while CustomGlossary.xml
        ' is still there and the test then starts with no file.
        Program.Refresh()
        File.Delete("CustomGlossary.xml")
        Program.Pick(Program.Parent.mnuGlossaryCustomGlossary)
        Dim frmCustom As CustomDic = Program.Parent.MdiChildren.OfType(Of CustomDic).Last
        ' Slots 1 and 2 are both named English, so the first save has a duplicate column name.
        Dim strNames() As String = {"English", "English", "French", "Spanish", "Italian", "Dutch"}
        Program.UI(Sub()
                       For intSlot As Integer = 1 To 6
                           ' Controls.Find with True also searches nested containers; indexing (0)
                           ' throws if no control has that name.
                           CType(frmCustom.Controls.Find("chk" & intSlot, True)(0), CheckBox).Checked = True
                           frmCustom.Controls.Find("txtCustomF" & intSlot, True)(0).Text = strNames(intSlot - 1)
                       Next
                   End Sub)
        Program.Click(frmCustom.cmdSave)
        ' The failed save names the duplicate in the status bar and writes no file, so no
        ' half-made glossary is left behind.
        Program.UI(Sub() Assert.Contains("English", frmCustom.stBar.Text))
        Assert.False(File.Exists("CustomGlossary.xml"))
        Program.UI(Sub() frmCustom.txtCustomF2.Text = "German")
        Program.Click(frmCustom.cmdSave)
        Program.UI(Sub() frmCustom.txtCustomF6.Text = "Polish")
        Program.Click(frmCustom.cmdSave)
        ' Fixing slot 2 makes the save go through, and renaming slot 6 afterwards still keeps all
        ' six columns in slot order.
        Assert.Equal({"English", "German", "French", "Spanish", "Italian", "Polish"}, Columns())
        Program.Click(frmCustom.cmdExit)
        ' The file is deleted and the list refreshed so that later tests see no custom glossary.
        File.Delete("CustomGlossary.xml")
        Program.Refresh()
    End Sub
End Class
