' Runs the form's serial-device buttons: connecting or disconnecting the Limpet, clearing its
' stored data and requesting its current information, plus a timer that keeps a formatted
' timestamp. The shared CanExecute flag works as a busy gate. Each handler returns at once if it
' is False, sets it False while working, and sets it True again after an awaited delay, so clicks
' during a running command are ignored. Commands go out through Sp after Awake_control. The info
' request then waits and reads whatever has collected in My.Settings.LoggerInfoPreCheck while
' LoggerInfoPreCheck_bool is set.
Partial Class Form1
    Inherits System.Windows.Forms.Form


#Region "Upload Data"

    ' ----Connection
    Private Async Sub Btnconnect_Click(sender As Object, e As EventArgs) Handles Btnconnect.Click

        ' A click that arrives while another command still holds the gate is dropped, not queued.
        If CanExecute = False Then
            Exit Sub
        End If

        CanExecute = False

        ' The button caption doubles as the connection state, so the disconnect branch must set it
        ' back to "Connect". Any other caption skips both branches but still holds the gate for
        ' the final delay.
        Select Case Btnconnect.Text
            Case "Connect"


                Try
                    TxtIn.AppendText(Environment.NewLine + "Searching for Limpet ..." + Environment.NewLine)

                    Autoconnect_Logger()

                    ' If the first search fails, one retry follows about a second later, with
                    ' start_second_attempt set to 2 for that attempt and back to 1 afterwards.
                    If PRIVARA_Logger_Connected = False Then
                        start_second_attempt = 2


                        Dim dt2 As DateTime = Now()
                        Dim dt3 As DateTime
                        Dim ds As TimeSpan

                        ' This busy-wait runs on the UI thread and freezes the form until it ends.
                        ' It stops once the seconds part of the elapsed TimeSpan reaches 1, for
                        ' example after 1.0 s.
                        Do
                            dt3 = Now()
                            ds = dt3.Subtract(dt2)

                        Loop Until ds.Seconds >= 1

                        Autoconnect_Logger()
                        start_second_attempt = 1
                    End If

                Catch
                End Try

            Case "Disconnect"

                ' Closing the port clears the connected flag, re-enables port selection, refreshes
                ' the port list and closes the auxiliary forms.
                Try
                    ' ---LOGGER
                    Sp.Close()
                    PRIVARA_Logger_Connected = False
                    Btnconnect.Text = "Connect"
                    ComPort.Enabled = True
                    TxtIn.Text = ""
                    TxtIn.AppendText(Environment.NewLine + "Limpet Disconnected" +
                         Environment.NewLine + vbCrLf + "It is advised to disconnect the serial cable off " _
                             + "the computer and Limpet once the configuration and data collection have " _
                             + "been completed, failing to do this can reduce the battery life." + vbCrLf)

                    ' ---Call back serial ports
                    GetSerialPortNames()

                    Form3.Close()
                    Form4.Close()
                    Form5.Close()
                    Form7.Close()
                    Form8.Close()
                Catch
                    ' If any disconnect step throws, the port is still closed, while the remaining
                    ' resets are skipped.
                    Sp.Close()
                End Try

        End Select

        ' Both branches keep the gate closed for one more second, so a quick double click cannot
        ' reconnect straight away.
        Await Task.Delay(1000)
        CanExecute = True
    End Sub

    ' ----Reset Logger
    Private Async Sub BtnReset_Click(sender As Object, e As EventArgs) Handles BtnReset.Click
        Dim Result As DialogResult

        Try
            ' Needs an open port and a free gate; otherwise nothing happens and the gate is left
            ' unchanged.
            If Sp.IsOpen = True And CanExecute = True Then
            Else
                Exit Sub
            End If

            CanExecute = False

            Result = MessageBox.Show("Do you really want to clear all data" + vbCrLf + "currently stored in Limpet's memory?", _
                                     "Clearing Limpet Data", _
                                     MessageBoxButtons.YesNo, _
                                     MessageBoxIcon.Warning)


            ' Declining reopens the gate at once instead of waiting out the delay.
            If Result = DialogResult.No Then
                CanExecute = True
                Exit Sub

            ElseIf Result = DialogResult.Yes Then
                Awake_control()
                ' Clear display
                TxtIn.Text = ""
                ' The clear command is written only after the device has been woken. The gate then
                ' stays closed for 2 s.
                Sp.Write("4RM")

            End If

            Await Task.Delay(2000)
            CanExecute = True

        Catch
            ' A failed write (a lost port) must not leave every later command blocked.
            CanExecute = True
        End Try


    End Sub

    ' ----Limpet Info
    Private Async Sub BtnMenu_Click(sender As Object, e As EventArgs) Handles BtnMenu.Click
        ' Unlike the reset handler, these checks and the dialog are not inside a Try.
        If Sp.IsOpen = True And CanExecute = True Then
        Else
            Exit Sub
        End If

        CanExecute = False

        Dim Result As DialogResult

        Result = MessageBox.Show("This action will display the following current" + vbCrLf +
                                 " informations about your Limpet." + vbCrLf + vbCrLf +
                                 " -----" + vbCrLf +
                                 "Sofware version" + vbCrLf +
                                 "Serial number" + vbCrLf +
                                 "Limpet ID" + vbCrLf +
                                 " -----" + vbCrLf +
                                 "Limpet current date and time" + vbCrLf +
                                 "Limpet temperature (version 2)" + vbCrLf +
                                 " -----" + vbCrLf +
                                 "Battery percentage" + vbCrLf +
                                 "Operating voltage " + vbCrLf +
                                 "Calibration factor " + vbCrLf +
                                 "Total count " + vbCrLf +
                                 "Total rainfall " + vbCrLf +
                                 "Remaining records" + vbCrLf +
                                 "Records used" + vbCrLf +
                                 "Logging mode " + vbCrLf +
                                 "Interval " + vbCrLf +
                                 "Memory mode " + vbCrLf +
                                 "Logging started" + vbCrLf +
                                 "Latest sample" + vbCrLf +
                                 "Status" + vbCrLf +
                                 "-----" + vbCrLf + vbCrLf +
                                 "Are you sure you want to request Limpet info?",
                                 "Limpet info",
                                 MessageBoxButtons.YesNo,
                                 MessageBoxIcon.Information)


        If Result = DialogResult.No Then
            CanExecute = True
            Exit Sub

        ElseIf Result = DialogResult.Yes Then

            Try
                Awake_control()
                ' The buffer and the collecting flag are reset before "1" is sent, so the later
                ' checks see only the reply to this request.
                My.Settings.LoggerInfoPreCheck = ""
                LoggerInfoPreCheck_bool = True
                TxtIn.Text = vbCrLf + "Getting Limpet current informations, please wait ....." + vbCrLf

                Sp.Write("1")
                Limpetinfo_bool = True



            Catch
            End Try


            Await Task.Delay(1200)
            ' A complete reply ends with a "Status: logging ON." or "Status: logging OFF." line
            ' followed by "-----" and CRLF. If neither ending is present after 1.2 s, the request
            ' is repeated once with an emptied buffer.
            If My.Settings.LoggerInfoPreCheck.EndsWith("Status: logging ON." + vbCrLf + "-----" + vbCrLf) = False And My.Settings.LoggerInfoPreCheck.EndsWith("Status: logging OFF." + vbCrLf + "-----" + vbCrLf) = False Then
                Awake_control()
                My.Settings.LoggerInfoPreCheck = ""
                OutputNS("1")
                Limpetinfo_bool = True
                Await Task.Delay(1200)
            End If

            ' After at most two attempts, either the failure notice or the whole collected reply
            ' replaces the display.
            If My.Settings.LoggerInfoPreCheck.EndsWith("Status: logging ON." + vbCrLf + "-----" + vbCrLf) = False And My.Settings.LoggerInfoPreCheck.EndsWith("Status: logging OFF." + vbCrLf + "-----" + vbCrLf) = False Then
                TxtIn.Text = vbCrLf + "Failed to get Limpet current informations." + _
                    " Please check that Limpet is correctly connected to your computer and try again." + vbCrLf
            Else
                TxtIn.Text = My.Settings.LoggerInfoPreCheck
            End If

            Await Task.Delay(200)
            CanExecute = True
            ' The collecting flag is cleared only after the gate reopens, so late bytes may still
            ' be gathered during the 200 ms pause.
            LoggerInfoPreCheck_bool = False

        End If
    End Sub


#End Region


    Public Async Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Each tick stores the current time in autotime as a four-digit year, month and day, a
        ' space, then 24-hour hours, minutes and seconds. The formatting runs on the thread pool.
        Await Task.Run(Sub() autotime = Format(Now, "yyyyMMdd HH:mm:ss"))
    End Sub

End Class
