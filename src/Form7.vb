Public Class Form7
    ' Each step opens the form that already does it, in the order a new logging needs.
    Private Sub Step1_Click(sender As Object, e As EventArgs) Handles Step1.Click
        Form8.Show()
    End Sub
    Private Sub Step2_Click(sender As Object, e As EventArgs) Handles Step2.Click
        Form3.Show()
    End Sub
    Private Sub Step3_Click(sender As Object, e As EventArgs) Handles Step3.Click
        Form4.Show()
    End Sub
    Private Sub Step4_Click(sender As Object, e As EventArgs) Handles Step4.Click
        Form1.StartLoggingToolStripMenuItem.PerformClick()
    End Sub
End Class
