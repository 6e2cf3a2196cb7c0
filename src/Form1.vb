' Main window for configuring and collecting data from a logger over a serial port. WndProc
' watches Windows device-change messages to refresh the port list while idle, and to tear down the
' session if the connected port vanishes. Outgoing commands pass through Output, which wakes a
' sleeping device first, or through OutputNS, which does not. Incoming bytes arrive on the serial
' port's worker thread and are marshalled onto the UI thread for display. Connection state is read
' throughout from Btnconnect.Text, which holds "Connect" while idle and "Disconnect" while
' connected.
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private autotime As String
    ''' <summary>
    ''' Windows message and event codes; the two device-broadcast codes arrive in WParam of a
    ''' WM_DEVICECHANGE message.
    ''' </summary>
    Const WM_DEVICECHANGE As Int32 = &H219 'monitor serial devices
    Const DBT_DEVICEARRIVAL As Int32 = &H8000
    Const DBT_DEVICEREMOVECOMPLETE As Int32 = &H8004
    ''' <summary>
    ''' Port name compared against the live port list when a device is removed, to tell whether this
    ''' session's cable was the one pulled.
    ''' </summary>
    Private connected_port As String
    Private connected_port_present As Boolean
    Private DownloadStart As DateTime
    Private TextID As String

    Private components As System.ComponentModel.IContainer
    Friend WithEvents FontColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RoundedUpValue As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Protected Overrides Sub WndProc(ByRef m As Message)
        If m.Msg = WM_DEVICECHANGE Then

            ' While idle, any device change rebuilds the port list, so newly plugged adapters
            ' appear without restarting.
            If Btnconnect.Text = "Connect" Then
                GetSerialPortNames() 'to reload comboboxes
            End If

            Select Case m.WParam.ToInt32
                Case DBT_DEVICEARRIVAL


                Case DBT_DEVICEREMOVECOMPLETE
                    ' Only removals during a connection matter; removing some other device leaves
                    ' the session alone, because the port is still listed.
                    If Btnconnect.Text = "Disconnect" Then  'This part is used to give warning message in clase a device is removed while limpet GUI is running and connected
                        connected_port_present = False
                        For Each port_name As String In My.Computer.Ports.SerialPortNames()
                            If connected_port = port_name Then
                                connected_port_present = True
                                Exit For
                            Else
                                connected_port_present = False
                            End If
                        Next port_name

                        ' The port is gone, so the serial session, progress display and download
                        ' flag are reset before the form closes.
                        If connected_port_present = False Then
                            'does some stuffs because disconnectd prematurely

                            Sp.Close() 'close port
                            GetSerialPortNames()  'reload the combobox

                            ComPort.Enabled = True

                            PRIVARA_Logger_Connected = False
                            ToolStripProgressBar1.Visible = False
                            ToolStripStatusLabel2.Visible = False
                            DownloadRunning = False
                            Me.Enabled = True
                            Btnconnect.Text = "Connect"
                            TxtIn.AppendText(Environment.NewLine + "Limpet Disconnected" + Environment.NewLine)


                            MsgBox("Bad practice ..." + vbCrLf + vbCrLf +
                                "In future you should press the " + Chr(34) +
                                "Disconnect" + Chr(34) + " button to safely end " + vbCrLf +
                                    "communication between the application and Limpet. Removing the  " + vbCrLf +
                                        "serial cable while the application is still running will cause this error." + vbCrLf + vbCrLf +
                                "Limpet disconnected on " + connected_port + "." + vbCrLf + vbCrLf +
                                "PRIVARA Limpet GUI will close once the OK button is pressed.", MsgBoxStyle.Critical, "Warning")

                            ' The form closes after the message box returns.
                            Me.Close()

                        End If

                    End If
            End Select
        End If
        ' Every message, handled or not, is still passed to the base form so normal window
        ' processing continues.
        MyBase.WndProc(m)
    End Sub
    ''' <summary>
    ''' Write failures are silently swallowed, so a caller cannot tell whether the command reached
    ''' the device.
    ''' </summary>
    Sub Output(ByVal text As String)
        Try   'this awakens Limpet from sleep_state mode before a command is written to the serial port
            Awake_control()
            Sp.Write(text)

        Catch

        End Try

    End Sub
    ''' <summary>
    ''' Same as Output but skips the wake step, for writes that must go out as-is.
    ''' </summary>
    Sub OutputNS(ByVal text As String)  'Output to serial port no sleep
        Try
            Sp.Write(text)
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' If the device is flagged asleep, sends the wake sequence and then spins in a busy loop
    ''' before the next write.
    ''' </summary>
    Sub Awake_control()
        ' this part wakes Limpet as required

        Try
            If sleep_state = True Then
                Sp.Write(wakeup)
                Dim now2 As Date = Now
                Dim now1 As Date
                Dim difference As TimeSpan
                ' Polls the clock until the Milliseconds part of the elapsed span reaches 800,
                ' blocking the calling thread the whole time.
                Do Until difference.Milliseconds >= 800
                    now1 = Now
                    difference = now1.Subtract(now2)
                Loop
                ' Cleared only after the wake write succeeded; if Write throws, the flag stays
                ' True and the next Output retries the wake.
                sleep_state = False
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the UI thread via Invoke. Text goes either to the main window or, during the info
    ''' pre-check, into the LoggerInfoPreCheck setting.
    ''' </summary>
    Private Sub ShowString(ByVal myString As String)  'This fuction collects data from serial port into a string
        ' Main GUI window for all th PRIVARA limpet information
        If LoggerInfoPreCheck_bool = False Then
            TxtIn.AppendText(myString)
        Else
            My.Settings.LoggerInfoPreCheck = My.Settings.LoggerInfoPreCheck + myString 'check the length of the ASCII for downloaded data
        End If

        ' Once the download buffer ends with the completion marker plus CR LF, its whole content
        ' replaces the main window text and the buffer is emptied for the next download.
        If DownloadBuffer.Text.EndsWith("--Download completed--" & Chr(13) & Chr(10)) Then
            TxtIn.Text = DownloadBuffer.Text 'populate the main window
            DownloadBuffer.Clear() 'clear the variable used to pull data from logger
        End If
    End Sub
    ''' <summary>
    ''' Raised on a serial port worker thread, so controls are never touched here directly.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles Sp.DataReceived
        ' When idle, or while readline_bool is set, nothing is read, so the bytes stay in the
        ' port's receive buffer for another reader.
        If Btnconnect.Text = "Disconnect" And readline_bool = False Then 'changed from button enable

            Dim myString As String = Sp.ReadExisting()
            ' Invoke blocks this thread until the UI thread has handled the chunk, so chunks are
            ' shown in arrival order.
            Me.Invoke(Me.myDelegate, New Object() {myString})

        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        HelpProvider1.HelpNamespace = strHelpPath

        LoadDataComboBox.SelectedIndex = 0
        TimeStepComboBox.SelectedIndex = 0
        ToolStripMenuItem3.Visible = False
        ToolStripMenuItem6.Visible = False

        ' Runs before the port list is built, so the load combobox is filled first.
        UpdateItemInLoadCombobox() 'This is adding the limpet bundle (if available) into the LoadDataComboBox

        GetSerialPortNames()
        TxtIn.AppendText("Welcome to the PRIVARA Limpet GUI." & System.Environment.NewLine & System.Environment.NewLine &
                         "This Application is used to configure and collect data from your Limpet." & System.Environment.NewLine & System.Environment.NewLine &
                         "Please make sure that Limpet is connected to your computer using the serial cable, then press Connect button to estalish communication between the application and your Limpet." & System.Environment.NewLine)

    End Sub

    ''' <summary>
    ''' Rebuilds the port dropdown from scratch. "Auto detect" is always entry 0, followed by each
    ''' distinct port name the system reports.
    ''' </summary>
    Sub GetSerialPortNames() 'this is checking if limpet - serial port is connected
        ComPort.Items.Clear()
        ComPort.Items.Add("Auto detect")
        Try
            ' Get a list of serial port names.

            For Each sComPort As String In My.Computer.Ports.SerialPortNames()
                ' Skips names already listed, so a port reported twice appears only once.
                If ComPort.Items.Contains(sComPort) = True Then
                    sComPort = ""
                Else
                    ComPort.Items.Add(sComPort)
                End If
            Next
        Catch
            ' Error
        End Try

        ' Any earlier choice is discarded; after every rebuild the selection falls back to "Auto
        ' detect".
        ComPort.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Shows a status-bar hint that matches what the button will do next.
    ''' </summary>
    Private Sub BtnConnect_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnconnect.MouseHover
        If Btnconnect.Text = "Connect" Then
            ToolStripStatusLabel1.Text = "Start communication between Limpet and the application"
        Else
            ToolStripStatusLabel1.Text = "Stop communication between Limpet and the application"
        End If

    End Sub

    ''' <summary>
    ''' Repeats the hover hint on click, so the status bar stays correct right after the button text
    ''' may have changed.
    ''' </summary>
    Private Sub Btnconnect_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Btnconnect.MouseClick
        If Btnconnect.Text = "Connect" Then
            ToolStripStatusLabel1.Text = "Start communication between Limpet and the application"
        Else
            ToolStripStatusLabel1.Text = "Stop communication between Limpet and the application"
        End If
    End Sub

    ''' <summary>
    ''' Clearing on leave stops a stale hint from staying in the status bar.
    ''' </summary>
    Private Sub Btnconnect_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btnconnect.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Status-bar hint for the port selector, cleared again when the mouse leaves.
    ''' </summary>
    Private Sub ComPort_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComPort.MouseHover
        ToolStripStatusLabel1.Text = "Select communications options"
    End Sub

    Private Sub ComPort_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComPort.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

End Class
