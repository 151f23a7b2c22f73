Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents chkOnlyNewer As System.Windows.Forms.CheckBox
    Public WithEvents chkOverrideNoBackup As System.Windows.Forms.CheckBox
    Friend WithEvents tsbClean As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsbCopy As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents txtExcludeExt As System.Windows.Forms.TextBox
    Public WithEvents chkIncludeExt As System.Windows.Forms.CheckBox
    Public WithEvents chkCountSource As System.Windows.Forms.CheckBox
    Public WithEvents chkExcludeFolders As System.Windows.Forms.CheckBox
    Public WithEvents chkExcludeFolderInFile As System.Windows.Forms.CheckBox
    Public WithEvents chkExcludeExt As System.Windows.Forms.CheckBox
    Public WithEvents txtExcludeFolders As System.Windows.Forms.TextBox
    Public WithEvents chkExcludeFiles As System.Windows.Forms.CheckBox
    Public WithEvents txtExcludeFilePattern As System.Windows.Forms.TextBox
    Friend WithEvents pbOverallCopy As System.Windows.Forms.ProgressBar
    Friend WithEvents PBCopyProgress As System.Windows.Forms.ProgressBar
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
End Class
