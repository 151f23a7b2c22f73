' Declares the program's main window: the menu, tab, status-bar, tray-icon and progress controls,
' plus the private state used while running a copy, cleanup or count. The three worker fields and
' the job hold nothing when the form is built, so they must be assigned before their events can
' fire or their members be used. Each progress area has a text field paired with a Boolean flag,
' which starts empty and False. The constructor builds every control through InitializeComponent,
' and Dispose releases the designer's component container before the base form.
Imports System.Security.Cryptography
Imports LibSpacejock.Utils
Imports LibSpacejockWin.SJCopy
Imports LibSpacejockControls
Imports LibSpacejockWin

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets methods of this partial class attach to each control's events with Handles
	''' clauses. The fields are Public, so code outside the form can reach the controls directly.
	''' </summary>
	Public WithEvents txtSource As System.Windows.Forms.TextBox
	Public WithEvents txtDest As System.Windows.Forms.TextBox
	Public WithEvents txtExtensions As System.Windows.Forms.TextBox
	Public WithEvents chkNewerThan As System.Windows.Forms.CheckBox
	Public WithEvents txtExcludeFolderFile As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents lblAfterDate As System.Windows.Forms.Label
	Public WithEvents TimerShowInfo As System.Windows.Forms.Timer
	Public WithEvents cmdGo As System.Windows.Forms.Button
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Public WithEvents tsbStatus As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents TimerUpdate As System.Windows.Forms.Timer
	Public WithEvents MenuStrip1 As MenuStrip
	Public WithEvents FileToolStripMenuItem As ToolStripMenuItem
	Public WithEvents CacheSettingsToolStripMenuItem As ToolStripMenuItem
	Public WithEvents mnuExit As ToolStripMenuItem
	Public WithEvents HelpToolStripMenuItem As ToolStripMenuItem
	Public WithEvents ToolStripSeparator1 As ToolStripSeparator
	Public WithEvents AboutToolStripMenuItem As ToolStripMenuItem
	Public WithEvents WhyFreeToolStripMenuItem As ToolStripMenuItem
	Public WithEvents YCopy2HomePageToolStripMenuItem As ToolStripMenuItem
	Public WithEvents ToolStripSeparator2 As ToolStripSeparator
	Public WithEvents cmdPickDest As Button
	Public WithEvents cmdPicSource As Button
	Public WithEvents HelpFileToolStripMenuItem As ToolStripMenuItem
	Public WithEvents HintsToolStripMenuItem As ToolStripMenuItem
	Public WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
	Public WithEvents CheckForUpdateToolStripMenuItem As ToolStripMenuItem
	Public WithEvents DebugToolStripMenuItem As ToolStripMenuItem
	Public WithEvents ViewLogFileToolStripMenuItem As ToolStripMenuItem
	Public WithEvents CheckForBetaUpdateToolStripMenuItem As ToolStripMenuItem
	Public WithEvents tsbCount As ToolStripStatusLabel
	Public WithEvents TabControl1 As TabControl
	Public WithEvents TabPage1 As TabPage
	Public WithEvents TabCopyProgress As TabPage
	Public WithEvents LoadJobToolStripMenuItem As ToolStripMenuItem
	Public WithEvents SaveJobToolStripMenuItem As ToolStripMenuItem
	Public WithEvents tssSpace As ToolStripStatusLabel
	Public WithEvents PBCacheMem As ProgressBar
	Public WithEvents lblCopying As Label
	Public WithEvents NotifyIcon1 As NotifyIcon
	Public WithEvents ctxTray As ContextMenuStrip
	Public WithEvents ShowToolStripMenuItem As ToolStripMenuItem
	Public WithEvents ToolStripSeparator3 As ToolStripSeparator
	Public WithEvents QuitToolStripMenuItem As ToolStripMenuItem
	Public WithEvents chkDifferential As CheckBox
	Public WithEvents txtDifferentialPrimary As TextBox
	Public WithEvents chkSync As CheckBox
	Public WithEvents cmdPause As Button
	Public WithEvents ForceQuitToolStripMenuItem As ToolStripMenuItem
	Friend WithEvents TabControl2 As TabControl
	Friend WithEvents TabJobSettings As TabPage
	Friend WithEvents TabFilter As TabPage
	Public WithEvents Label3 As Label
	Public WithEvents lblCopyProgress As Label
	Public WithEvents lblReading As Label
	Public WithEvents lblWriting As Label
	Public WithEvents lblCache As Label
	Public WithEvents cmdDoCount As Button
	Public WithEvents lblErrors As Label
	Public WithEvents lblCleanupProgress As Label
	Public WithEvents lblCountProgress As Label
	Public WithEvents Panel2 As Panel
	Public WithEvents SWerrors As LibSpacejockControls.StatusWindow
	Public WithEvents SWProgress As LibSpacejockControls.StatusWindow
	Public WithEvents SWCopying As LibSpacejockControls.StatusWindow
	Public WithEvents SWWriting As LibSpacejockControls.StatusWindow
	Public WithEvents SWReading As LibSpacejockControls.StatusWindow
	Public WithEvents SWClean As LibSpacejockControls.StatusWindow
	Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
	''' <summary>
	''' Holds a form type from LibSpacejockWin as a field, declared WithEvents so its events can
	''' also be handled here.
	''' </summary>
	Public WithEvents Updater As LibSpacejockWin.frmUpdater

	''' <summary>
	''' Private Const, so the name is fixed at compile time and visible only inside this class.
	''' </summary>
	Private Const ProgName As String = "yCopy2"
	Dim RunOnExit As String
	''' <summary>
	''' Starts True, unlike the other Boolean state fields, which default to False.
	''' </summary>
	Dim Hidden As Boolean = True

	''' <summary>
	''' These three are declared WithEvents but not created here, so they stay Nothing until
	''' assigned. Any Handles clauses for them bind only when a new object is assigned to the field.
	''' </summary>
	Dim WithEvents cCopyFolder As SJCopy.clsXcopy
	Dim WithEvents cCleanup As clsCleanup
	Dim WithEvents cCounter As clsCounter
	''' <summary>
	''' A bare file name with no folder part.
	''' </summary>
	Dim CurrentJobFile As String = "yCopy Job.yCopy2"
	''' <summary>
	''' Text and flag pairs for each progress area, each text starting as an empty string and each
	''' flag as False.
	''' </summary>
	Dim strWriteProgress As String = ""
	Dim WriteUpdated As Boolean = False
	Dim strReadProgress As String = ""
	Dim ReadUpdated As Boolean = False
	Dim strCopyingProgress As String = ""
	Dim CopyUpdated As Boolean = False
	Dim strProgress As String = ""
	Dim ProgressUpdated As Boolean = False
	Dim strCleanProgress As String = ""
	Dim CleanUpdated As Boolean = False

	Dim strErrorProgress As String = ""
	Dim ErrorUpdated As Boolean = False

	Dim strCountProgress As String = ""
	Dim CountUpdated As Boolean = False

	''' <summary>
	''' Created along with the form, so unlike cJob it is never Nothing at first.
	''' </summary>
	Dim colErrors As New LibSpacejock.clsCollection(Of String)
	Dim cFile As New clsFile
	''' <summary>
	''' No New here, so this is Nothing until a job is assigned.
	''' </summary>
	Dim cJob As SJCopy.clsJob

	Dim QuietRunning As Boolean
	Dim CurrentSourceFolder As String = ""
	Dim TotalFolderCount As Integer
	Dim TotalFileCount As Integer

	Dim CountDone As Boolean

	''' <summary>
	''' Separate flags for each kind of run plus an overall Running and a StopRunning flag, all
	''' False until set.
	''' </summary>
	Dim CleanupRunning As Boolean
	Dim CopyRunning As Boolean
	Dim CountRunning As Boolean
	Dim Running As Boolean
	Dim StopRunning As Boolean
	Dim StartTime As Single

	Dim ExitAfterRun As Boolean
	''' <summary>
	''' Has no initial value, so it is Nothing until assigned.
	''' </summary>
	Dim SETTINGS_FILE As String

	Private SuppressChange As Boolean = True
	''' <summary>
	''' Long is 64-bit in VB.NET, so sizes and byte counts above 2 GB fit without overflow.
	''' </summary>
	Dim mvarCopyFileSize As Long
	Dim mvarCopyFileProgress As Long

	''' <summary>
	''' InitializeComponent must run first, because every control field above is Nothing until it
	''' creates them.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		' This call is required by the designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when the call comes from finalization, and then only the base class
		' cleans up. The Nothing check covers a form whose designer code never created the
		' container.
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' Runs whether or not Disposing is True, so the base form always releases its own
		' resources.
		MyBase.Dispose(Disposing)
	End Sub

End Class
