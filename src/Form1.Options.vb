' Handles the Options actions of the main form that talk to the logger over the serial port Sp:
' factory reset, config wizard, stopping logging, two download paths and reopening a stored
' download. Each action runs only when CanExecute is True, and all but Download1 also need the
' port to be open. Each clears CanExecute for a fixed delay so repeated clicks are ignored, then
' sets it back. Timer2 watches the download that has no progress display. On every tick it also
' shows or hides the stored-file menu items according to which settings hold text.
Partial Public Class Form1
    Inherits Form

    Private Async Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        'To refresh the toolStripsubmenu after download has been completed.
        Try
            ' Acts only during the progress-less download, which sets download2_check, and only
            ' while TxtIn does not yet end with the completion marker followed by CRLF.
            If download2_check = True And TxtIn.Text.EndsWith("--Download completed--" & vbCrLf) = False Then
                Dim temp As Integer
                ' Snapshots length_download2, waits 500 ms and compares. For example, 1200 before
                ' and 1200 after means nothing arrived in that half second, so the transfer is
                ' treated as stalled. 1200 before and 1350 after means it is still flowing, and
                ' nothing is done.
                temp = length_download2
                Await Task.Delay(500)
                If length_download2 = temp Then
                    ' Re-enables the form that the download handler disabled with Me.Enabled =
                    ' False, so the user can interact again.
                    Enabled = True
                    ' Clearing the flag first stops later ticks from running this stall handling a
                    ' second time.
                    download2_check = False
                    ToolStripStatusLabel1.Text = ""
                    ' If the port is still open, presses the connect button in code, then reports
                    ' the failure and closes the form.
                    If Sp.IsOpen = True Then
                        Btnconnect.PerformClick() 'should avoid possible loop blocking
                        MsgBox("Error downloading data, please try again.", MsgBoxStyle.Critical, "Error")
                        Close()
                    End If
                End If
            End If
        Catch
        End Try
        ' Each non-empty LimpetInfo setting shows its menu item. The clear-all item follows slot 1
        ' alone, so it is visible exactly when slot 1 has content.
        If My.Settings.LimpetInfo_1 = "" Then
            LimpetInfo1ToolStripMenuItem.Visible = False
            ClearAllLimpetInfoFilesToolStripMenuItem.Visible = False
        Else
            LimpetInfo1ToolStripMenuItem.Visible = True
            ClearAllLimpetInfoFilesToolStripMenuItem.Visible = True
        End If
        If My.Settings.LimpetInfo_2 = "" Then
            LimpetInfo2ToolStripMenuItem.Visible = False
        Else
            LimpetInfo2ToolStripMenuItem.Visible = True
        End If
        If My.Settings.LimpetInfo_3 = "" Then
            LimpetInfo3ToolStripMenuItem.Visible = False
        Else
            LimpetInfo3ToolStripMenuItem.Visible = True
        End If
        If My.Settings.LimpetInfo_4 = "" Then
            LimpetInfo4ToolStripMenuItem.Visible = False
        Else
            LimpetInfo4ToolStripMenuItem.Visible = True
        End If
        If My.Settings.LimpetInfo_5 = "" Then
            LimpetInfo5ToolStripMenuItem.Visible = False
        Else
            LimpetInfo5ToolStripMenuItem.Visible = True
        End If
        ' The download slots work the same way, and also take their menu caption from the matching
        ' LoadItemList setting.
        If My.Settings.Download_1 = "" Then
            Download1ToolStripMenuItem.Visible = False
            ClearAllDataFilesToolStripMenuItem.Visible = False
        Else
            Download1ToolStripMenuItem.Visible = True
            ClearAllDataFilesToolStripMenuItem.Visible = True
            Download1ToolStripMenuItem.Text = My.Settings.LoadItemList1
        End If

        If My.Settings.Download_2 = "" Then
            Download2ToolStripMenuItem.Visible = False
        Else
            Download2ToolStripMenuItem.Visible = True
            Download2ToolStripMenuItem.Text = My.Settings.LoadItemList2
        End If

        If My.Settings.Download_3 = "" Then
            Download3ToolStripMenuItem.Visible = False
        Else
            Download3ToolStripMenuItem.Visible = True
            Download3ToolStripMenuItem.Text = My.Settings.LoadItemList3
        End If

        If My.Settings.Download_4 = "" Then
            Download4ToolStripMenuItem.Visible = False
        Else
            Download4ToolStripMenuItem.Visible = True
            Download4ToolStripMenuItem.Text = My.Settings.LoadItemList4
        End If

        If My.Settings.Download_5 = "" Then
            Download5ToolStripMenuItem.Visible = False
        Else
            Download5ToolStripMenuItem.Visible = True
            Download5ToolStripMenuItem.Text = My.Settings.LoadItemList5
        End If
    End Sub

    Private Async Sub FactoryResetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FactoryResetToolStripMenuItem.Click
        'Factory reset the device - all data deleted
        If Sp.IsOpen = True And CanExecute Then
            Dim Msg, Title As String, Resposta As DialogResult
            Msg = "Warning! This procedure will restore the logger to its original" & vbCrLf &
                "manufacturer setup and the logger memory will also be clear." & vbCrLf & vbCrLf &
                "Are you sure you want to do this?"
            Title = "Factory Reset."
            Resposta = MessageBox.Show(Msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            ' CanExecute is cleared only after the modal dialog returns. Choosing No restores it
            ' at once.
            CanExecute = False
            If Resposta = DialogResult.No Then
                CanExecute = True
                Exit Sub
            Else
                ' With YesNo buttons the only other result is Yes. The logger is woken before
                ' OutputNS is given the reset command, and TxtIn is cleared first so the reply
                ' starts on an empty box.
                If Resposta = DialogResult.Yes Then
                    Awake_control()
                    TxtIn.Text = ""
                    OutputNS("BFR")
                End If
                ' Holds CanExecute False for 3 seconds after the command so other actions cannot
                ' be sent during the reset.
                Await Task.Delay(3000)
                CanExecute = True
            End If
        End If
    End Sub

    Private Async Sub Btn_ConfigWizard_Click(sender As Object, e As EventArgs) Handles Btn_ConfigWizard.Click
        'Configuration of setup parameters by wizard
        If Sp.IsOpen = True And CanExecute Then
            CanExecute = False
            ' Closes Form5, Form3, Form4 and Form8, leaving Form7 as the only one of these that is
            ' shown.
            Form5.Close()
            Form3.Close()
            Form4.Close()
            Form7.Show()
            Form8.Close()
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub

    Private Async Sub BtnDownload_Click(sender As Object, e As EventArgs) Handles BtnDownload.Click
        'Stop logging and download data
        Try
            If Sp.IsOpen = True And CanExecute Then
                CanExecute = False
                Dim Msg, Title As String, Resposta As DialogResult
                Msg = "Downloading data will automatically stop data logging." & vbCrLf &
                    "Do not disconnect the serial cable while downloading." & vbCrLf &
                    "You should wait until the data download has been" & vbCrLf &
                    "completed before performing any other request." & vbCrLf & vbCrLf &
                    "Are you sure you want to download your data?"
                Title = "Download Data"
                Resposta = MessageBox.Show(Msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                If Resposta = DialogResult.No Then
                    CanExecute = True
                    Exit Sub
                Else
                    If Resposta = DialogResult.Yes Then
                        ' StopLogging sends the same "F" command with stopbutton_bool False. This
                        ' flag is the only difference between the two requests.
                        stopbutton_bool = True
                        Awake_control()
                        Sp.Write("F")
                    End If
                End If
                Await Task.Delay(100)
                CanExecute = True
            End If
        Catch
            ' Any exception, for example from Sp.Write, restores CanExecute so later actions are
            ' not locked out.
            CanExecute = True
        End Try
    End Sub

    Private Async Sub StopLoggingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StopLoggingToolStripMenuItem.Click
        'Stop measurement
        Try
            If Sp.IsOpen = True And CanExecute Then
                CanExecute = False
                stopbutton_bool = False
                Awake_control()
                Sp.Write("F")
                ' Appends rather than replaces, so earlier output stays visible above the stop
                ' notice.
                TxtIn.AppendText(Environment.NewLine & Environment.NewLine & "Stopping data logging..." & Environment.NewLine & Environment.NewLine &
                                 "To resume a new measurement, go to ""Options"" then ""Select Logging Mode"", and pressed ""Start Logging"" button to start a new logging." &
                                 Environment.NewLine & Environment.NewLine &
                                 "Alternatively, you can press ""Config Wizard"" and follow the steps to start a new logging." &
                                 Environment.NewLine)
                ' Blocks other actions for 2 seconds while the logger stops.
                Await Task.Delay(2000)
                CanExecute = True
            End If
        Catch
            CanExecute = True
        End Try
    End Sub

    Private Async Sub DownloadWithoutProgressInfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadWithoutProgressInfoToolStripMenuItem.Click
        Try
            If Sp.IsOpen = True And CanExecute Then
                CanExecute = False

                Dim Msg, Title As String, Resposta As DialogResult
                Msg = "Downloading data will automatically stop data logging." & vbCrLf &
                    "Do not disconnect the serial cable while downloading." & vbCrLf &
                    "You should wait until the data download has been" & vbCrLf &
                    "completed before performing any other request." & vbCrLf & vbCrLf &
                    "Are you sure you want to download your data?"
                Title = "Downloading without progress info"
                Resposta = MessageBox.Show(Msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk)
                If Resposta = DialogResult.No Then
                    CanExecute = True
                    Exit Sub
                Else
                    If Resposta = DialogResult.Yes Then
                        Awake_control()
                        TxtIn.Text = ""

                        ' Sends "3" instead of "F". The form is then disabled and download2_check
                        ' is set, so Timer2 ends the download once data stops arriving.
                        Sp.Write("3")

                        Me.Enabled = False
                        download2_check = True
                        ToolStripStatusLabel1.Text = "Downloading data, do not disconnect the serial cable....."
                    End If
                End If
                ' CanExecute returns after 3 seconds, but the form stays disabled until Timer2
                ' sees the completion marker or a stall.
                Await Task.Delay(3000)
                CanExecute = True
            End If
        Catch
            CanExecute = True
        End Try
    End Sub

    Private Async Sub Download1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Download1ToolStripMenuItem.Click
        If CanExecute = True Then
            CanExecute = False

            ' In VB, comparing a String with Nothing treats Nothing as an empty string, so an
            ' empty setting takes the Else branch. This action needs no open port.
            If My.Settings.Download_1 <> Nothing Then
                ' Replaces the whole TxtIn content with a header and the stored data, whereas the
                ' Else branch only appends a notice to the existing text.
                TxtIn.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_1
                TxtIn.AppendText(vbNewLine & star_separator & vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine & vbNewLine & vbNewLine & star_separator & vbNewLine & "There is no data available in this file." & vbNewLine)
                TxtIn.AppendText(vbNewLine & star_separator & vbNewLine)
            End If

            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
End Class
