' Clears the stored info and download slots from the menu, shows one stored download in the load
' box, starts a new logging run over the serial port, and turns loaded record lines into
' per-interval count totals. The two clear handlers and Auto_LoadDataFile share the CanExecute
' flag: each clears it on entry and sets it again after a 500 ms delay, so clicks during that time
' are ignored. Downloaded text lives in the Download_1 to Download_5 settings. Auto_LoadDataFile
' copies the chosen slot into LoaddataTextBox, and ConvertBtn_Click then reads that box's lines by
' fixed line and column positions.
Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Partial Public Class Form1
    Inherits Form

#Region "Menustrip Tools"

    ''' <summary>
    ''' Asks for confirmation, then empties the five LimpetInfo settings; answering No only restores
    ''' the flag. Any exception is swallowed by the empty Catch.
    ''' </summary>
    Private Async Sub ClearAllLimpetInfoFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllLimpetInfoFilesToolStripMenuItem.Click
        Try
            ' Setting the shared flag False here makes a repeated click, or another gated handler,
            ' do nothing until the delay below ends.
            If CanExecute = True Then
                CanExecute = False
                Dim msg, Title As String
                Dim Response As DialogResult
                ' Define message.
                msg = "This action will not affect data in Limpet memory." + vbNewLine + "Do you really want to clear all the informations" + vbNewLine + "currently stored in Limpet Info Files?"
                Title = "Clearing all Limpet info files"
                Response = MessageBox.Show(msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                If Response = DialogResult.No Then
                    CanExecute = True
                    ' Exit Try skips the delay below, so the flag has to be restored here.
                    Exit Try    ' Cancel clear all memory
                ElseIf Response = DialogResult.Yes Then

                    My.Settings.LimpetInfo_1 = ""
                    My.Settings.LimpetInfo_2 = ""
                    My.Settings.LimpetInfo_3 = ""
                    My.Settings.LimpetInfo_4 = ""
                    My.Settings.LimpetInfo_5 = ""

                    TxtIn.Text = vbNewLine & "All previous informations in Limpet Info Files have been cleared." & vbNewLine

                End If

                ' Keeps the flag False for 500 ms after the dialog closes, so queued clicks are
                ' ignored.
                Await Task.Delay(500)

                CanExecute = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as the info-file clear, but also rebuilds LoadDataComboBox to match
    ''' the now empty Download settings and resets the LoadItemList labels.
    ''' </summary>
    Private Async Sub ClearAllDataFilesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearAllDataFilesToolStripMenuItem.Click
        Try
            If CanExecute = True Then
                CanExecute = False
                Dim msg, Title As String
                Dim Response As DialogResult
                ' Define message.
                msg = "This action will not affect data in Limpet memory." + vbNewLine + "Do you really want to clear all previous downloaded data" + vbNewLine + "currently stored in Downloaded Data Files?"
                Title = "Clearing all data in Downloaded Data Files"
                Response = MessageBox.Show(msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

                If Response = DialogResult.No Then
                    CanExecute = True
                    Exit Try
                ElseIf Response = DialogResult.Yes Then


                    My.Settings.Download_1 = ""
                    My.Settings.Download_2 = ""
                    My.Settings.Download_3 = ""
                    My.Settings.Download_4 = ""
                    My.Settings.Download_5 = ""

                    TxtIn.Text = vbNewLine & "All previous data in Downloaded Data Files have been cleared." & vbNewLine

                    Me.LoadDataComboBox.Items.Clear()   ' Reload the comboboxes to make sure that the options are empty
                    ' Index 0 stays a placeholder so indexes 1 to 5 line up with Download_1 to
                    ' Download_5, as Auto_LoadDataFile expects.
                    Me.LoadDataComboBox.Items.Add("Select Data File")
                    For loadindex As Integer = 1 To 5
                        Me.LoadDataComboBox.Items.Add("Empty file")
                    Next

                    My.Settings.LoadItemList1 = ""
                    My.Settings.LoadItemList2 = ""
                    My.Settings.LoadItemList3 = ""
                    My.Settings.LoadItemList4 = ""
                    My.Settings.LoadItemList5 = ""

                    Me.LoadDataComboBox.SelectedIndex = 0

                End If

                Await Task.Delay(500)

                CanExecute = True

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the download slot picked in LoadDataComboBox inside LoaddataTextBox, framed by
    ''' star_separator lines; ConvertBtn_Click later reads these lines by position.
    ''' </summary>
    Private Async Sub Auto_LoadDataFile()

        If CanExecute = True Then

            CanExecute = False

            LoaddataTextBox.Clear()

            Select Case LoadDataComboBox.SelectedIndex

                Case 0

                    LoaddataTextBox.AppendText(vbNewLine & "Download data from the logger then select a file in 'File Browser' to load data. ")

                Case 1

                    ' VB treats Nothing as an empty string in this comparison, so a cleared slot
                    ' ("") also takes the Else branch. With data present, Text is replaced rather
                    ' than appended: a blank line, a separator, a heading, then the stored text.
                    If My.Settings.Download_1 <> Nothing Then
                        LoaddataTextBox.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_1
                    Else
                        LoaddataTextBox.AppendText(vbNewLine & star_separator & vbNewLine & "There is no data available in this file.")
                    End If
                    LoaddataTextBox.AppendText(vbNewLine & star_separator)

                Case 2

                    If My.Settings.Download_2 <> Nothing Then
                        LoaddataTextBox.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_2
                    Else
                        LoaddataTextBox.AppendText(vbNewLine & star_separator & vbNewLine & "There is no data available in this file.")
                    End If
                    LoaddataTextBox.AppendText(vbNewLine & star_separator)

                Case 3

                    If My.Settings.Download_3 <> Nothing Then
                        LoaddataTextBox.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_3
                    Else
                        LoaddataTextBox.AppendText(vbNewLine & star_separator & vbNewLine & "There is no data available in this file.")
                    End If
                    LoaddataTextBox.AppendText(vbNewLine & star_separator)

                Case 4

                    If My.Settings.Download_4 <> Nothing Then
                        LoaddataTextBox.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_4
                    Else
                        LoaddataTextBox.AppendText(vbNewLine & star_separator & vbNewLine & "There is no data available in this file.")
                    End If
                    LoaddataTextBox.AppendText(vbNewLine & star_separator)

                Case 5

                    If My.Settings.Download_5 <> Nothing Then
                        LoaddataTextBox.Text = vbNewLine & star_separator & vbNewLine & "Data downloaded from" & vbNewLine & My.Settings.Download_5
                    Else
                        LoaddataTextBox.AppendText(vbNewLine & star_separator & vbNewLine & "There is no data available in this file.")
                    End If
                    LoaddataTextBox.AppendText(vbNewLine & star_separator)

            End Select

            Await Task.Delay(500)

            CanExecute = True

        End If

    End Sub

    ''' <summary>
    ''' Does nothing unless the serial port Sp is open. On Yes it first syncs the logger clock with
    ''' Datetime_auto_adjust and then sends the command string "51EM" through OutputNS.
    ''' </summary>
    Private Async Sub StartLoggingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StartLoggingToolStripMenuItem.Click
        If Sp.IsOpen Then
            Dim msg, Title As String
            Dim Response As DialogResult
            ' Define message.
            msg = "Starting a new logging will automatically synchronyse Limpet time with the computer and erase all data currently stored in Limpet's memory." + vbNewLine + vbNewLine + "The first 20 recorded samples will be displayed in the output box if Limpet is still connected." + vbNewLine + vbNewLine + "After every data download, Limpet automatically stops recording and the logging mode has to be set again to start a new logging." + System.Environment.NewLine + System.Environment.NewLine + "It is advised to always set the Logging Mode before any field deployment. " + vbNewLine + vbNewLine + "Are you sure you want to start a new logging?"
            Title = "Start Logging"
            Response = MessageBox.Show(msg, Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) ' Display message.

            If Response = DialogResult.No Then ' Respond to message and take action.
            ElseIf Response = DialogResult.Yes Then
                Datetime_auto_adjust()
                OutputNS("51EM")
            End If

            Await Task.Delay(10)
        End If

    End Sub

    Public Delegate Sub myMethodDelegate(ByVal [text] As String)

    Public Delegate Sub SetTextCallback(ByVal text As String)

    ''' <summary>
    ''' Sums the per-record counts in LoaddataTextBox into fixed time windows of NumericUpDown1
    ''' minutes or hours. It writes one CSV row per window, Date, Time, CF, Count, to
    ''' ConvertedDataTextBox. Rows are built in an off-screen TextBox and copied over once at the
    ''' end.
    ''' </summary>
    Private Async Sub ConvertBtn_Click(sender As Object, e As EventArgs) Handles ConvertBtn.Click

        Dim Start_date As Date
        Dim Conv_stoptime As Date
        Dim Interval_Seconds As Double
        Dim TotalCount As Double
        Dim CF As String
        Dim Line As Integer
        Dim OutputData As String
        Dim Start_Seconds As Double
        Dim textBox = New TextBox


        textBox.Clear()

        ' An empty Text compares equal to Nothing, so an empty box stops here.
        If LoaddataTextBox.Text = Nothing Then  'Don't convert if there is no readable data

            ConvertedDataTextBox.AppendText("Load data before converting." & vbNewLine)
            Exit Sub

        End If

        Dim Converting_data() = LoaddataTextBox.Lines

        ' Line index 7 is read as the first record, so fewer than eight lines leaves nothing to
        ' start from.
        If Converting_data.Length < 8 Then  'Don't convert if there is no readable data

            ConvertedDataTextBox.AppendText(vbNewLine & "There is no valid data to be converted. Plese select a Data File or download data from your device." & vbNewLine)
            Exit Sub

        End If

        OutputData = Converting_data(7)

        ' The first 19 characters of a record are its timestamp, parsed by CDate with the current
        ' culture. Characters 18 to 19, the last two of that stamp, are taken as its seconds.
        Start_date = CDate(Mid(OutputData, 1, 19))
        Start_Seconds = Mid(OutputData, 18, 2)

        ' The fourth line from the end is treated as the last record. It supplies the stop time
        ' and the five-character CF field at columns 21 to 25, which is reused on every output
        ' row.
        OutputData = Converting_data(Converting_data.GetUpperBound(0) - 3)

        Conv_stoptime = CDate(Mid(OutputData, 1, 19))

        CF = Mid(OutputData, 21, 5)

        ' Index 0 means minutes and any other index means hours; for example, 15 gives 900 s or
        ' 54000 s.
        If TimeStepComboBox.SelectedIndex = 0 Then
            Interval_Seconds = CInt(NumericUpDown1.Text) * 60
        Else
            Interval_Seconds = CInt(NumericUpDown1.Text) * 3600
        End If

        ' Writes the first line containing "Limpet ID: " and the CSV header. If no such line
        ' exists, no header is written.
        For Line = 0 To Converting_data.GetUpperBound(0)

            Try
                TextID = Converting_data(Line)

                If TextID.Contains("Limpet ID: ") Then
                    textBox.AppendText("Data converted to time mode." & vbNewLine & TextID & vbNewLine & vbNewLine & "Date, Time, CF, Count")
                    Exit For
                End If
            Catch
            End Try

        Next Line

        ' Add withdrawed time from Limpet Info File to get the logged time interval
        Start_date = Start_date.AddMinutes(RoundedUpValue.Value)
        ' Example with RoundedUpValue 0 and 600 s windows: a first record at 12:00:30 gives
        ' 12:00:30 − 30 s − 600 s = 11:50:00. The first window is then 11:50:00 to 12:00:00,
        ' aligned to the first record's minute.
        Start_date = Start_date.AddSeconds(-Start_Seconds - Interval_Seconds)
        ConvertedDataTextBox.Text = ("Converting data. Please wait ....")

        ' Yields to the UI message loop so the status text can paint before the panel is disabled
        ' and the scan starts.
        Await Task.Delay(200)
        GroupBox8.Enabled = False

        TotalCount = 0

        Do Until Start_date > Conv_stoptime    'The converting process starts at the start time and ends at the stop time of the data selected from file. 

            TotalCount = 0

            ' Each window rescans every record from index 7 to the stop line on a pool thread, so
            ' the cost is windows times records. Await keeps the UI responsive and ensures only
            ' one scan runs at a time, since TotalCount and Line are shared with the lambda.
            Await Task.Run(Sub()

                               For Line = 7 To Converting_data.GetUpperBound(0) - 3

                                   Try
                                       Dim recordLine = Converting_data(Line)

                                       ' Only 29- or 30-character lines count as records. Windows
                                       ' are half-open, so a record exactly on a window's end time
                                       ' goes to the next window. The count is the three
                                       ' characters at column 27, and lines that fail to parse are
                                       ' skipped.
                                       If (recordLine.Length = 29 Or recordLine.Length = 30) Then
                                           Dim dateValue As Date = CDate(Mid(recordLine, 1, 19))
                                           If dateValue >= Start_date And dateValue < Start_date.AddSeconds(Interval_Seconds) Then
                                               Dim newValue As Integer = CInt(Mid(recordLine, 27, 3))
                                               TotalCount = newValue + TotalCount
                                           End If
                                       End If
                                   Catch
                                   End Try

                               Next

                           End Sub
                       )

            ' Each row is stamped with its window's end time, and a final short window takes the
            ' stop time instead. Example: with the window starting at 12:00:00 and the stop at
            ' 12:07:00, Start_date advances to 12:10:00. The row is stamped 12:07:00, and the loop
            ' then exits.
            Start_date = Start_date.AddSeconds(Interval_Seconds)

            If Start_date >= Conv_stoptime Then
                ' The comma inside the format string splits date and time into separate CSV
                ' columns, matching the header.
                textBox.AppendText(vbNewLine & Format(Conv_stoptime, "dd-MM-yyyy,HH:mm:ss,") & CF & "," & TotalCount.ToString("0"))
            Else
                textBox.AppendText(vbNewLine & Format(Start_date, "dd-MM-yyyy,HH:mm:ss,") & CF & "," & TotalCount.ToString("0"))
            End If

        Loop

        ' Replaces the status message with all rows at once and re-enables the panel.
        ConvertedDataTextBox.Text = textBox.Text
        GroupBox8.Enabled = True

    End Sub

#End Region


End Class
