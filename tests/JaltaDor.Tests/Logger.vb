Imports System.IO
Imports System.Threading
Imports JaltaDor

''' <summary>
''' Starts the logger stand-in (stubs/LimpetDevice) on a fresh pty pair, as stubs/start-logger does,
''' and connects the main window's default instance to it through the chosen port.
''' </summary>
Public Class Logger
    Implements IDisposable

    Public Shared ReadOnly Stubs As String = FindStubs()
    Public ReadOnly Port As String = "/dev/ttyUSB" & (20 + New Random().Next(70))
    Private ReadOnly deviceEnd As String = Path.Combine(Path.GetTempPath(), "limpet-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly socat As Process
    Private ReadOnly device As Process

    Public Sub New(Optional records As String = Nothing)
        Ui.ForgetBoxes()
        socat = Process.Start("socat", $"pty,raw,echo=0,link={Port} pty,raw,echo=0,link={deviceEnd}")
        For i As Integer = 1 To 50
            If File.Exists(Port) AndAlso File.Exists(deviceEnd) Then Exit For
            Thread.Sleep(100)
        Next
        Dim start As New ProcessStartInfo("mono", $"""{Path.Combine(Stubs, "LimpetDevice/bin/Debug/net48/LimpetDevice.exe")}"" ""{deviceEnd}"" ""{If(records, Path.Combine(Stubs, "records.txt"))}""") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        device = Process.Start(start)
        device.StandardOutput.ReadLine()
    End Sub

    ''' <summary>The main window's default instance, which belongs to the UI thread.</summary>
    Public Shared ReadOnly Property Window As Form1
        Get
            Return Ui.Run(Function() JaltaDor.My.MyProject.Forms.Form1)
        End Get
    End Property

    ''' <summary>Shows the main window (once) and connects it to this logger on its port.</summary>
    Public Function Connect() As Form1
        Dim w As Form1 = Window
        Ui.Run(Sub()
                   w.Show()
                   w.GetSerialPortNames()
                   w.ComPort.SelectedItem = Port
               End Sub)
        Ui.Idle(w)
        Ui.Run(Sub() w.Btnconnect.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Limpet connected on " & Port))
        Ui.Idle(w)
        Return w
    End Function

    Public Sub Tip(count As Integer)
        device.StandardInput.WriteLine("tip " & count)
        device.StandardInput.Flush()
    End Sub

    ''' <summary>Pulls the cable: the program's end of the link stays open, with nothing behind it.</summary>
    Public Sub Unplug()
        socat.Kill()
        socat.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dim w As Form1 = Window
        Ui.Idle(w)
        Ui.Run(Sub() If w.Btnconnect.Text = "Disconnect" Then w.Btnconnect.PerformClick())
        Ui.Idle(w)
        If Not device.HasExited Then device.Kill()
        If Not socat.HasExited Then socat.Kill()
        socat.WaitForExit()
        File.Delete(Port)
    End Sub

    Private Shared Function FindStubs() As String
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(folder, "stubs"))
            folder = Path.GetDirectoryName(folder.TrimEnd("/"c))
        Loop
        Return Path.Combine(folder, "stubs")
    End Function
End Class
