Imports LibSpacejockControls

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtExtensions = New System.Windows.Forms.TextBox()
        Me.chkNewerThan = New System.Windows.Forms.CheckBox()
        Me.txtExcludeFolderFile = New System.Windows.Forms.TextBox()
        Me.chkOnlyNewer = New System.Windows.Forms.CheckBox()
        Me.chkOverrideNoBackup = New System.Windows.Forms.CheckBox()
        Me.txtExcludeExt = New System.Windows.Forms.TextBox()
        Me.txtExcludeFolders = New System.Windows.Forms.TextBox()
        Me.txtExcludeFilePattern = New System.Windows.Forms.TextBox()
        Me.txtDifferentialPrimary = New System.Windows.Forms.TextBox()
        Me.chkSync = New System.Windows.Forms.CheckBox()
        Me.chkCountSource = New System.Windows.Forms.CheckBox()
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.txtDest = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblAfterDate = New System.Windows.Forms.Label()
        Me.TimerShowInfo = New System.Windows.Forms.Timer(Me.components)
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdDoCount = New System.Windows.Forms.Button()
        Me.pbOverallCopy = New System.Windows.Forms.ProgressBar()
        Me.PBCopyProgress = New System.Windows.Forms.ProgressBar()
        Me.PBCacheMem = New System.Windows.Forms.ProgressBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblCache = New System.Windows.Forms.Label()
        Me.lblCountProgress = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabJobSettings = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdPickDest = New System.Windows.Forms.Button()
        Me.chkDifferential = New System.Windows.Forms.CheckBox()
        Me.cmdPicSource = New System.Windows.Forms.Button()
        Me.TabFilter = New System.Windows.Forms.TabPage()
        Me.chkIncludeExt = New System.Windows.Forms.CheckBox()
        Me.chkExcludeFolders = New System.Windows.Forms.CheckBox()
        Me.chkExcludeFiles = New System.Windows.Forms.CheckBox()
        Me.chkExcludeFolderInFile = New System.Windows.Forms.CheckBox()
        Me.chkExcludeExt = New System.Windows.Forms.CheckBox()
        Me.cmdPause = New System.Windows.Forms.Button()
        Me.TabCopyProgress = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCopyProgress = New System.Windows.Forms.Label()
        Me.lblErrors = New System.Windows.Forms.Label()
        Me.SWerrors = New LibSpacejockControls.StatusWindow()
        Me.lblCleanupProgress = New System.Windows.Forms.Label()
        Me.SWClean = New LibSpacejockControls.StatusWindow()
        Me.lblReading = New System.Windows.Forms.Label()
        Me.SWWriting = New LibSpacejockControls.StatusWindow()
        Me.lblWriting = New System.Windows.Forms.Label()
        Me.SWCopying = New LibSpacejockControls.StatusWindow()
        Me.lblCopying = New System.Windows.Forms.Label()
        Me.SWReading = New LibSpacejockControls.StatusWindow()
        Me.SWProgress = New LibSpacejockControls.StatusWindow()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsbCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbClean = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbCopy = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsbStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssSpace = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveJobToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CacheSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ForceQuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForBetaUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhyFreeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YCopy2HomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HintsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ctxTray = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabJobSettings.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabFilter.SuspendLayout()
        Me.TabCopyProgress.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ctxTray.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtExtensions
        '
        Me.txtExtensions.AcceptsReturn = True
        Me.txtExtensions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExtensions.BackColor = System.Drawing.SystemColors.Window
        Me.txtExtensions.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExtensions.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExtensions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExtensions.Location = New System.Drawing.Point(300, 20)
        Me.txtExtensions.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExtensions.MaxLength = 0
        Me.txtExtensions.Name = "txtExtensions"
        Me.txtExtensions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExtensions.Size = New System.Drawing.Size(392, 29)
        Me.txtExtensions.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtExtensions, "Use the format ""*.ext"", separated with ;")
        '
        'chkNewerThan
        '
        Me.chkNewerThan.AutoSize = True
        Me.chkNewerThan.BackColor = System.Drawing.Color.Transparent
        Me.chkNewerThan.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkNewerThan.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkNewerThan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNewerThan.Location = New System.Drawing.Point(21, 98)
        Me.chkNewerThan.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNewerThan.Name = "chkNewerThan"
        Me.chkNewerThan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkNewerThan.Size = New System.Drawing.Size(216, 25)
        Me.chkNewerThan.TabIndex = 10
        Me.chkNewerThan.Text = "Only copy files newer than:"
        Me.chkNewerThan.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.chkNewerThan, "Only copy files newer than the specified date")
        Me.chkNewerThan.UseVisualStyleBackColor = True
        '
        'txtExcludeFolderFile
        '
        Me.txtExcludeFolderFile.AcceptsReturn = True
        Me.txtExcludeFolderFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcludeFolderFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtExcludeFolderFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExcludeFolderFile.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExcludeFolderFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExcludeFolderFile.Location = New System.Drawing.Point(300, 172)
        Me.txtExcludeFolderFile.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExcludeFolderFile.MaxLength = 0
        Me.txtExcludeFolderFile.Name = "txtExcludeFolderFile"
        Me.txtExcludeFolderFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExcludeFolderFile.Size = New System.Drawing.Size(392, 29)
        Me.txtExcludeFolderFile.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtExcludeFolderFile, "File containing simple string-based excludes, one per line. (Folders, not files)")
        '
        'chkOnlyNewer
        '
        Me.chkOnlyNewer.AutoSize = True
        Me.chkOnlyNewer.BackColor = System.Drawing.Color.Transparent
        Me.chkOnlyNewer.Checked = True
        Me.chkOnlyNewer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyNewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOnlyNewer.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkOnlyNewer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOnlyNewer.Location = New System.Drawing.Point(119, 44)
        Me.chkOnlyNewer.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOnlyNewer.Name = "chkOnlyNewer"
        Me.chkOnlyNewer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOnlyNewer.Size = New System.Drawing.Size(141, 25)
        Me.chkOnlyNewer.TabIndex = 12
        Me.chkOnlyNewer.Text = "Newer files only"
        Me.chkOnlyNewer.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.chkOnlyNewer, "Only copy existing files when newer")
        Me.chkOnlyNewer.UseVisualStyleBackColor = True
        '
        'chkOverrideNoBackup
        '
        Me.chkOverrideNoBackup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOverrideNoBackup.AutoSize = True
        Me.chkOverrideNoBackup.BackColor = System.Drawing.Color.Transparent
        Me.chkOverrideNoBackup.Checked = True
        Me.chkOverrideNoBackup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOverrideNoBackup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkOverrideNoBackup.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkOverrideNoBackup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOverrideNoBackup.Location = New System.Drawing.Point(-110, 268)
        Me.chkOverrideNoBackup.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOverrideNoBackup.Name = "chkOverrideNoBackup"
        Me.chkOverrideNoBackup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkOverrideNoBackup.Size = New System.Drawing.Size(192, 25)
        Me.chkOverrideNoBackup.TabIndex = 12
        Me.chkOverrideNoBackup.Text = "Override NoBackup.ycp"
        Me.chkOverrideNoBackup.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.chkOverrideNoBackup, "When ticked, nobackup.ycp files in source folders are ignored. (You can put 'nobac" &
        "kup.ycp' files into any folder to prevent it being backed up)")
        Me.chkOverrideNoBackup.UseVisualStyleBackColor = True
        '
        'txtExcludeExt
        '
        Me.txtExcludeExt.AcceptsReturn = True
        Me.txtExcludeExt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcludeExt.BackColor = System.Drawing.SystemColors.Window
        Me.txtExcludeExt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExcludeExt.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExcludeExt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExcludeExt.Location = New System.Drawing.Point(300, 57)
        Me.txtExcludeExt.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExcludeExt.MaxLength = 0
        Me.txtExcludeExt.Name = "txtExcludeExt"
        Me.txtExcludeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExcludeExt.Size = New System.Drawing.Size(392, 29)
        Me.txtExcludeExt.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtExcludeExt, "Use the format ""*.ext"", separated with ;")
        '
        'txtExcludeFolders
        '
        Me.txtExcludeFolders.AcceptsReturn = True
        Me.txtExcludeFolders.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcludeFolders.BackColor = System.Drawing.SystemColors.Window
        Me.txtExcludeFolders.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExcludeFolders.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExcludeFolders.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExcludeFolders.Location = New System.Drawing.Point(300, 134)
        Me.txtExcludeFolders.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExcludeFolders.MaxLength = 0
        Me.txtExcludeFolders.Name = "txtExcludeFolders"
        Me.txtExcludeFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExcludeFolders.Size = New System.Drawing.Size(392, 29)
        Me.txtExcludeFolders.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtExcludeFolders, "Full paths or just folder names. Regex allowed. Separate with ; (extra spaces will" & " be trimmed)")
        '
        'txtExcludeFilePattern
        '
        Me.txtExcludeFilePattern.AcceptsReturn = True
        Me.txtExcludeFilePattern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtExcludeFilePattern.BackColor = System.Drawing.SystemColors.Window
        Me.txtExcludeFilePattern.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExcludeFilePattern.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtExcludeFilePattern.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExcludeFilePattern.Location = New System.Drawing.Point(300, 220)
        Me.txtExcludeFilePattern.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExcludeFilePattern.MaxLength = 0
        Me.txtExcludeFilePattern.Name = "txtExcludeFilePattern"
        Me.txtExcludeFilePattern.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExcludeFilePattern.Size = New System.Drawing.Size(392, 29)
        Me.txtExcludeFilePattern.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtExcludeFilePattern, "Regex allowed. Enter patterns separated with ;")
        Me.txtExcludeFilePattern.Visible = False
        '
        'txtDifferentialPrimary
        '
        Me.txtDifferentialPrimary.AcceptsReturn = True
        Me.txtDifferentialPrimary.BackColor = System.Drawing.SystemColors.Window
        Me.txtDifferentialPrimary.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDifferentialPrimary.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtDifferentialPrimary.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDifferentialPrimary.Location = New System.Drawing.Point(119, 107)
        Me.txtDifferentialPrimary.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDifferentialPrimary.MaxLength = 0
        Me.txtDifferentialPrimary.Name = "txtDifferentialPrimary"
        Me.txtDifferentialPrimary.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDifferentialPrimary.Size = New System.Drawing.Size(346, 29)
        Me.txtDifferentialPrimary.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtDifferentialPrimary, "When Differential is ticked, this folder is also" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "scanned for existing destinati" &
        "on files. If a file is present in this" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "folder, it's not copied to the De" &
        "st: folder from Source:")
        '
        'chkSync
        '
        Me.chkSync.AutoSize = True
        Me.chkSync.BackColor = System.Drawing.Color.Transparent
        Me.chkSync.Checked = True
        Me.chkSync.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSync.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkSync.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkSync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSync.Location = New System.Drawing.Point(318, 44)
        Me.chkSync.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSync.Name = "chkSync"
        Me.chkSync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSync.Size = New System.Drawing.Size(62, 25)
        Me.chkSync.TabIndex = 12
        Me.chkSync.Text = "Sync"
        Me.chkSync.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.chkSync, "WARNING! Deletes files from destination")
        Me.chkSync.UseVisualStyleBackColor = True
        '
        'chkCountSource
        '
        Me.chkCountSource.AutoSize = True
        Me.chkCountSource.BackColor = System.Drawing.Color.Transparent
        Me.chkCountSource.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkCountSource.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkCountSource.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCountSource.Location = New System.Drawing.Point(434, 44)
        Me.chkCountSource.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCountSource.Name = "chkCountSource"
        Me.chkCountSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCountSource.Size = New System.Drawing.Size(153, 25)
        Me.chkCountSource.TabIndex = 12
        Me.chkCountSource.Text = "Count source files"
        Me.chkCountSource.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.ToolTip1.SetToolTip(Me.chkCountSource, "(Slows the process, but gives you a copy progress bar)")
        Me.chkCountSource.UseVisualStyleBackColor = True
        '
        'txtSource
        '
        Me.txtSource.AcceptsReturn = True
        Me.txtSource.AllowDrop = True
        Me.txtSource.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSource.BackColor = System.Drawing.SystemColors.Window
        Me.txtSource.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSource.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtSource.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSource.Location = New System.Drawing.Point(120, 11)
        Me.txtSource.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSource.MaxLength = 0
        Me.txtSource.Multiline = True
        Me.txtSource.Name = "txtSource"
        Me.txtSource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSource.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSource.Size = New System.Drawing.Size(542, 307)
        Me.txtSource.TabIndex = 14
        '
        'txtDest
        '
        Me.txtDest.AcceptsReturn = True
        Me.txtDest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDest.BackColor = System.Drawing.SystemColors.Window
        Me.txtDest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDest.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.txtDest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDest.Location = New System.Drawing.Point(118, 12)
        Me.txtDest.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDest.MaxLength = 0
        Me.txtDest.Name = "txtDest"
        Me.txtDest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDest.Size = New System.Drawing.Size(531, 29)
        Me.txtDest.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(13, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(99, 25)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Source(s):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(48, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(62, 25)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Dest:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAfterDate
        '
        Me.lblAfterDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAfterDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblAfterDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAfterDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAfterDate.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblAfterDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAfterDate.Location = New System.Drawing.Point(300, 95)
        Me.lblAfterDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAfterDate.Name = "lblAfterDate"
        Me.lblAfterDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAfterDate.Size = New System.Drawing.Size(155, 31)
        Me.lblAfterDate.TabIndex = 16
        Me.lblAfterDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAfterDate.Visible = False
        '
        'TimerShowInfo
        '
        Me.TimerShowInfo.Interval = 1000
        '
        'cmdGo
        '
        Me.cmdGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGo.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdGo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGo.Location = New System.Drawing.Point(782, 471)
        Me.cmdGo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGo.Size = New System.Drawing.Size(99, 33)
        Me.cmdGo.TabIndex = 0
        Me.cmdGo.Text = "Go"
        Me.cmdGo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdDoCount)
        Me.GroupBox1.Controls.Add(Me.pbOverallCopy)
        Me.GroupBox1.Controls.Add(Me.PBCopyProgress)
        Me.GroupBox1.Controls.Add(Me.PBCacheMem)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblCache)
        Me.GroupBox1.Controls.Add(Me.lblCountProgress)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(4, 452)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(1076, 98)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Stats and Progress"
        '
        'cmdDoCount
        '
        Me.cmdDoCount.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdDoCount.Location = New System.Drawing.Point(809, 57)
        Me.cmdDoCount.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDoCount.Name = "cmdDoCount"
        Me.cmdDoCount.Size = New System.Drawing.Size(163, 34)
        Me.cmdDoCount.TabIndex = 47
        Me.cmdDoCount.Text = "Start counting"
        Me.cmdDoCount.UseVisualStyleBackColor = True
        '
        'pbOverallCopy
        '
        Me.pbOverallCopy.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbOverallCopy.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pbOverallCopy.Location = New System.Drawing.Point(243, 33)
        Me.pbOverallCopy.Margin = New System.Windows.Forms.Padding(4)
        Me.pbOverallCopy.Name = "pbOverallCopy"
        Me.pbOverallCopy.Size = New System.Drawing.Size(163, 13)
        Me.pbOverallCopy.TabIndex = 46
        '
        'PBCopyProgress
        '
        Me.PBCopyProgress.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PBCopyProgress.Location = New System.Drawing.Point(560, 73)
        Me.PBCopyProgress.Margin = New System.Windows.Forms.Padding(4)
        Me.PBCopyProgress.Name = "PBCopyProgress"
        Me.PBCopyProgress.Size = New System.Drawing.Size(176, 13)
        Me.PBCopyProgress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBCopyProgress.TabIndex = 45
        '
        'PBCacheMem
        '
        Me.PBCacheMem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PBCacheMem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PBCacheMem.Location = New System.Drawing.Point(560, 33)
        Me.PBCacheMem.Margin = New System.Windows.Forms.Padding(4)
        Me.PBCacheMem.Name = "PBCacheMem"
        Me.PBCacheMem.Size = New System.Drawing.Size(176, 13)
        Me.PBCacheMem.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBCacheMem.TabIndex = 43
        '
        'Label10
        '
        Me.Label10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(85, 22)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(150, 29)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Job Progress:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(439, 64)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(114, 27)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "This File:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCache
        '
        Me.lblCache.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblCache.BackColor = System.Drawing.Color.Transparent
        Me.lblCache.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCache.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCache.Location = New System.Drawing.Point(744, 23)
        Me.lblCache.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCache.Name = "lblCache"
        Me.lblCache.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCache.Size = New System.Drawing.Size(274, 27)
        Me.lblCache.TabIndex = 40
        Me.lblCache.Text = "--"
        Me.lblCache.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCountProgress
        '
        Me.lblCountProgress.AutoSize = True
        Me.lblCountProgress.Location = New System.Drawing.Point(84, 67)
        Me.lblCountProgress.Name = "lblCountProgress"
        Me.lblCountProgress.Size = New System.Drawing.Size(22, 21)
        Me.lblCountProgress.TabIndex = 46
        Me.lblCountProgress.Text = "--"
        '
        'Label6
        '
        Me.Label6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(435, 23)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(114, 27)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "Cache Mem:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 31)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1092, 588)
        Me.Panel1.TabIndex = 33
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabCopyProgress)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1092, 588)
        Me.TabControl1.TabIndex = 36
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TabControl2)
        Me.TabPage1.Controls.Add(Me.cmdPause)
        Me.TabPage1.Controls.Add(Me.cmdGo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 30)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(1084, 554)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Job"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.TabJobSettings)
        Me.TabControl2.Controls.Add(Me.TabFilter)
        Me.TabControl2.Location = New System.Drawing.Point(24, 8)
        Me.TabControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(735, 500)
        Me.TabControl2.TabIndex = 38
        '
        'TabJobSettings
        '
        Me.TabJobSettings.Controls.Add(Me.Panel2)
        Me.TabJobSettings.Controls.Add(Me.Label1)
        Me.TabJobSettings.Controls.Add(Me.cmdPicSource)
        Me.TabJobSettings.Controls.Add(Me.txtSource)
        Me.TabJobSettings.Location = New System.Drawing.Point(4, 30)
        Me.TabJobSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.TabJobSettings.Name = "TabJobSettings"
        Me.TabJobSettings.Padding = New System.Windows.Forms.Padding(4)
        Me.TabJobSettings.Size = New System.Drawing.Size(727, 466)
        Me.TabJobSettings.TabIndex = 0
        Me.TabJobSettings.Text = "Job Settings"
        Me.TabJobSettings.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtDest)
        Me.Panel2.Controls.Add(Me.chkCountSource)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.chkSync)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.chkOnlyNewer)
        Me.Panel2.Controls.Add(Me.cmdPickDest)
        Me.Panel2.Controls.Add(Me.chkDifferential)
        Me.Panel2.Controls.Add(Me.txtDifferentialPrimary)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(4, 314)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(719, 148)
        Me.Panel2.TabIndex = 29
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Label3.Location = New System.Drawing.Point(11, 110)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 21)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Diff Primary:"
        '
        'cmdPickDest
        '
        Me.cmdPickDest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPickDest.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdPickDest.Location = New System.Drawing.Point(664, 9)
        Me.cmdPickDest.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPickDest.Name = "cmdPickDest"
        Me.cmdPickDest.Size = New System.Drawing.Size(40, 32)
        Me.cmdPickDest.TabIndex = 26
        Me.cmdPickDest.Text = "..."
        Me.cmdPickDest.UseVisualStyleBackColor = True
        '
        'chkDifferential
        '
        Me.chkDifferential.BackColor = System.Drawing.Color.Transparent
        Me.chkDifferential.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDifferential.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkDifferential.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDifferential.Location = New System.Drawing.Point(118, 77)
        Me.chkDifferential.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDifferential.Name = "chkDifferential"
        Me.chkDifferential.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDifferential.Size = New System.Drawing.Size(201, 28)
        Me.chkDifferential.TabIndex = 10
        Me.chkDifferential.Text = "Differential Backup"
        Me.chkDifferential.UseVisualStyleBackColor = True
        '
        'cmdPicSource
        '
        Me.cmdPicSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPicSource.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdPicSource.Location = New System.Drawing.Point(670, 11)
        Me.cmdPicSource.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPicSource.Name = "cmdPicSource"
        Me.cmdPicSource.Size = New System.Drawing.Size(40, 32)
        Me.cmdPicSource.TabIndex = 26
        Me.cmdPicSource.Text = "..."
        Me.cmdPicSource.UseVisualStyleBackColor = True
        '
        'TabFilter
        '
        Me.TabFilter.Controls.Add(Me.txtExcludeExt)
        Me.TabFilter.Controls.Add(Me.txtExtensions)
        Me.TabFilter.Controls.Add(Me.chkIncludeExt)
        Me.TabFilter.Controls.Add(Me.lblAfterDate)
        Me.TabFilter.Controls.Add(Me.txtExcludeFolderFile)
        Me.TabFilter.Controls.Add(Me.chkExcludeFolders)
        Me.TabFilter.Controls.Add(Me.txtExcludeFolders)
        Me.TabFilter.Controls.Add(Me.txtExcludeFilePattern)
        Me.TabFilter.Controls.Add(Me.chkExcludeFiles)
        Me.TabFilter.Controls.Add(Me.chkExcludeFolderInFile)
        Me.TabFilter.Controls.Add(Me.chkExcludeExt)
        Me.TabFilter.Controls.Add(Me.chkNewerThan)
        Me.TabFilter.Controls.Add(Me.chkOverrideNoBackup)
        Me.TabFilter.Location = New System.Drawing.Point(4, 30)
        Me.TabFilter.Margin = New System.Windows.Forms.Padding(4)
        Me.TabFilter.Name = "TabFilter"
        Me.TabFilter.Padding = New System.Windows.Forms.Padding(4)
        Me.TabFilter.Size = New System.Drawing.Size(727, 466)
        Me.TabFilter.TabIndex = 1
        Me.TabFilter.Text = "Filters"
        Me.TabFilter.UseVisualStyleBackColor = True
        '
        'chkIncludeExt
        '
        Me.chkIncludeExt.AutoSize = True
        Me.chkIncludeExt.BackColor = System.Drawing.Color.Transparent
        Me.chkIncludeExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkIncludeExt.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkIncludeExt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncludeExt.Location = New System.Drawing.Point(21, 22)
        Me.chkIncludeExt.Margin = New System.Windows.Forms.Padding(4)
        Me.chkIncludeExt.Name = "chkIncludeExt"
        Me.chkIncludeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkIncludeExt.Size = New System.Drawing.Size(208, 25)
        Me.chkIncludeExt.TabIndex = 12
        Me.chkIncludeExt.Text = "Only these file extensions:"
        Me.chkIncludeExt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkIncludeExt.UseVisualStyleBackColor = True
        '
        'chkExcludeFolders
        '
        Me.chkExcludeFolders.AutoSize = True
        Me.chkExcludeFolders.BackColor = System.Drawing.Color.Transparent
        Me.chkExcludeFolders.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeFolders.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkExcludeFolders.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeFolders.Location = New System.Drawing.Point(21, 136)
        Me.chkExcludeFolders.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExcludeFolders.Name = "chkExcludeFolders"
        Me.chkExcludeFolders.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeFolders.Size = New System.Drawing.Size(177, 25)
        Me.chkExcludeFolders.TabIndex = 10
        Me.chkExcludeFolders.Text = "Exclude these folders:"
        Me.chkExcludeFolders.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkExcludeFolders.UseVisualStyleBackColor = True
        '
        'chkExcludeFiles
        '
        Me.chkExcludeFiles.AutoSize = True
        Me.chkExcludeFiles.BackColor = System.Drawing.Color.Transparent
        Me.chkExcludeFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeFiles.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkExcludeFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeFiles.Location = New System.Drawing.Point(21, 222)
        Me.chkExcludeFiles.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExcludeFiles.Name = "chkExcludeFiles"
        Me.chkExcludeFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeFiles.Size = New System.Drawing.Size(185, 25)
        Me.chkExcludeFiles.TabIndex = 10
        Me.chkExcludeFiles.Text = "Exclude files matching:"
        Me.chkExcludeFiles.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkExcludeFiles.UseVisualStyleBackColor = True
        Me.chkExcludeFiles.Visible = False
        '
        'chkExcludeFolderInFile
        '
        Me.chkExcludeFolderInFile.AutoSize = True
        Me.chkExcludeFolderInFile.BackColor = System.Drawing.Color.Transparent
        Me.chkExcludeFolderInFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeFolderInFile.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkExcludeFolderInFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeFolderInFile.Location = New System.Drawing.Point(21, 175)
        Me.chkExcludeFolderInFile.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExcludeFolderInFile.Name = "chkExcludeFolderInFile"
        Me.chkExcludeFolderInFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeFolderInFile.Size = New System.Drawing.Size(207, 25)
        Me.chkExcludeFolderInFile.TabIndex = 10
        Me.chkExcludeFolderInFile.Text = "Exclude folders in this file:"
        Me.chkExcludeFolderInFile.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkExcludeFolderInFile.UseVisualStyleBackColor = True
        '
        'chkExcludeExt
        '
        Me.chkExcludeExt.AutoSize = True
        Me.chkExcludeExt.BackColor = System.Drawing.Color.Transparent
        Me.chkExcludeExt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkExcludeExt.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.chkExcludeExt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExcludeExt.Location = New System.Drawing.Point(21, 60)
        Me.chkExcludeExt.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExcludeExt.Name = "chkExcludeExt"
        Me.chkExcludeExt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkExcludeExt.Size = New System.Drawing.Size(186, 25)
        Me.chkExcludeExt.TabIndex = 12
        Me.chkExcludeExt.Text = "Exclude file extensions:"
        Me.chkExcludeExt.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.chkExcludeExt.UseVisualStyleBackColor = True
        '
        'cmdPause
        '
        Me.cmdPause.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPause.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPause.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPause.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.cmdPause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPause.Location = New System.Drawing.Point(782, 430)
        Me.cmdPause.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPause.Name = "cmdPause"
        Me.cmdPause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPause.Size = New System.Drawing.Size(99, 33)
        Me.cmdPause.TabIndex = 0
        Me.cmdPause.Text = "Pause"
        Me.cmdPause.UseVisualStyleBackColor = True
        '
        'TabCopyProgress
        '
        Me.TabCopyProgress.Controls.Add(Me.TableLayoutPanel1)
        Me.TabCopyProgress.Controls.Add(Me.GroupBox1)
        Me.TabCopyProgress.Location = New System.Drawing.Point(4, 30)
        Me.TabCopyProgress.Margin = New System.Windows.Forms.Padding(4)
        Me.TabCopyProgress.Name = "TabCopyProgress"
        Me.TabCopyProgress.Padding = New System.Windows.Forms.Padding(4)
        Me.TabCopyProgress.Size = New System.Drawing.Size(1084, 554)
        Me.TabCopyProgress.TabIndex = 1
        Me.TabCopyProgress.Text = "Copy Progress"
        Me.TabCopyProgress.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblCopyProgress, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblErrors, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SWerrors, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCleanupProgress, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SWClean, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblReading, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SWWriting, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblWriting, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SWCopying, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCopying, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SWReading, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SWProgress, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(4, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1076, 448)
        Me.TableLayoutPanel1.TabIndex = 50
        '
        'lblCopyProgress
        '
        Me.lblCopyProgress.AutoSize = True
        Me.lblCopyProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCopyProgress.Location = New System.Drawing.Point(3, 0)
        Me.lblCopyProgress.Name = "lblCopyProgress"
        Me.lblCopyProgress.Size = New System.Drawing.Size(532, 22)
        Me.lblCopyProgress.TabIndex = 42
        Me.lblCopyProgress.Text = "Progress"
        '
        'lblErrors
        '
        Me.lblErrors.AutoSize = True
        Me.lblErrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblErrors.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblErrors.Location = New System.Drawing.Point(541, 298)
        Me.lblErrors.Name = "lblErrors"
        Me.lblErrors.Size = New System.Drawing.Size(532, 22)
        Me.lblErrors.TabIndex = 48
        Me.lblErrors.Text = "Errors"
        '
        'SWerrors
        '
        Me.SWerrors.BackColor = System.Drawing.SystemColors.Window
        Me.SWerrors.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWerrors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWerrors.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWerrors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWerrors.Location = New System.Drawing.Point(540, 322)
        Me.SWerrors.Margin = New System.Windows.Forms.Padding(2)
        Me.SWerrors.Name = "SWerrors"
        Me.SWerrors.Size = New System.Drawing.Size(534, 124)
        Me.SWerrors.TabIndex = 49
        '
        'lblCleanupProgress
        '
        Me.lblCleanupProgress.AutoSize = True
        Me.lblCleanupProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCleanupProgress.Location = New System.Drawing.Point(3, 298)
        Me.lblCleanupProgress.Name = "lblCleanupProgress"
        Me.lblCleanupProgress.Size = New System.Drawing.Size(532, 22)
        Me.lblCleanupProgress.TabIndex = 47
        Me.lblCleanupProgress.Text = "Stale Files Cleanup"
        '
        'SWClean
        '
        Me.SWClean.BackColor = System.Drawing.SystemColors.Window
        Me.SWClean.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWClean.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWClean.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWClean.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWClean.Location = New System.Drawing.Point(2, 322)
        Me.SWClean.Margin = New System.Windows.Forms.Padding(2)
        Me.SWClean.Name = "SWClean"
        Me.SWClean.Size = New System.Drawing.Size(534, 124)
        Me.SWClean.TabIndex = 49
        '
        'lblReading
        '
        Me.lblReading.AutoSize = True
        Me.lblReading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblReading.Location = New System.Drawing.Point(3, 149)
        Me.lblReading.Name = "lblReading"
        Me.lblReading.Size = New System.Drawing.Size(532, 22)
        Me.lblReading.TabIndex = 44
        Me.lblReading.Text = "Cache Reads"
        '
        'SWWriting
        '
        Me.SWWriting.BackColor = System.Drawing.SystemColors.Window
        Me.SWWriting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWWriting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWWriting.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWWriting.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWWriting.Location = New System.Drawing.Point(540, 173)
        Me.SWWriting.Margin = New System.Windows.Forms.Padding(2)
        Me.SWWriting.Name = "SWWriting"
        Me.SWWriting.Size = New System.Drawing.Size(534, 123)
        Me.SWWriting.TabIndex = 49
        '
        'lblWriting
        '
        Me.lblWriting.AutoSize = True
        Me.lblWriting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblWriting.Location = New System.Drawing.Point(541, 149)
        Me.lblWriting.Name = "lblWriting"
        Me.lblWriting.Size = New System.Drawing.Size(532, 22)
        Me.lblWriting.TabIndex = 43
        Me.lblWriting.Text = "Cache Writes"
        '
        'SWCopying
        '
        Me.SWCopying.BackColor = System.Drawing.SystemColors.Window
        Me.SWCopying.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWCopying.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWCopying.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWCopying.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWCopying.Location = New System.Drawing.Point(540, 24)
        Me.SWCopying.Margin = New System.Windows.Forms.Padding(2)
        Me.SWCopying.Name = "SWCopying"
        Me.SWCopying.Size = New System.Drawing.Size(534, 123)
        Me.SWCopying.TabIndex = 49
        '
        'lblCopying
        '
        Me.lblCopying.AutoSize = True
        Me.lblCopying.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCopying.Location = New System.Drawing.Point(542, 0)
        Me.lblCopying.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Size = New System.Drawing.Size(530, 22)
        Me.lblCopying.TabIndex = 41
        Me.lblCopying.Text = "Direct Copying"
        '
        'SWReading
        '
        Me.SWReading.BackColor = System.Drawing.SystemColors.Window
        Me.SWReading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWReading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWReading.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWReading.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWReading.Location = New System.Drawing.Point(2, 173)
        Me.SWReading.Margin = New System.Windows.Forms.Padding(2)
        Me.SWReading.Name = "SWReading"
        Me.SWReading.Size = New System.Drawing.Size(534, 123)
        Me.SWReading.TabIndex = 49
        '
        'SWProgress
        '
        Me.SWProgress.BackColor = System.Drawing.SystemColors.Window
        Me.SWProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SWProgress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SWProgress.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.SWProgress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SWProgress.Location = New System.Drawing.Point(2, 24)
        Me.SWProgress.Margin = New System.Windows.Forms.Padding(2)
        Me.SWProgress.Name = "SWProgress"
        Me.SWProgress.Size = New System.Drawing.Size(534, 123)
        Me.SWProgress.TabIndex = 49
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbCount, Me.tsbClean, Me.tsbCopy, Me.tsbStatus, Me.tssSpace})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 18, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1092, 30)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsbCount
        '
        Me.tsbCount.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsbCount.Name = "tsbCount"
        Me.tsbCount.Size = New System.Drawing.Size(26, 25)
        Me.tsbCount.Text = "   "
        '
        'tsbClean
        '
        Me.tsbClean.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsbClean.Name = "tsbClean"
        Me.tsbClean.Size = New System.Drawing.Size(26, 25)
        Me.tsbClean.Text = "   "
        '
        'tsbCopy
        '
        Me.tsbCopy.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.tsbCopy.Name = "tsbCopy"
        Me.tsbCopy.Size = New System.Drawing.Size(26, 25)
        Me.tsbCopy.Text = "   "
        '
        'tsbStatus
        '
        Me.tsbStatus.Name = "tsbStatus"
        Me.tsbStatus.Size = New System.Drawing.Size(973, 25)
        Me.tsbStatus.Spring = True
        Me.tsbStatus.Text = "  "
        Me.tsbStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tssSpace
        '
        Me.tssSpace.Name = "tssSpace"
        Me.tssSpace.Size = New System.Drawing.Size(22, 25)
        Me.tssSpace.Text = "   "
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 5000
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(1092, 31)
        Me.MenuStrip1.TabIndex = 35
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadJobToolStripMenuItem, Me.SaveJobToolStripMenuItem, Me.CacheSettingsToolStripMenuItem, Me.ForceQuitToolStripMenuItem, Me.ToolStripSeparator1, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(46, 25)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'LoadJobToolStripMenuItem
        '
        Me.LoadJobToolStripMenuItem.Name = "LoadJobToolStripMenuItem"
        Me.LoadJobToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.LoadJobToolStripMenuItem.Text = "Load Job"
        '
        'SaveJobToolStripMenuItem
        '
        Me.SaveJobToolStripMenuItem.Name = "SaveJobToolStripMenuItem"
        Me.SaveJobToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.SaveJobToolStripMenuItem.Text = "Save Job"
        '
        'CacheSettingsToolStripMenuItem
        '
        Me.CacheSettingsToolStripMenuItem.Name = "CacheSettingsToolStripMenuItem"
        Me.CacheSettingsToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.CacheSettingsToolStripMenuItem.Text = "Cache Settings"
        '
        'ForceQuitToolStripMenuItem
        '
        Me.ForceQuitToolStripMenuItem.Name = "ForceQuitToolStripMenuItem"
        Me.ForceQuitToolStripMenuItem.Size = New System.Drawing.Size(182, 26)
        Me.ForceQuitToolStripMenuItem.Text = "Force Quit"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(182, 26)
        Me.mnuExit.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForUpdateToolStripMenuItem, Me.DebugToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(57, 25)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check for Update"
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewLogFileToolStripMenuItem, Me.CheckForBetaUpdateToolStripMenuItem})
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        Me.DebugToolStripMenuItem.Size = New System.Drawing.Size(200, 26)
        Me.DebugToolStripMenuItem.Text = "Debug"
        '
        'ViewLogFileToolStripMenuItem
        '
        Me.ViewLogFileToolStripMenuItem.Name = "ViewLogFileToolStripMenuItem"
        Me.ViewLogFileToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.ViewLogFileToolStripMenuItem.Text = "View Log File"
        '
        'CheckForBetaUpdateToolStripMenuItem
        '
        Me.CheckForBetaUpdateToolStripMenuItem.Name = "CheckForBetaUpdateToolStripMenuItem"
        Me.CheckForBetaUpdateToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.CheckForBetaUpdateToolStripMenuItem.Text = "Check for Beta Update"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ToolStripSeparator2, Me.HelpFileToolStripMenuItem, Me.WhyFreeToolStripMenuItem, Me.YCopy2HomePageToolStripMenuItem, Me.HintsToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(54, 25)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(201, 6)
        '
        'HelpFileToolStripMenuItem
        '
        Me.HelpFileToolStripMenuItem.Name = "HelpFileToolStripMenuItem"
        Me.HelpFileToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.HelpFileToolStripMenuItem.Text = "Manual (HTML)"
        '
        'WhyFreeToolStripMenuItem
        '
        Me.WhyFreeToolStripMenuItem.Name = "WhyFreeToolStripMenuItem"
        Me.WhyFreeToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.WhyFreeToolStripMenuItem.Text = "Why free?"
        '
        'YCopy2HomePageToolStripMenuItem
        '
        Me.YCopy2HomePageToolStripMenuItem.Name = "YCopy2HomePageToolStripMenuItem"
        Me.YCopy2HomePageToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.YCopy2HomePageToolStripMenuItem.Text = "yCopy2 web page"
        '
        'HintsToolStripMenuItem
        '
        Me.HintsToolStripMenuItem.Name = "HintsToolStripMenuItem"
        Me.HintsToolStripMenuItem.Size = New System.Drawing.Size(204, 26)
        Me.HintsToolStripMenuItem.Text = "Hints"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ctxTray
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = ProgName
        '
        'ctxTray
        '
        Me.ctxTray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowToolStripMenuItem, Me.ToolStripSeparator3, Me.QuitToolStripMenuItem})
        Me.ctxTray.Name = "ctxTray"
        Me.ctxTray.Size = New System.Drawing.Size(120, 62)
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(119, 26)
        Me.ShowToolStripMenuItem.Text = "Show"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(116, 6)
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Size = New System.Drawing.Size(119, 26)
        Me.QuitToolStripMenuItem.Text = "Quit"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 21.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1092, 649)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 24)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(931, 560)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "yCopy2 (c) Example Labs"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabJobSettings.ResumeLayout(False)
        Me.TabJobSettings.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabFilter.ResumeLayout(False)
        Me.TabFilter.PerformLayout()
        Me.TabCopyProgress.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ctxTray.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
