<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MemoryMode = New System.Windows.Forms.ComboBox()
        Me.SetMemoryMode = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.MemoryMode)
        Me.GroupBox1.Controls.Add(Me.SetMemoryMode)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.GroupBox1.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 74)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Memory Mode"
        '
        'MemoryMode
        '
        Me.MemoryMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MemoryMode.FormattingEnabled = True
        Me.MemoryMode.Items.AddRange(New Object() {"Stop when memory is full", "Overwrite oldest records when full"})
        Me.MemoryMode.Location = New System.Drawing.Point(9, 29)
        Me.MemoryMode.Name = "MemoryMode"
        Me.MemoryMode.Size = New System.Drawing.Size(220, 21)
        Me.MemoryMode.TabIndex = 0
        '
        'SetMemoryMode
        '
        Me.SetMemoryMode.Location = New System.Drawing.Point(244, 28)
        Me.SetMemoryMode.Name = "SetMemoryMode"
        Me.SetMemoryMode.Size = New System.Drawing.Size(61, 21)
        Me.SetMemoryMode.TabIndex = 1
        Me.SetMemoryMode.Text = "Set"
        Me.SetMemoryMode.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 40)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Choose what Limpet does once its memory is full, then press Set." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Setting the memory mode clears Limpet's memory."
        '
        'Form4
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 160)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Memory Mode"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MemoryMode As System.Windows.Forms.ComboBox
    Friend WithEvents SetMemoryMode As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
