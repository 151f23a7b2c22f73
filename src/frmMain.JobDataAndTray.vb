' Copies job settings both ways between the form's controls and cJob, drives the tray icon's show
' and hide behaviour, pauses running work, force-quits, and accepts files dropped onto the source
' box. FormToData writes every control into cJob and then calls SetupFilteredFolders. DataToForm
' reverses the copy. The Hidden flag is shared by the tray click and the Show menu item, and
' ShowOrHideMe reads and resets it.
Option Explicit On
Option Strict On

Imports LibSpacejockControls
Imports LibSpacejockWin.Globals.modGlobals
Imports LibSpacejockWin.SJCopy


Partial Class frmMain
	Inherits System.Windows.Forms.Form

	' ReSharper disable once MemberCanBePrivate.Global
	Public Delegate Sub UpdateErrorTextHandler(message As String)

	''' <summary>
	''' Any exception is logged and ends the copy at that point, so fields after the failing line
	''' keep their previous cJob values.
	''' </summary>
	Private Sub FormToData()
		Try
			cJob.SetSource(txtSource.Text)
			cJob.DestFolder = cFile.AddSlashIfMissing(txtDest.Text.Trim())
			cJob.Sync = chkSync.Checked

			If chkNewerThan.Checked Then
				' DateValue throws if the label text is not a date, so the remaining settings are
				' not copied.
				cJob.AfterDate = DateValue(Me.lblAfterDate.Text)
				cJob.FilterDate = True
			Else
				' FromOADate(0.0) gives the OLE Automation base date, so AfterDate is defined even
				' when date filtering is off.
				cJob.AfterDate = Date.FromOADate(0.0) ' always set something
				cJob.FilterDate = False
			End If
			cJob.OnlyCopyNewer = Me.chkOnlyNewer.Checked
			cJob.IgnoreNoBackupYCP = Me.chkOverrideNoBackup.Checked

			' This is reset first so that either of the two independent exclusion checkboxes below
			' can turn it on. With both unchecked it stays False.
			cJob.FilterExcludeFolders = False
			If Me.chkExcludeFolderInFile.Checked Then 'read list from file
				cJob.FilterExcludeFolders = True
				cJob.ExcludeFoldersFile = Me.txtExcludeFolderFile.Text
			Else
				cJob.ExcludeFoldersFile = ""
			End If
			If Me.chkExcludeFolders.Checked Then 'read simple list
				cJob.FilterExcludeFolders = True
				cJob.ExcludeFoldersString = Me.txtExcludeFolders.Text
			Else
				cJob.ExcludeFoldersString = ""
			End If

			cJob.FilterIncludeExt = Me.chkIncludeExt.Checked
			If cJob.FilterIncludeExt Then
				cJob.IncludeExt = Me.txtExtensions.Text.Trim()
			Else
				cJob.IncludeExt = ""
			End If
			cJob.FilterExcludeExt = Me.chkExcludeExt.Checked
			If cJob.FilterExcludeExt Then
				cJob.ExcludeExt = Me.txtExcludeExt.Text.Trim()
			Else
				cJob.ExcludeExt = ""
			End If

			If Me.chkDifferential.Checked Then
				cJob.Differential = True
				cJob.DifferentialPrimaryFolder = Me.txtDifferentialPrimary.Text
			Else
				cJob.Differential = False
				cJob.DifferentialPrimaryFolder = ""
			End If

			cJob.DoCount = Me.chkCountSource.Checked
			' setup folders only early, we need it for counting. But setup files only later
			cJob.SetupFilteredFolders()
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
	End Sub

	''' <summary>
	''' The two exclude-folder checkboxes come from whether their trimmed text is empty, not from
	''' FilterExcludeFolders. For example, a whitespace-only ExcludeFoldersFile leaves its checkbox
	''' unchecked.
	''' </summary>
	Private Sub DataToForm()
		Try
			Me.txtSource.Text = cJob.JoinedSourceRaw.Trim()
			Me.txtDest.Text = cJob.UnparsedDestFolder.Trim()
			Me.chkNewerThan.Checked = cJob.FilterDate
			If cJob.FilterDate Then
				' CStr formats the date in the current culture, which is the text FormToData later
				' parses back with DateValue.
				Me.lblAfterDate.Text = CStr(cJob.AfterDate)
			Else
				Me.lblAfterDate.Text = ""
			End If
			Me.chkOnlyNewer.Checked = cJob.OnlyCopyNewer
			Me.chkOverrideNoBackup.Checked = cJob.IgnoreNoBackupYCP
			Me.txtExcludeFolderFile.Text = cJob.ExcludeFoldersFile.Trim()
			If (Me.txtExcludeFolderFile.Text <> "") Then
				Me.chkExcludeFolderInFile.Checked = True
			Else
				Me.chkExcludeFolderInFile.Checked = False
			End If
			Me.txtExcludeFolders.Text = cJob.ExcludeFoldersString.Trim()
			If (Me.txtExcludeFolders.Text <> "") Then
				Me.chkExcludeFolders.Checked = True
			Else
				Me.chkExcludeFolders.Checked = False
			End If
			Me.chkIncludeExt.Checked = cJob.FilterIncludeExt
			If cJob.FilterIncludeExt Then
				Me.txtExtensions.Text = cJob.IncludeExt
			Else
				Me.txtExtensions.Text = ""
			End If
			Me.chkExcludeExt.Checked = cJob.FilterExcludeExt
			If cJob.FilterExcludeExt Then
				Me.txtExcludeExt.Text = cJob.ExcludeExt
			Else
				Me.txtExcludeExt.Text = ""
			End If

			Me.chkDifferential.Checked = cJob.Differential
			If cJob.Differential Then
				Me.txtDifferentialPrimary.Text = cJob.DifferentialPrimaryFolder
			Else
				Me.txtDifferentialPrimary.Text = ""
			End If

			Me.chkSync.Checked = cJob.Sync
			Me.chkCountSource.Checked = cJob.DoCount
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
	End Sub

	Private Sub chkOnlyNewer_CheckedChanged(sender As Object, e As EventArgs) Handles chkOnlyNewer.CheckedChanged, chkSync.CheckedChanged
	End Sub

	Private Sub TabCopyProgress_Click(sender As Object, e As EventArgs) Handles TabCopyProgress.Click

	End Sub

	Private Sub NotifyIcon1_MouseClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseClick
		If e.Button = MouseButtons.Left Then
			Call ShowOrHideMe()
		End If
	End Sub

	Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
	End Sub

	Private Sub ShowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowToolStripMenuItem.Click
		' Hidden is forced to True so ShowOrHideMe always takes its show branch, unlike the tray
		' left-click, which toggles.
		Me.Hidden = True
		Call ShowOrHideMe()
	End Sub

	''' <summary>
	''' Saved window settings are re-read only when the window was minimized or maximized, after
	''' restoring it to Normal.
	''' </summary>
	Private Sub ShowOrHideMe()
		If Me.Hidden Then
			Me.SuspendLayout()
			If Me.WindowState <> FormWindowState.Normal Then
				Me.WindowState = FormWindowState.Normal
				cSettingsW.ReadWindowSettings("Main", Me, True)
			End If
			If Not Me.Visible Then
				Me.Show()
			End If
			cDelay.DoEvents()
			Me.ResumeLayout()
			Me.BringToFront()
			' Setting TopMost on and then off raises the window above others without leaving it
			' pinned there.
			Me.TopMost = True
			Me.TopMost = False
			Me.Hidden = False
		Else
			Me.Hide()
			Me.Hidden = True
		End If
	End Sub

	Private Sub QuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles QuitToolStripMenuItem.Click

		Call Me.ExitProgram()
	End Sub


	''' <summary>
	''' Any exception from printing is swallowed. The parameter list matches UpdateErrorTextHandler.
	''' </summary>
	Private Sub UpdateErrorText(strError As String)
		Try
			Call SWerrors.Print(strError)
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Settings are saved first because End stops the process at once, without the usual form
	''' closing events.
	''' </summary>
	Private Sub ForceQuitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ForceQuitToolStripMenuItem.Click

		Try
			Call cSettings.SaveSettings(SETTINGS_FILE)
			Call Me.Hide()
			' A tray icon still shown can keep Mono from ending the process.
			Me.NotifyIcon1.Visible = False
		Catch ex As Exception
		End Try

		' hard quit, damn the torpedos!
		End
	End Sub

	''' <summary>
	''' Each step has its own Try, so a failure in one still lets the others run. The button caption
	''' follows only cCopyFolder.Paused, and reads Pause when there is no copy.
	''' </summary>
	Private Sub cmdPause_Click(sender As Object, e As EventArgs) Handles cmdPause.Click
		Try
			' Counting is stopped rather than paused, so resuming does not restart it.
			If Me.CountRunning Then
				Call cCounter.StopFill()
			End If
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
		Try
			If cCleanup IsNot Nothing Then
				Call cCleanup.PauseUnpause()
			End If
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
		Try
			If cCopyFolder IsNot Nothing Then
				Call cCopyFolder.PauseUnpause()
				If cCopyFolder.Paused Then
					Me.cmdPause.Text = "Resume"
				Else
					Me.cmdPause.Text = "Pause"
				End If
			Else
				Me.cmdPause.Text = "Pause"
			End If
		Catch ex As Exception
			cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
		End Try
	End Sub

	''' <summary>
	''' Each dropped path is wrapped in CrLf on both sides, and the cText cleanup runs after every
	''' path rather than once at the end.
	''' </summary>
	Private Sub txtSource_DragDrop(sender As Object, e As DragEventArgs) Handles txtSource.DragDrop

		' https://www.codeproject.com/Articles/5893/C-Drag-and-Drop-Tips-and-Tricks

		If e.Data.GetDataPresent(DataFormats.FileDrop, False) = True Then
			' extract the data from the DataObject-Container into a string list
			Dim aFileNames() As String
			' DirectCast throws unless the FileDrop data is a String array.
			aFileNames = DirectCast(e.Data.GetData(DataFormats.FileDrop, False), String())

			' stuff the list into the source TextBox
			For Each FilePath As String In aFileNames
				Me.txtSource.Text = Me.txtSource.Text & ControlChars.CrLf & FilePath & ControlChars.CrLf
				Dim strTemp As String = cText.RemoveDblCRLF(Me.txtSource.Text)
				strTemp = cText.RemoveCRLFFromEndF(strTemp)
				strTemp = cText.RemoveCRLFFromStartF(strTemp)
				Me.txtSource.Text = strTemp
			Next
		End If
	End Sub

	''' <summary>
	''' Without a Copy effect the drop is refused, and DragDrop never fires.
	''' </summary>
	Private Sub txtSource_DragEnter(sender As Object, e As DragEventArgs) Handles txtSource.DragEnter
		If e.Data.GetDataPresent(DataFormats.FileDrop) Then
			e.Effect = DragDropEffects.Copy
		End If
	End Sub

	Private Enum eListIndex
		iCount = 0
		iClean = 1
		iCopy = 2
		iErrors = 3
	End Enum

End Class
