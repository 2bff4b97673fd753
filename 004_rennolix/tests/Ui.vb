Imports System.Collections.Generic
Imports System.Linq
Imports System.Reflection
Imports System.Threading

' Starts the program once, as its own start does (Sub Main → My.Application → Form1), on one
' thread with its message loop, and runs the tests' steps on that thread, where the program's
' default form instances live. Dialogs that a step opens (MsgBox, InputBox) are answered.
Friend Module Ui
    Private main As Form1

    ' The exceptions that reached the program's message loop (Windows Forms would show them in
    ' its error dialog and go on); a test that expects none checks this list.
    Friend ReadOnly Errors As New List(Of Exception)
    ' What the dialogs at the end of the start said.
    Friend ReadOnly StartMessages As New List(Of String)

    Friend ReadOnly Property MainWindow As Form1
        Get
            If main Is Nothing Then Start()
            Return main
        End Get
    End Property

    Private Sub Start()
        Dim t As New Thread(Sub()
                                AddHandler Application.ThreadException, Sub(s, e) Errors.Add(e.Exception)
                                rennolix.My.MyApplication.Main(New String() {})
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Dim sw = Stopwatch.StartNew()
        Do While main Is Nothing AndAlso sw.ElapsedMilliseconds < 60000
            main = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
            Thread.Sleep(50)
        Loop
        If main Is Nothing Then Throw New TimeoutException("the main window did not open")
        WaitFor(Function() main.IsHandleCreated AndAlso main.Visible)
        ' The main window's first activation (kaktiv = 1) prepares its pictures and windows; the
        ' steps begin after it, as a user's do.
        WaitFor(Function() kaktiv = 1 AndAlso Not load_f, 60000)
        ' The start ends with Timer10, which unlocks the frames and menus and shows its messages
        ' (modules that did not load, licence, update); a user answers each with its first button.
        Dim sw2 = Stopwatch.StartNew()
        Do Until Run(Function() main.Frame1.Enabled) OrElse sw2.ElapsedMilliseconds > 60000
            Run(Sub()
                    Dim dlg = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                    If dlg IsNot Nothing Then Answer(dlg, Nothing, StartMessages)
                End Sub)
            Thread.Sleep(100)
        Loop
        ' When the tests end, the program is closed as a user closes it, not saving the data.
        ' A program that no longer answers does not hold the test run.
        AddHandler AppDomain.CurrentDomain.ProcessExit,
            Sub()
                Dim closer As New Thread(Sub() Answering(Sub() main.Close(), "No", "No", "No"))
                closer.IsBackground = True
                closer.Start()
                closer.Join(20000)
            End Sub
    End Sub

    ' Runs f on the program's thread and returns its value; an exception there is thrown here.
    Friend Function Run(Of T)(f As Func(Of T)) As T
        Dim r As T
        Dim ex As Exception = Nothing
        MainWindow.Invoke(CType(Sub()
                                    Try
                                        r = f()
                                    Catch e As Exception
                                        ex = e
                                    End Try
                                End Sub, MethodInvoker))
        If ex IsNot Nothing Then Throw New InvalidOperationException("On the program's thread: " & ex.Message, ex)
        Return r
    End Function

    Friend Sub Run(a As Action)
        Run(Function()
                a()
                Return 0
            End Function)
    End Sub

    ' Runs a on the program's thread, answering each dialog it opens with the next answer: a
    ' button's caption presses that button, other text is typed into the dialog's box before OK,
    ' and with no answer left the dialog's first button is pressed. Returns what each dialog said.
    Friend Function Answering(a As Action, ParamArray answers As String()) As List(Of String)
        Dim seen As New List(Of String)
        Dim q As New Queue(Of String)(answers)
        Run(Sub()
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler timer.Tick,
                    Sub()
                        Dim dlg = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                        ' A file dialog that Steps.Choose waits for is its own (Mono's file dialogs are CommonDialog's forms).
                        If dlg IsNot Nothing AndAlso Not (BoreholeGroup.Steps.Choosing AndAlso dlg.GetType().DeclaringType Is GetType(CommonDialog)) Then Answer(dlg, If(q.Count > 0, q.Dequeue(), Nothing), seen)
                    End Sub
                timer.Start()
                Try
                    a()
                Finally
                    timer.Stop()
                    timer.Dispose()
                End Try
            End Sub)
        Return seen
    End Function

    ' Answers an open dialog: notes what it says in seen, then presses the button captioned ans,
    ' or types ans into its box and presses OK, or with no answer presses its first button.
    Private Sub Answer(dlg As Form, ans As String, seen As List(Of String))
        Dim controls = All(dlg).ToList()
        Dim texts = dlg.GetType().GetFields(BindingFlags.Instance Or BindingFlags.NonPublic).
            Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(dlg)))
        seen.Add(dlg.Text & ": " & String.Join(" ", controls.OfType(Of Label)().Select(Function(l) l.Text).Concat(texts)))
        Dim btn = controls.OfType(Of Button)().FirstOrDefault(Function(b) ans IsNot Nothing AndAlso b.Text.Replace("&", "") = ans)
        If btn Is Nothing Then
            Dim box = controls.OfType(Of TextBox)().FirstOrDefault()
            If box IsNot Nothing AndAlso ans IsNot Nothing Then box.Text = ans
            btn = If(TryCast(dlg.AcceptButton, Button), controls.OfType(Of Button)().First())
        End If
        btn.PerformClick()
    End Sub

    ' Presses a button, a menu item or another control as a user does: one that is disabled or
    ' hidden, or that stands in a disabled or hidden frame, menu or window, fails the test.
    Friend Sub Press(c As Object)
        Dim item = TryCast(c, ToolStripItem)
        If item IsNot Nothing Then
            Dim i = item
            Do While i IsNot Nothing
                If Not (i.Enabled AndAlso i.Available) Then Throw New InvalidOperationException(i.Name & " is disabled or hidden")
                i = i.OwnerItem
            Loop
            Dim bar = item
            Do While bar.OwnerItem IsNot Nothing : bar = bar.OwnerItem : Loop
            If bar.Owner IsNot Nothing AndAlso Not TypeOf bar.Owner Is ToolStripDropDown Then Press(bar.Owner, False)
            item.PerformClick()
        Else
            Press(DirectCast(c, Control), True)
        End If
    End Sub

    Private Sub Press(ctl As Control, click As Boolean)
        Dim p = ctl
        Do While p IsNot Nothing
            If Not (p.Enabled AndAlso p.Visible) Then Throw New InvalidOperationException(p.Name & " is disabled or hidden")
            p = p.Parent
        Loop
        If Not click Then Return
        If TypeOf ctl Is IButtonControl Then
            DirectCast(ctl, IButtonControl).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ctl, New Object() {EventArgs.Empty})
        End If
    End Sub

    ' Sets the state that the calculations' key checks read as a registered program's, for a test
    ' of a job that lies behind them; the program itself runs unregistered (demo).
    Friend Sub PassKeyChecks()
        Run(Sub()
                dsys4 = 4 : dsys7 = 4 : dsys44 = 4 : dsys77 = 4 : dsys5 = 5 : dsys55 = 5
                ttime = TimeOfDay
            End Sub)
    End Sub

    Private Iterator Function All(c As Control) As IEnumerable(Of Control)
        For Each x As Control In c.Controls
            Yield x
            For Each y In All(x)
                Yield y
            Next
        Next
    End Function

    ' Calls a handler (or routine) of a form by its name, as its click or caller does.
    Friend Sub Handler(target As Object, name As String, ParamArray args() As Object)
        Dim m = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(target, If(args.Length = 0 AndAlso m.GetParameters().Length = 2, New Object() {Nothing, EventArgs.Empty}, args))
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    ' Waits, the program's loop running, until cond holds on the program's thread.
    Friend Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 20000) As Boolean
        Dim sw = Stopwatch.StartNew()
        Do While sw.ElapsedMilliseconds < ms
            If Run(cond) Then Return True
            Thread.Sleep(50)
        Loop
        Return False
    End Function
End Module
