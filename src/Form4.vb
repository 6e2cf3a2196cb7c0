Public Class Form4
    ''' <summary>
    ''' Blocks a second command for 2 seconds after one is sent, as in Form3.
    ''' </summary>
    Private CanExecute As Boolean = True
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MemoryMode.SelectedIndex = 0 ' Stop when memory is full
    End Sub
    Private Async Sub SetMemoryMode_Click(sender As Object, e As EventArgs) Handles SetMemoryMode.Click
        Dim response As DialogResult = MessageBox.Show("Attention! Changing the memory mode" + vbNewLine + "will also clear the logger memory." + vbNewLine + vbNewLine + "Are you sure you want to do this?", "Setting Memory Mode", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If response = DialogResult.Yes And CanExecute = True Then
            CanExecute = False
            ' "Stop when memory is full" sends S1 and "Overwrite oldest records when full" sends S2.
            Form1.Output("4RMS" & (MemoryMode.SelectedIndex + 1))
            Await Task.Delay(2000)
            CanExecute = True
        End If
    End Sub
End Class
