' Menu handlers that show text saved in application settings in the TxtIn box, one handler per
' download slot and per Limpet info slot. Each handler is guarded by the shared CanExecute flag:
' it clears the flag, writes its output, waits 500 milliseconds without blocking the UI thread,
' then sets the flag again. While the flag is False, a click on any handler here is ignored. A
' setting that holds text replaces the box contents between separator lines. An empty setting
' appends a notice instead, so earlier output stays. The Limpet handlers also set the shared
' Limpetinfo_bool to False.
Partial Public Class Form1
    Inherits Form

#Region "downloaded info 2"
    ''' <summary>
    ''' Shows the text saved in the Download_2 setting. The other download handlers differ only in
    ''' which setting they read.
    ''' </summary>
    Private Async Sub Download2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Download2ToolStripMenuItem.Click
        ' A click that arrives while another handler's 500 ms pause is running finds the flag
        ' False and does nothing at all.
        If CanExecute Then
            CanExecute = False
            ' With VB string comparison, Nothing counts as an empty string, so an unset setting
            ' and a setting holding "" both take the Else branch.
            If My.Settings.Download_2 <> Nothing Then
                ' Assigning Text throws away whatever was in the box, so the saved text always
                ' starts on a cleared display framed by separators.
                TxtIn.Text = vbNewLine + star_separator + vbNewLine + "Data downloaded from" + vbNewLine + My.Settings.Download_2
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                ' AppendText keeps the earlier contents; the three leading line breaks set the
                ' notice apart from them.
                TxtIn.AppendText(vbNewLine + vbNewLine + vbNewLine + star_separator + vbNewLine + "There is no data available in this file." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            ' Await hands control back to the message loop, so the form keeps repainting and
            ' taking input while the flag stays False for half a second.
            Await Task.Delay(500)
            ' The flag is set again only after the delay, so rapid repeated clicks produce at most
            ' one output every 500 ms.
            CanExecute = True
        End If
    End Sub
#End Region

#Region "downloaded info 3"
    ''' <summary>
    ''' Same steps as the slot 2 handler, reading the Download_3 setting.
    ''' </summary>
    Private Async Sub Download3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Download3ToolStripMenuItem.Click
        If CanExecute Then
            CanExecute = False
            If My.Settings.Download_3 <> Nothing Then
                TxtIn.Text = vbNewLine + star_separator + vbNewLine + "Data downloaded from" + vbNewLine + My.Settings.Download_3
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + vbNewLine + star_separator + vbNewLine + "There is no data available in this file." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "downloaded info 4"
    ''' <summary>
    ''' Same steps as the slot 2 handler, reading the Download_4 setting.
    ''' </summary>
    Private Async Sub Download4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Download4ToolStripMenuItem.Click
        If CanExecute Then
            CanExecute = False
            If My.Settings.Download_4 <> Nothing Then
                TxtIn.Text = vbNewLine + star_separator + vbNewLine + "Data downloaded from" + vbNewLine + My.Settings.Download_4
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + vbNewLine + star_separator + vbNewLine + "There is no data available in this file." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "downloaded info 5"
    ''' <summary>
    ''' Same steps as the slot 2 handler, reading the Download_5 setting.
    ''' </summary>
    Private Async Sub Download5ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Download5ToolStripMenuItem.Click
        If CanExecute Then
            CanExecute = False
            If My.Settings.Download_5 <> Nothing Then
                TxtIn.Text = vbNewLine + star_separator + vbNewLine + "Data downloaded from" + vbNewLine + My.Settings.Download_5
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + vbNewLine + star_separator + vbNewLine + "There is no data available in this file." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "limpet info file 1"
    ''' <summary>
    ''' Shows the text saved in the LimpetInfo_1 setting under a title. The other Limpet handlers
    ''' change only the setting and the number in the text.
    ''' </summary>
    Private Async Sub LimpetInfo1ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LimpetInfo1ToolStripMenuItem.Click
        ' This runs before the CanExecute check, so even a click ignored during another handler's
        ' pause still clears the flag.
        Limpetinfo_bool = False
        If CanExecute Then
            CanExecute = False
            If My.Settings.LimpetInfo_1 <> Nothing Then
                ' The title comes before the first separator, unlike the download handlers, which
                ' put the separator first.
                TxtIn.Text = "Limpet Info File 1." + vbNewLine + star_separator + vbNewLine + My.Settings.LimpetInfo_1
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                ' The title is repeated in the notice because the appended text follows whatever
                ' was already in the box.
                TxtIn.AppendText(vbNewLine + vbNewLine + "Limpet Info File 1." + vbNewLine + star_separator + vbNewLine + "There is no information currently saved in Limpet Info File 1." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            ' This is the same half-second lockout as in the download handlers, shared through one
            ' CanExecute flag.
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "limpet info file 2"
    Private Async Sub LimpetInfo2ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LimpetInfo2ToolStripMenuItem.Click
        ' Cleared before the gate, as in the slot 1 handler.
        Limpetinfo_bool = False
        If CanExecute Then
            CanExecute = False
            If My.Settings.LimpetInfo_2 <> Nothing Then
                ' Replaces the box contents with the slot 2 title and the saved text.
                TxtIn.Text = "Limpet Info File 2." + vbNewLine + star_separator + vbNewLine + My.Settings.LimpetInfo_2
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + "Limpet Info File 2." + vbNewLine + star_separator + vbNewLine + "There is no information currently saved in Limpet Info File 2." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "limpet info file 3"
    Private Async Sub LimpetInfo3ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LimpetInfo3ToolStripMenuItem.Click
        ' Cleared before the gate, as in the slot 1 handler.
        Limpetinfo_bool = False
        If CanExecute Then
            CanExecute = False
            If My.Settings.LimpetInfo_3 <> Nothing Then
                TxtIn.Text = "Limpet Info File 3." + vbNewLine + star_separator + vbNewLine + My.Settings.LimpetInfo_3
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                ' Appends the slot 3 notice; the earlier output stays above it.
                TxtIn.AppendText(vbNewLine + vbNewLine + "Limpet Info File 3." + vbNewLine + star_separator + vbNewLine + "There is no information currently saved in Limpet Info File 3." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "limpet info file 4"
    Private Async Sub LimpetInfo4ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LimpetInfo4ToolStripMenuItem.Click
        ' Cleared before the gate, as in the slot 1 handler.
        Limpetinfo_bool = False
        If CanExecute Then
            CanExecute = False
            If My.Settings.LimpetInfo_4 <> Nothing Then
                TxtIn.Text = "Limpet Info File 4." + vbNewLine + star_separator + vbNewLine + My.Settings.LimpetInfo_4
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + "Limpet Info File 4." + vbNewLine + star_separator + vbNewLine + "There is no information currently saved in Limpet Info File 4." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            ' Same lockout as in the other handlers.
            Await Task.Delay(500)
            CanExecute = True
        End If
    End Sub
#End Region

#Region "limpet info file 5"
    Private Async Sub LimpetInfo5ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LimpetInfo5ToolStripMenuItem.Click
        ' Cleared before the gate, as in the slot 1 handler.
        Limpetinfo_bool = False
        If CanExecute Then
            CanExecute = False
            ' With an empty string this takes the Else branch, just like an unset setting.
            If My.Settings.LimpetInfo_5 <> Nothing Then
                TxtIn.Text = "Limpet Info File 5." + vbNewLine + star_separator + vbNewLine + My.Settings.LimpetInfo_5
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            Else
                TxtIn.AppendText(vbNewLine + vbNewLine + "Limpet Info File 5." + vbNewLine + star_separator + vbNewLine + "There is no information currently saved in Limpet Info File 5." + vbNewLine)
                TxtIn.AppendText(vbNewLine + star_separator + vbNewLine)
            End If
            Await Task.Delay(500)
            ' Lets any handler in this file run again.
            CanExecute = True
        End If
    End Sub
#End Region

End Class
