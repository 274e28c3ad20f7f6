Imports System.IO

Public Class CustomGlossaryTests
    Private Function Columns() As IEnumerable(Of String)
        Return Program.ReadGlossary("CustomGlossary.xml").Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName)
    End Function

    <Fact>
    Public Sub CustomGlossaryIsSetUpFilledRenamedAndListed()
        Program.Pick(Program.Parent.mnuGlossaryCustomGlossary)
        Dim frmCustom As CustomDic = Program.Parent.MdiChildren.OfType(Of CustomDic).Last
        Program.UI(Sub()
                       frmCustom.chk1.Checked = True
                       frmCustom.txtCustomF1.Text = "English"
                       frmCustom.chk2.Checked = True
                       frmCustom.txtCustomF2.Text = "German"
                   End Sub)
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"English", "German"}, Columns())
        Program.UI(Sub()
                       frmCustom.txtCF1.Text = "tree"
                       frmCustom.txtCF2.Text = "Baum"
                   End Sub)
        Program.Click(frmCustom.cmdAddRecord)
        Assert.Contains("tree|Baum", ImportTests.Rows(Program.ReadGlossary("CustomGlossary.xml")))
        Program.UI(Sub() frmCustom.txtCustomF2.Text = "Deutsch")
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"English", "Deutsch"}, Columns())
        Program.UI(Sub() frmCustom.chk1.Checked = False)
        Program.Click(frmCustom.cmdSave)
        Assert.Equal({"Deutsch"}, Columns())
        Assert.Contains("Baum", ImportTests.Rows(Program.ReadGlossary("CustomGlossary.xml")))

        Program.Click(frmCustom.cmdHide)
        Program.UI(Sub() Assert.Equal(528, frmCustom.Width))
        Program.Click(frmCustom.cmdSetup)
        Program.UI(Sub() Assert.Equal(800, frmCustom.Width))
        Program.Click(frmCustom.cmdExit)
        Assert.Contains("CustomGlossary.xml", Program.Refresh())
    End Sub
End Class
