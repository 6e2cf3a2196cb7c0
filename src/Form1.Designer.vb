Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btnconnect = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComPort = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DateTimebtn = New System.Windows.Forms.Button()
        Me.BtnDownload = New System.Windows.Forms.Button()
        Me.Btn_ConfigWizard = New System.Windows.Forms.Button()
        Me.BtnReset = New System.Windows.Forms.Button()
        Me.BtnMenu = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RoundedUpValue = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.ConvertBtn = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TimeStepComboBox = New System.Windows.Forms.ComboBox()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.LoadDataComboBox = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ConvertedDataTextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LoaddataTextBox = New System.Windows.Forms.TextBox()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetLoggerIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomCalibationFactorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopModeSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StartLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetIDDateTimeRainFallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadWithoutProgressInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StopLoggingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactoryResetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetInfo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetInfo2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetInfo3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetInfo4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimpetInfo5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllLimpetInfoFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Download1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Download2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Download3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Download4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Download5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllDataFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearOutputBoxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FontColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackColorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        CType(Me.RoundedUpValue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Port:"
        '
        'Btnconnect
        '
        Me.HelpProvider1.SetHelpString(Me.Btnconnect, "")
        Me.Btnconnect.Location = New System.Drawing.Point(41, 47)
        Me.Btnconnect.Name = "Btnconnect"
        Me.HelpProvider1.SetShowHelp(Me.Btnconnect, True)
        Me.Btnconnect.Size = New System.Drawing.Size(107, 23)
        Me.Btnconnect.TabIndex = 4
        Me.Btnconnect.Text = "Connect"
        Me.Btnconnect.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Btnconnect)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(153, 83)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Communication"
        '
        'ComPort
        '
        Me.ComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComPort.FormattingEnabled = True
        Me.ComPort.Location = New System.Drawing.Point(41, 19)
        Me.ComPort.Name = "ComPort"
        Me.ComPort.Size = New System.Drawing.Size(107, 21)
        Me.ComPort.TabIndex = 27
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.DateTimebtn)
        Me.GroupBox3.Controls.Add(Me.BtnDownload)
        Me.GroupBox3.Controls.Add(Me.Btn_ConfigWizard)
        Me.GroupBox3.Controls.Add(Me.BtnReset)
        Me.GroupBox3.Controls.Add(Me.BtnMenu)
        Me.GroupBox3.Location = New System.Drawing.Point(165, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(352, 83)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Control"
        '
        'DateTimebtn
        '
        Me.DateTimebtn.Location = New System.Drawing.Point(112, 18)
        Me.DateTimebtn.Name = "DateTimebtn"
        Me.DateTimebtn.Size = New System.Drawing.Size(114, 22)
        Me.DateTimebtn.TabIndex = 5
        Me.DateTimebtn.Text = "Auto Set Date-Time"
        Me.DateTimebtn.UseVisualStyleBackColor = True
        '
        'BtnDownload
        '
        Me.BtnDownload.Location = New System.Drawing.Point(6, 46)
        Me.BtnDownload.Name = "BtnDownload"
        Me.BtnDownload.Size = New System.Drawing.Size(101, 23)
        Me.BtnDownload.TabIndex = 1
        Me.BtnDownload.Text = "Download Data"
        Me.BtnDownload.UseVisualStyleBackColor = True
        '
        'Btn_ConfigWizard
        '
        Me.Btn_ConfigWizard.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ConfigWizard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_ConfigWizard.Location = New System.Drawing.Point(232, 18)
        Me.Btn_ConfigWizard.Name = "Btn_ConfigWizard"
        Me.Btn_ConfigWizard.Size = New System.Drawing.Size(105, 51)
        Me.Btn_ConfigWizard.TabIndex = 15
        Me.Btn_ConfigWizard.Text = "Config Wizard"
        Me.Btn_ConfigWizard.UseVisualStyleBackColor = True
        '
        'BtnReset
        '
        Me.BtnReset.Location = New System.Drawing.Point(112, 47)
        Me.BtnReset.Name = "BtnReset"
        Me.BtnReset.Size = New System.Drawing.Size(114, 22)
        Me.BtnReset.TabIndex = 2
        Me.BtnReset.Text = "Clear Limpet Data"
        Me.BtnReset.UseVisualStyleBackColor = True
        '
        'BtnMenu
        '
        Me.BtnMenu.Location = New System.Drawing.Point(6, 18)
        Me.BtnMenu.Name = "BtnMenu"
        Me.BtnMenu.Size = New System.Drawing.Size(101, 23)
        Me.BtnMenu.TabIndex = 0
        Me.BtnMenu.Text = "Limpet Info"
        Me.BtnMenu.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "txt"
        Me.SaveFileDialog1.Filter = "Text files (*.txt)|"
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.CheckPathExists = False
        Me.SaveFileDialog2.DefaultExt = "csv"
        Me.SaveFileDialog2.Filter = "Text files (*.csv)|"
        Me.SaveFileDialog2.OverwritePrompt = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(554, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(4, 28)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(542, 606)
        Me.TabControl1.TabIndex = 18
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(534, 580)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Limpet Control"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.TxtIn)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 95)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(511, 479)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Output Box"
        '
        'TxtIn
        '
        Me.TxtIn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtIn.BackColor = My.MySettings.Default.outputbox_lastcolor
        Me.TxtIn.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "outputbox_lastcolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtIn.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "txtIn_Font", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtIn.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "txtIn_Forecolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtIn.Font = My.MySettings.Default.txtIn_Font
        Me.TxtIn.ForeColor = My.MySettings.Default.txtIn_Forecolor
        Me.TxtIn.Location = New System.Drawing.Point(6, 19)
        Me.TxtIn.MaxLength = 327670
        Me.TxtIn.Multiline = True
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.ReadOnly = True
        Me.TxtIn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtIn.Size = New System.Drawing.Size(499, 454)
        Me.TxtIn.TabIndex = 17
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Linen
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Controls.Add(Me.GroupBox7)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Controls.Add(Me.GroupBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(534, 580)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Data Conversion"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label2)
        Me.GroupBox9.Controls.Add(Me.RoundedUpValue)
        Me.GroupBox9.Location = New System.Drawing.Point(370, 4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(82, 52)
        Me.GroupBox9.TabIndex = 29
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Round up by"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "min(s)"
        '
        'RoundedUpValue
        '
        Me.RoundedUpValue.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "LastRoundedUpValue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.RoundedUpValue.Location = New System.Drawing.Point(5, 20)
        Me.RoundedUpValue.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.RoundedUpValue.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RoundedUpValue.Name = "RoundedUpValue"
        Me.RoundedUpValue.Size = New System.Drawing.Size(38, 20)
        Me.RoundedUpValue.TabIndex = 0
        Me.RoundedUpValue.Value = My.MySettings.Default.LastRoundedUpValue
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.ConvertBtn)
        Me.GroupBox8.Location = New System.Drawing.Point(455, 4)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(73, 52)
        Me.GroupBox8.TabIndex = 28
        Me.GroupBox8.TabStop = False
        '
        'ConvertBtn
        '
        Me.ConvertBtn.Location = New System.Drawing.Point(5, 18)
        Me.ConvertBtn.Name = "ConvertBtn"
        Me.ConvertBtn.Size = New System.Drawing.Size(62, 25)
        Me.ConvertBtn.TabIndex = 20
        Me.ConvertBtn.Text = " Convert"
        Me.ConvertBtn.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.TimeStepComboBox)
        Me.GroupBox7.Controls.Add(Me.NumericUpDown1)
        Me.GroupBox7.Location = New System.Drawing.Point(255, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(112, 52)
        Me.GroupBox7.TabIndex = 27
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Interval"
        '
        'TimeStepComboBox
        '
        Me.TimeStepComboBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "TimeStepText", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TimeStepComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TimeStepComboBox.FormattingEnabled = True
        Me.TimeStepComboBox.Items.AddRange(New Object() {"minute(s)", "hour(s)"})
        Me.TimeStepComboBox.Location = New System.Drawing.Point(43, 21)
        Me.TimeStepComboBox.Name = "TimeStepComboBox"
        Me.TimeStepComboBox.Size = New System.Drawing.Size(65, 21)
        Me.TimeStepComboBox.TabIndex = 2
        Me.TimeStepComboBox.Text = My.MySettings.Default.TimeStepText
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "previousvalue", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown1.Location = New System.Drawing.Point(4, 21)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(36, 20)
        Me.NumericUpDown1.TabIndex = 24
        Me.NumericUpDown1.Value = My.MySettings.Default.previousvalue
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.LoadDataComboBox)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(247, 52)
        Me.GroupBox6.TabIndex = 26
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "File Browser"
        '
        'LoadDataComboBox
        '
        Me.LoadDataComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.LoadDataComboBox.FormattingEnabled = True
        Me.LoadDataComboBox.Items.AddRange(New Object() {"Select Data File", "Empty file", "Empty file", "Empty file", "Empty file", "Empty file"})
        Me.LoadDataComboBox.Location = New System.Drawing.Point(2, 20)
        Me.LoadDataComboBox.Name = "LoadDataComboBox"
        Me.LoadDataComboBox.Size = New System.Drawing.Size(243, 21)
        Me.LoadDataComboBox.TabIndex = 0
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.ConvertedDataTextBox)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 278)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(522, 296)
        Me.GroupBox4.TabIndex = 22
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Converted File"
        '
        'ConvertedDataTextBox
        '
        Me.ConvertedDataTextBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConvertedDataTextBox.BackColor = My.MySettings.Default.outputbox_lastcolor
        Me.ConvertedDataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "outputbox_lastcolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ConvertedDataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "txtIn_Font", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ConvertedDataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "txtIn_Forecolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ConvertedDataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "LastConvertedText", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ConvertedDataTextBox.Font = My.MySettings.Default.txtIn_Font
        Me.ConvertedDataTextBox.ForeColor = My.MySettings.Default.txtIn_Forecolor
        Me.ConvertedDataTextBox.Location = New System.Drawing.Point(2, 19)
        Me.ConvertedDataTextBox.MaxLength = 327670
        Me.ConvertedDataTextBox.Multiline = True
        Me.ConvertedDataTextBox.Name = "ConvertedDataTextBox"
        Me.ConvertedDataTextBox.ReadOnly = True
        Me.ConvertedDataTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ConvertedDataTextBox.Size = New System.Drawing.Size(516, 271)
        Me.ConvertedDataTextBox.TabIndex = 19
        Me.ConvertedDataTextBox.Text = My.MySettings.Default.LastConvertedText
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.LoaddataTextBox)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(522, 210)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Loaded File"
        '
        'LoaddataTextBox
        '
        Me.LoaddataTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LoaddataTextBox.BackColor = My.MySettings.Default.outputbox_lastcolor
        Me.LoaddataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "outputbox_lastcolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LoaddataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Font", My.MySettings.Default, "txtIn_Font", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LoaddataTextBox.DataBindings.Add(New System.Windows.Forms.Binding("ForeColor", My.MySettings.Default, "txtIn_Forecolor", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.LoaddataTextBox.Font = My.MySettings.Default.txtIn_Font
        Me.LoaddataTextBox.ForeColor = My.MySettings.Default.txtIn_Forecolor
        Me.LoaddataTextBox.Location = New System.Drawing.Point(3, 19)
        Me.LoaddataTextBox.MaxLength = 327670
        Me.LoaddataTextBox.Multiline = True
        Me.LoaddataTextBox.Name = "LoaddataTextBox"
        Me.LoaddataTextBox.ReadOnly = True
        Me.LoaddataTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LoaddataTextBox.Size = New System.Drawing.Size(516, 184)
        Me.LoaddataTextBox.TabIndex = 18
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.Save_16x1
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveToolStripMenuItem.Text = "Save &As txt"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save &As csv"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(167, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.Exit_16x_24
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = My.Resources.Resources.Cut_16xMD
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = My.Resources.Resources.ASX_Copy_blue_16x
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetLoggerIDToolStripMenuItem, Me.CustomCalibationFactorToolStripMenuItem, Me.StopModeSettingToolStripMenuItem, Me.ToolStripMenuItem3, Me.StartLoggingToolStripMenuItem, Me.ToolStripSeparator2, Me.ToolStripMenuItem6, Me.DownloadWithoutProgressInfoToolStripMenuItem, Me.StopLoggingToolStripMenuItem, Me.FactoryResetToolStripMenuItem, Me.ToolStripSeparator6, Me.ToolStripMenuItem5, Me.ToolStripMenuItem4, Me.ToolStripSeparator7, Me.ClearOutputBoxToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(61, 20)
        Me.ToolStripMenuItem2.Text = "&Options"
        '
        'SetLoggerIDToolStripMenuItem
        '
        Me.SetLoggerIDToolStripMenuItem.Image = CType(resources.GetObject("SetLoggerIDToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SetLoggerIDToolStripMenuItem.Name = "SetLoggerIDToolStripMenuItem"
        Me.SetLoggerIDToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.SetLoggerIDToolStripMenuItem.Text = "Set Limpet ID"
        '
        'CustomCalibationFactorToolStripMenuItem
        '
        Me.CustomCalibationFactorToolStripMenuItem.Image = My.Resources.Resources.FilteredObject_13400_14x
        Me.CustomCalibationFactorToolStripMenuItem.Name = "CustomCalibationFactorToolStripMenuItem"
        Me.CustomCalibationFactorToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.CustomCalibationFactorToolStripMenuItem.Text = "Select Calibation Factor and Measurement Unit"
        '
        'StopModeSettingToolStripMenuItem
        '
        Me.StopModeSettingToolStripMenuItem.Image = My.Resources.Resources.MemoryChip_16x
        Me.StopModeSettingToolStripMenuItem.Name = "StopModeSettingToolStripMenuItem"
        Me.StopModeSettingToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.StopModeSettingToolStripMenuItem.Text = "Select Memory Mode "
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.MethodModify_16x
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(322, 22)
        Me.ToolStripMenuItem3.Text = "Select Logging Mode "
        '
        'StartLoggingToolStripMenuItem
        '
        Me.StartLoggingToolStripMenuItem.Image = My.Resources.Resources.Start_icon
        Me.StartLoggingToolStripMenuItem.Name = "StartLoggingToolStripMenuItem"
        Me.StartLoggingToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.StartLoggingToolStripMenuItem.Text = "Start Logging"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(319, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormaToolStripMenuItem, Me.LimpetIDDateTimeRainFallToolStripMenuItem})
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(322, 22)
        Me.ToolStripMenuItem6.Text = "Sample Format "
        '
        'FormaToolStripMenuItem
        '
        Me.FormaToolStripMenuItem.Name = "FormaToolStripMenuItem"
        Me.FormaToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.FormaToolStripMenuItem.Text = "Date, Time, CF, Count"
        '
        'LimpetIDDateTimeRainFallToolStripMenuItem
        '
        Me.LimpetIDDateTimeRainFallToolStripMenuItem.Name = "LimpetIDDateTimeRainFallToolStripMenuItem"
        Me.LimpetIDDateTimeRainFallToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.LimpetIDDateTimeRainFallToolStripMenuItem.Text = "Limpet ID, Date, Time, Rainfall"
        '
        'DownloadWithoutProgressInfoToolStripMenuItem
        '
        Me.DownloadWithoutProgressInfoToolStripMenuItem.Image = My.Resources.Resources.StatisticsDown_green_16x_24
        Me.DownloadWithoutProgressInfoToolStripMenuItem.Name = "DownloadWithoutProgressInfoToolStripMenuItem"
        Me.DownloadWithoutProgressInfoToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.DownloadWithoutProgressInfoToolStripMenuItem.Text = "Download Without Progress Info"
        '
        'StopLoggingToolStripMenuItem
        '
        Me.StopLoggingToolStripMenuItem.Image = My.Resources.Resources.StopLog_16x
        Me.StopLoggingToolStripMenuItem.Name = "StopLoggingToolStripMenuItem"
        Me.StopLoggingToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.StopLoggingToolStripMenuItem.Text = "Stop Logging"
        '
        'FactoryResetToolStripMenuItem
        '
        Me.FactoryResetToolStripMenuItem.Image = My.Resources.Resources.RestoreMTR_16x
        Me.FactoryResetToolStripMenuItem.Name = "FactoryResetToolStripMenuItem"
        Me.FactoryResetToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.FactoryResetToolStripMenuItem.Text = "Factory Reset"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(319, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LimpetInfo1ToolStripMenuItem, Me.LimpetInfo2ToolStripMenuItem, Me.LimpetInfo3ToolStripMenuItem, Me.LimpetInfo4ToolStripMenuItem, Me.LimpetInfo5ToolStripMenuItem, Me.ClearAllLimpetInfoFilesToolStripMenuItem})
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.InformationSymbol_16x
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(322, 22)
        Me.ToolStripMenuItem5.Text = "View Previous Limpet Infos"
        '
        'LimpetInfo1ToolStripMenuItem
        '
        Me.LimpetInfo1ToolStripMenuItem.Name = "LimpetInfo1ToolStripMenuItem"
        Me.LimpetInfo1ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.LimpetInfo1ToolStripMenuItem.Text = "Limpet Info File 1"
        '
        'LimpetInfo2ToolStripMenuItem
        '
        Me.LimpetInfo2ToolStripMenuItem.Name = "LimpetInfo2ToolStripMenuItem"
        Me.LimpetInfo2ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.LimpetInfo2ToolStripMenuItem.Text = "Limpet Info File 2"
        '
        'LimpetInfo3ToolStripMenuItem
        '
        Me.LimpetInfo3ToolStripMenuItem.Name = "LimpetInfo3ToolStripMenuItem"
        Me.LimpetInfo3ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.LimpetInfo3ToolStripMenuItem.Text = "Limpet Info File 3"
        '
        'LimpetInfo4ToolStripMenuItem
        '
        Me.LimpetInfo4ToolStripMenuItem.Name = "LimpetInfo4ToolStripMenuItem"
        Me.LimpetInfo4ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.LimpetInfo4ToolStripMenuItem.Text = "Limpet Info File 4"
        '
        'LimpetInfo5ToolStripMenuItem
        '
        Me.LimpetInfo5ToolStripMenuItem.Name = "LimpetInfo5ToolStripMenuItem"
        Me.LimpetInfo5ToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.LimpetInfo5ToolStripMenuItem.Text = "Limpet Info File 5"
        '
        'ClearAllLimpetInfoFilesToolStripMenuItem
        '
        Me.ClearAllLimpetInfoFilesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAllLimpetInfoFilesToolStripMenuItem.Name = "ClearAllLimpetInfoFilesToolStripMenuItem"
        Me.ClearAllLimpetInfoFilesToolStripMenuItem.Size = New System.Drawing.Size(214, 22)
        Me.ClearAllLimpetInfoFilesToolStripMenuItem.Text = "Clear All Limpet Info Files"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Download1ToolStripMenuItem, Me.Download2ToolStripMenuItem, Me.Download3ToolStripMenuItem, Me.Download4ToolStripMenuItem, Me.Download5ToolStripMenuItem, Me.ClearAllDataFilesToolStripMenuItem})
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.GetLatestVersion_13186_24
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(322, 22)
        Me.ToolStripMenuItem4.Text = "View Previously Downloaded Data File"
        '
        'Download1ToolStripMenuItem
        '
        Me.Download1ToolStripMenuItem.Name = "Download1ToolStripMenuItem"
        Me.Download1ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.Download1ToolStripMenuItem.Text = "Data File 1"
        '
        'Download2ToolStripMenuItem
        '
        Me.Download2ToolStripMenuItem.Name = "Download2ToolStripMenuItem"
        Me.Download2ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.Download2ToolStripMenuItem.Text = "Data File 2"
        '
        'Download3ToolStripMenuItem
        '
        Me.Download3ToolStripMenuItem.Name = "Download3ToolStripMenuItem"
        Me.Download3ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.Download3ToolStripMenuItem.Text = "Data File 3"
        '
        'Download4ToolStripMenuItem
        '
        Me.Download4ToolStripMenuItem.Name = "Download4ToolStripMenuItem"
        Me.Download4ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.Download4ToolStripMenuItem.Text = "Data File 4"
        '
        'Download5ToolStripMenuItem
        '
        Me.Download5ToolStripMenuItem.Name = "Download5ToolStripMenuItem"
        Me.Download5ToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.Download5ToolStripMenuItem.Text = "Data File 5"
        '
        'ClearAllDataFilesToolStripMenuItem
        '
        Me.ClearAllDataFilesToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAllDataFilesToolStripMenuItem.Name = "ClearAllDataFilesToolStripMenuItem"
        Me.ClearAllDataFilesToolStripMenuItem.Size = New System.Drawing.Size(213, 22)
        Me.ClearAllDataFilesToolStripMenuItem.Text = "Clear all data in Data Files"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(319, 6)
        '
        'ClearOutputBoxToolStripMenuItem
        '
        Me.ClearOutputBoxToolStripMenuItem.Image = My.Resources.Resources.ClearWindowContent_16x_24
        Me.ClearOutputBoxToolStripMenuItem.Name = "ClearOutputBoxToolStripMenuItem"
        Me.ClearOutputBoxToolStripMenuItem.Size = New System.Drawing.Size(322, 22)
        Me.ClearOutputBoxToolStripMenuItem.Text = "Clear Output Box or Converted File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FontToolStripMenuItem, Me.FontColorToolStripMenuItem, Me.BackColorToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(57, 20)
        Me.ToolStripMenuItem1.Text = "&Format"
        '
        'FontToolStripMenuItem
        '
        Me.FontToolStripMenuItem.Image = My.Resources.Resources.Font_16x_24
        Me.FontToolStripMenuItem.Name = "FontToolStripMenuItem"
        Me.FontToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.FontToolStripMenuItem.Text = "Font"
        '
        'FontColorToolStripMenuItem
        '
        Me.FontColorToolStripMenuItem.Image = My.Resources.Resources.FontColor_16x_24
        Me.FontColorToolStripMenuItem.Name = "FontColorToolStripMenuItem"
        Me.FontColorToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.FontColorToolStripMenuItem.Text = "Font Color"
        '
        'BackColorToolStripMenuItem
        '
        Me.BackColorToolStripMenuItem.Image = My.Resources.Resources.BackgroundColor_16x_24
        Me.BackColorToolStripMenuItem.Name = "BackColorToolStripMenuItem"
        Me.BackColorToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.BackColorToolStripMenuItem.Text = "Back Color"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = My.Resources.Resources.HelpApplication_16x_24
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.ContentsToolStripMenuItem.Text = "&User Guide "
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(131, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(554, 24)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(554, 661)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(561, 700)
        Me.Name = "Form1"
        Me.HelpProvider1.SetShowHelp(Me, False)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PRIVARA Limpet GUI"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        CType(Me.RoundedUpValue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
