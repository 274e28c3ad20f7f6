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
End Class
