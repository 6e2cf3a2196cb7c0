Imports JaltaDor

''' <summary>The logger jobs, each through the main window's own handlers against the stand-in.</summary>
Public Class LoggerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets its own pty
    ''' pair, port name and device process. Dispose runs after each test, disconnecting the shared
    ''' window and removing the pair.
    ''' </summary>
    Private ReadOnly logger As New Logger()

    Public Sub Dispose() Implements IDisposable.Dispose
        logger.Dispose()
    End Sub

    <Fact>
    Public Sub LimpetInfoIsShownAndArchivedAsFile1()
        ' Connect returns only once the window reports the connection on this logger's port, so
        ' any command sent after it reaches the device.
        Dim w As Form1 = logger.Connect()
        ' Slot 1 is filled and slot 2 emptied beforehand so the assertions can show the new info
        ' pushing "older" down one slot.
        Ui.Run(Sub()
                   JaltaDor.My.Settings.LimpetInfo_1 = "older"
                   JaltaDor.My.Settings.LimpetInfo_2 = ""
               End Sub)
        Ui.Confirm(w, Sub() w.BtnMenu.PerformClick())
        ' The info block ends with the logging status and a dashed line, so waiting for that
        ' suffix means the whole reply has been shown.
        Ui.WaitFor(Function() w.TxtIn.Text.EndsWith("Status: logging OFF." & vbCrLf & "-----" & vbCrLf))
        Ui.Idle(w)
        Ui.Run(Sub()
                   Assert.Contains("Limpet ID: Limpet", w.TxtIn.Text)
                   Assert.StartsWith("Limpet Info saved on ", JaltaDor.My.Settings.LimpetInfo_1)
                   ' The expected suffix is the whole output box, so the archived entry is the
                   ' "saved on" line followed by exactly what was displayed.
                   Assert.EndsWith(w.TxtIn.Text, JaltaDor.My.Settings.LimpetInfo_1)
                   Assert.Equal("older", JaltaDor.My.Settings.LimpetInfo_2)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadIsArchivedAsDataFile1AndLoaded()
        Dim w As Form1 = logger.Connect()
        ' Slot 1 is selected in the file browser before downloading, so the browser box can only
        ' show the last record once the new download has been archived into slot 1.
        Ui.Run(Sub() w.LoadDataComboBox.SelectedIndex = 1)
        Ui.Confirm(w, Sub() w.BtnDownload.PerformClick())
        ' The download is slower than a single reply, so this wait and the one after it pass a
        ' longer limit of 20.
        Ui.WaitFor(Function() w.LoaddataTextBox.Text.Contains("2026/12/01 11:59:24 0.200 002"), 20)
        Ui.Idle(w)
        Ui.WaitForBox("Total sample downloaded = 30")
        Ui.Run(Sub()
                   ' The label is the logger's ID "Limpet" followed by two six-digit stamps and
                   ' the mode.
                   Assert.Matches("^Limpet_\d{6}_\d{6}_Event$", JaltaDor.My.Settings.LoadItemList1)
                   Assert.Equal(JaltaDor.My.Settings.LoadItemList1, w.LoadDataComboBox.Items(1))
                   Assert.Contains("Records: 30" & vbCrLf & "Data saved on ", JaltaDor.My.Settings.Download_1)
                   Assert.True(w.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub AutoDetectFindsTheLoggerPastAPortThatAnswersOtherLines()
        ' Made after the logger's port, this one is listed and tried first.
        Dim other As String = "/dev/ttyUSB95"
        ' socat links a pty at this path to a shell loop that prints "modem ready" every 0.1 s.
        ' Logger picks ports from 20 + Next(70), that is ttyUSB20 to ttyUSB89, so 95 never
        ' collides with the logger's own port.
        Dim chatty As Process = Process.Start("socat", $"pty,raw,echo=0,link={other} SYSTEM:""while true; do echo modem ready; sleep 0.1; done""")
        Try
            Ui.WaitFor(Function() IO.File.Exists(other))
            ' No port is selected before Connect is clicked, so the window has to find the logger
            ' by itself and pass over the port that answers with other lines.
            Dim w As Form1 = Logger.Window
            Ui.Run(Sub()
                       w.Show()
                       w.GetSerialPortNames()
                   End Sub)
            Ui.Idle(w)
            Ui.Run(Sub() w.Btnconnect.PerformClick())
            ' The button reads "Disconnect" only if the search ended on the logger rather than on
            ' the chatty port.
            Ui.WaitFor(Function() w.TxtIn.Text.Contains("Limpet connected on " & logger.Port), 20)
            Assert.Equal("Disconnect", Ui.Run(Function() w.Btnconnect.Text))
        Finally
            ' Killing socat and deleting the link keep the extra port out of the next test's port
            ' list.
            chatty.Kill()
            chatty.WaitForExit()
            IO.File.Delete(other)
        End Try
    End Sub

    <Fact>
    Public Sub DownloadWithALineMoreThanCountedStillCompletes()
        Dim w As Form1 = logger.Connect()
        ' A line after the completion marker takes the line count past the progress bar's maximum.
        Dim extra As EventHandler = Sub() If w.TxtIn.Text.EndsWith("--Download completed--" & vbCrLf) Then w.TxtIn.AppendText(vbCrLf)
        Ui.Run(Sub() AddHandler w.TxtIn.TextChanged, extra)
        Try
            Ui.Confirm(w, Sub() w.BtnDownload.PerformClick())
            ' The summary box still has to appear with the right total, and afterwards the port is
            ' still open.
            Ui.WaitForBox("Total sample downloaded = 30", 20)
        Finally
            Ui.Run(Sub() RemoveHandler w.TxtIn.TextChanged, extra)
        End Try
        Assert.Equal("Disconnect", Ui.Run(Function() w.Btnconnect.Text))
    End Sub

    <Fact>
    Public Sub CommandsStayAvailableWhenTheLoggerIsLost()
        Dim w As Form1 = logger.Connect()
        ' Unplug kills socat, so the window's end of the link stays open but every write and read
        ' that follows has nothing behind it.
        logger.Unplug()
        ' Each write fails; the next Confirm waits until the window takes commands again.
        Ui.Confirm(w, Sub() w.BtnReset.PerformClick())
        Ui.Confirm(w, Sub() w.BtnDownload.PerformClick())
        Ui.Confirm(w, Sub() w.DownloadWithoutProgressInfoToolStripMenuItem.PerformClick())
        Ui.Confirm(w, Sub() w.FactoryResetToolStripMenuItem.PerformClick())
        Ui.Idle(w)
        ' Stop logging is clicked without Confirm, and Idle runs before it so the earlier commands
        ' have settled.
        Ui.Run(Sub() w.StopLoggingToolStripMenuItem.PerformClick())
        Ui.Confirm(w, Sub() w.BtnMenu.PerformClick())
        ' With nothing answering, the info request ends in its failure message instead of hanging.
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Failed to get Limpet current informations."))
        Ui.Idle(w)
    End Sub

    <Fact>
    Public Sub AutoSetDateTimeSetsTheLoggerClock()
        Dim w As Form1 = logger.Connect()
        Ui.Confirm(w, Sub() w.DateTimebtn.PerformClick())
        ' Only the date part of the reply is compared, taken from the test's own clock.
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Date and time set to " & Format(Now, "yyyy/MM/dd")))
    End Sub

    <Fact>
    Public Sub ClearLimpetDataEmptiesItsMemory()
        Dim w As Form1 = logger.Connect()
        Ui.Confirm(w, Sub() w.BtnReset.PerformClick())
        ' Exact equality: the clear command replaces the whole output box with one line.
        Ui.WaitFor(Function() w.TxtIn.Text = "Memory cleared" & vbCrLf)
    End Sub

    <Fact>
    Public Sub DownloadWithoutProgressInfoIsArchived()
        Dim w As Form1 = logger.Connect()
        ' Slot 1 is emptied first, so the assertion can only pass on a newly archived download.
        Ui.Run(Sub() JaltaDor.My.Settings.Download_1 = "")
        Ui.Confirm(w, Sub() w.DownloadWithoutProgressInfoToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.Enabled AndAlso w.TxtIn.Text.EndsWith("--Download completed--" & vbCrLf))
        ' The last record, followed by the count line, shows that every record was archived even
        ' without the progress view.
        Assert.Contains("2026/12/01 11:59:24 0.200 002" & vbCrLf & "Records: 30", Ui.Run(Function() JaltaDor.My.Settings.Download_1))
    End Sub

    <Fact>
    Public Sub StartLoggingShowsTheFirstSamples()
        Dim w As Form1 = logger.Connect()
        Ui.Confirm(w, Sub() w.StartLoggingToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Logging started in event mode"))
        ' Tip(2) writes "tip 2" to the device's standard input; the sample shown ends with the
        ' count padded to three digits, " 002", under today's date.
        logger.Tip(2)
        Ui.WaitFor(Function() w.TxtIn.Text.Contains(Format(Now, "yyyy/MM/dd ")) AndAlso w.TxtIn.Text.EndsWith(" 0.200 002" & vbCrLf))
    End Sub

    <Fact>
    Public Sub StopLoggingStopsAStartedLogging()
        Dim w As Form1 = logger.Connect()
        Ui.Confirm(w, Sub() w.StartLoggingToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Logging started in event mode"))
        Ui.Idle(w)
        ' The second click of Stop logging gets a different answer, which shows that the first
        ' click really stopped logging.
        Ui.Run(Sub() w.StopLoggingToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.EndsWith("Logging has been stopped"))
        Ui.Idle(w)
        Ui.Run(Sub() w.StopLoggingToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.EndsWith("Limpet was already stopped"))
    End Sub

    <Fact>
    Public Sub FactoryResetRestoresTheLogger()
        Dim w As Form1 = logger.Connect()
        Ui.Confirm(w, Sub() w.FactoryResetToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Factory settings restored, memory cleared"))
    End Sub

    <Fact>
    Public Sub SetLimpetIDRenamesTheLoggerAndKeepsTheID()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub() w.SetLoggerIDToolStripMenuItem.PerformClick())
        ' The menu item opens the ID dialog without blocking, so the open instance is found
        ' through Application.OpenForms.
        Dim setId As Form8 = Ui.Run(Function() Application.OpenForms.OfType(Of Form8)().Single())
        Ui.Run(Sub() setId.TextLoggerID.Text = "Garden-7")
        Ui.Confirm(w, Sub() setId.Btn_SetID.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Limpet ID set to Garden-7"))
        ' A successful set closes the dialog and keeps the new ID in lastLoggerID.
        Assert.True(Ui.Run(Function() setId.IsDisposed))
        Assert.Equal("Garden-7", Ui.Run(Function() JaltaDor.My.Settings.lastLoggerID))
    End Sub

    <Fact>
    Public Sub CalibrationFactorAndUnitAreSetAndAnEmptyFactorIsRefused()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub() w.CustomCalibationFactorToolStripMenuItem.PerformClick())
        Dim cf As Form3 = Ui.Run(Function() Application.OpenForms.OfType(Of Form3)().Single())
        Ui.Run(Sub()
                   ' Index 1 of the mode list is used with an empty factor, which is refused with
                   ' a box and sends nothing.
                   cf.CF_mode.SelectedIndex = 1
                   cf.txtCalibrationFactor.Text = ""
                   cf.SetCalibrationFactor.PerformClick()
               End Sub)
        Ui.WaitForBox("Select calibration Factor then press Set button.")
        Ui.Confirm(w, Sub()
                       cf.txtCalibrationFactor.Text = "0.254"
                       cf.SetCalibrationFactor.PerformClick()
                   End Sub)
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Calibration factor set to 0.254, memory cleared"))
        Threading.Thread.Sleep(2100)
        Ui.Confirm(w, Sub()
                       ' The unit is sent through its own button and changes the logger just as
                       ' the factor does.
                       cf.ComboBox1.Text = "inch"
                       cf.Button1.PerformClick()
                   End Sub)
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Unit set to inch, memory cleared"))
    End Sub

    <Fact>
    Public Sub MemoryModeOverwriteIsSent()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub() w.StopModeSettingToolStripMenuItem.PerformClick())
        Dim mode As Form4 = Ui.Run(Function() Application.OpenForms.OfType(Of Form4)().Single())
        Ui.Confirm(w, Sub()
                       ' Index 1 of the memory mode list is the overwrite mode named in the reply.
                       mode.MemoryMode.SelectedIndex = 1
                       mode.SetMemoryMode.PerformClick()
                   End Sub)
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Memory mode set to Overwrite oldest records when full"))
    End Sub

    <Fact>
    Public Sub ConfigWizardStepsOpenTheirFormsAndStartLogging()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub() w.Btn_ConfigWizard.PerformClick())
        Dim wizard As Form7 = Ui.Run(Function() Application.OpenForms.OfType(Of Form7)().Single())
        Ui.Run(Sub()
                   ' Steps 1 to 3 each open their own form, checked here by exactly one visible
                   ' instance of each.
                   wizard.Step1.PerformClick()
                   wizard.Step2.PerformClick()
                   wizard.Step3.PerformClick()
                   Assert.True(Application.OpenForms.OfType(Of Form8)().Single().Visible)
                   Assert.True(Application.OpenForms.OfType(Of Form3)().Single().Visible)
                   Assert.True(Application.OpenForms.OfType(Of Form4)().Single().Visible)
               End Sub)
        ' Step 4 alone talks to the logger, so only it is wrapped in Confirm.
        Ui.Confirm(w, Sub() wizard.Step4.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.Contains("Logging started in event mode"))
    End Sub

    <Fact>
    Public Sub PulledCableClosesThePortWarnsAndClosesTheWindow()
        Dim w As Form1 = logger.Connect()
        ' The port link is deleted first, so when the window reacts the device path is already
        ' gone.
        IO.File.Delete(logger.Port)
        Dim handle As IntPtr = Ui.Run(Function() w.Handle)
        Dim removal As Message = Message.Create(handle, &H219, New IntPtr(&H8004), IntPtr.Zero)
        ' WndProc is protected, so reflection reaches it; invoking it on the UI thread with a
        ' message built for the window's handle feeds the window that message directly.
        Dim wndProc As Reflection.MethodInfo = GetType(Form1).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Ui.Run(Sub() wndProc.Invoke(w, {removal}))
        Ui.WaitForBox("Limpet disconnected on " & logger.Port & ".")
        ' After the warning box the window has disposed itself, not just closed the port.
        Assert.True(Ui.Run(Function() w.IsDisposed))
    End Sub
End Class
