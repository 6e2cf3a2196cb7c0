Public Class Form5
    Private Sub StartLogging_Click(sender As Object, e As EventArgs) Handles StartLogging.Click
        ' The main window's own Start Logging asks, syncs the clock and sends the event mode.
        Form1.StartLoggingToolStripMenuItem.PerformClick()
    End Sub
End Class
