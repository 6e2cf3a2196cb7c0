Imports JaltaDor

''' <summary>A main window opened as the program opens it, on the UI thread, closed after the test.</summary>
Public Class Window
    Implements IDisposable

    Public ReadOnly Form As Form1

    Public Sub New()
        Ui.ForgetBoxes()
        Form = Ui.Run(Function()
                          Dim w As New Form1
                          w.Show()
                          Return w
                      End Function)
        Ui.Idle(Form)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Form.Close())
    End Sub
End Class
