''' <summary>
''' Asks the user to confirm the Limpet ID typed in TextLoggerID, then passes it to Form1.Output
''' prefixed with "FE" and closes this form.
''' </summary>
Public Class Form8

    Private Sub Btn_SetID_Click(sender As Object, e As EventArgs) Handles Btn_SetID.Click
        Dim message As String = "Pressing Yes will automatically stop the current " & vbCrLf & "measurement and set Limpet ID to """ & TextLoggerID.Text & """." & vbCrLf & vbCrLf & "Do you really want to set your Limpet ID?"
        Dim title As String = "Setting Limpet ID"
        Dim result As DialogResult = MessageBox.Show(message, title, MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If result = DialogResult.No Then
            ' do nothing
        ElseIf result = DialogResult.Yes Then


            ' Starts a new line in Form1's TxtIn before the command is passed on.
            Form1.TxtIn.AppendText(vbNewLine)
            ' The text box content is not checked, so an empty ID is still passed on as "FE"
            ' followed by a newline.
            Form1.Output("FE" & TextLoggerID.Text & vbNewLine)
            Me.Close()
        End If
    End Sub
End Class
