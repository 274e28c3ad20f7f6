' Runs a glossary search window over a shared DataSet ds, where each loaded glossary is one table
' whose columns are languages. On load it enforces an evaluation period kept in the registry,
' lists the glossary XML paths registered in numbered registry values, and prepares the operator
' list and an Export folder. Choosing a glossary fills the language list with its table's column
' names. Search turns one or two terms into a RowFilter on that table's default view and shows it
' in the grid, styled by GridStyle. Save writes each table to the listed path whose file name
' matches its table name.
Imports Microsoft.Win32.Registry

Partial Public Class frmSearch
    ''' <summary>
    ''' Used only for FileExists checks on bare file names; the matching paths are built from the
    ''' executable's folder.
    ''' </summary>
    Dim cDefaults As New Defaults

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dsTemp As New DataSet
        Dim icount As Integer
        Dim TempString As String
        Dim strAppPathFileName, strFileName As String
        Dim lBackSlash As Integer

        Dim dt As DateTime
        Dim iMonth, iDay, iYear As Integer
        Dim strExpDate As String
        Dim strInstallDate As String

        Try
            Dim rw As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens the key, or creates it if absent, so later reads and writes have
            ' a parent key; any failure is swallowed and loading carries on.
            rw = LocalMachine.CreateSubKey(strMainKey & "\" & strRegistryKey)
            rw.Close()
            rw = Nothing
        Catch exc As Exception

        End Try

        ' Find out if InstallDate is saved in the Registry.
        ' If 'Error' is returned then it is not. Create it. Otherwise
        ' get the install date and see if it is within 20 days.
        dt = Now()
        ' Each date part is stored with a fixed offset, and CheckExpiration subtracts the same
        ' offsets. The offsets keep every part at two digits: month becomes 32–43 and day 51–81,
        ' and only the last two digits of year+12 are kept, so the string is always eight
        ' characters. For example, month 3 and day 5 end the string with 3455.
        iMonth = dt.Month + 31
        iYear = dt.Year + 12
        iDay = dt.Day + 50
        strExpDate = "28" & Strings.Right(iYear.ToString, 2) & iMonth.ToString & iDay.ToString
        strInstallDate = fReadRegistry("ID", strMainKey & "\Window\Display\Parameters")
        If strInstallDate = "Error" Then
            ' The value is written only when none can be read, so later launches keep comparing
            ' against the first stored date.
            fSaveDateRegistry("Display\Parameters", strExpDate, "ID")
        Else
            ' Only exact counts of 10 and 20 warn. Above 20 the message is shown and End stops the
            ' whole process. A 0 from CheckExpiration falls through silently.
            Select Case CheckExpiration(strInstallDate)
                Case Is > 20
                    MsgBox("The evaluation period of GL Digger has expired. If you would like to continue using the tool, please goto www.glossary-vendor.example and purchase the full version. Thank you for using GL Digger.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Evaluation period expired!")
                    End
                Case 10
                    MsgBox("You have 10 days left to evaluate GL Digger.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Evaluation period soon to expire!")
                Case 20
                    MsgBox("You have one day left to evaluate GL Digger. If you would like to continue using the tool after today, please goto www.glossary-vendor.example and purchase the full version. Thank you for using GL Digger.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OKOnly, "Evaluation period about to expire!")
            End Select
        End If

        ' Whenever SampleGL.xml exists, it is written into slot File001, replacing whatever
        ' glossary that slot held, and the loop below reads it back from there.
        If cDefaults.FileExists("SampleGL.xml") = True Then fSaveRegistry("Files", Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) & "SampleGL.xml", "File001")
        If cDefaults.FileExists("CustomGlossary.xml") = True Then cboGlossary.Items.Add(Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) & "CustomGlossary.xml")
        Try
            ' Slot names are zero-padded to three digits: 1 gives File001 and 42 gives File042.
            For icount = 1 To 99
                If icount < 10 Then
                    TempString = "File00" & icount
                End If
                If icount > 9 Then
                    TempString = "File0" & icount
                End If
                strAppPathFileName = fReadRegistry(TempString, strMainKey & "\" & strRegistryKey & "\Files")
                lBackSlash = InStrRev(strAppPathFileName, "\", , CompareMethod.Text)
                If lBackSlash > 0 Then
                    strFileName = Strings.Right(strAppPathFileName, Len(strAppPathFileName) - lBackSlash)
                End If
                ' A registered path whose file is gone has its registry value deleted, which
                ' prunes the slot. "Error" means the slot holds no value, so there is nothing to
                ' delete.
                If System.IO.File.Exists(strAppPathFileName) Then
                    cboGlossary.Items.Add(fReadRegistry(TempString, strMainKey & "\" & strRegistryKey & "\Files"))
                ElseIf strAppPathFileName <> "Error" Then
                    fDeleteRegistryValue("Files", "", TempString)
                End If
            Next
        Catch exc As Exception

        End Try

        ' The empty first entry is index 0, which cmdSearch_Click selects to mean no second term.
        cboAndOr.Items.Add("")
        cboAndOr.Items.Add("AND")
        cboAndOr.Items.Add("OR")
        cboAndOr.Items.Add("NOT")

        Try
            ' The Export folder sits beside the executable. CreateDirectory does nothing if the
            ' folder already exists.
            System.IO.Directory.CreateDirectory(Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) & "Export")
        Catch exc As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns the number of days since the stored date by undoing the offsets used at load. Only
    ''' the month is compared, not the year. An install month outside 1–12, or any exception, leaves
    ''' the function's default of 0.
    ''' </summary>
    Private Function CheckExpiration(ByVal strInstallDate As String) As Integer
        Dim strTemp As String
        strTemp = strInstallDate
        Dim dt As DateTime
        Dim intCurrYear, intCurrMonth, intCurrDay As Integer
        Dim intInstDay, intInstMonth, intInstYear As Integer
        Try
            ' Parses from the right: the last two characters are the day, the two before them the
            ' month, and the two before those the year.
            intInstDay = Val(Strings.Right(strTemp, 2)) - 50
            strTemp = Strings.Left(strTemp, 6)
            intInstMonth = Val(Strings.Right(strTemp, 2)) - 31
            strTemp = Strings.Left(strTemp, 4)
            intInstYear = Val(Strings.Right(strTemp, 2)) - 12
            dt = Now()
            intCurrMonth = dt.Month
            intCurrYear = dt.Year
            intCurrDay = dt.Day
            ' In the same month the result is a plain day difference. Otherwise the length of the
            ' install month is added. Installed on day 28 of a 30-day month and run on day 5 of
            ' the next month gives 5 + 30 - 28 = 7. February is always 28.
            If intCurrMonth = intInstMonth Then
                Return intCurrDay - intInstDay
            Else
                Select Case intInstMonth
                    Case 1, 3, 5, 7, 8, 10, 12
                        Return (intCurrDay + 31) - intInstDay
                    Case 4, 6, 9, 11
                        Return (intCurrDay + 30) - intInstDay
                    Case 2
                        Return (intCurrDay + 28) - intInstDay
                    Case Else
                End Select
            End If
        Catch ex As Exception
        End Try
    End Function
    Private Sub frmSearch_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' End terminates the process after the form closes, so no other form keeps the application
        ' alive.
        ds = Nothing
        End
    End Sub
    Private Sub chkMoreOptions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMoreOptions.CheckedChanged
        ' The expanded layout shifts the checkboxes, box and grid down by 30 pixels. The grid's
        ' height changes by the same 30, so its bottom edge stays put.
        If chkMoreOptions.Checked = True Then
            chkCase.Top = 96
            chkWildSearch.Top = 96
            chkMoreOptions.Top = 96
            cboAndOr.Visible = True
            cboSearchString2.Visible = True
            Box2.Height = 134
            grdResults.Top = 238
            grdResults.Height = grdResults.Height - 30
        Else
            chkCase.Top = 64
            chkWildSearch.Top = 64
            chkMoreOptions.Top = 64
            cboAndOr.Visible = False
            cboSearchString2.Visible = False
            Box2.Height = 104
            grdResults.Top = 208
            grdResults.Height = grdResults.Height + 30
        End If
    End Sub
    ''' <summary>
    ''' Builds one table style with a multi-line column per DataTable column and replaces the grid's
    ''' styles with it. The grid is returned so the caller can assign it back.
    ''' </summary>
    Public Function GridStyle(ByVal grd As DataGrid, ByVal dv As DataView) As DataGrid
        Dim i As Integer
        Dim CS As MultiLineColumn
        Dim TS As New DataGridTableStyle

        Try
            ' Set up the column info
            TS.MappingName = dv.Table.TableName 'the TableName property of the DataTable becomes the MappingName
            TS.PreferredRowHeight = 12 'size of the rows
            For i = 0 To dv.Table.Columns.Count - 1
                'Create the column style, add it to the tablestyle and set some of the properties
                CS = New MultiLineColumn
                With CS
                    .MappingName = dv.Table.Columns(i).ColumnName
                    .HeaderText = dv.Table.Columns(i).ColumnName
                    ' Columns share the grid width minus 40 each: a 600-wide grid with 3 columns
                    ' gives 200 - 40 = 160.
                    .Width = Int(grd.Width / dv.Table.Columns.Count) - 40 ' set the width of each column
                    .NullText = ""
                End With
                TS.GridColumnStyles.Add(CS)
            Next
            ' Clearing first leaves only this style, so a style left over from a previous glossary
            ' cannot apply.
            grd.TableStyles.Clear()
            grd.TableStyles.Add(TS)
            GridStyle = grd 'return the datagrid


        Catch e As Exception
            ' The grid is returned unstyled, so the caller keeps its grid.
            GridStyle = grd
        End Try
    End Function
    ''' <summary>
    ''' Turns a term into the comparison part of a RowFilter expression, starting with a space, to
    ''' follow a bracketed column name.
    ''' </summary>
    Private Function CreateSearchString(ByVal strSearch) As String
        If chkWildSearch.Checked = True Then
            ' Doubling single quotes keeps the term inside the quoted literal: O'Brien becomes
            ' O''Brien.
            strSearch = Replace(strSearch, "'", "''")
            ' With wild search, one leading and one trailing * are stripped and the term is
            ' wrapped in *…*, so cat* becomes Like '*cat*'.
            If Strings.Left(strSearch, 1) = "*" Then strSearch = Strings.Right(strSearch, Len(strSearch) - 1)
            If Strings.Right(strSearch, 1) = "*" Then strSearch = Strings.Left(strSearch, Len(strSearch) - 1)
            strSearch = " Like '*" & strSearch & "*'"
        Else
            strSearch = Replace(strSearch, "'", "''")
            ' Without wild search, a * in the term makes a Like pattern. Otherwise the match is
            ' exact, e.g. cat becomes = 'cat'.
            If InStr(strSearch, "*") > 0 Then
                strSearch = " Like '" & strSearch & "'"
            Else
                strSearch = " = '" & strSearch & "'"
            End If
        End If
        CreateSearchString = strSearch
    End Function
    Private Sub cboGlossary_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboGlossary.SelectedIndexChanged
        Dim i As Integer
        Dim intTableNumber As Integer
        Cursor.Current = Cursors.WaitCursor
        stBar.Panels(0).Text = "Loading glossory: " & cboGlossary.Text & "..."
        stBar.Panels(1).Text = ""
        stBar.Panels(2).Text = ""
        stBar.Refresh()

        cboSourceLanguage.Items.Clear()
        cboSourceLanguage.Refresh()
        ' Unbinding the grid first keeps the previous glossary's results from staying on screen.
        grdResults.DataSource = Nothing
        Try
            ' The returned number is used directly as the position of the glossary's table in ds.
            intTableNumber = CheckIfGlossaryOpen(cboGlossary.Text)
            For i = 0 To ds.Tables(intTableNumber).Columns.Count - 1
                cboSourceLanguage.Items.Add(ds.Tables(intTableNumber).Columns(i).ColumnName)
            Next
            If cboSourceLanguage.Items.Count > 0 Then cboSourceLanguage.SelectedIndex = 0
            cboSearchString.Focus()
            stBar.Panels(0).Text = "Glossary loaded!"
        Catch e1 As Exception
            stBar.Panels(0).Text = e1.Message
        End Try
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub frmSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            ' Leaves 360 pixels of the form's width for the other status panels.
            stBar.Panels(0).Width = Me.Width - 360
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Dim i As Integer
        Dim icount As Integer
        Dim TempString As String
        Dim RegValue As String

        ' Unlike loading, a refresh does not re-register SampleGL.xml or prune missing files. It
        ' lists every non-empty registered value.
        cboGlossary.Items.Clear()
        cboGlossary.Text = ""
        cboSourceLanguage.Items.Clear()
        cboSourceLanguage.Text = ""
        grdResults.DataSource = Nothing
        Try
            ' Removing from the last index down keeps the indexes still to be visited valid as
            ' tables go.
            For i = ds.Tables.Count - 1 To 0 Step -1
                ds.Tables.Remove(ds.Tables(i))
            Next
        Catch exc As Exception

        End Try
        If cDefaults.FileExists("CustomGlossary.xml") = True Then cboGlossary.Items.Add(Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) & "CustomGlossary.xml")

        Try
            For icount = 1 To 99
                If icount < 10 Then
                    TempString = "File00" & icount
                End If
                If icount > 9 Then
                    TempString = "File0" & icount
                End If
                RegValue = fReadRegistry(TempString, strMainKey & "\" & strRegistryKey & "\Files")
                ' "Error" means the Files key is not there yet: no glossary is registered.
                If RegValue <> "" And RegValue <> "Error" Then cboGlossary.Items.Add(RegValue)
            Next
        Catch exc As Exception

        End Try
        stBar.Panels(0).Text = "Glossary list successfully refreshed."
    End Sub
    Private Sub grdResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdResults.Click
        Dim intColumn, intRow As Long
        Try
            intRow = CType(sender, DataGrid).CurrentCell.RowNumber
            intColumn = CType(sender, DataGrid).CurrentCell.ColumnNumber
        Catch exc As Exception

        End Try
    End Sub
    Private Sub grdResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdResults.DoubleClick
        Try
        Catch exc As Exception

        End Try
    End Sub
    Private Sub cmdRefresh_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.MouseHover
        stBar.Panels(0).Text = "Refresh list of available glossaries."
    End Sub
    Private Sub cmdRefresh_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.MouseLeave
        ' Clears only its own hint, so a status message set meanwhile is kept. The search and exit
        ' hints are cleared unconditionally.
        If stBar.Panels(0).Text = "Refresh list of available glossaries." Then
            stBar.Panels(0).Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Checks that a glossary, columns and a term exist, rejects inner wildcards, builds the
    ''' filter, binds the view and adds new terms to both term histories.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim blFound As Boolean
        Dim dv1 As New DataView
        Dim i As Integer
        Dim FilterString As String
        Try
            Cursor.Current = Cursors.WaitCursor
            If cboGlossary.SelectedItem = "" Then
                MsgBox("Please select a glossary before performing a search.", , Nothing)
            ElseIf cboSourceLanguage.Items.Count = 0 Then
                MsgBox("No columns seem to be available. Please close the tool and reload the glossary.", , Nothing)
            ElseIf Trim(cboSearchString.Text) = "" Then
                MsgBox("Please enter a search string before performing a search.", , Nothing)
                cboSearchString.Focus()
            Else
                stBar.Panels(1).Text = "Searching..."
                stBar.Refresh()


                ' And binds tighter than Or, so each pair tests one character in one box. A * or %
                ' that is neither first nor last is refused: ca*t gives position 3 < length 4 and
                ' is refused, while cat* gives 4, which is not below 4.
                If InStr(cboSearchString.Text, "*") > 1 And InStr(cboSearchString.Text, "*") < Len(cboSearchString.Text) _
                Or InStr(cboSearchString.Text, "%") > 1 And InStr(cboSearchString.Text, "%") < Len(cboSearchString.Text) _
                Or InStr(cboSearchString2.Text, "*") > 1 And InStr(cboSearchString2.Text, "*") < Len(cboSearchString2.Text) _
                Or InStr(cboSearchString2.Text, "%") > 1 And InStr(cboSearchString2.Text, "%") < Len(cboSearchString2.Text) Then
                    MsgBox("Wildcards can not be used inside the search string.", , Nothing)
                    Exit Sub
                End If
                ' DataSet.CaseSensitive governs string comparison in RowFilter expressions on its
                ' tables.
                If chkCase.Checked = True Then ds.CaseSensitive = True Else ds.CaseSensitive = False
                ' With the extra options hidden, the second term and operator are reset so
                ' leftover values cannot narrow the search.
                If chkMoreOptions.Checked = False Then
                    cboSearchString2.Text = ""
                    cboAndOr.SelectedIndex = 0
                End If
                ' The table is matched by its name against the file name taken from the selected
                ' glossary path.
                For i = 0 To ds.Tables.Count - 1
                    If ds.Tables(i).TableName = RetrieveFileName(cboGlossary.Text) Then
                        dv1 = ds.Tables(i).DefaultView
                    End If
                Next
                If chkSearchAllFields.Checked = False Then
                    FilterString = "[" & cboSourceLanguage.Text & "]" & CreateSearchString(cboSearchString.Text)
                    If cboAndOr.Text <> "" And Trim(cboSearchString2.Text) <> "" Then
                        ' NOT becomes "AND Not [col] = 'x'". AND and OR are inserted as typed,
                        ' e.g. "[English] = 'cat' OR [English] = 'dog'".
                        If cboAndOr.Text = "NOT" Then FilterString = FilterString & " And Not [" & cboSourceLanguage.Text & "] " & CreateSearchString(cboSearchString2.Text) Else FilterString = FilterString & " " & cboAndOr.Text & " [" & cboSourceLanguage.Text & "] " & CreateSearchString(cboSearchString2.Text)
                    End If
                Else
                    ' Every column gets its own parenthesised group, joined by or. Two columns and
                    ' the term cat give ([English]  = 'cat') or ([German]  = 'cat').
                    For i = 0 To cboSourceLanguage.Items.Count - 1
                        FilterString = FilterString & "([" & cboSourceLanguage.Items(i) & "] " & CreateSearchString(cboSearchString.Text)
                        If cboAndOr.Text <> "" And Trim(cboSearchString2.Text) <> "" Then
                            If cboAndOr.Text = "NOT" Then FilterString = FilterString & " And Not [" & cboSourceLanguage.Items(i) & "] " & CreateSearchString(cboSearchString2.Text) Else FilterString = FilterString & " " & cboAndOr.Text & " [" & cboSourceLanguage.Items(i) & "] " & CreateSearchString(cboSearchString2.Text)
                        End If
                        If i < cboSourceLanguage.Items.Count - 1 Then FilterString = FilterString & ") or " Else FilterString = FilterString & ")"
                    Next
                End If
                ' The filter is set on the table's DefaultView, which is shared, so it stays on
                ' that view until the next search replaces it.
                dv1.RowFilter = FilterString
                grdResults.DataSource = dv1
                grdResults = GridStyle(grdResults, dv1)
            End If
        Catch exc As Exception
            ' A filter the view cannot take ends the search: the reason is shown, not a result.
            MsgBox(exc.Message, , Nothing)
            stBar.Panels(1).Text = ""
            stBar.Panels(2).Text = ""
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try

        ' This history update runs even when validation stopped the search, but not after the
        ' wildcard Exit Sub or a failed search. Only text not already in the list is added.
        For i = 0 To cboSearchString.Items.Count - 1
            If cboSearchString.Items(i) = cboSearchString.Text Then blFound = True
        Next
        If blFound = False And Trim(cboSearchString.Text) <> "" Then
            cboSearchString.Items.Add(cboSearchString.Text)
        End If
        blFound = False
        For i = 0 To cboSearchString2.Items.Count - 1
            If cboSearchString2.Items(i) = cboSearchString2.Text Then blFound = True
        Next
        If blFound = False And Trim(cboSearchString2.Text) <> "" Then
            cboSearchString2.Items.Add(cboSearchString2.Text)
        End If
        stBar.Panels(1).Text = "Searching done!"
        stBar.Panels(2).Text = "Results: " & dv1.Count
        Cursor.Current = Cursors.Default
    End Sub
    Private Sub cmdSearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.MouseHover
        stBar.Panels(0).Text = "Search the selected glossary."
    End Sub
    Private Sub cmdSearch_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.MouseLeave
        stBar.Panels(0).Text = ""
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ds = Nothing
        Me.Close()
    End Sub
    ''' <summary>
    ''' After confirmation, each table in ds is written to every listed path whose file name equals
    ''' the table name. A table with no matching entry is not written.
    ''' </summary>
    Private Sub cmdSaveChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChanges.Click
        Dim i, result As Integer
        Try
            result = MsgBox("Are you sure you want to save your changes permanently?", MsgBoxStyle.YesNo, Nothing)
            If result = MsgBoxResult.Yes Then
                For i = 0 To ds.Tables.Count - 1
                    Dim dsTemp As New DataSet
                    Dim icount As Integer

                    ds.Tables(i).AcceptChanges()
                    ' Merging into a fresh DataSet makes WriteXml write just this one table.
                    dsTemp.Merge(ds.Tables(i))
                    For icount = 0 To cboGlossary.Items.Count - 1
                        If RetrieveFileName(cboGlossary.Items(icount)) = ds.Tables(i).TableName Then
                            dsTemp.WriteXml(cboGlossary.Items(icount))
                        End If
                    Next
                    dsTemp = Nothing
                Next
                stBar.Panels(0).Text = "Glossaries successfully saved."
                ' Cleared only after every table has been written.
                bolChange = False
            End If
        Catch exc As Exception
            ' The edits stay in the grid, and the flag stays set, so the save can be tried again.
            stBar.Panels(0).Text = exc.Message
        End Try

    End Sub
    Private Sub cmdSaveChanges_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChanges.MouseHover
        stBar.Panels(0).Text = "Save changes to currently selected glossary."
    End Sub
    Private Sub cmdSaveChanges_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChanges.MouseLeave
        If stBar.Panels(0).Text = "Save changes to currently selected glossary." Then
            stBar.Panels(0).Text = ""
        End If
    End Sub
    Private Sub cmdExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseHover
        stBar.Panels(0).Text = "Exit application."
    End Sub
    Private Sub cmdExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseLeave
        stBar.Panels(0).Text = ""
    End Sub
    Private Sub cboSourceLanguage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSourceLanguage.Click

    End Sub
    Private Sub grdResults_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdResults.CurrentCellChanged
        ' Set on every move of the current cell, so it marks a possible edit rather than a
        ' confirmed change.
        bolChange = True
    End Sub

    Private Sub cboSourceLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSourceLanguage.SelectedIndexChanged

    End Sub

    Private Sub grdResults_Navigate(ByVal sender As Object, ByVal ne As NavigateEventArgs) Handles grdResults.Navigate

    End Sub
End Class
