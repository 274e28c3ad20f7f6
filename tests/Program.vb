Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once, as it starts itself: frmParent runs its message loop on its own
''' thread, in the program's output folder, on a fresh registry that already lists one glossary.
''' Tests act on that thread, as a user would.
''' </summary>
Public Class Program
    Public Shared Parent As frmParent
    Public Shared Search As frmSearch
    ' A fresh folder for the files a test writes, and the glossary registered before the start.
    Public Shared Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public Shared Terms As String = Folder & "\terms.xml"
    Public Shared StartList As New List(Of String)
    ' The texts of the message boxes answered since the last call of Answer.
    Public Shared Messages As New List(Of String)
    Private Shared tmrAnswer As System.Windows.Forms.Timer

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Folder & "/registry")
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        If File.Exists("CustomGlossary.xml") Then File.Delete("CustomGlossary.xml")
        If Directory.Exists("Export") Then Directory.Delete("Export", True)
        WriteGlossary(Terms, "house|Haus|maison", "House boat|Hausboot|péniche", "garden|Garten|jardin", "greenhouse|Gewächshaus|serre")
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("SOFTWARE\Digger\Files").SetValue("File002", Terms)

        Dim evReady As New ManualResetEvent(False)
        Dim frmStarted As frmParent = Nothing
        Dim thUI As New Thread(Sub()
                                   X11.WaitForDisplay()
                                   frmStarted = New frmParent
                                   AddHandler frmStarted.Shown, Sub() evReady.Set()
                                   Application.Run(frmStarted)
                               End Sub)
        thUI.IsBackground = True
        thUI.SetApartmentState(ApartmentState.STA)
        thUI.Start()
        evReady.WaitOne(60000)
        ' Shared fields are not read on the UI thread before this constructor ends.
        Dim lstStart As New List(Of String)
        frmStarted.Invoke(Sub() lstStart.AddRange(CType(frmStarted.MdiChildren(0), frmSearch).cboGlossary.Items.Cast(Of String)))
        StartList = lstStart
        Parent = frmStarted
        Search = Parent.MdiChildren(0)
    End Sub

    ' Writes a glossary as the program writes one: rows "English|German|French" in a table named
    ' after the file.
    Public Shared Sub WriteGlossary(ByVal strFile As String, ByVal ParamArray strRows() As String)
        Dim dsGlossary As New DataSet
        Dim dtGlossary As DataTable = dsGlossary.Tables.Add(RetrieveFileName(strFile))
        dtGlossary.Columns.Add("English")
        dtGlossary.Columns.Add("German")
        dtGlossary.Columns.Add("French")
        For Each strRow As String In strRows
            dtGlossary.Rows.Add(Split(strRow, "|"))
        Next
        Directory.CreateDirectory(Path.GetDirectoryName(Replace(strFile, "\", "/")))
        dsGlossary.WriteXml(strFile)
    End Sub

    Public Shared Function ReadGlossary(ByVal strFile As String) As DataTable
        Dim dsGlossary As New DataSet
        dsGlossary.ReadXml(strFile)
        Return dsGlossary.Tables(0)
    End Function

    ' The registry values that hold strFile.
    Public Shared Function Registered(ByVal strFile As String) As Integer
        Dim rkFiles As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Digger\Files")
        Return rkFiles.GetValueNames.Count(Function(strName) rkFiles.GetValue(strName) = strFile)
    End Function

    Public Shared Sub UI(ByVal actDo As Action)
        Parent.Invoke(actDo)
    End Sub

    ' Clicks a picture or a button as a user does.
    Public Shared Sub Click(ByVal ctlClicked As Control)
        UI(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctlClicked, New Object() {EventArgs.Empty}))
    End Sub

    Public Shared Sub Pick(ByVal mnuItem As MenuItem)
        UI(Sub() mnuItem.PerformClick())
    End Sub

    ' Picks a menu item that opens a dialog, and returns the dialog once it shows.
    Public Shared Function PickDialog(Of T As Form)(ByVal mnuItem As MenuItem) As T
        Dim frmFound As T = Nothing
        Parent.BeginInvoke(New MethodInvoker(AddressOf mnuItem.PerformClick))
        For intTry As Integer = 1 To 100
            UI(Sub() frmFound = Application.OpenForms.OfType(Of T).FirstOrDefault)
            If frmFound IsNot Nothing AndAlso frmFound.Visible Then Return frmFound
            Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    ' The search window's list as the refresh picture gives it.
    Public Shared Function Refresh() As List(Of String)
        Dim lstGlossaries As New List(Of String)
        Click(Search.cmdRefresh)
        UI(Sub() lstGlossaries.AddRange(Search.cboGlossary.Items.Cast(Of String)))
        Return lstGlossaries
    End Function

    ' From now on answers each modal box or dialog as a user would: a file dialog takes strPath as
    ' the file name, a folder dialog as the folder; then the button captioned strButton, or else
    ' its first button, is pressed. Messages keeps the text of each message box.
    Public Shared Sub Answer(ByVal strButton As String, Optional ByVal strPath As String = "")
        UI(Sub()
               Messages.Clear()
               If tmrAnswer IsNot Nothing Then tmrAnswer.Stop()
               tmrAnswer = New System.Windows.Forms.Timer
               tmrAnswer.Interval = 100
               AddHandler tmrAnswer.Tick, Sub() AnswerBox(strButton, strPath)
               tmrAnswer.Start()
           End Sub)
    End Sub

    Private Shared Sub AnswerBox(ByVal strButton As String, ByVal strPath As String)
        For Each frmBox As Form In Application.OpenForms
            If frmBox.Modal And frmBox.GetType.Namespace = "System.Windows.Forms" Then
                If Field(frmBox, "msgbox_text") IsNot Nothing Then Messages.Add(Field(frmBox, "msgbox_text"))
                If TypeOf Field(frmBox, "owner") Is FolderBrowserDialog Then CType(Field(frmBox, "owner"), FolderBrowserDialog).SelectedPath = strPath
                For Each ctlBox As Control In frmBox.Controls
                    If ctlBox.GetType Is GetType(ComboBox) AndAlso CType(ctlBox, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then ctlBox.Text = strPath
                Next
                Dim btnAnswer As Button = frmBox.Controls.OfType(Of Button).FirstOrDefault(Function(btn) btn.Text = strButton)
                If btnAnswer Is Nothing Then btnAnswer = frmBox.Controls.OfType(Of Button).First
                btnAnswer.PerformClick()
                Exit Sub
            End If
        Next
    End Sub

    Private Shared Function Field(ByVal frmBox As Form, ByVal strName As String) As Object
        Dim fiField As FieldInfo = frmBox.GetType.GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance)
        If fiField Is Nothing Then Return Nothing
        Return fiField.GetValue(frmBox)
    End Function
End Class

''' <summary>
''' Mono's Windows Forms opens the X display once, in a type initializer: when that first connection
''' fails, no form can be made in this process. Under load it failed now and then at the start of a
''' test run, so the display is first opened here, again until it answers.
''' </summary>
Public Class X11
    <System.Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal ptrName As IntPtr) As IntPtr
    End Function

    Public Shared Sub WaitForDisplay()
        For intTry As Integer = 1 To 100
            If XOpenDisplay(IntPtr.Zero) <> IntPtr.Zero Then Exit Sub
            Thread.Sleep(100)
        Next
    End Sub
End Class
