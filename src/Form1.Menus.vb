' Connects to a serial data logger and drives the main window's menus, buttons and output box.
' Autoconnect_Logger opens the shared port Sp, wakes the device and waits for a name line before
' marking it connected. The device menu handlers act only while Sp is open and keep just one of
' the settings forms Form3, Form4, Form5 or Form8 on screen. TxtIn_TextChanged watches the end of
' the output text on every change, finishes a download, saves downloads and device info into
' five-deep rotating settings slots, and starts a download once logging has stopped. The rest are
' save, clipboard, font, colour and status-bar hint handlers.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.IO.Ports
Imports System.ComponentModel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On success it leaves Sp open on the matching port, sets PRIVARA_Logger_Connected and
    ''' connected_port, changes the button text to "Disconnect" and locks ComPort. On failure Sp
    ''' ends closed and those fields are not touched. Both branches send the same 57600 baud, 8N1
    ''' sequence: wake-up, a pause, "L", then a short wait for a reply line.
    ''' </summary>
    Public Sub Autoconnect_Logger()

        Dim s As String
        Dim t1 As DateTime
        Dim t2 As DateTime
        Dim tr As TimeSpan

        ' Index 0 of ComPort means scan every port; any other item is taken as the port name to
        ' try.
        If ComPort.SelectedIndex = 0 Then


            For Each s In My.Computer.Ports.SerialPortNames 'Attempt to connect with logger if no specific COM port has been selected.


                Try

                    ' Sp must be closed on entry, because setting PortName on an open SerialPort
                    ' throws; the Catch below would then close the port that was already in use.
                    Sp.BaudRate = 57600
                    Sp.PortName = s
                    Sp.Parity = Parity.None
                    Sp.DataBits = 8
                    Sp.StopBits = StopBits.One

                    Sp.Open()

                    If Sp.IsOpen = True Then




                        ' These timeouts bound each ReadLine; a port that sends no full line
                        ' throws TimeoutException, which the Catch turns into a closed port and a
                        ' move to the next name.
                        Sp.ReadTimeout = 700
                        Sp.WriteTimeout = 700
                        Dim watch As New Stopwatch


                        ' ----Wakeup logger---- '
                        Sp.Write(wakeup)
                        ' Busy-waits on the clock so the device has time to wake after the wake-up
                        ' string, before the "L" command is sent.
                        t1 = Now
                        Do
                            t2 = Now
                            tr = t2.Subtract(t1)
                        Loop While tr.Milliseconds < 700

                        Sp.Write("L")

                        'Check for PRIVARA logger or PRIVARA Limpet GUI name //
                        watch.Start()


                        ' The 500 ms window is checked only between lines, so one blocking
                        ' ReadLine can run up to 700 ms past it. watch.Stop on a match also makes
                        ' IsRunning False, which ends the loop.
                        Do While watch.ElapsedMilliseconds < 500 And watch.IsRunning = True 'check for 0.5 second for the logger name and the port is open
                            Dim inputtext As String = Sp.ReadLine()
                            ' During a scan only the Limpet name is accepted; the manual branch
                            ' below also accepts the "PRIVARA Logger GUI" name.
                            If inputtext.Contains("PRIVARA Limpet GUI") Then

                                TxtIn.AppendText(Environment.NewLine & "Connecting to Limpet ..." & Environment.NewLine)
                                watch.Stop()
                                Btnconnect.Text = "Disconnect"
                                PRIVARA_Logger_Connected = True
                                TxtIn.AppendText(Environment.NewLine & "Limpet connected on " & Sp.PortName & Environment.NewLine)
                                connected_port = Sp.PortName

                                ComPort.Enabled = False

                                ' Returning here keeps Sp open on this port and skips the
                                ' remaining port names and the not-found message.
                                Exit Sub


                            End If
                        Loop
                        ' Lines came but none named the logger: the port is closed like a silent one.
                        Sp.Close()

                    End If

                Catch
                    ' Any failure on this port, whether in opening, timing out or writing, closes
                    ' it and the scan goes on with the next name.
                    Sp.Close()
                End Try


            Next


            ' The message appears only when start_second_attempt equals 2, so earlier attempts
            ' fail silently. VB's And evaluates both sides.
            If PRIVARA_Logger_Connected = False And start_second_attempt = 2 Then
                TxtIn.AppendText(Environment.NewLine & "Limpet has not been found. Please check that it is plugged in." & Environment.NewLine & Environment.NewLine & "If your Limpet is connected and not been used by another application, your battery might be low and should be replaced." & Environment.NewLine)
            End If

        Else
            ''---------------------------------------------------User select their own COM port and try to connect to it------------------------------------------------------
            Try

                Sp.BaudRate = 57600
                ' With nothing selected, SelectedItem is Nothing and ToString throws; the Catch
                ' closes Sp and the attempt counts as a failure.
                Sp.PortName = ComPort.SelectedItem.ToString
                Sp.Parity = Parity.None
                Sp.DataBits = 8
                Sp.StopBits = StopBits.One

                Sp.Open()

                If Sp.IsOpen = True Then
                    Sp.ReadTimeout = 700
                    Sp.WriteTimeout = 700
                    Dim watch As New Stopwatch

                    ' ----Wakeup logger---- '
                    Sp.Write(wakeup)
                    ' This branch pauses 500 ms after wake-up, where the scan pauses 700 ms.
                    t1 = Now
                    Do
                        t2 = Now
                        tr = t2.Subtract(t1)
                    Loop While tr.Milliseconds < 500

                    Sp.Write("L")

                    'Check for PRIVARA logger or PRIVARA Limpet GUI name //
                    Dim L As String
                    watch.Start()
                    Do While watch.ElapsedMilliseconds < 500 And watch.IsRunning = True 'check for 0.5 second for the logger name and the port is open
                        L = Sp.ReadLine()

                        ' A single matching line is enough; other lines are read and dropped until
                        ' the window ends.
                        If L.Contains("PRIVARA Logger GUI") Or L.Contains("PRIVARA Limpet GUI") Then

                            TxtIn.AppendText(Environment.NewLine & "Connecting to Limpet ..." & Environment.NewLine)
                            watch.Stop()
                            Btnconnect.Text = "Disconnect"
                            PRIVARA_Logger_Connected = True
                            TxtIn.AppendText(Environment.NewLine & "Limpet connected on " & Sp.PortName & Environment.NewLine)
                            connected_port = Sp.PortName

                            ComPort.Enabled = False

                            Exit Sub

                        End If

                    Loop
                    Sp.Close()

                End If


            Catch
                Sp.Close()
            End Try

            ' Same gate as the scan branch, with wording that also points at the chosen port.
            If PRIVARA_Logger_Connected = False And start_second_attempt = 2 Then
                TxtIn.AppendText(Environment.NewLine & "Limpet has not been found. Please check that Limpet is plugged in and the correct port has been selected." & Environment.NewLine & Environment.NewLine & "If the correct port is selected and your Limpet is connected to the PC and not been used by another application, your battery might be low and should be replaced." & Environment.NewLine)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Cancels any close while Sp is open, so the user must disconnect first. Application.Exit also
    ''' raises FormClosing, so the Exit menu is blocked in the same way.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Sp.IsOpen = True Then
            MessageBox.Show("Press ""Disconnect"" button to stop communication" & vbCrLf & "between the application and Limpet before closing.")
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Each MouseHover/MouseLeave pair shows a hint in ToolStripStatusLabel1 and blanks it on
    ''' leave.
    ''' </summary>
    Private Sub BtnReset_MouseHover(sender As Object, e As EventArgs) Handles BtnReset.MouseHover
        ToolStripStatusLabel1.Text = "Erase data currently stored in Limpet memory."
    End Sub

    Private Sub BtnReset_MouseLeave(sender As Object, e As EventArgs) Handles BtnReset.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub BtnMenu_MouseHover(sender As Object, e As EventArgs) Handles BtnMenu.MouseHover
        ToolStripStatusLabel1.Text = "Check Limpet's current settings and configurations"
    End Sub

    Private Sub BtnMenu_MouseLeave(sender As Object, e As EventArgs) Handles BtnMenu.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    '' -----------------------Sync Logger's clock button-------------------------

    Private Sub DateTimebtn_Click(sender As Object, e As EventArgs) Handles DateTimebtn.Click
        ' Does nothing while disconnected. On confirmation it defers to Datetime_auto_adjust; a No
        ' answer sends nothing.
        If (Sp.IsOpen) Then

            Dim msg1 As String = "Adjusting Limpet date and time will" & vbCrLf & "automatically stop data logging." & vbCrLf & vbCrLf & "Are you sure you want to adjust Limpet " & vbCrLf & "date and time?" '// to synchronize Limpet's time and date to the time and date on the PC
            Dim title1 As String = "Auto adjust date and time"
            Dim style1 As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim icon1 As MessageBoxIcon = MessageBoxIcon.Information

            Dim response1 As DialogResult
            response1 = MessageBox.Show(msg1, title1, style1, icon1)

            If response1 = DialogResult.No Then

            ElseIf response1 = DialogResult.Yes Then


                Datetime_auto_adjust()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Wakes the device through Awake_control, then writes "2", autotime, a space and the PC's
    ''' current day of week as separate writes in that order. The empty Catch swallows any write
    ''' failure, so the user sees no error.
    ''' </summary>
    Public Sub Datetime_auto_adjust()
        Try

            Awake_control()
            Sp.Write("2")
            Sp.Write(autotime)
            Sp.Write(" ")
            Sp.Write(Now.DayOfWeek)
        Catch : End Try
    End Sub
    Private Sub DateTimebtn_MouseHover(sender As Object, e As EventArgs) Handles DateTimebtn.MouseHover
        ToolStripStatusLabel1.Text = "Adjust Limpet's Clock to the PC current date & time"
    End Sub

    Private Sub DateTimebtn_MouseLeave(sender As Object, e As EventArgs) Handles DateTimebtn.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

#Region "Tool Strip Menu Item"

    ''' <summary>
    ''' Goes through FormClosing, so it has no effect while the port is open.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Application.Exit()
    End Sub

    Private Sub ExitToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Exit PRIVARA Limpet GUI"
    End Sub

    Private Sub ExitToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub CutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.Click
        ' Clearing TxtIn raises TxtIn_TextChanged with empty text, which matches none of its end
        ' markers.
        TxtIn.Text = ""
    End Sub

    Private Sub CutToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Delete contain of Output Box"
    End Sub

    Private Sub CutToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles CutToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim f As New Form1
        f.Show()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Try
            ' Clipboard.SetText throws on an empty string and when the clipboard is busy; both
            ' cases are swallowed and the clipboard stays unchanged.
            Clipboard.SetText(TxtIn.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CopyToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Copy contain of Output Box to the mousse"
    End Sub

    Private Sub CopyToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' A new, modeless About box is created on every click.
        Dim f As New AboutBox1
        f.Show()

    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        Dim datatosave As String

        ' Whichever box is on screen supplies the text: the raw output box, or else the converted
        ' data.
        If TxtIn.Visible = True Then
            datatosave = TxtIn.Text
        Else
            datatosave = ConvertedDataTextBox.Text
        End If


        ' The dialog result is ignored and the outcome rests on FileName. Because FileName is
        ' reset to "" after every attempt, a cancel leaves it empty.
        SaveFileDialog1.ShowDialog()

        If My.Computer.FileSystem.FileExists(SaveFileDialog1.FileName) Then
            Dim msg As String = "File already exists, would you like to replace it?"
            Dim title As String = "File Exists"
            Dim style As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim icon As MessageBoxIcon = MessageBoxIcon.Information

            Dim response As DialogResult
            response = MessageBox.Show(msg, title, style, icon)

            If response = DialogResult.No Then

            ElseIf response = DialogResult.Yes Then

                Try
                    ' Opening with FileShare.None and closing at once probes for another program
                    ' holding the file; if one does, the open throws IOException before anything
                    ' is overwritten.
                    File.Open(SaveFileDialog1.FileName, FileMode.Open, FileAccess.Read, FileShare.None).Close()
                    ' Only IOException is caught in this branch; other exceptions from the probe
                    ' or the write leave this handler.
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, datatosave, False)

                    MessageBox.Show("Data successfully save to " & SaveFileDialog1.FileName)
                    ' Clearing FileName makes the next dialog start blank and lets a later cancel
                    ' be told apart.
                    SaveFileDialog1.FileName = ""
                Catch ex As IOException
                    MessageBox.Show("The file you are attempting to write to is opened or in used. Close the existing file before saving data to it.", "File Open")
                    SaveFileDialog1.FileName = ""
                End Try
            End If

        Else

            Try
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, datatosave, False)

                MessageBox.Show("Data successfully save to " & SaveFileDialog1.FileName)
                SaveFileDialog1.FileName = ""
            Catch ex As Exception
                ' A cancelled dialog leaves no file name and needs no message.
                If SaveFileDialog1.FileName <> "" Then MessageBox.Show("Data could not be saved to " & SaveFileDialog1.FileName & "." & vbCrLf & ex.Message, "Save")
                SaveFileDialog1.FileName = ""
            End Try

        End If

    End Sub

    Private Sub SaveToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Save content of the 'Output Box' or 'Converted File' as a Text File"
    End Sub

    Private Sub SaveToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    ''' <summary>
    ''' Same flow as Save, but through SaveFileDialog2, which keeps its own FileName; the text is
    ''' written exactly as Save writes it.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim datatosave As String

        If TxtIn.Visible = True Then
            datatosave = TxtIn.Text
        Else
            datatosave = ConvertedDataTextBox.Text
        End If

        SaveFileDialog2.ShowDialog()

        If My.Computer.FileSystem.FileExists(SaveFileDialog2.FileName) Then
            Dim msg As String = "File already exists, would you like to replace it?"
            Dim title As String = "File Exists"
            Dim style As MessageBoxButtons = MessageBoxButtons.YesNo
            Dim icon As MessageBoxIcon = MessageBoxIcon.Information

            Dim response As DialogResult
            response = MessageBox.Show(msg, title, style, icon)

            If response = DialogResult.No Then

            ElseIf response = DialogResult.Yes Then

                Try
                    File.Open(SaveFileDialog2.FileName, FileMode.Open, FileAccess.Read, FileShare.None).Close()
                    My.Computer.FileSystem.WriteAllText(SaveFileDialog2.FileName, datatosave, False)

                    MessageBox.Show("Data successfully save to " & SaveFileDialog2.FileName)
                    SaveFileDialog2.FileName = ""
                Catch ex As IOException
                    MessageBox.Show("The file you are attempting to write to is opened or in used. Close the existing file before saving data to it.", "File Open")
                    SaveFileDialog2.FileName = ""
                End Try

            End If
        Else

            Try
                My.Computer.FileSystem.WriteAllText(SaveFileDialog2.FileName, datatosave, False)

                MessageBox.Show("Data successfully save to " & SaveFileDialog2.FileName)
                SaveFileDialog2.FileName = ""
            Catch ex As Exception
                ' A cancelled dialog leaves no file name and needs no message.
                If SaveFileDialog2.FileName <> "" Then MessageBox.Show("Data could not be saved to " & SaveFileDialog2.FileName & "." & vbCrLf & ex.Message, "Save")
                SaveFileDialog2.FileName = ""
            End Try

        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Save content of the 'Output Box' or 'Converted File' as a CSV File"
    End Sub

    Private Sub SaveAsToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub
    Private Sub FontToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontToolStripMenuItem.Click
        FontDialog1.FontMustExist = True
        FontDialog1.ShowApply = True 'Show an Apply button in your FontDialog
        FontDialog1.ShowEffects = False
        ' Captures the font before the dialog, since Apply can change TxtIn.Font while the dialog
        ' is still open.
        Dim currfont As Font = TxtIn.Font 'Declare a new Font to clone your font.
        Select Case FontDialog1.ShowDialog() 'Open up your dialog.
            Case System.Windows.Forms.DialogResult.OK
                ' OK reuses the Apply handler, so OK and Apply set the font in the same way.
                FontDialog1_Apply(FontToolStripMenuItem, New System.EventArgs())
            Case System.Windows.Forms.DialogResult.Cancel
                ' Cancel undoes any font already set by Apply.
                TxtIn.Font = currfont 'Set to existing font before dialog was opened.
        End Select
    End Sub
    ''' <summary>
    ''' Wired to the dialog's Apply button and also called directly on OK.
    ''' </summary>
    Private Sub FontDialog1_Apply(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontDialog1.Apply


        TxtIn.Font = FontDialog1.Font 'Update your font.
    End Sub

    Private Sub FontColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FontColorToolStripMenuItem.Click
        Dim currcolor As Color = TxtIn.ForeColor
        ' Both colour handlers share ColorDialog1, so it opens on the last colour picked by either
        ' one.
        Select Case ColorDialog1.ShowDialog()
            Case System.Windows.Forms.DialogResult.OK
                TxtIn.ForeColor = ColorDialog1.Color
            Case System.Windows.Forms.DialogResult.Cancel
                TxtIn.ForeColor = currcolor 'Set to existing color before dialog was opened.
        End Select
    End Sub

    Private Sub BackColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackColorToolStripMenuItem.Click
        Dim currcolor As Color = TxtIn.BackColor
        Select Case ColorDialog1.ShowDialog()
            Case System.Windows.Forms.DialogResult.OK
                TxtIn.BackColor = ColorDialog1.Color
            Case System.Windows.Forms.DialogResult.Cancel
                TxtIn.BackColor = currcolor 'Set to existing color before dialog was opened.
        End Select
    End Sub

    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContentsToolStripMenuItem.Click
        ' Opens the help file named by HelpProvider1's HelpNamespace at its table of contents.
        Help.ShowHelp(Me, HelpProvider1.HelpNamespace, HelpNavigator.TableOfContents)
    End Sub

#End Region


    ''' <summary>
    ''' Runs on every change to TxtIn, including each append of serial data and the handler's own
    ''' changes. Each test therefore looks at how the whole text ends, and several blocks can fire
    ''' on the same change.
    ''' </summary>
    Private Sub TxtIn_TextChanged(sender As Object, e As EventArgs) Handles TxtIn.TextChanged

        ' Keeps the current line count in length_download2 for use elsewhere.
        length_download2 = TxtIn.Lines.Length

        ' Ends a download started with download2_check set: the form, disabled elsewhere, is
        ' enabled again and the flag is cleared, so this block runs once.
        If (download2_check = True) And (TxtIn.Text.EndsWith("--Download completed--" & vbCrLf)) Then
            ToolStripStatusLabel1.Text = ""
            Me.Enabled = True
            download2_check = False
        End If

        ' Five trailing spaces set sleep_state; this handler never clears it.
        If (TxtIn.Text.EndsWith("     ")) Then
            sleep_state = True
        End If

        '-----This is the section that saved the data downloaded on the top of the previous data in the setting to be loaded later on-------

        If TxtIn.Text.EndsWith("--Download completed--" & vbCrLf) And (TxtIn.Lines.Length > 7) Then

            Try
                Dim s As String = TxtIn.Text
                Dim old_string As String = "--Download completed--" & vbCrLf
                ' Replace strips every copy of the marker, not just the last one, before the text
                ' is archived.
                s = s.Replace(old_string, "")


                ' The five download slots act as a queue: each value moves down one slot,
                ' Download_5 is dropped and the newest text goes in slot 1 with a save stamp.
                My.Settings.Download_5 = My.Settings.Download_4
                My.Settings.Download_4 = My.Settings.Download_3
                My.Settings.Download_3 = My.Settings.Download_2
                My.Settings.Download_2 = My.Settings.Download_1
                My.Settings.Download_1 = (s & "Data saved on " & Now)

                Me.Enabled = True

                ' The list names shift in step with the download slots, so LoadItemListN labels
                ' Download_N. The new name starts as a ddMMyy_HHmmss timestamp.
                My.Settings.LoadItemList5 = My.Settings.LoadItemList4
                My.Settings.LoadItemList4 = My.Settings.LoadItemList3
                My.Settings.LoadItemList3 = My.Settings.LoadItemList2
                My.Settings.LoadItemList2 = My.Settings.LoadItemList1
                My.Settings.LoadItemList1 = Format(Now, "ddMMyy_HHmmss")
                Dim i As Integer
                Dim lines As String() = TxtIn.Lines
                For i = 0 To lines.GetUpperBound(0)
                    Try
                        TextID = lines(i)
                        If TextID.Contains("Limpet ID: ") Then
                            ' Remove(0, 11) drops the first 11 characters. These equal the
                            ' 11-character "Limpet ID: " prefix only when the line starts with it,
                            ' so for "Limpet ID: L7" the name becomes "L7_<stamp>_Event". Only the
                            ' first matching line is used.
                            TextID = TextID.Remove(0, 11)
                            My.Settings.LoadItemList1 = TextID & "_" & My.Settings.LoadItemList1 & "_Event"
                            Exit For
                        End If
                    Catch
                    End Try
                Next
                ' Copies the rotated names into the load combo box. Any failure here or above
                ' falls to the outer empty Catch, and the slots may be left partly shifted.
                UpdateItemInLoadCombobox()

            Catch

            End Try
        End If

        '-----This where it saved the limpetinfo in the setting to be loaded later on------
        If (Limpetinfo_bool) And TxtIn.Text.StartsWith(vbCrLf & "-----" & vbCrLf) And ((TxtIn.Text.EndsWith("Status: logging ON." & vbCrLf & "-----" & vbCrLf)) Or (TxtIn.Text.EndsWith("Status: logging OFF." & vbCrLf & "-----" & vbCrLf))) Then

            ' Saves an info block only when it was requested through Limpetinfo_bool, begins with
            ' a "-----" line and ends with the logging status line followed by "-----". It rotates
            ' the LimpetInfo slots in the same way as the downloads.
            Try
                Dim strTemp As String = TxtIn.Text

                My.Settings.LimpetInfo_5 = My.Settings.LimpetInfo_4
                My.Settings.LimpetInfo_4 = My.Settings.LimpetInfo_3
                My.Settings.LimpetInfo_3 = My.Settings.LimpetInfo_2
                My.Settings.LimpetInfo_2 = My.Settings.LimpetInfo_1
                My.Settings.LimpetInfo_1 = ("Limpet Info saved on " & Now & vbCrLf & strTemp)
            Catch
            End Try

            ' Cleared even when saving failed, so each request is archived at most once.
            Limpetinfo_bool = False
        End If

        ' After a stop requested with stopbutton_bool, the device's stop reply starts the
        ' download. The flag is not reset here.
        If (TxtIn.Text.EndsWith("Logging has been stopped") Or TxtIn.Text.EndsWith("Limpet was already stopped")) And stopbutton_bool = True Then
            TxtIn.AppendText(vbCrLf & "Starting download...")
            ' Setting Text to "" re-enters this handler with empty text and wipes the "Starting
            ' download..." line just appended, so the download output begins in an empty box.
            TxtIn.Text = ""
            Run_download_routine()
        End If
    End Sub

    ''' <summary>
    ''' Items 1 to 5 of LoadDataComboBox must already exist, because setting an index past the end
    ''' throws; item 0 is never touched. An empty setting leaves its item as it was.
    ''' </summary>
    Private Sub UpdateItemInLoadCombobox()

        If My.Settings.LoadItemList1 <> "" Then
            LoadDataComboBox.Items(1) = My.Settings.LoadItemList1
        End If

        If My.Settings.LoadItemList2 <> "" Then
            LoadDataComboBox.Items(2) = My.Settings.LoadItemList2
        End If

        If My.Settings.LoadItemList3 <> "" Then
            LoadDataComboBox.Items(3) = My.Settings.LoadItemList3
        End If

        If My.Settings.LoadItemList4 <> "" Then
            LoadDataComboBox.Items(4) = My.Settings.LoadItemList4
        End If


        If My.Settings.LoadItemList5 <> "" Then
            LoadDataComboBox.Items(5) = My.Settings.LoadItemList5
        End If

    End Sub

    Private Sub SetDateAndTimeManuallyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If (Sp.IsOpen) Then
            Form3.Close()
            Form4.Close()
            Form5.Close()
            Form7.Close()
            Form8.Close()
        End If
    End Sub
    Private Sub SetDateAndTimeManuallyToolStripMenuItem_MouseHover(sender As Object, e As EventArgs)
        ToolStripStatusLabel1.Text = "Set the clock of your Limpet manually"
    End Sub

    Private Sub SetDateAndTimeManuallyToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs)
        ToolStripStatusLabel1.Text = ""
    End Sub


    Private Sub CustomCalibationFactorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomCalibationFactorToolStripMenuItem.Click
        If (Sp.IsOpen) Then

            ' Form3 and the other numbered forms are VB default instances. Closing one disposes
            ' it, and the next reference creates a fresh instance, so a settings form reopens with
            ' its initial state.
            Form3.Show()
            Form4.Close()
            Form5.Close()
            Form7.Close()
            Form8.Close()
        End If
    End Sub

    Private Sub CustomCalibationFactorToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles CustomCalibationFactorToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Select Calibration Factor and Measurement Unit for your Limpet"
    End Sub

    Private Sub CustomCalibationFactorToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles CustomCalibationFactorToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub StopModeSettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopModeSettingToolStripMenuItem.Click

        If (Sp.IsOpen) Then

            ' Same pattern as the calibration item: only while connected, show Form4 and close the
            ' other settings forms.
            Form4.Show()
            Form3.Close()
            Form5.Close()
            Form7.Close()
            Form8.Close()
        End If
    End Sub

    Private Sub StopModeSettingToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles StopModeSettingToolStripMenuItem.MouseHover

        ToolStripStatusLabel1.Text = "Select Recording Mode"
    End Sub

    Private Sub StopModeSettingToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles StopModeSettingToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click

        If (Sp.IsOpen) Then

            ' Shows Form5 and closes the other settings forms, only while the port is open.
            Form5.Show()
            Form3.Close()
            Form4.Close()
            Form7.Close()
            Form8.Close()
        End If
    End Sub

    Private Sub ToolStripMenuItem3_MouseHover(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.MouseHover

        ToolStripStatusLabel1.Text = "Set Logging Mode"
    End Sub

    Private Sub ToolStripMenuItem3_MouseLeave(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub


    Private Sub FactoryResetToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles FactoryResetToolStripMenuItem.MouseHover

        ToolStripStatusLabel1.Text = "Reset Limpet to its original manufacturer configuration"
    End Sub

    Private Sub FactoryResetToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles FactoryResetToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub ClearOutputBoxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearOutputBoxToolStripMenuItem.Click
        ' Clears only the box now on screen and leaves the hidden one as it was.
        If TxtIn.Visible = True Then
            TxtIn.Clear()
        Else
            ConvertedDataTextBox.Clear()
        End If

    End Sub

    Private Sub ClearOutputBoxToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles ClearOutputBoxToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Clear the cotent of Output Box or Converted File."
    End Sub

    Private Sub ClearOutputBoxToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles ClearOutputBoxToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub
    Private Sub Btn_ConfigWizard_MouseHover(sender As Object, e As EventArgs) Handles Btn_ConfigWizard.MouseHover
        ToolStripStatusLabel1.Text = "Configure your Limpet"
    End Sub

    Private Sub Btn_ConfigWizard_MouseLeave(sender As Object, e As EventArgs) Handles Btn_ConfigWizard.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub SetLoggerIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetLoggerIDToolStripMenuItem.Click
        If (Sp.IsOpen) Then
            Form5.Close()
            Form3.Close()
            Form4.Close()
            Form7.Close()
            ' Form8 is shown only after the other settings forms have been closed, so just one of
            ' them is open at a time.
            Form8.Show()
        End If
    End Sub

    Private Sub SetLoggerIDToolStripMenuItem_MouseHover(sender As Object, e As EventArgs) Handles SetLoggerIDToolStripMenuItem.MouseHover
        ToolStripStatusLabel1.Text = "Set your Limpet ID or rename your Limpet"
    End Sub

    Private Sub SetLoggerIDToolStripMenuItem_MouseLeave(sender As Object, e As EventArgs) Handles SetLoggerIDToolStripMenuItem.MouseLeave
        ToolStripStatusLabel1.Text = ""
    End Sub

End Class
