' Stand-in for System.IO.Ports.SerialPort, compiled into the program only off Windows.
' Mono's SerialPort cannot open a pseudo-terminal (it always sets DTR, which a pty refuses) and
' never raises DataReceived, so Form1's Sp binds to this class of the root namespace instead.
' It opens the port's device path as a file, reads it on a background thread and raises
' DataReceived from another thread when bytes arrive, as Windows does. One reader serves each
' path for as long as the device answers, so a Close and a new Open neither lose bytes nor leave
' a stale reader taking them. Only the members that Form1 uses are here.
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading

Public Class SerialPort
    Public Event DataReceived As SerialDataReceivedEventHandler

    Public Property BaudRate As Integer = 9600
    Public Property PortName As String = "COM1"
    Public Property Parity As Parity = Parity.None
    Public Property DataBits As Integer = 8
    Public Property StopBits As StopBits = StopBits.One
    Public Property ReadTimeout As Integer = -1
    Public Property WriteTimeout As Integer = -1

    Private Shared ReadOnly Links As New Dictionary(Of String, PortLink)
    Private link As PortLink

    Public ReadOnly Property IsOpen As Boolean
        Get
            Return link IsNot Nothing
        End Get
    End Property

    Public Sub Open()
        If link IsNot Nothing Then Throw New InvalidOperationException("The port is already open.")
        SyncLock Links
            Dim found As PortLink = Nothing
            If Not Links.TryGetValue(PortName, found) Then
                found = New PortLink(PortName)
                Links(PortName) = found
            End If
            found.Attach(Me)
            link = found
        End SyncLock
    End Sub

    Public Sub Close()
        If link IsNot Nothing Then link.Detach(Me)
        link = Nothing
    End Sub

    Public Sub Write(text As String)
        If link Is Nothing Then Throw New InvalidOperationException("The port is closed.")
        link.Write(text)
    End Sub

    Public Function ReadExisting() As String
        If link Is Nothing Then Throw New InvalidOperationException("The port is closed.")
        Return link.Take(-1, 0)
    End Function

    ''' <summary>
    ''' Returns the next line without its LF; throws TimeoutException when none comes within
    ''' ReadTimeout.
    ''' </summary>
    Public Function ReadLine() As String
        If link Is Nothing Then Throw New InvalidOperationException("The port is closed.")
        Return link.Take(AscW(vbLf), ReadTimeout)
    End Function

    Friend Sub OnDataReceived()
        RaiseEvent DataReceived(Me, Nothing)
    End Sub

    Private Shared Sub Forget(path As String, gone As PortLink)
        SyncLock Links
            Dim current As PortLink = Nothing
            If Links.TryGetValue(path, current) AndAlso current Is gone Then Links.Remove(path)
        End SyncLock
    End Sub

    ''' <summary>
    ''' The open device file of one path: a reader thread that fills the buffer of the port that
    ''' holds it (bytes arriving while no port holds it are dropped, as on a closed port), and an
    ''' event thread that tells that port.
    ''' </summary>
    Private Class PortLink
        Private ReadOnly path As String
        Private ReadOnly input As FileStream
        Private ReadOnly output As FileStream
        Private ReadOnly buffer As New StringBuilder
        Private ReadOnly arrived As New AutoResetEvent(False)
        Private owner As SerialPort
        Private alive As Boolean = True

        Sub New(path As String)
            Me.path = path
            input = New FileStream(path, FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
            output = New FileStream(path, FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
            Dim reader As New Thread(AddressOf ReadLoop) With {.IsBackground = True}
            Dim events As New Thread(AddressOf EventLoop) With {.IsBackground = True}
            reader.Start()
            events.Start()
        End Sub

        Sub Attach(port As SerialPort)
            SyncLock buffer
                If owner IsNot Nothing Then Throw New UnauthorizedAccessException("Access to the port '" & path & "' is denied.")
                If Not alive Then Throw New IOException("The port '" & path & "' does not exist.")
                buffer.Clear()
                owner = port
            End SyncLock
        End Sub

        Sub Detach(port As SerialPort)
            SyncLock buffer
                If owner Is port Then owner = Nothing
                buffer.Clear()
            End SyncLock
        End Sub

        Sub Write(text As String)
            Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
            output.Write(bytes, 0, bytes.Length)
            output.Flush()
        End Sub

        ''' <summary>
        ''' Takes everything (stopChar -1) or up to stopChar, waiting at most limit ms (-1: no limit) for it.
        ''' </summary>
        Function Take(stopChar As Integer, limit As Integer) As String
            Dim deadline As Date = Now.AddMilliseconds(limit)
            SyncLock buffer
                Do
                    Dim text As String = buffer.ToString()
                    If stopChar < 0 Then
                        buffer.Clear()
                        Return text
                    End If
                    Dim at As Integer = text.IndexOf(ChrW(stopChar))
                    If at >= 0 Then
                        buffer.Remove(0, at + 1)
                        Return text.Substring(0, at)
                    End If
                    Dim wait As Integer = If(limit < 0, -1, CInt(Math.Max(0, (deadline - Now).TotalMilliseconds)))
                    If wait = 0 OrElse Not Monitor.Wait(buffer, wait) Then Throw New TimeoutException("The operation has timed out.")
                Loop
            End SyncLock
        End Function

        Private Sub ReadLoop()
            Dim chunk(4095) As Byte
            Try
                Do
                    Dim count As Integer = input.Read(chunk, 0, chunk.Length)
                    If count <= 0 Then Exit Do
                    SyncLock buffer
                        If owner IsNot Nothing Then
                            buffer.Append(Encoding.ASCII.GetString(chunk, 0, count))
                            Monitor.PulseAll(buffer)
                            arrived.Set()
                        End If
                    End SyncLock
                Loop
            Catch
            End Try
            SyncLock buffer
                alive = False
            End SyncLock
            Forget(path, Me)
            arrived.Set()
        End Sub

        Private Sub EventLoop()
            Do
                arrived.WaitOne()
                Dim port As SerialPort
                SyncLock buffer
                    If Not alive Then Exit Do
                    port = If(buffer.Length > 0, owner, Nothing)
                End SyncLock
                If port IsNot Nothing Then port.OnDataReceived()
            Loop
        End Sub
    End Class
End Class
