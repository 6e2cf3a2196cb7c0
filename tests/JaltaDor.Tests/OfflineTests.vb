Imports System.IO
Imports JaltaDor

''' <summary>The jobs that need no logger: archives, file browser, conversion, files, editing, format.</summary>
Public Class OfflineTests
    Implements IDisposable

    ''' <summary>
    ''' Window opens a fresh main window for each test; Dispose closes it so no state leaks into the
    ''' next test.
    ''' </summary>
    Private ReadOnly window As New Window
    Private ReadOnly w As Form1 = window.Form

    Public Sub Dispose() Implements IDisposable.Dispose
        window.Dispose()
    End Sub

    ''' <summary>A download as the logger sends it: 4 header lines, the records, 1 trailer line, the marker.</summary>
    Private Shared Function Download(id As String, ParamArray records As String()) As String
        ' The id argument carries its own line break; passing "" leaves out the ID line, so the
        ' header has three lines instead of four.
        Return "Limpet data download" & vbCrLf & id & "Unit: mm" & vbCrLf & "Date Time CF Count" & vbCrLf &
            String.Concat(records.Select(Function(r) r & vbCrLf)) & "Records: " & records.Length & vbCrLf & "--Download completed--" & vbCrLf
    End Function

    ''' <summary>A download as the program stores it in a Data File.</summary>
    Private Shared Function Stored(ParamArray records As String()) As String
        ' A stored Data File drops the completion marker and ends with the "Data saved on" line,
        ' with no trailing line break.
        Return Download("Limpet ID: T1" & vbCrLf, records).Replace("--Download completed--" & vbCrLf, "") & "Data saved on 01/12/2026 12:00:00"
    End Function

    Private Shared Sub Settings(ParamArray pairs As String())
        Ui.Run(Sub()
                   ' Arguments are name/value pairs, so i steps by 2 and pairs(i + 1) is the value
                   ' for name pairs(i).
                   For i As Integer = 0 To pairs.Length - 1 Step 2
                       JaltaDor.My.Settings(pairs(i)) = pairs(i + 1)
                   Next
               End Sub)
    End Sub

    Private Shared Function Setting(name As String) As String
        Return Ui.Run(Function() CStr(JaltaDor.My.Settings(name)))
    End Function

    <Fact>
    Public Sub DownloadIsArchivedInFiveSlotsOldestDroppedAndLabelledByID()
        ' Every slot is given a marker value so the test can follow each entry's shift and see d5
        ' and l5 dropped.
        Settings("Download_1", "d1", "Download_2", "d2", "Download_3", "d3", "Download_4", "d4", "Download_5", "d5",
                 "LoadItemList1", "l1", "LoadItemList2", "l2", "LoadItemList3", "l3", "LoadItemList4", "l4", "LoadItemList5", "l5")
        ' Only the output box's text is set, so reaching the completion marker in that text is
        ' what archives the download into slot 1.
        Ui.Run(Sub() w.TxtIn.Text = Download("Limpet ID: T1" & vbCrLf, "2026/12/01 10:00:30 0.200 002", "2026/12/01 10:14:00 0.200 001"))
        Assert.StartsWith("Limpet data download", Setting("Download_1"))
        Assert.DoesNotContain("--Download completed--", Setting("Download_1"))
        Assert.Equal({"d1", "d2", "d3", "d4"}, {Setting("Download_2"), Setting("Download_3"), Setting("Download_4"), Setting("Download_5")})
        Assert.Equal({"l1", "l2", "l3", "l4"}, {Setting("LoadItemList2"), Setting("LoadItemList3"), Setting("LoadItemList4"), Setting("LoadItemList5")})
        Assert.Matches("^T1_\d{6}_\d{6}_Event$", Setting("LoadItemList1"))
        ' The file browser list follows the labels, so the old l1 now sits at index 2.
        Assert.Equal("l1", Ui.Run(Function() w.LoadDataComboBox.Items(2)))
        ' With no ID line the label is the bare time stamp.
        Ui.Run(Sub() w.TxtIn.Text = Download("", "2026/12/01 10:00:30 0.200 002", "2026/12/01 10:14:00 0.200 001"))
        Assert.Matches("^\d{6}_\d{6}$", Setting("LoadItemList1"))
    End Sub

    <Fact>
    Public Sub PreviousLimpetInfosShowOnlyFilledFilesAndClearAllEmptiesThem()
        ' Slots 1 and 2 are filled and 3 to 5 emptied, so the menu should show exactly two info
        ' items.
        Settings("LimpetInfo_1", "info one", "LimpetInfo_2", "info two", "LimpetInfo_3", "", "LimpetInfo_4", "", "LimpetInfo_5", "")
        Ui.WaitFor(Function() w.LimpetInfo2ToolStripMenuItem.Available AndAlso Not w.LimpetInfo3ToolStripMenuItem.Available)
        Ui.Run(Sub() w.LimpetInfo2ToolStripMenuItem.PerformClick())
        Assert.StartsWith("Limpet Info File 2." & vbCrLf, Ui.Run(Function() w.TxtIn.Text))
        Assert.Contains("info two", Ui.Run(Function() w.TxtIn.Text))
        Ui.Confirm(w, Sub() w.ClearAllLimpetInfoFilesToolStripMenuItem.PerformClick())
        ' Clearing empties the settings right away, while the menu items are waited for below.
        Assert.Equal({"", ""}, {Setting("LimpetInfo_1"), Setting("LimpetInfo_2")})
        Ui.WaitFor(Function() Not w.LimpetInfo1ToolStripMenuItem.Available AndAlso Not w.ClearAllLimpetInfoFilesToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub PreviousDataFilesShowTheirLabelsAndClearAllEmptiesThem()
        ' Only slot 1 holds data, with the label that its menu item should show as its text.
        Settings("Download_1", Stored("2026/12/01 10:00:30 0.200 002"), "LoadItemList1", "T1_011226_120000_Event",
                 "Download_2", "", "Download_3", "", "Download_4", "", "Download_5", "")
        Ui.WaitFor(Function() w.Download1ToolStripMenuItem.Available AndAlso w.Download1ToolStripMenuItem.Text = "T1_011226_120000_Event" AndAlso Not w.Download2ToolStripMenuItem.Available)
        Ui.Run(Sub() w.Download1ToolStripMenuItem.PerformClick())
        Assert.Contains("Data downloaded from" & vbCrLf & "Limpet data download", Ui.Run(Function() w.TxtIn.Text))
        Ui.Confirm(w, Sub() w.ClearAllDataFilesToolStripMenuItem.PerformClick())
        Assert.Equal({"", ""}, {Setting("Download_1"), Setting("LoadItemList1")})
        ' A cleared slot is listed in the browser as "Empty file" and no longer by its label.
        Assert.Equal("Empty file", Ui.Run(Function() w.LoadDataComboBox.Items(1)))
        Ui.WaitFor(Function() Not w.Download1ToolStripMenuItem.Available)
    End Sub

    <Fact>
    Public Sub FileBrowserLoadsTheChosenDataFile()
        ' Slot 4 is emptied so that selecting index 4 shows the no-data message.
        Settings("Download_3", Stored("2026/12/01 10:00:30 0.200 002"), "Download_4", "")
        Ui.Run(Sub() w.LoadDataComboBox.SelectedIndex = 3)
        ' The loaded text is a blank line, 56 stars, "Data downloaded from", the stored file and
        ' 56 stars again; a three-line file therefore loads as seven lines.
        Assert.Equal(vbCrLf & New String("*"c, 56) & vbCrLf & "Data downloaded from" & vbCrLf & Setting("Download_3") & vbCrLf & New String("*"c, 56), Ui.Run(Function() w.LoaddataTextBox.Text))
        Ui.Idle(w)
        Ui.Run(Sub() w.LoadDataComboBox.SelectedIndex = 4)
        Assert.Contains("There is no data available in this file.", Ui.Run(Function() w.LoaddataTextBox.Text))
    End Sub

    ''' <summary>
    ''' interval is the window length in minutes or hours, chosen by unitIndex 0 or 1; every window
    ''' is rounded up by 1 minute.
    ''' </summary>
    Private Function Convert(interval As Integer, unitIndex As Integer, ParamArray records As String()) As String
        Settings("Download_1", Stored(records))
        Ui.Run(Sub()
                   w.TabControl1.SelectedIndex = 1
                   ' The browser goes to index 0 and back to 1, because setting an unchanged index
                   ' raises no change event and slot 1 would not reload its new data.
                   w.LoadDataComboBox.SelectedIndex = 0
               End Sub)
        Ui.Idle(w)
        Ui.Run(Sub()
                   w.LoadDataComboBox.SelectedIndex = 1
                   w.TimeStepComboBox.SelectedIndex = unitIndex
                   w.NumericUpDown1.Value = interval
                   w.RoundedUpValue.Value = 1
                   ' The converted box is cleared so the wait below cannot match an earlier
                   ' conversion.
                   w.ConvertedDataTextBox.Clear()
                   w.ConvertBtn.PerformClick()
               End Sub)
        Ui.WaitFor(Function() w.ConvertedDataTextBox.Text.StartsWith("Data converted"))
        Return Ui.Run(Function() w.ConvertedDataTextBox.Text)
    End Function

    ''' <summary>
    ''' Counts are 2, 1, 3, 1, 4, a total of 11, with 10:16:00 exactly on the second 15-minute
    ''' boundary.
    ''' </summary>
    Private Shared ReadOnly Tips As String() = {"2026/12/01 10:00:30 0.200 002", "2026/12/01 10:14:00 0.200 001",
                                                "2026/12/01 10:16:00 0.200 003", "2026/12/01 10:29:59 0.200 001", "2026/12/01 10:40:10 0.200 004"}

    <Fact>
    Public Sub ConvertCountsTipsInHalfOpenWindowsEndingAtTheLastRecord()
        ' Rounded up by 1 minute, the first 15-minute window ends at 10:01; 10:16:00 opens the third.
        Assert.Equal("Data converted to time mode." & vbCrLf & "Limpet ID: T1" & vbCrLf & vbCrLf & "Date, Time, CF, Count" & vbCrLf &
                     "01-12-2026,10:01:00,0.200,2" & vbCrLf & "01-12-2026,10:16:00,0.200,1" & vbCrLf &
                     "01-12-2026,10:31:00,0.200,4" & vbCrLf & "01-12-2026,10:40:10,0.200,4", Convert(15, 0, Tips))
    End Sub

    <Fact>
    Public Sub ConvertTakesTheIntervalInHours()
        ' With one hour, the first window ends at 10:01 with 2, and the rest, 1 + 3 + 1 + 4 = 9,
        ' falls in the window cut at the last record, 10:40:10.
        Assert.EndsWith(vbCrLf & "01-12-2026,10:01:00,0.200,2" & vbCrLf & "01-12-2026,10:40:10,0.200,9", Convert(1, 1, Tips))
        ' A total of a thousand or more keeps to one CSV column.
        Assert.EndsWith(vbCrLf & "01-12-2026,10:00:40,0.200,1000", Convert(1, 1, "2026/12/01 10:00:10 0.200 999", "2026/12/01 10:00:40 0.200 001"))
    End Sub

    <Fact>
    Public Sub ConvertRefusesWhenNothingOrTooLittleIsLoaded()
        ' With the loaded box empty, Convert writes only the prompt line.
        Ui.Run(Sub()
                   w.TabControl1.SelectedIndex = 1
                   w.LoaddataTextBox.Clear()
                   w.ConvertedDataTextBox.Clear()
                   w.ConvertBtn.PerformClick()
               End Sub)
        Assert.Equal("Load data before converting." & vbCrLf, Ui.Run(Function() w.ConvertedDataTextBox.Text))
        ' A Data File of three lines loads as seven, one short of the first record's line.
        Settings("Download_2", "Limpet data download" & vbCrLf & "Limpet ID: T1" & vbCrLf & "Unit: mm")
        Ui.Run(Sub()
                   w.LoadDataComboBox.SelectedIndex = 2
                   w.ConvertBtn.PerformClick()
               End Sub)
        Assert.Contains("There is no valid data to be converted.", Ui.Run(Function() w.ConvertedDataTextBox.Text))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheVisibleBox()
        ' Clear acts only on the box of the selected tab: the output box on tab 0 and the
        ' converted box on tab 1.
        Ui.Run(Sub()
                   w.ConvertedDataTextBox.Text = "converted"
                   w.ClearOutputBoxToolStripMenuItem.PerformClick()
                   Assert.Equal("", w.TxtIn.Text)
                   Assert.Equal("converted", w.ConvertedDataTextBox.Text)
                   w.TxtIn.Text = "output"
                   w.TabControl1.SelectedIndex = 1
                   w.ClearOutputBoxToolStripMenuItem.PerformClick()
                   Assert.Equal("", w.ConvertedDataTextBox.Text)
                   Assert.Equal("output", w.TxtIn.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub CopyPutsTheOutputOnTheClipboardAndCutEmptiesIt()
        Ui.Run(Sub()
                   w.TxtIn.Text = "rain 12 mm"
                   w.CopyToolStripMenuItem.PerformClick()
                   ' Clipboard access happens inside Ui.Run because the window belongs to the UI
                   ' thread.
                   Assert.Equal("rain 12 mm", Clipboard.GetText())
                   w.CutToolStripMenuItem.PerformClick()
                   Assert.Equal("", w.TxtIn.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheVisibleBoxAndReplacesAnExistingFileOnYes()
        Dim txt As String = Path.Combine(Path.GetTempPath(), "limpet-" & Guid.NewGuid().ToString("N") & ".txt")
        Ui.Run(Sub()
                   w.TxtIn.Text = "output box"
                   w.SaveFileDialog1.FileName = txt
               End Sub)
        ' The file does not exist yet, so Save writes it without asking anything.
        Ui.Run(Sub() w.SaveToolStripMenuItem.PerformClick())
        Assert.Equal("output box", File.ReadAllText(txt))
        ' The second save hits the existing file, so the replace question comes up and Confirm
        ' answers it.
        Ui.Confirm(w, Sub()
                       w.TxtIn.Text = "second"
                       w.SaveFileDialog1.FileName = txt
                       w.SaveToolStripMenuItem.PerformClick()
                   End Sub)
        Assert.Equal("second", File.ReadAllText(txt))
        Ui.WaitForBox("File already exists, would you like to replace it?")
        Dim csv As String = Path.ChangeExtension(txt, ".csv")
        ' On tab 1, Save As writes the converted box through the second dialog.
        Ui.Run(Sub() w.TabControl1.SelectedIndex = 1)
        Ui.Run(Sub()
                   w.ConvertedDataTextBox.Text = "01-12-2026,10:01:00,0.200,2"
                   w.SaveFileDialog2.FileName = csv
                   w.SaveAsToolStripMenuItem.PerformClick()
               End Sub)
        Assert.Equal("01-12-2026,10:01:00,0.200,2", File.ReadAllText(csv))
        File.Delete(txt)
        File.Delete(csv)
    End Sub

    <Fact>
    Public Sub FontAndColoursApplyToTheOutputBoxAndAreKeptForTheNextRun()
        Ui.Run(Sub()
                   w.ColorDialog1.Color = Drawing.Color.DarkBlue
                   w.FontColorToolStripMenuItem.PerformClick()
                   w.ColorDialog1.Color = Drawing.Color.LightYellow
                   w.BackColorToolStripMenuItem.PerformClick()
                   w.FontDialog1.Font = New Drawing.Font(w.TxtIn.Font.FontFamily, 12)
                   w.FontToolStripMenuItem.PerformClick()
                   ' Save and Reload put the chosen look through the stored settings, so the new
                   ' window below can only get it from there.
                   JaltaDor.My.Settings.Save()
                   JaltaDor.My.Settings.Reload()
               End Sub)
        Using nextRun As New Window
            Ui.Run(Sub()
                       Assert.Equal(Drawing.Color.DarkBlue.ToArgb(), nextRun.Form.TxtIn.ForeColor.ToArgb())
                       Assert.Equal(Drawing.Color.LightYellow.ToArgb(), nextRun.Form.TxtIn.BackColor.ToArgb())
                       Assert.Equal(12, nextRun.Form.TxtIn.Font.Size)
                   End Sub)
        End Using
        ' Reset puts the settings back so later tests do not start with these colours and font.
        Ui.Run(Sub() JaltaDor.My.Settings.Reset())
    End Sub

    <Fact>
    Public Sub ExitClosesTheProgramWindows()
        ' Exit should close the main window, seen here as the form being disposed.
        Ui.Run(Sub() w.ExitToolStripMenuItem.PerformClick())
        Ui.WaitFor(Function() w.IsDisposed)
    End Sub
End Class
