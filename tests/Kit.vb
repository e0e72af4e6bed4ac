Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh copy of the program's empty database in a temporary working
''' folder, set up as MAIN sets it up, and answers for the modal dialogs the program opens.
''' </summary>
Public Module Kit
    ''' <summary>Texts of the message boxes shown since the last NewDb, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private ReadOnly Seen As New HashSet(Of Form)
    Private ReadOnly Known As New HashSet(Of Form)
    Private WithEvents Tick As Timer
    Private TickThread As Threading.Thread
    Private Waited As Integer

    ''' <summary>
    ''' Makes a new working folder holding POSPRO.INI and PosData.MDB (the build's POSDATA.NEW),
    ''' points the program's globals at it as MAIN and frmMAIN_Load do, and returns its path.
    ''' </summary>
    Public Function NewDb() As String
        CloseAll()
        g_loggedon = False
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pos-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory
        File.Copy(Path.Combine(bin, "POSDATA.NEW"), Path.Combine(dir, "PosData.MDB"))
        File.Copy(Path.Combine(bin, "POSPRO.INI"), Path.Combine(dir, "POSPRO.INI"))
        Environment.CurrentDirectory = dir
        demoversion = True
        g_startpath = dir
        g_inifile = dir & "\POSPRO.INI"
        usedb = "ACCESS"
        mdbfile = "PosData.MDB"
        mdbconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source=PosData.MDB;Jet OLEDB:Database Password=" & INIRead(g_inifile, "ACCESS", "PASSWORD") & ";"
        akmconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data source="
        g_akmproshop_db = ""
        Messages.Clear()
        Pending.Clear()
        Return dir
    End Function

    ''' <summary>
    ''' Disposes the windows the program opened and left undisposed: Mono would otherwise finalize
    ''' them at the end of the run, which can crash it.
    ''' </summary>
    Public Sub CloseAll()
        For Each f As Form In Application.OpenForms.Cast(Of Form).Concat(Seen).Concat(Known).ToList()
            f.Dispose()
        Next
        Seen.Clear()
        Known.Clear()
    End Sub

    ''' <summary>Lets the message loop run until the condition holds, failing after ten seconds.</summary>
    Public Sub Pump(ByVal condition As Func(Of Boolean))
        Dim until As DateTime = DateTime.Now.AddSeconds(10)
        Do Until condition()
            If DateTime.Now > until Then Throw New TimeoutException("the condition never held; open: " & String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.Name)) & "; messages: " & String.Join(" | ", Messages))
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>An answer for frmLogin: types the user id and password and presses OK.</summary>
    Public Function LogIn(ByVal user As String, ByVal password As String) As Action(Of Form)
        Return Sub(f)
                   Dim dlg As frmLogin = f
                   dlg.txtUSERID.Text = user
                   dlg.txtPASSWORD.Text = password
                   dlg.cmdOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Starts the program as MAIN does after its INI reads, on a fresh database: the demo screen
    ''' is passed with Begin and ADMIN logs in. Returns the main window, shown.
    ''' </summary>
    Public Function StartMain() As frmMAIN
        NewDb()
        ASSIGN_LICENSE()
        UPDATEDB()
        Add_Cash_Customer()
        Dim main As New frmMAIN
        Answer(Press("cmdBegin"), LogIn("admin", "admin"))
        main.Show()
        main.Activate()
        Pump(Function() g_loggedon)
        Return main
    End Function

    ''' <summary>Rows of a query run through the program's own SQL_DATATABLE.</summary>
    Public Function Rows(ByVal sql As String) As DataTable
        Dim dt As New DataTable
        Assert.NotEqual(-1, SQL_DATATABLE(dt, sql, "ACCESS"))
        Return dt
    End Function

    ''' <summary>
    ''' Queues answers for the next modal windows (message boxes included), one each, in order.
    ''' A modal window that comes with no answer queued is closed with its first button.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray actions() As Action(Of Form))
        For Each a In actions
            Pending.Enqueue(a)
        Next
        ' A Windows Forms timer ticks in the message loops of the thread that started it.
        If TickThread IsNot Threading.Thread.CurrentThread Then
            If Tick IsNot Nothing Then Tick.Dispose()
            Tick = New Timer With {.Interval = 50}
            Tick.Start()
            TickThread = Threading.Thread.CurrentThread
        End If
    End Sub

    ''' <summary>An answer for InputBox: types the text and presses OK.</summary>
    Public Function Typed(ByVal text As String) As Action(Of Form)
        Return Sub(f)
                   FindTextBox(f).Text = text
                   Click(f, "OK")
               End Sub
    End Function

    ''' <summary>
    ''' Does the click that opens a modal window and works that window from its own message loop,
    ''' so that the windows it opens in turn can be answered; then closes it if it is still open,
    ''' disposes it, and throws again what the work threw.
    ''' </summary>
    Public Sub Work(ByVal click As Action, ByVal job As Action(Of Form))
        Dim err As Exception = Nothing, w As Form = Nothing
        Answer(Sub(f)
                   w = f
                   f.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           job(f)
                                                       Catch ex As Exception
                                                           err = ex
                                                       End Try
                                                       If Not f.Visible Then Exit Sub
                                                       Pump(Function() Form.ActiveForm Is f)
                                                       f.Close()
                                                   End Sub))
               End Sub)
        click()
        w.Dispose()
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Raises a control's event through its protected On method, such as OnLostFocus.</summary>
    Public Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>An answer that presses the button whose text or name is given.</summary>
    Public Function Press(ByVal button As String) As Action(Of Form)
        Return Sub(f) Click(f, button)
    End Function

    Public Sub Click(ByVal f As Form, ByVal button As String)
        Dim b As Button = FindButton(f, button.Replace("&", ""))
        If b Is Nothing Then Throw New InvalidOperationException("no button " & button & " on " & f.Text)
        b.PerformClick()
    End Sub

    Private Function FindButton(ByVal c As Control, ByVal key As String) As Button
        For Each child As Control In c.Controls
            If TypeOf child Is Button AndAlso (child.Text.Replace("&", "") = key OrElse child.Name = key) Then Return child
            Dim inner As Button = FindButton(child, key)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Sub Tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tick.Tick
        Dim top As Form = Nothing
        For Each f As Form In Application.OpenForms
            Known.Add(f) ' a window closed in its own Load is seen only here
            If f.Modal AndAlso f.Visible AndAlso Not Seen.Contains(f) Then top = f
        Next
        If top Is Nothing Then Exit Sub
        ' Mono ignores Close while another modal window is the active one: wait (a while) for it.
        If Form.ActiveForm IsNot top AndAlso Waited < 40 Then Waited += 1 : Exit Sub
        Waited = 0
        Seen.Add(top)
        ' A dialog component hides its window and shows the same one the next time.
        AddHandler top.VisibleChanged, Sub() If Not top.Visible Then Seen.Remove(top)
        Dim text As FieldInfo = top.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(top)))
        If Pending.Count > 0 Then
            ' Run after this tick returns, so that the timer can answer a window the answer opens.
            Dim answer As Action(Of Form) = Pending.Dequeue()
            top.BeginInvoke(New Action(Sub()
                                           Try
                                               answer(top)
                                           Catch ex As Exception
                                               Messages.Add("answer failed: " & ex.Message)
                                               top.Close()
                                           End Try
                                       End Sub))
        ElseIf text IsNot Nothing Then
            FirstButton(top).PerformClick()
        Else
            top.Close()
        End If
    End Sub

    Private Function FindTextBox(ByVal c As Control) As TextBox
        For Each child As Control In c.Controls
            If TypeOf child Is TextBox Then Return child
            Dim inner As TextBox = FindTextBox(child)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Function FirstButton(ByVal f As Form) As Button
        For Each c As Control In f.Controls
            If TypeOf c Is Button Then Return c
        Next
        Return Nothing
    End Function
End Module

''' <summary>A test class whose windows are disposed after each test.</summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        demoversion = True
        CloseAll()
    End Sub
End Class
