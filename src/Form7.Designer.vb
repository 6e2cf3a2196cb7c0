<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Step1 = New System.Windows.Forms.Button()
        Me.Step2 = New System.Windows.Forms.Button()
        Me.Step3 = New System.Windows.Forms.Button()
        Me.Step4 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(280, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Follow the steps to start a new logging."
        '
        'Step1
        '
        Me.Step1.Location = New System.Drawing.Point(12, 40)
        Me.Step1.Name = "Step1"
        Me.Step1.Size = New System.Drawing.Size(280, 28)
        Me.Step1.TabIndex = 0
        Me.Step1.Text = "1. Set Limpet ID"
        Me.Step1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Step1.UseVisualStyleBackColor = True
        '
        'Step2
        '
        Me.Step2.Location = New System.Drawing.Point(12, 74)
        Me.Step2.Name = "Step2"
        Me.Step2.Size = New System.Drawing.Size(280, 28)
        Me.Step2.TabIndex = 1
        Me.Step2.Text = "2. Calibration Factor and Measurement Unit"
        Me.Step2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Step2.UseVisualStyleBackColor = True
        '
        'Step3
        '
        Me.Step3.Location = New System.Drawing.Point(12, 108)
        Me.Step3.Name = "Step3"
        Me.Step3.Size = New System.Drawing.Size(280, 28)
        Me.Step3.TabIndex = 2
        Me.Step3.Text = "3. Memory Mode"
        Me.Step3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Step3.UseVisualStyleBackColor = True
        '
        'Step4
        '
        Me.Step4.Location = New System.Drawing.Point(12, 142)
        Me.Step4.Name = "Step4"
        Me.Step4.Size = New System.Drawing.Size(280, 28)
        Me.Step4.TabIndex = 3
        Me.Step4.Text = "4. Start Logging"
        Me.Step4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Step4.UseVisualStyleBackColor = True
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 182)
        Me.Controls.Add(Me.Step1)
        Me.Controls.Add(Me.Step2)
        Me.Controls.Add(Me.Step3)
        Me.Controls.Add(Me.Step4)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Config Wizard"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Step1 As System.Windows.Forms.Button
    Friend WithEvents Step2 As System.Windows.Forms.Button
    Friend WithEvents Step3 As System.Windows.Forms.Button
    Friend WithEvents Step4 As System.Windows.Forms.Button
End Class
