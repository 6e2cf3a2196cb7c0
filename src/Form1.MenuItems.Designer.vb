Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents CopyToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents SetLoggerIDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomCalibationFactorToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StopModeSettingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents StartLoggingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents FormaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpetIDDateTimeRainFallToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DownloadWithoutProgressInfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents StopLoggingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FactoryResetToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As ToolStripMenuItem
    Friend WithEvents LimpetInfo1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpetInfo2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpetInfo3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpetInfo4ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents LimpetInfo5ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearAllLimpetInfoFilesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents Download1ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Download2ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Download3ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Download4ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Download5ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ClearAllDataFilesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ClearOutputBoxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents FontToolStripMenuItem As ToolStripMenuItem
End Class
