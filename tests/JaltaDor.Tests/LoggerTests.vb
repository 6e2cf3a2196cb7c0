Imports JaltaDor

''' <summary>The logger jobs, each through the main window's own handlers against the stand-in.</summary>
Public Class LoggerTests
    Implements IDisposable

    Private ReadOnly logger As New Logger()

    Public Sub Dispose() Implements IDisposable.Dispose
        logger.Dispose()
    End Sub

    <Fact>
    Public Sub LimpetInfoIsShownAndArchivedAsFile1()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub()
                   JaltaDor.My.Settings.LimpetInfo_1 = "older"
                   JaltaDor.My.Settings.LimpetInfo_2 = ""
               End Sub)
        Ui.Answer("Yes")
        Ui.Run(Sub() w.BtnMenu.PerformClick())
        Ui.WaitFor(Function() w.TxtIn.Text.EndsWith("Status: logging OFF." & vbCrLf & "-----" & vbCrLf))
        Ui.Idle(w)
        Ui.Run(Sub()
                   Assert.Contains("Limpet ID: Limpet", w.TxtIn.Text)
                   Assert.StartsWith("Limpet Info saved on ", JaltaDor.My.Settings.LimpetInfo_1)
                   Assert.EndsWith(w.TxtIn.Text, JaltaDor.My.Settings.LimpetInfo_1)
                   Assert.Equal("older", JaltaDor.My.Settings.LimpetInfo_2)
               End Sub)
    End Sub

    <Fact>
    Public Sub DownloadIsArchivedAsDataFile1AndLoaded()
        Dim w As Form1 = logger.Connect()
        Ui.Run(Sub() w.LoadDataComboBox.SelectedIndex = 1)
        Ui.Idle(w)
        Ui.Answer("Yes")
        Ui.Run(Sub() w.BtnDownload.PerformClick())
        Ui.WaitFor(Function() w.LoaddataTextBox.Text.Contains("2026/12/01 11:59:24 0.200 002"), 20)
        Ui.Idle(w)
        Ui.WaitForBox("Total sample downloaded = 30")
        Ui.Run(Sub()
                   Assert.Matches("^Limpet_\d{6}_\d{6}_Event$", JaltaDor.My.Settings.LoadItemList1)
                   Assert.Equal(JaltaDor.My.Settings.LoadItemList1, w.LoadDataComboBox.Items(1))
                   Assert.Contains("Records: 30" & vbCrLf & "Data saved on ", JaltaDor.My.Settings.Download_1)
                   Assert.True(w.Enabled)
               End Sub)
    End Sub
End Class
