''' <summary>
''' Grid column for the search results whose cells take text over several lines.
''' </summary>
Public Class MultiLineColumn
    Inherits DataGridTextBoxColumn

    Public Sub New()
        MyBase.New()
        Me.TextBox.Multiline = True
        Me.TextBox.AcceptsReturn = True
    End Sub
End Class
