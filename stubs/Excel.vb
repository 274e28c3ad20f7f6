' Stand-in for the Excel program, which modMain.ExportToExcel drives through COM automation and which
' does not run here. It has only the members ExportToExcel calls: it keeps the cells that are set
' and, on SaveAs, writes them to that file as an .xls workbook through NPOI's HSSF.
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        ' Ends Excel. The stand-in runs inside this program and keeps no file open, so there is
        ' nothing left to end.
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ' A new workbook holds one empty sheet.
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private wbBook As New HSSFWorkbook

        Public Sub New()
            wbBook.CreateSheet("Sheet1")
        End Sub

        ' Sheets are counted from 1, as in Excel.
        Public ReadOnly Property Sheets(ByVal intIndex As Integer) As Worksheet
            Get
                Return New Worksheet(wbBook.GetSheetAt(intIndex - 1))
            End Get
        End Property

        Public Sub SaveAs(ByVal strFile As String)
            Using fsFile As New System.IO.FileStream(strFile, System.IO.FileMode.Create)
                wbBook.Write(fsFile)
            End Using
        End Sub

        Public Sub Close()
            wbBook.Close()
        End Sub
    End Class

    Public Class Worksheet
        Private shSheet As ISheet

        Friend Sub New(ByVal shNew As ISheet)
            shSheet = shNew
        End Sub

        ' Rows and columns are counted from 1; each value is kept as text.
        Public WriteOnly Property Cells(ByVal intRow As Integer, ByVal intColumn As Integer) As Object
            Set(ByVal value As Object)
                Dim rwRow As IRow = shSheet.GetRow(intRow - 1)
                If rwRow Is Nothing Then rwRow = shSheet.CreateRow(intRow - 1)
                rwRow.CreateCell(intColumn - 1).SetCellValue(CStr(value))
            End Set
        End Property
    End Class

End Namespace
