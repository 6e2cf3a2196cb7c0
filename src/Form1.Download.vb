' Downloads logged records from a device over the serial port and shows the download's progress,
' with status-bar hints and a text transform of the downloaded rows. Run_download_routine asks the
' device for its record count with "C", sizes the progress bar to that count plus seven, sends "3"
' and starts BackgroundWorker1. The worker checks TxtIn's line count every half second and reports
' it as a percentage. It stops itself when the count reaches the bar maximum or stops growing.
' RunWorkerCompleted treats a cancelled run whose label reads "100%" as success, and anything else
' as a failed download that closes the port. ViewMyTextBoxContents turns fixed-width rows in TxtIn
' into ID, date, time and rainfall lines stored in My.Settings.DataTransform.
Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ReadOnly strHelpPath As String = IO.Path.Combine(Application.StartupPath, "Myproject_1.chm")
    ''' <summary>
    ''' Port used for the count exchange and the "3" command; the failure branch of
    ''' RunWorkerCompleted closes it.
    ''' </summary>
    Private WithEvents Sp As New SerialPort
    ReadOnly myDelegate As New myMethodDelegate(AddressOf ShowString)
    ReadOnly wakeup As String = "ww"
    Dim sleep_state As Boolean = True
    Dim PRIVARA_Logger_Connected As Boolean = False
    Dim start_second_attempt As Integer = 1
    ''' <summary>
    ''' True only while Run_download_routine waits on ReadLine for the count reply, and reset to
    ''' False on every outcome of that wait.
    ''' </summary>
    Dim readline_bool As Boolean = False
    Dim stopbutton_bool As Boolean = False
    Dim LoggerInfoPreCheck_bool As Boolean = False
    Dim CanExecute As Boolean = True
    Dim Limpetinfo_bool As Boolean = False
    ReadOnly star_separator As String = "********************************************************"
    Dim download2_check = False

    Dim length_download2 As Integer = 0
    ReadOnly DownloadBuffer As New TextBox
    ''' <summary>
    ''' Set True just before "3" is sent to start a download, and set back to False in both branches
    ''' of RunWorkerCompleted.
    ''' </summary>
    Public Property DownloadRunning As Boolean = False

    'Required by the Windows Form Designer

    Private Sub Run_download_routine()
        ' With the port closed the routine does nothing and shows no message.
        If Sp.IsOpen = True Then
            Try
                ' Nothing for an Integer is 0, so if all three attempts fail, dataNumber stays 0
                ' and the under-20 branch below is taken.
                Dim dataNumber As Integer = Nothing
                For count = 1 To 3
                    Dim line As String = ""
                    Try
                        Awake_control()
                        ' Clearing TxtIn before each attempt keeps an earlier reply out of the
                        ' next one.
                        TxtIn.Text = ""
                        readline_bool = True
                        ' Each attempt waits at most 800 ms for a full line, so three silent
                        ' attempts take about 2.4 seconds.
                        Sp.ReadTimeout = 800
                        Sp.Write("C")
                        line = Sp.ReadLine
                    Catch ex As TimeoutException
                        ' After a timeout, line is still "", which fails IsNumeric, so the attempt
                        ' counts as failed and the loop retries.
                        readline_bool = False
                    End Try

                    ' A reply that is not a number or is longer than 7 characters is not taken
                    ' as a count. It is shown in TxtIn and the command is retried, up to three
                    ' times.
                    If line Is Nothing Or line.Length > 7 Or Not IsNumeric(line) Then
                        readline_bool = False
                        TxtIn.AppendText(line)
                    Else
                        ' The numeric string is converted implicitly to Integer.
                        dataNumber = line
                        readline_bool = False
                        Exit For
                    End If
                Next

                ' With fewer than 20 records "3" is still sent, but the form stays enabled, no
                ' progress bar is shown and no worker is started.
                If dataNumber < 20 Then
                    TxtIn.Text = ""
                    Sp.Write("3")
                    Exit Sub
                End If

                TxtIn.Text = ""
                Disable_control()
                ToolStripProgressBar1.Minimum = 0
                ' Seven lines are allowed on top of the records; a count of 150 gives a Maximum of
                ' 157, and the completion message subtracts the 7 again.
                ToolStripProgressBar1.Maximum = dataNumber + 7
                TxtIn.Text = ""

                DownloadRunning = True
                ' The bar is sized and DownloadRunning set before "3" goes out, because the worker
                ' reads Maximum as soon as it starts.
                Sp.Write("3")
                DownloadStart = Now
                ' DownloadStart is the reference time for the duration shown when the download
                ' completes.
                If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()

            Catch ex As Exception
                ' Any other failure during the exchange ends the routine with a message, without
                ' starting a download.
                readline_bool = False
                MsgBox("Error in communication, check that the Logger is properly connected to the PC and try again.", MsgBoxStyle.Exclamation)
            End Try
        End If
    End Sub
    Private Sub BtnDownload_MouseHover(sender As Object, e As EventArgs) Handles BtnDownload.MouseHover
        ToolStripStatusLabel1.Text = "Get Data from Limpet. It is advised to always save your data after every download."
    End Sub


    Private Sub BtnDownload_MouseLeave(sender As Object, e As EventArgs) Handles BtnDownload.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub
    ''' <summary>
    ''' Shows the progress bar and percentage label and locks the form for the length of a download.
    ''' </summary>
    Sub Disable_control()
        ToolStripProgressBar1.Visible = True
        ToolStripStatusLabel2.Text = ""
        ToolStripStatusLabel2.Visible = True

        ' Disabling the form disables all its child controls; only RunWorkerCompleted sets Enabled
        ' back to True.
        Enabled = False
    End Sub


    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        BackgroundWorker1.WorkerReportsProgress = True
        ' ReportProgress throws InvalidOperationException unless WorkerReportsProgress is True, so
        ' this must be set before the first download.
        BackgroundWorker1.WorkerSupportsCancellation = True
    End Sub
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As System.ComponentModel.BackgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
        ' One 500 ms pass per expected line bounds the loop; a run that uses up every pass without
        ' cancelling ends with Cancelled False and is reported as an error.
        Dim TotalSteps = ToolStripProgressBar1.Maximum

        Try
            For count = 1 To TotalSteps
                ' With Maximum 157 and 80 lines in TxtIn this gives about 50.955, which is
                ' reported as 50.96 rounded to the Integer 51.
                Dim percentComplete1 = (TxtIn.Lines.Length / ToolStripProgressBar1.Maximum) * 100

                System.Threading.Thread.Sleep(500)

                Dim percentComplete2 = (TxtIn.Lines.Length / ToolStripProgressBar1.Maximum) * 100
                ' Lines beyond the expected total give values over 100, which are reported as
                ' 100 so that the completion check sees the finished download.
                If percentComplete2 >= 0 Then worker.ReportProgress(Math.Min(Math.Round(percentComplete2, 2), 100))
                ' The loop ends on either sample reaching 100%.
                If percentComplete2 >= 100 Or percentComplete1 >= 100 Then
                    e.Cancel = True
                    Exit For
                End If
                ' If the line count did not change over the 500 ms sleep, the download is treated
                ' as stalled and the worker stops below 100%.
                If (percentComplete2 = percentComplete1) And percentComplete1 <> 100 Then
                    e.Cancel = True
                    Exit For
                End If
            Next

        Catch ex As Exception
            ' An exception also cancels the worker; the completed handler then decides from the
            ' label text whether the download finished.
            e.Cancel = True
        End Try


    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        Try
            ' The bar is set from the raw line count, held at Maximum when more lines came.
            ToolStripProgressBar1.Value = Math.Min(TxtIn.Lines.Length, ToolStripProgressBar1.Maximum)
            ToolStripStatusLabel2.Text = e.ProgressPercentage.ToString & "%"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' Success needs both a cancelled worker, as set in DoWork, and a label already showing
        ' "100%"; a stall, an exception or an exhausted loop all fall through to the error branch.
        If e.Cancelled = True And ToolStripStatusLabel2.Text = "100%" Then
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            ToolStripStatusLabel2.Visible = False
            DownloadRunning = False

            Enabled = True
            ToolStripStatusLabel2.Text = ""
            Dim DownloadEnd As DateTime = Now
            Dim DownloadDuration As TimeSpan
            ' Measured from DownloadStart, set when "3" was sent in Run_download_routine.
            DownloadDuration = DownloadEnd.Subtract(DownloadStart)
            Dim minute_unit As String
            Dim second_unit As String
            Dim milli_unit As String
            ' A unit is plural only above 1, so 0 and 1 both use the singular; 2 min 5 s 40 ms
            ' shows as "02 minutes 05 seconds 040 milliseconds". Minutes is the TimeSpan component
            ' only, so whole hours are not shown.
            If DownloadDuration.Minutes > 1 Then
                minute_unit = " minutes "
            Else
                minute_unit = " minute "
            End If
            If DownloadDuration.Seconds > 1 Then
                second_unit = " seconds "
            Else
                second_unit = " second "
            End If
            If DownloadDuration.Milliseconds > 1 Then
                milli_unit = " milliseconds"
            Else
                milli_unit = " millisecond"
            End If

            Auto_LoadDataFile()

            ' Only the bar's Value was reset, so Maximum - 7 recovers the record count returned by
            ' "C".
            MsgBox("Total sample downloaded = " & ToolStripProgressBar1.Maximum - 7 & Environment.NewLine & Environment.NewLine & "Download data completed successfully." & Environment.NewLine & Environment.NewLine & "Download duration = " & DownloadDuration.Minutes.ToString("D2") & minute_unit & DownloadDuration.Seconds.ToString("D2") & second_unit & DownloadDuration.Milliseconds.ToString("D3") & milli_unit, MsgBoxStyle.Information, "Download result")


        Else
            ToolStripProgressBar1.Visible = False
            ToolStripProgressBar1.Value = 0
            ToolStripStatusLabel2.Visible = False
            DownloadRunning = False

            Enabled = True
            ToolStripStatusLabel2.Text = ""
            ' A failed download drops the connection: the port is closed, the port list is
            ' refreshed and the Connect button is offered again.
            Sp.Close()
            GetSerialPortNames()
            ComPort.Enabled = True
            PRIVARA_Logger_Connected = False
            Btnconnect.Text = "Connect"
            MsgBox("Error downloading data, please try again.", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    Private Sub StopLoggingToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles StopLoggingToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Stop Data Logging."
    End Sub


    Private Sub StopLoggingToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles StopLoggingToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub DownloadWithoutProgressInfoToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles DownloadWithoutProgressInfoToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Get current data from your Limpet without information on progress."
    End Sub


    Private Sub DownloadWithoutProgressInfoToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles DownloadWithoutProgressInfoToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ToolStripMenuItem4_MouseHover(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseHover
        ToolStripStatusLabel1.Text = "To display previously downloaded data files when available"
    End Sub

    Private Sub ToolStripMenuItem4_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ToolStripMenuItem5_MouseHover(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.MouseHover
        ToolStripStatusLabel1.Text = "To display previous Limpet informations file when available"
    End Sub

    Private Sub ToolStripMenuItem5_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ClearAllLimpetInfoFilesToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles ClearAllLimpetInfoFilesToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "To clear all informations in Limpet Info Files"
    End Sub

    Private Sub ClearAllLimpetInfoFilesToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ClearAllLimpetInfoFilesToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ClearAllDataFilesToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles ClearAllDataFilesToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "To clear all data in Downloaded Data Files"
    End Sub

    Private Sub ClearAllDataFilesToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ClearAllDataFilesToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' The first pass finds the device ID; the second pass converts each fixed-width data row and
    ''' appends it to My.Settings.DataTransform.
    ''' </summary>
    Sub ViewMyTextBoxContents()
        Dim TextLines As String() = TxtIn.Lines
        Dim i As Integer
        For i = 0 To TextLines.GetUpperBound(0)
            Try
                TextID = TextLines(i)
                ' Reaching the transformed header first means TxtIn is already converted, so
                ' nothing is added and DataTransform stays as the caller left it.
                If TextID.Contains("Limpet ID, Date, Time, Rainfall") Then
                    Exit Sub
                ElseIf TextID.Contains("Limpet ID: ") Then
                    ' Removes the 11-character "Limpet ID: " prefix, assuming it starts the line.
                    ' If no such line exists, TextID keeps whatever value it held before.
                    TextID = TextID.Remove(0, 11)
                    Exit For

                Else
                    Continue For
                End If
            Catch
                Continue For
            End Try
        Next

        For i = 0 To TextLines.GetUpperBound(0)
            Try

                Dim currentstring = TextLines(i)
                Dim length_string = currentstring.Length
                ' Only lines of 29 or 30 characters are treated as data rows. A row that fails to
                ' convert is skipped silently by the empty Catch.
                If length_string = 29 Or length_string = 30 Then
                    Dim l1 As String = Mid(currentstring, 1, 10) ' date
                    Dim l2 As String = Mid(currentstring, 12, 8)  'time
                    Dim l3 As Double = Mid(currentstring, 21, 5) ' CF
                    Dim l4 As Integer = Mid(currentstring, 27, 3) ' Count
                    ' Rainfall is count times CF; a CF field of "0.200" with a count of "015"
                    ' gives 3.000 in the N3 output.
                    l3 = l4 * l3
                    ' Each row is prefixed with a newline, so the rows in DataTransform follow one
                    ' another without a trailing newline.
                    My.Settings.DataTransform = My.Settings.DataTransform & vbNewLine & TextID & "," & l1 & "," & l2 & "," & l3.ToString("N3")

                End If
            Catch
            End Try

        Next
    End Sub



    Private Sub LimpetIDDateTimeRainFallToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimpetIDDateTimeRainFallToolStripMenuItem.Click
        ' DataTransform is cleared first so rows from an earlier transform are not repeated.
        My.Settings.DataTransform = ""
        ViewMyTextBoxContents()
        ' An empty result, such as when TxtIn already holds the transformed header, leaves TxtIn
        ' unchanged, so running the transform twice does not convert twice.
        If My.Settings.DataTransform <> Nothing Then
            TxtIn.Text = "Limpet ID, Date, Time, Rainfall" + vbNewLine + My.Settings.DataTransform
        End If

    End Sub

    Private Sub LimpetIDDateTimeRainFallToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles LimpetIDDateTimeRainFallToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Transform data from ""Date, Time, CF, Count"" to ""Limpet ID, Date, Time, Rainfall"""
    End Sub


    Private Sub LimpetIDDateTimeRainFallToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles LimpetIDDateTimeRainFallToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub GroupBox6_MouseHover(sender As Object, e As EventArgs) Handles GroupBox6.MouseHover
        ToolStripStatusLabel1.Text = "Select Data File."
    End Sub


    Private Sub GroupBox6_MouseLeave(sender As Object, e As EventArgs) Handles GroupBox6.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub LoadDataComboBox_MouseHover(sender As Object, e As EventArgs) Handles LoadDataComboBox.MouseHover
        ToolStripStatusLabel1.Text = "Select Data File."
    End Sub

    Private Sub LoadDataComboBox_MouseLeave(sender As Object, e As EventArgs) Handles LoadDataComboBox.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Every change of selection reloads the data file through Auto_LoadDataFile.
    ''' </summary>
    Private Sub LoadDataComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LoadDataComboBox.SelectedIndexChanged
        Auto_LoadDataFile()

    End Sub

    Private Sub StartLoggingToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles StartLoggingToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Start logging"
    End Sub

    Private Sub StartLoggingToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles StartLoggingToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ConvertBtn_MouseHover(sender As Object, e As EventArgs) Handles ConvertBtn.MouseHover
        ToolStripStatusLabel1.Text = "Convert event data to time mode format."
    End Sub

    Private Sub ConvertBtn_MouseLeave(sender As Object, e As EventArgs) Handles ConvertBtn.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub NumericUpDown1_MouseHover(sender As Object, e As EventArgs) Handles NumericUpDown1.MouseHover
        ToolStripStatusLabel1.Text = "Select interval."
    End Sub

    Private Sub NumericUpDown1_MouseLeave(sender As Object, e As EventArgs) Handles NumericUpDown1.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub TimeStepComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TimeStepComboBox.SelectedIndexChanged
        ' Index 0 allows up to 59 and any other index up to 24; lowering Maximum also lowers a
        ' larger current Value of the NumericUpDown to the new limit.
        If TimeStepComboBox.SelectedIndex = 0 Then
            NumericUpDown1.Maximum = 59
        Else
            NumericUpDown1.Maximum = 24

        End If
    End Sub

    Private Sub GroupBox9_MouseHover(sender As Object, e As EventArgs) Handles GroupBox9.MouseHover
        ToolStripStatusLabel1.Text = "To round up the intial timestamp of the converted data."
    End Sub

    Private Sub GroupBox9_MouseLeave(sender As Object, e As EventArgs) Handles GroupBox9.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub RoundedUpValue_MouseHover(sender As Object, e As EventArgs) Handles RoundedUpValue.MouseHover
        ToolStripStatusLabel1.Text = "To round up the intial timestamp of the converted data."
    End Sub

    Private Sub RoundedUpValue_MouseLeave(sender As Object, e As EventArgs) Handles RoundedUpValue.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Disposes the designer's component container only on an explicit Dispose, then always
            ' lets the base form finish in the Finally block.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
