Imports System.IO
Imports System.Reflection
Imports JaltaDor

''' <summary>Start, settings, help, about, and the connect search with no logger.</summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithWelcomePortsAndDataFiles()
        ' Window shows a Form1 on the shared UI thread, waits until its CanExecute guard is set,
        ' and closes the form on dispose. Every check runs inside Ui.Run because the form's
        ' controls belong to that thread.
        Using window As New Window
            Dim f As Form1 = window.Form
            Ui.Run(Sub()
                       Assert.StartsWith("Welcome to the PRIVARA Limpet GUI.", f.TxtIn.Text)
                       Assert.Equal("Auto detect", f.ComPort.Items(0))
                       Assert.Equal(0, f.ComPort.SelectedIndex)
                       Assert.Equal("Select Data File", f.LoadDataComboBox.Text)
                       Assert.False(f.ToolStripMenuItem3.Available)
                       Assert.False(f.ToolStripMenuItem6.Available)
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SettingWrittenInOneRunIsReadInTheNext()
        ' The tick count makes the stamp unique for each run, so a value saved by an earlier run
        ' cannot pass the check.
        Dim stamp As String = "ID-" & Now.Ticks
        Ui.Run(Sub()
                   JaltaDor.My.Settings.lastLoggerID = stamp
                   JaltaDor.My.Settings.Save()
                   ' Reload rereads the saved values, so this unsaved change must be dropped and
                   ' the stamp restored.
                   JaltaDor.My.Settings.lastLoggerID = "changed, not saved"
                   JaltaDor.My.Settings.Reload()
               End Sub)
        ' The value is read back in a second, separate call to the UI thread.
        Assert.Equal(stamp, Ui.Run(Function() JaltaDor.My.Settings.lastLoggerID))
    End Sub

    <Fact>
    Public Sub UserGuideIsTheHelpFileBesideTheProgram()
        Using window As New Window
            Dim help As String = Ui.Run(Function() window.Form.HelpProvider1.HelpNamespace)
            Assert.Equal(Path.Combine(Application.StartupPath, "Myproject_1.chm"), help)
            ' Under the test host the startup folder is the host's: the program's own is its build output.
            Assert.True(File.Exists(Path.Combine(Logger.Stubs, "../src/bin/Debug/net48/Myproject_1.chm")))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheAssemblyVersion()
        Using window As New Window
            Ui.Run(Sub() window.Form.AboutToolStripMenuItem.PerformClick())
            ' Single throws if no AboutBox1 is open, or more than one, so the click must open
            ' exactly one.
            Dim about As AboutBox1 = Ui.Run(Function() Application.OpenForms.OfType(Of AboutBox1)().Single())
            Assert.Equal("Version " & GetType(Form1).Assembly.GetName().Version.ToString(), Ui.Run(Function() about.LabelVersion.Text))
            Ui.Run(Sub() about.OKButton.PerformClick())
            ' Pressing OK must close the box and dispose of it.
            Assert.True(Ui.Run(Function() about.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub ConnectWithNoLoggerReportsNotFoundAfterTheSecondTry()
        Using window As New Window
            Dim f As Form1 = window.Form
            ' Any message box the connect search raises is answered by Ui's timer with OK, or else
            ' No.
            Ui.Run(Sub() f.Btnconnect.PerformClick())
            Dim text As String = Ui.Run(Function() f.TxtIn.Text)
            ' Counts occurrences by removing the phrase and dividing the lost length by its 18
            ' characters: 100 characters with one occurrence shrink to 82, and (100 - 82) \ 18 =
            ' 1.
            Assert.Equal(1, (text.Length - text.Replace("has not been found", "").Length) \ "has not been found".Length)
            Assert.Equal("Connect", Ui.Run(Function() f.Btnconnect.Text))
            ' Waits up to ten seconds for CanExecute to come back before Dispose closes the form.
            Ui.Idle(f)
        End Using
    End Sub

    <Fact>
    Public Sub HoverShowsHintAndLeaveClearsIt()
        Using window As New Window
            Dim f As Form1 = window.Form
            ' OnMouseHover and OnMouseLeave are protected, so they are called through reflection
            ' to raise the events the form handles.
            Dim hover As MethodInfo = GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim leave As MethodInfo = GetType(Control).GetMethod("OnMouseLeave", BindingFlags.NonPublic Or BindingFlags.Instance)
            Ui.Run(Sub()
                       hover.Invoke(f.Btnconnect, {EventArgs.Empty})
                       Assert.Equal("Start communication between Limpet and the application", f.ToolStripStatusLabel1.Text)
                       leave.Invoke(f.Btnconnect, {EventArgs.Empty})
                       Assert.Equal("", f.ToolStripStatusLabel1.Text)
                       hover.Invoke(f.ConvertBtn, {EventArgs.Empty})
                       Assert.Equal("Convert event data to time mode format.", f.ToolStripStatusLabel1.Text)
                   End Sub)
        End Using
    End Sub
End Class
