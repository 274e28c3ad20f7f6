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

    ''' <summary>
    ''' Mono opens the edit box, and moves the focus into the grid, whenever the current cell
    ''' changes, as after each search. Its grid then fails when it loses the focus after its
    ''' DataSource is cleared (Refresh, another glossary), and the program ends. So the edit box
    ''' opens only while the grid has the focus, as when the user clicks into a cell.
    ''' </summary>
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
        If Me.DataGridTableStyle.DataGrid.ContainsFocus Then MyBase.Edit(source, rowNum, bounds, [readOnly], displayText, cellIsVisible)
    End Sub
End Class
