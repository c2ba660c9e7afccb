' Test helper: runs the program's own start path once (FormLaunch, the trial dialog, the first
' editor window) on one UI thread with a message loop, and runs test code on that thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public NotInheritable Class UI
    Private Shared uiThread As Threading.Thread
    Private Shared marshal As Control
    Private Shared answers As New Queue(Of String)
    ''' <summary>Texts of the message boxes that came up, and the errors the UI thread raised.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Errors As New List(Of Exception)

    ''' <summary>The launcher's default instance, as the program's own code sees it.</summary>
    Friend Shared ReadOnly Property Launch As FormLaunch
        Get
            ' Default instances belong to the thread that makes them: take the UI thread's.
            Start()
            Return launchForm
        End Get
    End Property
    Private Shared launchForm As FormLaunch

    ''' <summary>The first editor window, started through the trial dialog on first use.</summary>
    Friend Shared ReadOnly Property Editor As Form1
        Get
            Start()
            Return Run(Function() Launch.Form1Instances(0))
        End Get
    End Property

    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XInitThreads() As Integer
    End Function
    <Runtime.InteropServices.DllImport("libX11.so.6")>
    Private Shared Function XOpenDisplay(ByVal name As IntPtr) As IntPtr
    End Function

    ''' <summary>Why the program did not start, handed to every later test.</summary>
    Private Shared startFailure As Exception

    Public Shared Sub Start()
        If startFailure IsNot Nothing Then Throw startFailure
        If uiThread IsNot Nothing Then Return
        Dim ready As New Threading.ManualResetEvent(False)
        uiThread = New Threading.Thread(
            Sub()
                Try
                    Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                    AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
                    ' Now and then the first connection to the X server fails, and Mono's WinForms
                    ' driver makes only one try: connect here until it works, and stay connected.
                    XInitThreads()
                    Dim displayWait = Now.AddSeconds(10)
                    While XOpenDisplay(IntPtr.Zero) = IntPtr.Zero AndAlso Now < displayWait
                        Threading.Thread.Sleep(200)
                    End While
                    marshal = New Control
                    marshal.CreateControl()
                    Dim handle = marshal.Handle
                    ' A UI timer does not tick inside another timer's modal dialog here, so a
                    ' background thread posts the dialog check instead.
                    Dim watcher As New Threading.Thread(
                        Sub()
                            Do
                                Try
                                    marshal.BeginInvoke(New MethodInvoker(AddressOf Watch))
                                Catch ex As Exception
                                    seen = ex.Message
                                End Try
                                Threading.Thread.Sleep(100)
                            Loop
                        End Sub) With {.IsBackground = True}
                    watcher.Start()
                    ' The launcher hides itself and its timer runs the registration check.
                    launchForm = JalleTix.My.MyProject.Forms.FormLaunch
                    launchForm.Show()
                    Dim until = Now.AddSeconds(90)
                    While (launchForm.Form1Instances.Count = 0 OrElse Not launchForm.Form1Instances(0).Visible) AndAlso Now < until
                        Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    End While
                    For i = 1 To 20
                        Application.DoEvents()
                        Threading.Thread.Sleep(10)
                    Next
                Catch ex As Exception
                    Errors.Add(ex)
                End Try
                ready.Set()
                Application.Run()
            End Sub)
        uiThread.SetApartmentState(Threading.ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        If Not ready.WaitOne(120000) OrElse Errors.Count > 0 Then
            startFailure = New Exception("the program did not start: " & String.Join(vbLf, Errors) & String.Join(vbLf, Messages) & " last seen " & seen & " now " & Now.ToString("HH:mm:ss.fff"))
            Throw startFailure
        End If
    End Sub

    Private Shared ReadOnly handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))

    ''' <summary>Runs this once on the next shown form of type T (e.g. to close a modal dialog).</summary>
    Public Shared Sub WhenShown(Of T As Form)(ByVal action As Action(Of T))
        SyncLock handlers
            handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
        End SyncLock
    End Sub

    ''' <summary>Clicks the button with this text on the next message box (else the first button).</summary>
    Public Shared Sub Answer(ByVal buttonText As String)
        answers.Enqueue(buttonText)
    End Sub

    ' Continues the trial dialog at start and answers message boxes, which would block a test.
    Private Shared seen As String = ""
    ' Forms that were visible at the last check: a handler waits one check, so that a dialog being
    ' shown has entered its modal loop (a Close before that is lost).
    Private Shared shownBefore As New HashSet(Of Form)

    Private Shared Sub Watch()
        seen = Now.ToString("HH:mm:ss.fff") & " " & String.Join(",", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & If(f.Visible, "+", "-")))
        Dim wasShown = shownBefore
        shownBefore = New HashSet(Of Form)(Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible))
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            Dim handler As KeyValuePair(Of Type, Action(Of Form)) = Nothing
            SyncLock handlers
                handler = handlers.FirstOrDefault(Function(h) h.Key Is f.GetType)
                If handler.Value IsNot Nothing AndAlso f.Visible AndAlso wasShown.Contains(f) Then handlers.Remove(handler) Else handler = Nothing
            End SyncLock
            If handler.Value IsNot Nothing Then
                handler.Value.Invoke(f)
            ElseIf TypeOf f Is FormSchool AndAlso f.Visible Then
                CType(f, FormSchool).ButtonContinue.PerformClick()
            ElseIf f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim buttons = f.Controls.OfType(Of Button).ToList
                Messages.Add(f.Text & ": " & CStr(Field(f, "msgbox_text")))
                Dim want = If(answers.Count > 0, answers.Dequeue, "")
                Dim pick = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = want)
                If pick Is Nothing Then pick = buttons.FirstOrDefault
                If pick IsNot Nothing Then pick.PerformClick() Else f.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs code on the UI thread and hands back its result or its exception.</summary>
    Public Shared Function Run(Of T)(ByVal f As Func(Of T)) As T
        Start()
        Dim result As T
        Dim failure As Exception = Nothing
        Dim ar = marshal.BeginInvoke(New MethodInvoker(
            Sub()
                Try
                    result = f()
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub))
        If Not ar.AsyncWaitHandle.WaitOne(120000) Then Throw New TimeoutException("the UI thread is stuck")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return result
    End Function

    Public Shared Sub Run(ByVal action As Action)
        Run(Function()
                action()
                Return True
            End Function)
    End Sub

    ''' <summary>Lets the UI thread handle its messages and timers for a while.</summary>
    Public Shared Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until = Now.AddMilliseconds(milliseconds)
        While Now < until
            Run(Sub() Application.DoEvents())
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Reads a private or friend member of an object (or of a type, for shared ones).</summary>
    Public Shared Function Field(ByVal target As Object, ByVal name As String) As Object
        Dim t = If(TypeOf target Is Type, CType(target, Type), target.GetType)
        Const flags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
        While t IsNot Nothing
            Dim fi = t.GetField(name, flags)
            If fi IsNot Nothing Then Return fi.GetValue(If(TypeOf target Is Type, Nothing, target))
            t = t.BaseType
        End While
        Throw New MissingFieldException(name)
    End Function

    ''' <summary>The editor control of a window (a private field of Form1).</summary>
    Friend Shared Function RichEdit(ByVal f As Form1) As DevExpress.XtraRichEdit.RichEditControl
        Return CType(Field(f, "_richEditControl"), DevExpress.XtraRichEdit.RichEditControl)
    End Function

    ''' <summary>Calls a private method (e.g. a handler) of an object as the program would.</summary>
    Public Shared Function [Call](ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim t = target.GetType
        Const flags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        While t IsNot Nothing
            Dim mi = t.GetMethods(flags).FirstOrDefault(Function(m) m.Name = name AndAlso m.GetParameters.Length = args.Length)
            If mi IsNot Nothing Then Return Run(Function() mi.Invoke(target, args))
            t = t.BaseType
        End While
        Throw New MissingMethodException(name)
    End Function
End Class
