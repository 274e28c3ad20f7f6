''' <summary>
''' Checks what the single start in Program leaves behind: the main window, its search child and top
''' menus, and a non-empty ID value under the shown registry key. It also checks that About shows
''' the main window's caption and hides on its button.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsMainWindowWithSearchWindowAndStoresTrialDate()
        Program.UI(Sub()
                       Assert.True(Program.Parent.Visible)
                       Assert.True(Program.Search.Visible)
                       Assert.Same(Program.Parent, Program.Search.MdiParent)
                       Assert.Equal({"&Glossary", "Ex&port", "&Help"}, Program.Parent.Menu.MenuItems.Cast(Of MenuItem).Select(Function(mnu) mnu.Text))
                   End Sub)
        Assert.NotEqual("", Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Window\Display\Parameters").GetValue("ID"))
    End Sub

    <Fact>
    Public Sub AboutShowsTheProgramsNameAndClosesWithItsButton()
        ' PickDialog clicks through BeginInvoke, so a modal About cannot block the test thread,
        ' and it polls until the dialog is visible.
        Dim frmMyAbout As frmAbout = Program.PickDialog(Of frmAbout)(Program.Parent.mnuHelpAbout)
        Program.UI(Sub() Assert.Equal(Program.Parent.Text, frmMyAbout.lblName.Text))
        Program.Click(frmMyAbout.cmdOK)
        Program.UI(Sub() Assert.False(frmMyAbout.Visible))
    End Sub
End Class
