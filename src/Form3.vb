''' <summary>
''' Sends logger settings (calibration factor and unit of measurement) as command strings to
''' Form1.Output. Both Set handlers ask the user to confirm first, because the change clears logger
''' memory. They share the CanExecute flag, which stays False for two seconds after each send. The
''' CF_mode selection decides whether txtCalibrationFactor is a fixed list or a free-text box.
''' </summary>
Public Class Form3
    ''' <summary>
    ''' Shared by both Set handlers. While it is False, a confirmed Yes sends nothing.
    ''' </summary>
    Private CanExecute As Boolean = True
    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CF_mode.SelectedIndex = 0
        ' Index 1 is the default standard factor. The Standard CF branch below picks the same
        ' index again.
        txtCalibrationFactor.SelectedIndex = 1
        ComboBox1.SelectedIndex = 0 ' mm
    End Sub
    Private Sub CF_mode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CF_mode.SelectedIndexChanged
        If CF_mode.Text = "Standard CF" Then
            ' Standard mode limits input to the list entries and restores the default entry.
            txtCalibrationFactor.DropDownStyle = ComboBoxStyle.DropDownList
            txtCalibrationFactor.SelectedIndex = 1
        End If
        If CF_mode.Text = "Custom CF" Then
            ' Simple style lets the user type any value, which is then sent unchanged.
            txtCalibrationFactor.DropDownStyle = ComboBoxStyle.Simple
        End If
    End Sub
    Private Async Sub SetCalibrationFactor_Click(sender As Object, e As EventArgs) Handles SetCalibrationFactor.Click

        If Not txtCalibrationFactor.Text = "" Then
            Dim response As DialogResult = MessageBox.Show("Attention! Changing the calibration factor" + vbNewLine + "will also clear the logger memory." + vbNewLine + vbNewLine + "Are you sure you want to do this?", "Setting Calibration Factor", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.No Then Exit Sub
            ' A click during the two-second wait still shows the dialog, but Yes does nothing.
            If response = DialogResult.Yes And CanExecute = True Then
                CanExecute = False

                ' The typed text is appended directly to the prefix and ends with a newline,
                ' unlike the unit commands.
                Form1.Output("4RM6" + txtCalibrationFactor.Text + vbNewLine)

                ' Awaiting keeps the UI responsive while the guard is held.
                Await Task.Delay(2000)
                CanExecute = True
            End If
        ElseIf txtCalibrationFactor.Text = "" Then
            MessageBox.Show("Select calibration Factor then press Set button.")
        End If
    End Sub

    Private Async Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ' Any text other than "mm" or "inch" does nothing.
        If ComboBox1.Text = "mm" Then
            Dim response As DialogResult = MessageBox.Show("Attention! Changing the unit of measurement" + vbNewLine + "will also clear the logger memory." + vbNewLine + vbNewLine + "Are you sure you want to do this?", "Setting unit of measurement", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If response = DialogResult.No Then Exit Sub
            If response = DialogResult.Yes And CanExecute = True Then
                CanExecute = False
                Form1.Output("4RMD1")
                Await Task.Delay(2000)
                CanExecute = True

            End If
        ElseIf ComboBox1.Text = "inch" Then
            Dim response As DialogResult = MessageBox.Show("Attention! Changing the unit of measurement will also clear the logger memory. Are you sure you want to do this?", "Setting unit of measurement ", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If response = DialogResult.No Then Exit Sub
            If response = DialogResult.Yes And CanExecute = True Then
                CanExecute = False
                Form1.Output("4RMD2")
                Await Task.Delay(2000)
                CanExecute = True

            End If
        End If
    End Sub
End Class
