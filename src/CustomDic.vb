''' <summary>
''' Lets the user define up to six named text fields for a glossary table, add records to it and
''' save it as XML. The table is kept in ds under a name ending in "CustomGlossary.xml".
''' LoadFormControls finds it there, or reads the file beside the running assembly into ds, and
''' fills six slots: a checkbox, setup box, label, entry box and a txtOrig box holding the name as
''' loaded. SaveCustomFields compares each setup box with its txtOrig box to rename, add and drop
''' columns, writes the file, then clears the slots with HideFormControls and refills them with
''' LoadFormControls. cmdAddRecord_Click appends one row from the entry boxes and rewrites the whole
''' table to the path in txtCustomGL, while the form width switches between a narrow entry view and
''' a wide setup view.
''' </summary>
Public Class CustomDic
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Supplies FileExists, which decides whether a glossary file is looked for, and IsNull, which
    ''' is used when padding the first row before a save.
    ''' </summary>
    Dim cDefaults As New Defaults

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Applies the setup fields to the glossary table and writes the file. With a location ending
    ''' in "CustomGlossary.xml" the existing table is renamed, extended and trimmed. Otherwise, or
    ''' when reading the file fails, a new file is built from the non-blank names. Any failure
    ''' ends the save with its message in the status bar.
    ''' </summary>
    Private Sub SaveCustomFields()
        ' bFound and table record which table of ds holds the glossary; if several names match,
        ' the last one wins, and when none matches table stays 0.
        Dim bFound As Boolean
        Dim table As Integer
        Dim intChanges As Integer
        Dim column As DataColumn
        Dim row As DataRow
        Dim saveds As DataSet
        Dim newds As New DataSet
        Dim newtbl As New DataTable
        saveds = New DataSet
        Dim i As Integer
        Try
            ' "CustomGlossary.xml" is 18 characters long, so this test and the similar ones below
            ' match the bare name or any path ending in \CustomGlossary.xml.
            If Strings.Right(txtCustomGL.Text, 18) = "CustomGlossary.xml" Then ' If dataset is dependent upon external XML file...
                For i = 0 To ds.Tables.Count - 1 ' Check all tables in dataset...
                    If Strings.Right(ds.Tables(i).TableName, 18) = "CustomGlossary.xml" Then ' If existing table is found...
                        table = i
                        bFound = True
                    End If
                Next
                Try
                    ' When ds does not hold the table yet, the file is read into ds; table is
                    ' still 0 here, so the name from RetrieveFileName goes to ds.Tables(0).
                    If bFound = False Then
                        ds.ReadXml(txtCustomGL.Text)
                        ds.Tables(table).TableName = RetrieveFileName(txtCustomGL.Text)
                    End If
                    ' newtbl now refers to the same DataTable object as ds.Tables(table), so a
                    ' column added to newtbl in the Catch below is added to the glossary table in
                    ' ds.
                    newtbl = ds.Tables(table)
                Catch ex As Exception
                    ' A failed read, or a dataset with no table at that position, falls through to
                    ' building a new file from the setup fields.
                    GoTo Reject
                End Try
                Try
                    ' Renames columns by position: a column is renamed when it still carries a
                    ' slot's loaded name and that slot's setup box holds a different, non-blank
                    ' name. For example, with txtOrig2 "Term" and txtCustomF2 "Word", whichever
                    ' column is named "Term" becomes "Word". The six checks run in order on the
                    ' same column, so each check sees a name just written by the one before it.
                    ' Columns(intChanges) throws once intChanges reaches the column count, which
                    ' ends the loop with intChanges at the first missing position.
                    For intChanges = 0 To 5
                        If Trim(txtCustomF1.Text) <> Trim(txtOrig1.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig1.Text) AndAlso Trim(txtCustomF1.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF1.Text)

                        End If
                        If Trim(txtCustomF2.Text) <> Trim(txtOrig2.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig2.Text) AndAlso Trim(txtCustomF2.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF2.Text)

                        End If
                        If Trim(txtCustomF3.Text) <> Trim(txtOrig3.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig3.Text) AndAlso Trim(txtCustomF3.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF3.Text)

                        End If
                        If Trim(txtCustomF4.Text) <> Trim(txtOrig4.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig4.Text) AndAlso Trim(txtCustomF4.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF4.Text)

                        End If
                        If Trim(txtCustomF5.Text) <> Trim(txtOrig5.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig5.Text) AndAlso Trim(txtCustomF5.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF5.Text)

                        End If
                        If Trim(txtCustomF6.Text) <> Trim(txtOrig6.Text) And ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtOrig6.Text) AndAlso Trim(txtCustomF6.Text) <> "" Then

                            ds.Tables(table).Columns(intChanges).ColumnName = Trim(txtCustomF6.Text)

                        End If
                    Next
                Catch ex As Exception
                    ' Only the missing-column error adds a column, and only one, named from the
                    ' slot numbered intChanges + 1. With a three-column table the loop stops at
                    ' intChanges 3, so a column named from txtCustomF4 is added at position 3. Any
                    ' other error, such as renaming to a name the table already has, ends the
                    ' renaming with no column added.
                    If Strings.Left(ex.Message, 18) = "Cannot find column" Then
                        If intChanges = 0 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF1.Text)
                            newtbl.Columns.Add(column)
                        End If
                        If intChanges = 1 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF2.Text)
                            newtbl.Columns.Add(column)
                        End If
                        If intChanges = 2 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF3.Text)
                            newtbl.Columns.Add(column)
                        End If
                        If intChanges = 3 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF4.Text)
                            newtbl.Columns.Add(column)
                        End If
                        If intChanges = 4 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF5.Text)
                            newtbl.Columns.Add(column)
                        End If
                        If intChanges = 5 Then
                            column = New DataColumn()
                            column.DataType = System.Type.GetType("System.String")
                            column.ColumnName = Trim(txtCustomF6.Text)
                            newtbl.Columns.Add(column)
                        End If
                    End If
                End Try
                ' WriteXml leaves out null cells. A new column with no value in any row would not
                ' appear in the file and would be gone on the next load. Empty strings in the
                ' first row keep every column up to intChanges in the file; with all six columns
                ' there, intChanges has run past the last one.
                If ds.Tables(table).Rows.Count > 0 Then
                    ' In the three-column example the column just added at position 3 is padded
                    ' too, since i runs from 0 to Math.Min(3, 3) = 3.
                    For i = 0 To Math.Min(intChanges, ds.Tables(table).Columns.Count - 1)
                        If cDefaults.IsNull(ds.Tables(table).Rows(0).Item(i), "") = "" Then ds.Tables(table).Rows(0).Item(i) = ""
                    Next
                End If
                Try
                    ' Columns are removed from the last slot to the first because RemoveAt shifts
                    ' later columns left, and going downwards keeps each index on its own slot's
                    ' column. With six columns and chk2 and chk5 unticked, index 4 goes first,
                    ' then index 1, leaving the columns of slots 1, 3, 4 and 6. A failure in any
                    ' removal skips the removals after it without a message.
                    If (Not chk6.Checked) And (ds.Tables(table).Columns.Count = 6) Then ds.Tables(table).Columns.RemoveAt(5)
                    If (Not chk5.Checked) And (ds.Tables(table).Columns.Count >= 5) Then ds.Tables(table).Columns.RemoveAt(4)
                    If (Not chk4.Checked) And (ds.Tables(table).Columns.Count >= 4) Then ds.Tables(table).Columns.RemoveAt(3)
                    If (Not chk3.Checked) And (ds.Tables(table).Columns.Count >= 3) Then ds.Tables(table).Columns.RemoveAt(2)
                    If (Not chk2.Checked) And (ds.Tables(table).Columns.Count >= 2) Then ds.Tables(table).Columns.RemoveAt(1)
                    If (Not chk1.Checked) And (ds.Tables(table).Columns.Count >= 1) Then ds.Tables(table).Columns.RemoveAt(0)
                Catch ex As Exception
                End Try
                ' The table is merged into an empty DataSet so the file holds only the glossary
                ' table and none of the other tables of ds.
                saveds.Merge(ds.Tables(table))
                saveds.WriteXml(txtCustomGL.Text)
                saveds = Nothing
            Else ' Otherwise, if not dependent upon external XML file...
' Reached from the Else branch, or from the GoTo above when reading the existing file failed. A
' column is added for each non-blank setup box in slot order, so blank slots leave no gap: names
' in slots 1 and 3 give columns 0 and 1.
Reject:
                If (Trim(txtCustomF1.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF1.Text)
                    newtbl.Columns.Add(column)
                End If
                If (Trim(txtCustomF2.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF2.Text)
                    newtbl.Columns.Add(column)
                End If
                If (Trim(txtCustomF3.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF3.Text)
                    newtbl.Columns.Add(column)
                End If
                If (Trim(txtCustomF4.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF4.Text)
                    newtbl.Columns.Add(column)
                End If
                If (Trim(txtCustomF5.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF5.Text)
                    newtbl.Columns.Add(column)
                End If
                If (Trim(txtCustomF6.Text) <> "") Then
                    column = New DataColumn()
                    column.DataType = System.Type.GetType("System.String")
                    column.ColumnName = Trim(txtCustomF6.Text)
                    newtbl.Columns.Add(column)
                End If
                ' The empty strings give the new columns a value in the single row, so they are
                ' present in the written file.
                row = newtbl.NewRow()
                If (Trim(txtCustomF1.Text) <> "") Then
                    row(0) = ""
                End If
                If (Trim(txtCustomF2.Text) <> "") Then
                    row(1) = ""
                End If
                If (Trim(txtCustomF3.Text) <> "") Then
                    row(2) = ""
                End If
                If (Trim(txtCustomF4.Text) <> "") Then
                    row(3) = ""
                End If
                If (Trim(txtCustomF5.Text) <> "") Then
                    row(4) = ""
                End If
                If (Trim(txtCustomF6.Text) <> "") Then
                    row(5) = ""
                End If
                ' Naming the table "CustomGlossary.xml" lets the suffix tests in this form find it
                ' once it is merged into ds.
                newtbl.TableName = "CustomGlossary.xml"
                newtbl.Rows.Add(row)
                newds.Tables.Add(newtbl)
                ' The new file goes in the folder of the running assembly: InStrRev finds the last
                ' backslash and Strings.Left keeps the path up to and including it, so an assembly
                ' at "C:\App\run.exe" gives "C:\App\CustomGlossary.xml".
                newds.WriteXml(Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) + "CustomGlossary.xml")
                ' Pointing txtCustomGL at the new file makes cmdAddRecord_Click write there, and
                ' it lets the next save take the branch that edits the existing table.
                txtCustomGL.Text = Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) + "CustomGlossary.xml"
                stBar.Text = "Custom dictionary successfully created!"
                ' Merging puts the new table into ds, where LoadFormControls and
                ' cmdAddRecord_Click look for it.
                ds.Merge(newds)
                newds = Nothing
            End If
            Try
                If Trim(txtCustomF1.Text) <> "" Then
                    lbl1.Text = Trim(txtCustomF1.Text) + ":"
                    txtOrig1.Text = txtCustomF1.Text
                End If
                If Trim(txtCustomF2.Text) <> "" Then
                    lbl2.Text = Trim(txtCustomF2.Text) + ":"
                    txtOrig2.Text = txtCustomF2.Text
                End If
                If Trim(txtCustomF3.Text) <> "" Then
                    lbl3.Text = Trim(txtCustomF3.Text) + ":"
                    txtOrig3.Text = txtCustomF3.Text
                End If
                If Trim(txtCustomF4.Text) <> "" Then
                    lbl4.Text = Trim(txtCustomF4.Text) + ":"
                    txtOrig4.Text = txtCustomF4.Text
                End If
                If Trim(txtCustomF5.Text) <> "" Then
                    lbl5.Text = Trim(txtCustomF5.Text) + ":"
                    txtOrig5.Text = txtCustomF5.Text
                End If
                If Trim(txtCustomF6.Text) <> "" Then
                    lbl6.Text = Trim(txtCustomF6.Text) + ":"
                    txtOrig6.Text = txtCustomF6.Text
                End If
            Catch ex As Exception
            End Try
            ' HideFormControls empties all six slots and LoadFormControls refills them from the
            ' column names now in ds, so a slot whose column was just removed stays empty.
            HideFormControls()
            LoadFormControls()

            ' LoadFormControls narrows the form, so the setup view is widened again with the same
            ' sizes that cmdSetup_Click uses.
            Me.Width = 800
            GroupBox3.Width = 752
            txtCustomGL.Width = 720
        Catch ex As Exception
            ' Any failure not handled above, such as WriteXml failing on the path in txtCustomGL,
            ' ends the save here with its message.
            stBar.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Clears the label, entry box, setup box and txtOrig box of every slot and unticks every
    ''' checkbox. Unticking a ticked box also runs its CheckedChanged handler; the lines here hide
    ''' the boxes either way.
    ''' </summary>
    Private Sub HideFormControls()
        lbl1.Text = ""
        txtCF1.Text = ""
        txtCF1.Visible = False
        chk1.Checked = False
        txtCustomF1.Visible = False
        txtCustomF1.Text = ""
        txtOrig1.Text = ""
        lbl2.Text = ""
        txtCF2.Text = ""
        txtCF2.Visible = False
        chk2.Checked = False
        txtCustomF2.Visible = False
        txtCustomF2.Text = ""
        txtOrig2.Text = ""
        lbl3.Text = ""
        txtCF3.Text = ""
        txtCF3.Visible = False
        chk3.Checked = False
        txtCustomF3.Visible = False
        txtCustomF3.Text = ""
        txtOrig3.Text = ""
        lbl4.Text = ""
        txtCF4.Text = ""
        txtCF4.Visible = False
        chk4.Checked = False
        txtCustomF4.Visible = False
        txtCustomF4.Text = ""
        txtOrig4.Text = ""
        lbl5.Text = ""
        txtCF5.Text = ""
        txtCF5.Visible = False
        chk5.Checked = False
        txtCustomF5.Visible = False
        txtCustomF5.Text = ""
        txtOrig5.Text = ""
        lbl6.Text = ""
        txtCF6.Text = ""
        txtCF6.Visible = False
        chk6.Checked = False
        txtCustomF6.Visible = False
        txtCustomF6.Text = ""
        txtOrig6.Text = ""
    End Sub
    Private Sub CustomDic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadFormControls()
    End Sub

    ''' <summary>
    ''' Fills the slots from the glossary table, looking first in ds and only then in the file. The
    ''' form starts in its narrow view and is widened only when no file is reported.
    ''' </summary>
    Private Sub LoadFormControls()
        Dim newds As New DataSet
        Dim bCustomTable As Boolean
        Me.Width = 520
        ' txtCustomGL gets the path beside the running assembly, built as in SaveCustomFields,
        ' only when cDefaults.FileExists reports the file; otherwise it keeps its current text.
        If cDefaults.FileExists("CustomGlossary.xml") Then txtCustomGL.Text = Strings.Left(System.Reflection.Assembly.GetExecutingAssembly.Location, InStrRev(System.Reflection.Assembly.GetExecutingAssembly.Location, "\")) + "CustomGlossary.xml"
        Dim i As Integer
        Dim field As String
        Dim I3 As Integer
        Try
            ' Each slot gets the column name as setup text, loaded name and label, and a tick that
            ' shows the slot's boxes. Setting the setup box first lets its TextChanged handler
            ' write the name with a colon, which the label assignment then replaces with the bare
            ' name.
            For I3 = 0 To ds.Tables.Count - 1
                If Strings.Right(ds.Tables(I3).TableName, 18) = "CustomGlossary.xml" Then
                    bCustomTable = True
                    ' Columns(0) to Columns(5) are read by position. A table with fewer than six
                    ' columns throws at the first missing one and the Catch ends the loading, so
                    ' only the slots that exist are filled. bCustomTable is already True by
                    ' then, so the file is not read again.
                    field = ds.Tables(I3).Columns(0).ColumnName
                    If field <> "" Then
                        txtCustomF1.Text = field
                        txtOrig1.Text = field
                        lbl1.Text = field
                        chk1.Checked = True
                    End If
                    field = ds.Tables(I3).Columns(1).ColumnName
                    If field <> "" Then
                        txtCustomF2.Text = field
                        txtOrig2.Text = field
                        lbl2.Text = field
                        chk2.Checked = True
                    End If
                    field = ds.Tables(I3).Columns(2).ColumnName
                    If field <> "" Then
                        txtCustomF3.Text = field
                        txtOrig3.Text = field
                        lbl3.Text = field
                        chk3.Checked = True
                    End If
                    field = ds.Tables(I3).Columns(3).ColumnName
                    If field <> "" Then
                        txtCustomF4.Text = field
                        txtOrig4.Text = field
                        lbl4.Text = field
                        chk4.Checked = True
                    End If
                    field = ds.Tables(I3).Columns(4).ColumnName
                    If field <> "" Then
                        txtCustomF5.Text = field
                        txtOrig5.Text = field
                        lbl5.Text = field
                        chk5.Checked = True
                    End If
                    field = ds.Tables(I3).Columns(5).ColumnName
                    If field <> "" Then
                        txtCustomF6.Text = field
                        txtOrig6.Text = field
                        lbl6.Text = field
                        chk6.Checked = True
                    End If
                End If
            Next
            i = ds.Tables.Count()
        Catch ex As Exception
        End Try
        ' The file is read only when ds has no glossary table. It goes into a separate DataSet
        ' whose first table is renamed by RetrieveFileName and then merged into ds. Columns past
        ' the sixth have no slot and are skipped, and any read failure is ignored, leaving the
        ' slots filled so far.
        If bCustomTable = False Then
            Try
                If cDefaults.FileExists("CustomGlossary.xml") Then
                    i = 0
                    newds.ReadXml(txtCustomGL.Text)
                    newds.Tables(i).TableName = RetrieveFileName(txtCustomGL.Text)
                    For I3 = 0 To newds.Tables(i).Columns.Count - 1
                        field = (newds.Tables(i).Columns(I3).ColumnName)
                        If field <> "" And I3 = 0 Then
                            txtCustomF1.Text = field
                            txtOrig1.Text = field
                            lbl1.Text = field
                            chk1.Checked = True
                        End If
                        If field <> "" And I3 = 1 Then
                            txtCustomF2.Text = field
                            txtOrig2.Text = field
                            lbl2.Text = field
                            chk2.Checked = True
                        End If
                        If field <> "" And I3 = 2 Then
                            txtCustomF3.Text = field
                            txtOrig3.Text = field
                            lbl3.Text = field
                            chk3.Checked = True
                        End If
                        If field <> "" And I3 = 3 Then
                            txtCustomF4.Text = field
                            txtOrig4.Text = field
                            lbl4.Text = field
                            chk4.Checked = True
                        End If
                        If field <> "" And I3 = 4 Then
                            txtCustomF5.Text = field
                            txtOrig5.Text = field
                            lbl5.Text = field
                            chk5.Checked = True
                        End If
                        If field <> "" And I3 = 5 Then
                            txtCustomF6.Text = field
                            txtOrig6.Text = field
                            lbl6.Text = field
                            chk6.Checked = True
                        End If
                    Next
                    ds.Merge(newds)
                Else
                    ' With no file the wide view opens, showing the setup fields so the glossary
                    ' fields can be defined and saved.
                    Me.Width = 792
                End If
            Catch ex As Exception
            End Try
        End If
        newds = Nothing
    End Sub

    ''' <summary>
    ''' Ticking a slot shows its setup and entry boxes. Unticking hides them and empties the setup
    ''' box, so SaveCustomFields renames nothing from this slot and removes the slot's column when
    ''' the table has one. The handlers for chk2 to chk6 do the same for their slots.
    ''' </summary>
    Private Sub chk1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk1.CheckedChanged
        stBar.Text = ""
        If chk1.Checked = True Then
            txtCustomF1.Visible = True
            txtCF1.Visible = True
            txtCustomF1.Focus()
        Else
            txtCustomF1.Visible = False
            txtCustomF1.Text = ""
            txtCF1.Visible = False
        End If
    End Sub

    Private Sub chk2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk2.CheckedChanged
        stBar.Text = ""
        If chk2.Checked = True Then
            txtCustomF2.Visible = True
            txtCF2.Visible = True
            txtCustomF2.Focus()
        Else
            txtCustomF2.Visible = False
            txtCustomF2.Text = ""
            txtCF2.Visible = False
        End If
    End Sub

    Private Sub chk3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3.CheckedChanged
        stBar.Text = ""
        If chk3.Checked = True Then
            txtCustomF3.Visible = True
            txtCF3.Visible = True
            txtCustomF3.Focus()
        Else
            txtCustomF3.Visible = False
            txtCustomF3.Text = ""
            txtCF3.Visible = False
        End If
    End Sub

    Private Sub chk4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk4.CheckedChanged
        stBar.Text = ""
        If chk4.Checked = True Then
            txtCustomF4.Visible = True
            txtCF4.Visible = True
            txtCustomF4.Focus()
        Else
            txtCustomF4.Visible = False
            txtCustomF4.Text = ""
            txtCF4.Visible = False
        End If
    End Sub

    Private Sub chk5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk5.CheckedChanged
        stBar.Text = ""
        If chk5.Checked = True Then
            txtCustomF5.Visible = True
            txtCF5.Visible = True
            txtCustomF5.Focus()
        Else
            txtCustomF5.Visible = False
            txtCustomF5.Text = ""
            txtCF5.Visible = False
        End If
    End Sub

    Private Sub chk6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk6.CheckedChanged
        stBar.Text = ""
        If chk6.Checked = True Then
            txtCustomF6.Visible = True
            txtCF6.Visible = True
            txtCustomF6.Focus()
        Else
            txtCustomF6.Visible = False
            txtCustomF6.Text = ""
            txtCF6.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Keeps the label in step with the setup box while typing, and clears any earlier status
    ''' message; the handlers for slots 2 to 6 do the same.
    ''' </summary>
    Private Sub txtCustomF1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF1.TextChanged
        stBar.Text = ""
        lbl1.Text = txtCustomF1.Text + ":"
    End Sub

    Private Sub txtCustomF2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF2.TextChanged
        stBar.Text = ""
        lbl2.Text = txtCustomF2.Text + ":"
    End Sub

    Private Sub txtCustomF3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF3.TextChanged
        stBar.Text = ""
        lbl3.Text = txtCustomF3.Text + ":"
    End Sub

    Private Sub txtCustomF4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF4.TextChanged
        stBar.Text = ""
        lbl4.Text = txtCustomF4.Text + ":"
    End Sub

    Private Sub txtCustomF5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF5.TextChanged
        stBar.Text = ""
        lbl5.Text = txtCustomF5.Text + ":"
    End Sub

    Private Sub txtCustomF6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustomF6.TextChanged
        stBar.Text = ""
        lbl6.Text = txtCustomF6.Text + ":"
    End Sub


    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    Private Sub cmdExit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseHover
        stBar.Text = "Close form."
    End Sub

    Private Sub cmdExit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.MouseLeave
        stBar.Text = ""
    End Sub

    ''' <summary>
    ''' Adds one record to each table in ds whose name ends in "CustomGlossary.xml" and rewrites the
    ''' file at txtCustomGL from it. bReplace has indices 0 to 6, and only 1 to 6 are used, each
    ''' marking a slot with a non-blank entry.
    ''' </summary>
    Private Sub cmdAddRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRecord.Click
        Dim bCustom As Boolean
        Dim bReplace(6) As Boolean
        Dim newds As New DataSet
        Dim i As Integer
        stBar.Text = ""
        For i = 0 To ds.Tables.Count - 1
            If Strings.Right(ds.Tables(i).TableName, 18) = "CustomGlossary.xml" Then
                Try
                    ' A slot counts as defined when its label has text, and its trimmed entry goes
                    ' to the cell at the slot's position, so slot n writes column n - 1. A defined
                    ' slot with no matching column throws, and the Catch shows the message in the
                    ' status bar.
                    Dim row As DataRow = ds.Tables(i).NewRow()
                    If lbl1.Text <> "" Then
                        row(0) = Trim(txtCF1.Text)
                        If Trim(txtCF1.Text) <> "" Then bReplace(1) = True
                    End If
                    If lbl2.Text <> "" Then
                        row(1) = Trim(txtCF2.Text)
                        If Trim(txtCF2.Text) <> "" Then bReplace(2) = True
                    End If
                    If lbl3.Text <> "" Then
                        row(2) = Trim(txtCF3.Text)
                        If Trim(txtCF3.Text) <> "" Then bReplace(3) = True
                    End If
                    If lbl4.Text <> "" Then
                        row(3) = Trim(txtCF4.Text)
                        If Trim(txtCF4.Text) <> "" Then bReplace(4) = True
                    End If
                    If lbl5.Text <> "" Then
                        row(4) = Trim(txtCF5.Text)
                        If Trim(txtCF5.Text) <> "" Then bReplace(5) = True
                    End If
                    If lbl6.Text <> "" Then
                        row(5) = Trim(txtCF6.Text)
                        If Trim(txtCF6.Text) <> "" Then bReplace(6) = True
                    End If

                    ' A row whose entries are all blank is not added. With labels on slots 1 and
                    ' 2, "alpha" in slot 1 and slot 2 left empty, the row ("alpha", "") is added
                    ' because bReplace(1) is True.
                    If bReplace(1) = True Or bReplace(2) = True Or bReplace(3) = True Or bReplace(4) = True Or bReplace(5) = True Or bReplace(6) = True Then
                        ds.Tables(i).Rows.Add(row)
                        stBar.Text = "Record successfully added!"
                        ' The whole table, new row included, is merged into newds and written,
                        ' replacing the file at the path in txtCustomGL.
                        newds.Merge(ds.Tables(i))
                        newds.WriteXml(txtCustomGL.Text)
                    End If
                    ' The entry boxes are cleared and focus returns to the first one even when no
                    ' row was added.
                    txtCF1.Text = ""
                    txtCF2.Text = ""
                    txtCF3.Text = ""
                    txtCF4.Text = ""
                    txtCF5.Text = ""
                    txtCF6.Text = ""
                    txtCF1.Focus()
                Catch ex As Exception
                    stBar.Text = ex.Message
                End Try
                ' bCustom is set for any matching table, even when adding failed, so the not-found
                ' message shows only when ds has no glossary table.
                bCustom = True
            End If
        Next i
        newds = Nothing
        If bCustom = False Then stBar.Text = "Custom glossary could not be found."
    End Sub

    Private Sub cmdAddRecord_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRecord.MouseHover
        stBar.Text = "Add new record to custom dictionary."
    End Sub

    Private Sub cmdAddRecord_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAddRecord.MouseLeave
        ' Clears only its own hint, so a result such as "Record successfully added!" set by the
        ' click stays visible after the pointer leaves.
        If stBar.Text = "Add new record to custom dictionary." Then stBar.Text = ""
    End Sub

    ''' <summary>
    ''' The save ends by reloading the slots from ds and leaves the wide setup view open.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveCustomFields()
    End Sub

    ''' <summary>
    ''' Shows the setup fields by widening the form, the group box and the path box; cmdHide_Click
    ''' restores the narrow sizes.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Me.Width = 800
        GroupBox3.Width = 752
        txtCustomGL.Width = 720
        stBar.Text = ""
    End Sub

    Private Sub cmdSetup_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.MouseHover
        stBar.Text = "Show custom glossary setup fields."
    End Sub

    Private Sub cmdSetup_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide.Click
        Me.Width = 528
        GroupBox3.Width = 488
        txtCustomGL.Width = 456
        stBar.Text = ""
    End Sub

    Private Sub cmdHide_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide.MouseHover
        stBar.Text = "Close custom glossary setup fields."
    End Sub

    Private Sub cmdHide_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide.MouseLeave
        stBar.Text = ""
    End Sub

    Private Sub cmdSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.MouseHover
        stBar.Text = "Save changes to custom dictionary fields."
    End Sub

    Private Sub cmdSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.MouseLeave
        ' Follows the same rule as cmdAddRecord_MouseLeave, so a save result or error message
        ' stays after the pointer leaves.
        If stBar.Text = "Save changes to custom dictionary fields." Then stBar.Text = ""
    End Sub
End Class
