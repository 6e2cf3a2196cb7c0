Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One UI thread for every test, as the program has: the main window's default instance and the
''' forms it opens live on it. Message boxes are answered from a timer on that thread.
''' </summary>
Public Module Ui
    Private host As Control
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly seen As New List(Of String)

    Private Sub Start()
        If host IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim thread As New Thread(Sub()
                                     Dim made As New Control()
                                     made.CreateControl()
                                     Dim timer As New Windows.Forms.Timer With {.Interval = 100}
                                     AddHandler timer.Tick, AddressOf AnswerBoxes
                                     timer.Start()
                                     host = made
                                     ready.Set()
                                     ' Exit ends the message loop; the thread takes up a new one.
                                     Do
                                         Application.Run()
                                     Loop
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
    End Sub

    Public Function Run(Of T)(work As Func(Of T)) As T
        Start()
        Return DirectCast(host.Invoke(work), T)
    End Function

    Public Sub Run(work As Action)
        Start()
        host.Invoke(work)
    End Sub

    ''' <summary>Queues the buttons to press on the next message boxes; others get OK, else No.</summary>
    Public Sub Answer(ParamArray buttons As String())
        Run(Sub() Array.ForEach(buttons, AddressOf answers.Enqueue))
    End Sub

    ''' <summary>Once the window takes commands, clicks and answers Yes to the confirmation.</summary>
    Public Sub Confirm(window As Form, click As Action)
        Idle(window)
        Answer("Yes")
        Run(click)
    End Sub

    Public Sub ForgetBoxes()
        Run(Sub() seen.Clear())
    End Sub

    ''' <summary>Waits until a message box holding the text has been answered.</summary>
    Public Sub WaitForBox(part As String, Optional seconds As Double = 10)
        WaitFor(Function() seen.Any(Function(text) text.Contains(part)), seconds)
    End Sub

    Public Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Double = 10)
        Dim deadline As Date = Now.AddSeconds(seconds)
        Do Until Run(condition)
            If Now > deadline Then Throw New TimeoutException("condition not met within " & seconds & " s")
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>Waits until the window takes commands again (its CanExecute guard).</summary>
    Public Sub Idle(window As Form)
        Dim guard As FieldInfo = window.GetType().GetField("CanExecute", BindingFlags.NonPublic Or BindingFlags.Instance)
        WaitFor(Function() CBool(guard.GetValue(window)))
    End Sub

    ''' <summary>
    ''' Answers each open dialog of the framework (message box, file, colour and font dialogs) with
    ''' the next queued button, else OK or Save, else No; a message box's text is kept.
    ''' </summary>
    Private Sub AnswerBoxes(sender As Object, e As EventArgs)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If box.GetType().Namespace <> "System.Windows.Forms" OrElse Not box.Visible Then Continue For
            Dim buttons As List(Of Button) = AllButtons(box).ToList()
            Dim press As String = If(buttons.Any(Function(b) Label(b) = "OK"), "OK", If(buttons.Any(Function(b) Label(b) = "Save"), "Save", "No"))
            If answers.Count > 0 AndAlso buttons.Any(Function(b) Label(b) = answers.Peek()) Then press = answers.Dequeue()
            Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            seen.Add(If(text IsNot Nothing, CStr(text.GetValue(box)), box.Text))
            buttons.First(Function(b) Label(b) = press).PerformClick()
        Next
    End Sub

    Private Function Label(button As Button) As String
        Return button.Text.Replace("&", "")
    End Function

    Private Iterator Function AllButtons(parent As Control) As IEnumerable(Of Button)
        For Each child As Control In parent.Controls
            If TypeOf child Is Button Then Yield DirectCast(child, Button)
            For Each inner As Button In AllButtons(child)
                Yield inner
            Next
        Next
    End Function
End Module
