Public Class Defaults


    Public Function FileExists(ByVal strFile) As Boolean
        Try
            ' Searches the folder of the running assembly. Dir$ returns only the bare file name, as
            ' it is written on disk, so strFile must carry no path and the letter case is not
            ' compared. When nothing matches, the function falls through to False.
            If LCase(Dir$(Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) & strFile)) = LCase(strFile) Then
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function IsNull(ByVal sValue As System.DBNull, ByVal sReturn As String) As String
        Return sReturn

    End Function
    Public Function IsNull(ByVal sValue As System.DBNull, ByVal iReturn As Integer) As Integer
        Return iReturn

    End Function
    ''' <summary>
    ''' Visual Basic treats "" as equal to Nothing here, so empty strings also get the fallback.
    ''' </summary>
    Public Function IsNull(ByVal sValue As String, ByVal sReturn As String) As String
        If sValue = Nothing Then
            Return sReturn
        Else
            Return sValue
        End If

    End Function
    Public Function IsNull(ByVal dValue As Decimal, ByVal sReturn As String) As String
        If IsDBNull(dValue) Then
            Return sReturn
        Else
            Return dValue
        End If

    End Function
    Public Function IsNull(ByVal dValue As Decimal, ByVal iReturn As Integer) As Integer
        If IsDBNull(dValue) Then
            Return iReturn
        Else
            Return dValue
        End If

    End Function


End Class
