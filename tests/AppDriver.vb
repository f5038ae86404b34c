Imports System.Diagnostics
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Threading

''' <summary>
''' Runs the program through its own start (My.MyApplication.Main, as the executable does) on an STA
''' thread, and drives its windows from the test's thread: waits for forms and message boxes, clicks,
''' types, reads. A fault inside the program fails the waiting test. Each test runs in a process of its
''' own, since the program ends the process on some paths (End) and keeps its state in shared fields.
''' </summary>
Public NotInheritable Class AppDriver
    Implements IDisposable

    Public Const SettingsFolder As String = "3DBudget"
    Public Shared ReadOnly AppDir As String = FindAppDir()
    Public Shared ReadOnly WorkDir As String = Path.Combine(Path.GetTempPath(), "tellevia-tests")
    Public Shared ReadOnly ConfigHome As String = Path.Combine(WorkDir, "config")
    Public Shared ReadOnly AppConfigDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), SettingsFolder)
    Public Shared ReadOnly UserConfigDir As String = Path.Combine(ConfigHome, SettingsFolder)

    Private Const ChildVariable As String = "TELLEVIA_TEST_CHILD"
    Private Const PassMark As String = "<<passed>>", FailMark As String = "<<failed>>", EndMark As String = "<<end expected>>"
    Private Shared ReadOnly ChildTimeout As TimeSpan = TimeSpan.FromMinutes(4)
    ' Names this test run for its child processes, which keep the budget of the run (Budget).
    Public Shared ReadOnly SnapshotRoot As String = Path.Combine(Path.GetTempPath(), "tellevia-snapshot")
    Public Shared ReadOnly RunId As String = StartRun()

    Private ReadOnly UiThread As Thread
    Private Failure As Exception
    Public Timeout As TimeSpan = TimeSpan.FromSeconds(30)

    Shared Sub New()
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", ConfigHome)
        Environment.SetEnvironmentVariable("MONO_IOMAP", "all")
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
    End Sub

    Private Shared Function StartRun() As String
        Dim Id As String = Environment.GetEnvironmentVariable("TELLEVIA_TEST_RUN")
        If String.IsNullOrEmpty(Id) Then
            Id = Guid.NewGuid.ToString("N")
            Environment.SetEnvironmentVariable("TELLEVIA_TEST_RUN", Id)
            If Directory.Exists(SnapshotRoot) Then Directory.Delete(SnapshotRoot, True)
        End If
        Return Id
    End Function

    Private Shared Function FindAppDir() As String
        Dim Dir As String = AppDomain.CurrentDomain.BaseDirectory
        If Directory.Exists(Path.Combine(Dir, "Reference")) Then Return Dir
        Return Path.GetFullPath(Path.Combine(Dir, "..", "..", "..", "..", "src", "bin", "Debug", "net48"))
    End Function

    ''' <summary>Removes both settings folders and the test budgets: the next start is a first start.</summary>
    Public Shared Sub FreshInstall()
        If Directory.Exists(WorkDir) Then Directory.Delete(WorkDir, True)
        If Directory.Exists(AppConfigDir) Then
            For Each Entry As String In Directory.GetFileSystemEntries(AppConfigDir)
                If Directory.Exists(Entry) Then Directory.Delete(Entry, True) Else File.Delete(Entry)
            Next
        End If
        Directory.CreateDirectory(UserConfigDir)
    End Sub

    ''' <summary>
    ''' In the test runner: runs the calling test in a child process, fails when it fails, and returns
    ''' True. In the child: returns False, and the test goes on.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining)>
    Public Shared Function InParent() As Boolean
        If Environment.GetEnvironmentVariable(ChildVariable) = "1" Then Return False
        Dim Caller As MethodBase = New System.Diagnostics.StackFrame(1).GetMethod
        RunChild(Caller.DeclaringType, Caller.Name)
        Return True
    End Function

    ''' <summary>Runs a test method in a child process; returns True when it expected the program to end and it did (End exits with 0).</summary>
    Public Shared Function RunChild(ByVal TestType As Type, ByVal Method As String) As Boolean
        ' Held open so Xvfb does not reset between children (while resetting it refuses the next one).
        If Display = IntPtr.Zero Then Display = XOpenDisplay(IntPtr.Zero)
        ' No --debug: with it Mono's X error handler fails while building its stack trace, the
        ' exception unwinds through Xlib and the program's thread later blocks in Xlib for good.
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(GetType(AppDriver).Assembly.Location)) & """ " & TestType.FullName & " " & Method)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Info.EnvironmentVariables(ChildVariable) = "1"
        Info.EnvironmentVariables("MONO_IOMAP") = "all"
        Info.EnvironmentVariables("LANG") = "en_US.UTF-8"
        Using Child As IDisposable = StartProcess(Info)
            Dim Output As Task(Of String) = CType(Child, Object).StandardOutput.ReadToEndAsync
            If Not CType(Child, Object).WaitForExit(CInt(ChildTimeout.TotalMilliseconds)) Then
                CType(Child, Object).Kill()
                Throw New TimeoutException(Method & " did not finish")
            End If
            Dim Log As String = Output.Result
            If Log.Contains(FailMark) Then Throw New Xunit.Sdk.XunitException(Log.Substring(Log.IndexOf(FailMark) + FailMark.Length))
            If Log.Contains(PassMark) Then Return False
            If Log.Contains(EndMark) AndAlso CType(Child, Object).ExitCode = 0 Then Return True
            Throw New Xunit.Sdk.XunitException(Method & ": the process ended (exit code " & CType(Child, Object).ExitCode & ") " & Log)
        End Using
    End Function

    ''' <summary>Starts a process; the program declares its own System.Diagnostics.Process (stubs/Process.vb), so the runtime's is looked up.</summary>
    Friend Shared Function StartProcess(ByVal Info As ProcessStartInfo) As IDisposable
        Dim Runtime As Type = GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process")
        Return DirectCast(Runtime.GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {Info}), IDisposable)
    End Function

    ''' <summary>The child process's entry: runs one test method, then ends the process with its result.</summary>
    Public Shared Sub Main(ByVal Args As String())
        Try
            Dim TestType As Type = GetType(AppDriver).Assembly.GetType(Args(0), True)
            TestType.GetMethod(Args(1)).Invoke(Activator.CreateInstance(TestType), Nothing)
            Console.WriteLine(PassMark)
            Console.Out.Flush()
            Environment.Exit(0)
        Catch ex As Exception
            Dim Inner As Exception = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
            Dim Report As String
            Try
                Report = Inner.ToString
            Catch Unprintable As Exception
                ' Mono sometimes fails to print a stack trace: the message still tells what failed.
                Report = Inner.GetType.Name & ": " & Inner.Message & If(Inner.InnerException Is Nothing, "", " ---> " & Inner.InnerException.Message)
            End Try
            Console.WriteLine(FailMark & Report)
            Console.Out.Flush()
            Environment.Exit(1)
        End Try
    End Sub

    ''' <summary>The test expects the program to end its process now (End); fails when it does not.</summary>
    Public Sub WaitEnd()
        Console.WriteLine(EndMark)
        Console.Out.Flush()
        Thread.Sleep(Timeout)
        Throw New TimeoutException("The program did not end")
    End Sub

    ''' <summary>Starts the program as its executable does, from the folder that holds Reference and Support.</summary>
    Public Sub New()
        Environment.CurrentDirectory = AppDir
        UiThread = New Thread(AddressOf Run)
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.IsBackground = True
        UiThread.Start()
        ' Windows Forms starts up on the program's thread before this thread touches it.
        Started.WaitOne()
    End Sub

    Private ReadOnly Started As New ManualResetEvent(False)

    Private Sub Run()
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-US")
        Try
            AddHandler Application.ThreadException, AddressOf OnFault
            Dim Unused As Integer = SystemInformation.DoubleClickTime
            SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext)
            Started.Set()
            Global.TelleVia.My.MyApplication.Main(New String() {})
        Catch ex As Exception
            Failure = ex
            Started.Set()
        End Try
    End Sub

    Private Sub OnFault(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        If Thread.CurrentThread Is UiThread AndAlso Failure Is Nothing Then Failure = e.Exception
    End Sub

    Private Sub CheckFailure()
        If Failure IsNot Nothing Then Throw New Exception("The program failed: " & Failure.ToString, Failure)
    End Sub

    Public ReadOnly Property Running As Boolean
        Get
            Return UiThread.IsAlive
        End Get
    End Property

    ''' <summary>The program's open windows that are shown.</summary>
    Public Function Forms() As List(Of Form)
        For Attempt As Integer = 1 To 10
            Try
                Return Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso Not f.IsDisposed).ToList
            Catch ex As InvalidOperationException
                Thread.Sleep(20)
            End Try
        Next
        Return New List(Of Form)
    End Function

    ''' <summary>Waits until a shown form matches, and returns it.</summary>
    Public Function WaitFor(ByVal Match As Func(Of Form, Boolean), ByVal What As String) As Form
        Dim Until As Date = Now + Timeout
        Do
            CheckFailure()
            Dim Found As Form = Forms.FirstOrDefault(Match)
            ' Under Mono a window's InvokeRequired is False while it is still being created (Load
            ' running); Invoke would then run the caller's code on this thread.
            If Found IsNot Nothing AndAlso Found.IsHandleCreated AndAlso Found.InvokeRequired Then
                Idle(Found)
                Return Found
            End If
            If Not Running Then Throw New Exception("The program ended while waiting for " & What)
            Thread.Sleep(50)
        Loop While Now < Until
        Throw New TimeoutException("No " & What & "; open: " & String.Join(", ", Forms.Select(Function(f) f.Name & " '" & f.Text & "'")))
    End Function

    Public Function WaitForm(Of T As Form)() As T
        Return DirectCast(WaitFor(Function(f) TypeOf f Is T, GetType(T).Name), T)
    End Function

    ''' <summary>Waits until a condition on the program's state holds.</summary>
    Public Sub WaitUntil(ByVal Condition As Func(Of Boolean), ByVal What As String)
        Dim Until As Date = Now + Timeout
        While Not Condition()
            CheckFailure()
            If Now > Until Then Throw New TimeoutException("Not reached: " & What)
            Thread.Sleep(50)
        End While
    End Sub

    ''' <summary>Waits until no shown form matches.</summary>
    Public Sub WaitGone(ByVal Match As Func(Of Form, Boolean), ByVal What As String)
        Dim Until As Date = Now + Timeout
        While Forms.Any(Match)
            CheckFailure()
            If Now > Until Then Throw New TimeoutException(What & " is still open")
            Thread.Sleep(50)
        End While
        CheckFailure()
    End Sub

    Public Sub WaitGone(Of T As Form)()
        WaitGone(Function(f) TypeOf f Is T, GetType(T).Name)
    End Sub

    Public Function IsOpen(Of T As Form)() As Boolean
        Return Forms.Any(Function(f) TypeOf f Is T)
    End Function

    Private Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    ''' <summary>Waits for a message box and returns its text.</summary>
    Public Function WaitMessage() As String
        Return MessageText(WaitFor(AddressOf IsMessageBox, "message box"))
    End Function

    Private Shared Function MessageText(ByVal Box As Form) As String
        Return CStr(Box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
    End Function

    ''' <summary>Waits for a message box, clicks the button with that caption, and returns its text.</summary>
    Public Function Answer(ByVal ButtonText As String) As String
        Dim Box As Form = WaitFor(AddressOf IsMessageBox, "message box")
        Dim Text As String = MessageText(Box)
        Dim Btn As Button = Box.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = ButtonText)
        If Btn Is Nothing Then Throw New Exception("No button " & ButtonText & " in message: " & Text)
        Post(Box, Sub() Btn.PerformClick())
        WaitGone(Function(f) f Is Box, "Message '" & Text & "'")
        ' Mono hides the box while it still runs queued calls and input inside the program's MsgBox, before the
        ' code after it; the call returns once the box's window is destroyed (read without a call into the program).
        WaitUntil(Function() Not Box.IsHandleCreated, "the message box's call returned")
        Return Text
    End Function

    ''' <summary>Answers OK to a message box and returns its text.</summary>
    Public Function Ok() As String
        Return Answer("OK")
    End Function

    ''' <summary>Runs code on the program's thread and waits for it.</summary>
    Public Sub Ui(ByVal Target As Form, ByVal Action As Action)
        Home(Target).Invoke(Action)
        CheckFailure()
    End Sub

    Public Function Ui(Of TResult)(ByVal Target As Form, ByVal Getter As Func(Of TResult)) As TResult
        Dim Result As TResult = CType(Home(Target).Invoke(Getter), TResult)
        CheckFailure()
        Return Result
    End Function

    ''' <summary>Queues code on the program's thread without waiting: for actions that open a modal window.</summary>
    Public Sub Post(ByVal Target As Form, ByVal Action As Action)
        ' Mono keeps a fault of a posted call to itself (for an EndInvoke nobody makes): record it.
        Home(Target).BeginInvoke(New Action(Sub()
                                          Try
                                              Action()
                                          Catch ex As Exception
                                              If Failure Is Nothing Then Failure = ex
                                          End Try
                                      End Sub))
    End Sub

    ''' <summary>The window that runs a form's code: Mono gives an MDI child no creating thread, so Invoke on it would run on the caller's.</summary>
    Private Shared Function Home(ByVal Target As Form) As Form
        Return If(Target.IsMdiChild, Target.MdiParent, Target)
    End Function

    <DllImport("libX11.so.6")> Private Shared Function XOpenDisplay(ByVal Name As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSetInputFocus(ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal RevertTo As Integer, ByVal Time As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XDefaultRootWindow(ByVal Display As IntPtr) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XInternAtom(ByVal Display As IntPtr, ByVal Name As String, ByVal OnlyIfExists As Boolean) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XChangeProperty(ByVal Display As IntPtr, ByVal Window As IntPtr, ByVal Prop As IntPtr, ByVal Type As IntPtr, ByVal Format As Integer, ByVal Mode As Integer, ByRef Data As IntPtr, ByVal Count As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XFlush(ByVal Display As IntPtr) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XSync(ByVal Display As IntPtr, ByVal Discard As Integer) As Integer
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XStringToKeysym(ByVal Name As String) As IntPtr
    End Function
    <DllImport("libX11.so.6")> Private Shared Function XKeysymToKeycode(ByVal Display As IntPtr, ByVal Keysym As IntPtr) As Byte
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeMotionEvent(ByVal Display As IntPtr, ByVal Screen As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal Delay As ULong) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeButtonEvent(ByVal Display As IntPtr, ByVal Button As UInteger, ByVal Press As Integer, ByVal Delay As ULong) As Integer
    End Function
    <DllImport("libXtst.so.6")> Private Shared Function XTestFakeKeyEvent(ByVal Display As IntPtr, ByVal Keycode As UInteger, ByVal Press As Integer, ByVal Delay As ULong) As Integer
    End Function
    Private Shared Display As IntPtr

    ''' <summary>
    ''' Makes a window the active one, as a window manager does when the user clicks on it: it names it in the
    ''' root window's _NET_ACTIVE_WINDOW, which Mono follows (with no window manager, as under Xvfb, X focus
    ''' alone activates only the first window), and waits until it is active. Mono then raises its Activated.
    ''' The program's code relies on Form.ActiveForm.
    ''' </summary>
    Public Sub Activate(ByVal Target As Form)
        Dim Top As Form = Ui(Target, Function() If(Target.MdiParent, Target))
        Dim Handle As IntPtr = Ui(Top, Function() Top.Handle)
        If Display = IntPtr.Zero Then Display = XOpenDisplay(IntPtr.Zero)
        XSetInputFocus(Display, Handle, 2, IntPtr.Zero)
        XChangeProperty(Display, XDefaultRootWindow(Display), XInternAtom(Display, "_NET_ACTIVE_WINDOW", False), New IntPtr(33), 32, 0, Handle, 1)
        XFlush(Display)
        ' Read on the program's thread: Mono asks the X server through the program's own connection.
        WaitUntil(Function() Ui(Top, Function() Form.ActiveForm Is Top), Top.Name & " active")
    End Sub

    Private Shared ReadOnly LoadedField As FieldInfo = GetType(Form).GetField("is_loaded", BindingFlags.NonPublic Or BindingFlags.Instance)

    ''' <summary>
    ''' Waits for a shown form whose Load has finished. Mono shows a form, and runs calls queued from other threads
    ''' while it shows the controls, before Load has run; what a test sets or reads then, Load overwrites or has not
    ''' filled yet. Mono marks the form loaded once Load returns (read here without a call into the program's thread).
    ''' </summary>
    Public Function Loaded(Of T As Form)(Optional ByVal Match As Func(Of T, Boolean) = Nothing) As T
        Return DirectCast(WaitFor(Function(f) TypeOf f Is T AndAlso (Match Is Nothing OrElse Match(DirectCast(f, T))) AndAlso CBool(LoadedField.GetValue(f)), GetType(T).Name), T)
    End Function

    ''' <summary>Leaves a box as the user does: the box gets the focus, then the Tab key moves it on (Leave, Validating, Validated run).</summary>
    Public Sub Blur(ByVal Target As Form, ByVal Box As Control)
        Ui(Target, Sub() Box.Focus())
        Key(Target, "Tab")
    End Sub

    ''' <summary>Presses and releases a key (an X keysym name: "Tab", "Return", "F8", "v") in the active window, through the X server as the keyboard does.</summary>
    Public Sub Key(ByVal Target As Form, ByVal Name As String)
        WaitEnabled(Target, Target)
        Activate(Target)
        Dim Code As UInteger = XKeysymToKeycode(Display, XStringToKeysym(Name))
        XTestFakeKeyEvent(Display, Code, 1, 0)
        XTestFakeKeyEvent(Display, Code, 0, 0)
        Delivered(Target)
    End Sub

    ''' <summary>Clicks into a box with the mouse, types the text with the keyboard (digits, letters, "." and ","), and leaves the box with Tab.</summary>
    Public Sub KeyIn(ByVal Target As Form, ByVal Box As Control, ByVal Text As String)
        MouseClick(Target, Box)
        WaitUntil(Function() Ui(Target, Function() Box.Focused), Box.Name & " focused")
        For Each C As Char In Text
            Key(Target, If(C = "."c, "period", If(C = ","c, "comma", C.ToString)))
        Next
        Key(Target, "Tab")
    End Sub

    ''' <summary>
    ''' Clicks the left mouse button Count times at a point of a control (in its client coordinates), through the X
    ''' server as the mouse does; two clicks make a double-click. Waits for the program to take the input, not for
    ''' what it opens.
    ''' </summary>
    Public Sub MouseClick(ByVal Target As Form, ByVal Ctl As Control, ByVal Where As Drawing.Point, Optional ByVal Count As Integer = 1)
        ' Clicks closer together than the double-click time would make a double-click.
        Dim Since As TimeSpan = Now - LastClick
        If Since.TotalMilliseconds < SystemInformation.DoubleClickTime + 100 Then Thread.Sleep(SystemInformation.DoubleClickTime + 100 - CInt(Since.TotalMilliseconds))
        WaitEnabled(Target, Ctl)
        Activate(Target)
        ' A click on a window inside the main window brings it to the front first.
        Ui(Target, Sub()
                       If Target.IsMdiChild Then
                           Target.Activate()
                           Target.BringToFront()
                       End If
                   End Sub)
        Dim Screen As Drawing.Point = Ui(Target, Function() Ctl.PointToScreen(Where))
        XTestFakeMotionEvent(Display, -1, Screen.X, Screen.Y, 0)
        For Click As Integer = 1 To Count
            XTestFakeButtonEvent(Display, 1, 1, 0)
            XTestFakeButtonEvent(Display, 1, 0, 0)
        Next
        LastClick = Now
        Delivered(Target)
    End Sub

    Private LastClick As Date

    ''' <summary>Clicks the middle of a control with the mouse.</summary>
    Public Sub MouseClick(ByVal Target As Form, ByVal Ctl As Control, Optional ByVal Count As Integer = 1)
        MouseClick(Target, Ctl, Ui(Target, Function() New Drawing.Point(Ctl.Width \ 2, Ctl.Height \ 2)), Count)
    End Sub

    ''' <summary>Clicks the middle of a grid cell with the mouse Count times, once the cell's row is scrolled into view.</summary>
    Public Sub ClickCell(ByVal Target As Form, ByVal Grid As DataGridView, ByVal Column As Integer, ByVal Row As Integer, Optional ByVal Count As Integer = 1)
        Dim Box As Drawing.Rectangle = Ui(Target, Function()
                                                      If Not Grid.Rows(Row).Displayed Then Grid.FirstDisplayedScrollingRowIndex = Row
                                                      Return Grid.GetCellDisplayRectangle(Column, Row, True)
                                                  End Function)
        MouseClick(Target, Grid, New Drawing.Point(Box.X + Box.Width \ 2, Box.Y + Box.Height \ 2), Count)
    End Sub

    ''' <summary>Double-clicks the middle of a grid cell with the mouse, once the cell's row is scrolled into view.</summary>
    Public Sub DoubleClickCell(ByVal Target As Form, ByVal Grid As DataGridView, ByVal Column As Integer, ByVal Row As Integer)
        ClickCell(Target, Grid, Column, Row, 2)
    End Sub

    ''' <summary>Lets the program's thread take the input sent (the X server has made its events when XSync returns).</summary>
    Private Sub Delivered(ByVal Target As Form)
        XSync(Display, 0)
        ' Mono moves the focus through the X server too, so what the input does comes back in more than one round.
        For Round As Integer = 1 To 3
            Thread.Sleep(100)
            If Not Running Then Return
            Dim Taken As New ManualResetEvent(False)
            Dim Shown As Form = If(Target.IsHandleCreated AndAlso Not Target.IsDisposed, Target, Forms.FirstOrDefault)
            ' The input closed the window (and the program, when none is left).
            If Shown Is Nothing Then Return
            Post(Shown, Sub()
                            Application.DoEvents()
                            Taken.Set()
                        End Sub)
            ' A window that the input opened runs its own loop inside DoEvents: the input has been taken then too.
            If Not Taken.WaitOne(1000) Then Return
        Next
    End Sub

    ''' <summary>
    ''' Clicks a button, menu item or tool-strip item of a form once it is the active one, without waiting for what
    ''' it opens. A tool-strip button is clicked with the mouse on its strip: Mono raises the strip's ItemClicked,
    ''' which the ledgers and the history handle, only from the mouse; PerformClick raises only the item's Click.
    ''' </summary>
    Public Sub Click(ByVal Target As Form, ByVal Item As Object)
        If TypeOf Item Is ToolStripButton Then
            Dim Button As ToolStripButton = DirectCast(Item, ToolStripButton)
            Dim Bounds As Drawing.Rectangle = Ui(Target, Function() Button.Bounds)
            MouseClick(Target, Button.Owner, New Drawing.Point(Bounds.X + Bounds.Width \ 2, Bounds.Y + Bounds.Height \ 2))
            Return
        End If
        WaitEnabled(Target, Item)
        Activate(Target)
        Post(Target, Sub()
                         If TypeOf Item Is ToolStripItem Then
                             DirectCast(Item, ToolStripItem).PerformClick()
                         Else
                             DirectCast(Item, Button).PerformClick()
                         End If
                     End Sub)
    End Sub

    ''' <summary>
    ''' Waits until a control or item takes input, as a user waits for its window: Mono drops the clicks and keys of
    ''' a disabled window (the others, while a dialog is open), and a button's PerformClick needs CanSelect.
    ''' </summary>
    Private Sub WaitEnabled(ByVal Target As Form, ByVal Item As Object)
        WaitUntil(Function() Ui(Target, Function()
                                            If TypeOf Item Is ToolStripItem Then Return DirectCast(Item, ToolStripItem).Enabled
                                            If TypeOf Item Is Button Then Return DirectCast(Item, Button).CanSelect
                                            Return DirectCast(Item, Control).Enabled
                                        End Function), Target.Name & " taking input")
    End Sub

    ''' <summary>Sets a control's text on the program's thread.</summary>
    Public Sub Type(ByVal Target As Form, ByVal Box As Control, ByVal Text As String)
        Ui(Target, Sub() Box.Text = Text)
    End Sub

    Public Function Text(ByVal Target As Form, ByVal Box As Control) As String
        Return Ui(Target, Function() Box.Text)
    End Function

    ''' <summary>Lets the program's thread finish what is queued.</summary>
    Public Sub Idle(ByVal Target As Form)
        Try
            Home(Target).Invoke(New Action(Sub() Application.DoEvents()))
        Catch ex As ObjectDisposedException
        Catch ex As InvalidOperationException
        End Try
        CheckFailure()
    End Sub

    ''' <summary>Reports a fault that no wait saw. The process ends with the test, and the program with it.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CheckFailure()
    End Sub

End Class
