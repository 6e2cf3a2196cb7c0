' Stand-in for the Limpet rain-gauge logger: it speaks the serial protocol of ../shared/DEVICE.md
' on a pseudo-terminal (stubs/start-logger makes the pair) and answers from its own state.
' Usage: LimpetDevice.exe <device path> <records file>
' Its records come from the records file (one 29-character record line each); ID, calibration
' factor, unit, memory mode, logging state and clock start at factory values and change only by
' the commands. While logging, a line "tip N" on standard input records N tips at its clock.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Threading

Module Program
    Const FactoryID As String = "Limpet"
    Const Capacity As Integer = 10000
    ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

    Dim id As String = FactoryID
    Dim cf As Double = 0.2
    Dim inch As Boolean = False
    Dim overwrite As Boolean = False
    Dim logging As Boolean = False
    Dim clockOffset As TimeSpan = TimeSpan.Zero
    Dim loggingStarted As String = "-"
    Dim shownSinceStart As Integer = 0
    Dim records As New List(Of String)

    ReadOnly pending As New StringBuilder
    Dim lastArrival As Date = Date.MinValue
    Dim port As FileStream

    Sub Main(args As String())
        If args.Length > 1 Then records.AddRange(File.ReadAllLines(args(1)).Where(Function(l) l.Trim().Length = 29))
        Dim input As New FileStream(args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        port = New FileStream(args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Dim tips As New Thread(AddressOf ReadTips) With {.IsBackground = True}
        tips.Start()
        Dim reader As New Thread(Sub()
                                     Dim chunk(4095) As Byte
                                     Do
                                         Dim count As Integer = input.Read(chunk, 0, chunk.Length)
                                         If count <= 0 Then Environment.Exit(0)
                                         SyncLock pending
                                             pending.Append(Encoding.ASCII.GetString(chunk, 0, count))
                                             lastArrival = Now
                                         End SyncLock
                                     Loop
                                 End Sub) With {.IsBackground = True}
        reader.Start()
        Console.WriteLine("Limpet stand-in on " & args(0) & " with " & records.Count & " records")
        Do
            Thread.Sleep(10)
            SyncLock pending
                ' A command is taken once nothing more has arrived for 50 ms: the program writes
                ' each command in one go, so "F" and "FE...", "4RM" and "4RM6..." stay apart.
                If pending.Length > 0 AndAlso (Now - lastArrival).TotalMilliseconds >= 50 Then
                    Dim text As String = pending.ToString()
                    pending.Clear()
                    Handle(text)
                End If
            End SyncLock
        Loop
    End Sub

    Function Clock() As Date
        Return Now + clockOffset
    End Function

    Sub Send(text As String)
        Dim bytes As Byte() = Encoding.ASCII.GetBytes(text)
        port.Write(bytes, 0, bytes.Length)
        port.Flush()
    End Sub

    Sub SendLine(text As String)
        Send(text & vbCrLf)
    End Sub

    Function Unit() As String
        Return If(inch, "inch", "mm")
    End Function

    Function Count(record As String) As Integer
        Return Integer.Parse(record.Substring(26, 3), Invariant)
    End Function

    ''' <summary>Runs every command in the text, in order.</summary>
    Sub Handle(text As String)
        Dim i As Integer = 0
        Do While i < text.Length
            Dim rest As String = text.Substring(i)
            Dim lineEnd As Integer = rest.IndexOf(vbCrLf)
            If rest.StartsWith("ww") Then
                i += 2
            ElseIf rest.StartsWith("L") Then
                SendLine("PRIVARA Limpet GUI") : i += 1
            ElseIf rest.StartsWith("1") Then
                SendInfo() : i += 1
            ElseIf rest.StartsWith("2") AndAlso rest.Length >= 20 Then
                Dim setTo As Date = Date.ParseExact(rest.Substring(1, 17), "yyyyMMdd HH:mm:ss", Invariant)
                clockOffset = setTo - Now
                logging = False
                SendLine("Date and time set to " & setTo.ToString("yyyy/MM/dd HH:mm:ss", Invariant) & ", day " & rest(19))
                i += 20
            ElseIf rest.StartsWith("C") Then
                SendLine(records.Count.ToString(Invariant)) : i += 1
            ElseIf rest.StartsWith("3") Then
                SendDownload() : i += 1
            ElseIf rest.StartsWith("4RM6") AndAlso lineEnd > 0 Then
                cf = Double.Parse(rest.Substring(4, lineEnd - 4), Invariant)
                records.Clear()
                SendLine("Calibration factor set to " & cf.ToString("0.000", Invariant) & ", memory cleared")
                i += lineEnd + 2
            ElseIf rest.StartsWith("4RMD1") OrElse rest.StartsWith("4RMD2") Then
                inch = rest(4) = "2"c
                records.Clear()
                SendLine("Unit set to " & Unit() & ", memory cleared") : i += 5
            ElseIf rest.StartsWith("4RMS1") OrElse rest.StartsWith("4RMS2") Then
                overwrite = rest(4) = "2"c
                records.Clear()
                SendLine("Memory mode set to " & MemoryMode() & ", memory cleared") : i += 5
            ElseIf rest.StartsWith("4RM") Then
                records.Clear()
                SendLine("Memory cleared") : i += 3
            ElseIf rest.StartsWith("51EM") Then
                records.Clear()
                logging = True
                loggingStarted = Clock().ToString("yyyy/MM/dd HH:mm:ss", Invariant)
                shownSinceStart = 0
                SendLine("Logging started in event mode") : i += 4
            ElseIf rest.StartsWith("BFR") Then
                id = FactoryID : cf = 0.2 : inch = False : overwrite = False : logging = False
                records.Clear()
                SendLine("Factory settings restored, memory cleared") : i += 3
            ElseIf rest.StartsWith("FE") AndAlso lineEnd > 0 Then
                logging = False
                id = rest.Substring(2, lineEnd - 2)
                If id.Length > 15 Then id = id.Substring(0, 15)
                SendLine("Limpet ID set to " & id)
                i += lineEnd + 2
            ElseIf rest.StartsWith("F") Then
                Send(If(logging, "Logging has been stopped", "Limpet was already stopped"))
                logging = False
                i += 1
            Else
                i += 1
            End If
        Loop
    End Sub

    Function MemoryMode() As String
        Return If(overwrite, "Overwrite oldest records when full", "Stop when memory is full")
    End Function

    Sub SendInfo()
        Dim total As Integer = records.Sum(Function(r) Count(r))
        Dim rainfall As Double = records.Sum(Function(r) Count(r) * Double.Parse(r.Substring(20, 5), Invariant))
        Dim info As New StringBuilder(vbCrLf & "-----" & vbCrLf)
        For Each line As String In {"Software version: 1.0 (stand-in)", "Serial number: 0000", "Limpet ID: " & id, "-----",
                                    "Date and time: " & Clock().ToString("yyyy/MM/dd HH:mm:ss", Invariant), "Temperature: n/a", "-----",
                                    "Battery: 100%", "Voltage: 3.6 V", "Calibration factor: " & cf.ToString("0.000", Invariant) & " " & Unit(),
                                    "Total count: " & total, "Total rainfall: " & rainfall.ToString("0.000", Invariant) & " " & Unit(),
                                    "Remaining records: " & (Capacity - records.Count), "Records used: " & records.Count,
                                    "Logging mode: Event", "Interval: each tip", "Memory mode: " & MemoryMode(),
                                    "Logging started: " & loggingStarted, "Latest sample: " & If(records.Count > 0, records.Last(), "-"),
                                    "Status: logging " & If(logging, "ON.", "OFF."), "-----"}
            info.Append(line & vbCrLf)
        Next
        Send(info.ToString())
    End Sub

    Sub SendDownload()
        SendLine("Limpet data download")
        SendLine("Limpet ID: " & id)
        SendLine("Unit: " & Unit())
        SendLine("Date Time CF Count")
        For Each record As String In records
            SendLine(record)
        Next
        SendLine("Records: " & records.Count)
        SendLine("--Download completed--")
    End Sub

    Sub ReadTips()
        Do
            Dim line As String = Console.ReadLine()
            If line Is Nothing Then Exit Sub
            If line.StartsWith("tip ") Then
                SyncLock pending
                    If logging AndAlso (overwrite OrElse records.Count < Capacity) Then
                        If records.Count >= Capacity Then records.RemoveAt(0)
                        Dim record As String = Clock().ToString("yyyy/MM/dd HH:mm:ss", Invariant) & " " & cf.ToString("0.000", Invariant) & " " & Integer.Parse(line.Substring(4).Trim(), Invariant).ToString("000", Invariant)
                        records.Add(record)
                        shownSinceStart += 1
                        If shownSinceStart <= 20 Then SendLine(record)
                    End If
                End SyncLock
            End If
        Loop
    End Sub
End Module
