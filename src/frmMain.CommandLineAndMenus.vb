' Turns a command-line string into control settings, handles menu clicks and events from the
' counting, copying and updater objects, and shuts the program down. ParseCommandLine either loads
' a job file outright or removes each recognised option from the text in a fixed order, setting
' checkboxes and text boxes as it goes. Whatever text is left becomes the source and destination
' paths. Job files pass between disk and the form through cJob: FormToData is called before a save
' and DataToForm after a load. ExitProgram stops any running job, saves window and program
' settings, and runs the file the updater stored in RunOnExit before ending the process.
Imports System.IO
Imports LibSpacejock.SJFile
Imports LibSpacejockWin
Imports LibSpacejockWin.Globals.modGlobals

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ParseCommandLine(CommandString As String)
        ' Parses the template command lines like "c:\xx\yy.txt -EXT=.exe, .pol, .not -NEWER -IGNORE-NOBACKUP"
        Dim strSource, strDest As String

        ' Quotes are stripped only from this copy, for the job-file test. CommandString keeps its
        ' quotes, because the source/destination split at the end uses them to find where a quoted
        ' source path ends.
        Dim strJobFile As String = Replace(CommandString, """", "")
        ' A job file is loaded and nothing else is parsed. This call sits outside the Try below,
        ' so an error while reading or loading the job goes back to the caller instead of being
        ' logged here.
        If cFile.ExtOnly(strJobFile).ToLower = "ycopy2" Then
            ' Probably just a job file
            LoadJob(strJobFile)
            Exit Sub
        End If

        Try
            ' Both the search and the Replace use vbTextCompare, so "-sync" and "-Sync" also set
            ' the flag and are removed. Each flag is removed once found, so it can't end up inside
            ' the path text split off at the end.
            If InStr(1, CommandString, "-SYNC", vbTextCompare) > 0 Then
                chkSync.Checked = True
                CommandString = Replace(CommandString, "-SYNC", "", , , vbTextCompare)
            Else
                chkSync.Checked = False
            End If

            CommandString = Trim(CommandString)

            If InStr(1, CommandString, "-IGNORE-NOBACKUP", vbTextCompare) > 0 Then
                chkOverrideNoBackup.Checked = True
                CommandString = Replace(CommandString, "-IGNORE-NOBACKUP", "", , , vbTextCompare)
            Else
                chkOverrideNoBackup.Checked = False
            End If

            ' This runs after the two flags are removed and before any option value or path is
            ' read, so whatever ConvertMyDateVar changes also appears in the extracted exclude
            ' file, differential file, date and paths.
            CommandString = cDateSubs.ConvertMyDateVar(CommandString)

            ' Each option with a value has its own Try. If one of them fails, the error is logged
            ' and parsing goes on with the next option.
            Try
                ' The "~" spelling is turned into "=" first, so only one form has to be searched
                ' for.
                CommandString = Replace(CommandString, "-EXCLUDEFOLDERS~", "-EXCLUDEFOLDERS=", , , vbTextCompare)
                Dim sPos = InStr(1, CommandString, "-EXCLUDEFOLDERS=", vbTextCompare)
                Dim SPosEnd As Integer
                If sPos > 0 Then
                    ' The value starts 16 characters after the option, the length of
                    ' "-EXCLUDEFOLDERS=". A quoted value runs to the next quote; an unquoted one
                    ' runs to the character before the next space or the line's end.
                    If Mid(CommandString, sPos + 16, 1) = """" Then
                        ' Quoted file
                        SPosEnd = InStr(sPos + 17, CommandString, """")
                    Else
                        ' CommandString & " " gives a space to find when the value is last. For
                        ' "-EXCLUDEFOLDERS=list.txt src dst", sPos is 1, the value starts at 17,
                        ' the space is at 25, so SPosEnd is 24 and the length 24-17+1 gives
                        ' "list.txt".
                        SPosEnd = InStr(sPos, CommandString & " ", " ") - 1
                    End If
                    Dim strExcludeFile As String
                    ' In the quoted case SPosEnd is the closing quote itself, so the extracted
                    ' text includes both quotes, and the next line removes them.
                    strExcludeFile = Mid(CommandString, sPos + 16, SPosEnd - (sPos + 16) + 1)
                    strExcludeFile = Replace(strExcludeFile, """", "")
                    txtExcludeFolderFile.Text = strExcludeFile
                    chkExcludeFolderInFile.Checked = True
                    ' The option and its value are cut out, keeping the text before sPos and after
                    ' SPosEnd, so later options and the path split never see them.
                    CommandString = Strings.Left(CommandString, sPos - 1) & Mid(CommandString, SPosEnd + 1)
                    ' If the cut leaves a quote followed by a space at the very start, those two
                    ' characters are dropped before trimming.
                    If Strings.Left(CommandString, 2) = """ " Then
                        CommandString = Mid(CommandString, 3)
                    End If
                    CommandString = Trim(CommandString)
                Else
                    chkExcludeFolderInFile.Checked = False
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

            Try
                ' Uses the same extraction as the exclude-folders block. Here 21 is the length of
                ' "-DIFFERENTIALPRIMARY=", and 22 is where the search for the closing quote
                ' starts.
                CommandString = Replace(CommandString, "-DIFFERENTIALPRIMARY~", "-DIFFERENTIALPRIMARY=", , , vbTextCompare)
                Dim sPos = InStr(1, CommandString, "-DIFFERENTIALPRIMARY=", vbTextCompare)
                Dim SPosEnd As Integer
                If sPos > 0 Then
                    If Mid(CommandString, sPos + 21, 1) = """" Then
                        ' Quoted file
                        SPosEnd = InStr(sPos + 22, CommandString, """")
                    Else
                        SPosEnd = InStr(sPos, CommandString & " ", " ") - 1
                    End If
                    Dim strDiffPrimary As String
                    strDiffPrimary = Mid(CommandString, sPos + 21, SPosEnd - (sPos + 21) + 1)
                    strDiffPrimary = Replace(strDiffPrimary, """", "")
                    txtDifferentialPrimary.Text = strDiffPrimary
                    ' Finding the option also switches the differential checkbox on. When it is
                    ' missing, the checkbox is cleared, so settings from an earlier job don't
                    ' carry over.
                    chkDifferential.Checked = True
                    CommandString = Strings.Left(CommandString, sPos - 1) & Mid(CommandString, SPosEnd + 1)
                    If Strings.Left(CommandString, 2) = """ " Then
                        CommandString = Mid(CommandString, 3)
                    End If
                    CommandString = Trim(CommandString)
                Else
                    chkDifferential.Checked = False
                End If
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try

            ' Convert the word "after" to an actual date
            CommandString = Replace(CommandString, "-AFTER~", "-AFTER=", , , vbTextCompare)
            Dim AfterPos = InStr(1, CommandString, "-AFTER=", vbTextCompare)
            If AfterPos > 0 Then
                Dim AfterEnd As Integer
                ' AfterEnd is searched from AfterPos itself. The option name has no space in it,
                ' so this finds the first space after the date text.
                AfterEnd = InStr(AfterPos, CommandString & " ", " ") - 1
                Dim strAfterDate As String
                ' The offset 7 is the length of "-AFTER=". The date text ends before the next
                ' space or at the line's end, so it can't be quoted and can't contain spaces.
                strAfterDate = Mid(CommandString, AfterPos + 7, AfterEnd - (AfterPos + 7) + 1)
                chkNewerThan.Checked = True
                lblAfterDate.Text = cDateSubs.ShortFormatDate(strAfterDate)


                ' Only the option text is removed. The raw date string is not kept anywhere; only
                ' its formatted form in lblAfterDate is.
                CommandString = Strings.Left(CommandString, AfterPos - 1) & Mid(CommandString, AfterEnd + 1)

                CommandString = Trim(CommandString)
            Else
                chkNewerThan.Checked = False
            End If

            ' "EXT~", "-EXT~" and "-EXT=" are all turned into "EXT=". The search below then
            ' matches every spelling, and the leading dash no longer needs handling.
            CommandString = Replace(CommandString, "EXT~", "EXT=", , , vbTextCompare)
            CommandString = Replace(CommandString, "-EXT~", "-EXT=", , , vbTextCompare)
            CommandString = Replace(CommandString, "-EXT=", "EXT=", , , vbTextCompare)
            If InStr(1, CommandString, "EXT=", vbTextCompare) > 0 Then
                Dim strExtensions As String
                ' The value starts 4 characters after "EXT=" and, through the next line, runs to
                ' the first space after it.
                strExtensions = Mid$(CommandString, InStr(1, CommandString, "EXT=", vbTextCompare) + 4)
                If InStr(strExtensions, " ") > 0 Then strExtensions = Strings.Left(strExtensions, InStr(strExtensions, " ") - 1)
                ' The match is case-sensitive (vbBinaryCompare). It removes exactly "EXT="
                ' followed by the extracted value.
                CommandString = Trim(Replace(CommandString, "EXT=" & strExtensions, "", , , vbBinaryCompare))
                txtExtensions.Text = Trim(strExtensions)
                chkIncludeExt.Checked = True
            Else
                txtExtensions.Text = ""
                chkIncludeExt.Checked = False
            End If

            CommandString = Trim(CommandString)
            ' With a quote anywhere, the source is taken to run from the start to the second
            ' quote. For "\"c:\my src\" d:\dst" that quote is at 11, so the source is "\"c:\my
            ' src\"" and the destination is the rest, "d:\dst" after trimming.
            If InStr(CommandString, """") > 0 Then
                strSource = Strings.Left(CommandString, InStr(2, CommandString, """"))
            Else
                ' Without quotes the source ends at the first space, and that space is included
                ' and trimmed off later. If the text has no space, InStr gives 0, the source is
                ' empty, and the whole text becomes the destination.
                strSource = Strings.Left(CommandString, InStr(2, CommandString, " "))
            End If

            strDest = Mid(CommandString, Len(strSource) + 1)
            strDest = Trim(strDest)
            strSource = Replace(strSource, """", "")
            strSource = Trim(strSource)
            txtSource.Text = strSource
            strDest = Trim(Replace(strDest, """", ""))
            txtDest.Text = strDest

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub AddErrorItem(Source As String, ErrRpt As String)
        ' The report goes to the action log first, so it is recorded even if the Invoke below
        ' fails.
        cLog.AddAction(ErrRpt)

        Try
            ' Invoke runs UpdateErrorText on the form's UI thread and waits for it to finish, so
            ' this method can be called from a worker thread without touching controls directly.
            Me.Invoke(New UpdateErrorTextHandler(AddressOf UpdateErrorText), ErrRpt)
            cDelay.RegularDoEvents()
        Catch ex As Exception
            ' Invoke will already have been handled.
            cLog.AddAction(ex.Message & " " & ErrRpt, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub WriteErrors()
        ' Add any errors/messages to the error log.
        Dim sWriter As StreamWriter
        Dim s As String

        Try
            ' A file is created only when colErrors holds something. Each entry goes on its own
            ' line under a fixed heading.
            If colErrors.Count() > 0 Then
                ' The file name carries the time down to the second, so each run gets its own
                ' file. The time uses dots because colons are not allowed in Windows file names.
                sWriter = cFile.OpenOutputUnicodeStream(Path.Combine(DataPath, "Errorlog " & Format(Now(), "yyyy-MM-dd HH.mm.ss") & ".txt"))
                sWriter.WriteLine("Errors during the run:")
                For Each s In colErrors
                    sWriter.WriteLine(s)
                Next s
                sWriter.Close()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cCounter_FillingFolder(Foldername As String) Handles cCounter.FillingFolder
        ' The handler only stores text and sets CountUpdated. It changes no controls itself.
        strCountProgress = Foldername
        CountUpdated = True
    End Sub
    Private Sub cCounter_Progress(Filecount As Integer) Handles cCounter.Progress
        ' TotalFileCount is set before the Try, so the count is kept even if building the progress
        ' text fails.
        TotalFileCount = Filecount
        Try
            strCountProgress = "Counting source files: " & Filecount
            CountUpdated = True
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ExitProgram()
        Try
            cLog.AddAction("Shutting down")
            cLog.WriteActionsToLog()

            If Running Then
                ' Loops until Running turns false. Each pass asks everything to stop, waits two
                ' seconds, stops the info timer and runs AllFinished, so the settings are saved
                ' only after the job has ended.
                Do
                    cLog.LogEvent("Job still running")
                    StopEverything()
                    cDelay.Delay(2)
                    TimerShowInfo.Stop()
                    AllFinished()
                Loop While Running
            End If

            TimerShowInfo.Stop()

            ' The window layout is stored into cSettings before SaveSettings writes it to
            ' SETTINGS_FILE, so both go out in one save.
            cSettingsW.StoreWindowSettings("Main", Me)
            cSettings.SaveSettings(SETTINGS_FILE)

            cLog.AddAction("Removing system tray icon")
            ' The tray icon is hidden before the process ends. Otherwise Windows can leave a stale
            ' icon in the tray until the mouse passes over it. The Catch hides it again for the
            ' same reason.
            NotifyIcon1.Visible = False
            cLog.AddAction("Shutdown complete")
            cLog.WriteActionsToLog()

            ' The form is hidden and DoEvents lets the hide be drawn before any installer starts.
            Me.Hide()
            Application.DoEvents()

            ' RunOnExit is set by Updater_InstallFile. The three-second wait gives the launched
            ' file time to start before End stops this process.
            If RunOnExit <> "" Then
                cFile.RunFile(RunOnExit)
                cDelay.Delay(3)
            End If

        Catch ex As Exception
            NotifyIcon1.Visible = False
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        Finally
            End   ' just in case
        End Try

    End Sub
    Private Sub CheckForUpdate(SuppressForm As Boolean, Beta As Boolean)
        Dim strCheckLink As String
        Dim strInfoLink As String
        Dim strUpdaterName As String

        ' The check and details links and the updater file name all depend on Beta, so the stable
        ' and beta channels stay separate. The running assembly's version and product name are
        ' passed for comparison.
        strCheckLink = cWWW.GenVersionLink(ProgName, Beta)
        strInfoLink = cWWW.GenDetailsLink(ProgName, Beta)
        If Beta Then
            strUpdaterName = "yCopy2BetaUpd.exe"
        Else
            strUpdaterName = "yCopy2Upd.exe"
        End If
        Updater.CheckForUpdate(SuppressForm, strCheckLink, strInfoLink, strUpdaterName, DataPath, My.Application.Info.Version.ToString, My.Application.Info.ProductName)
    End Sub

    Private Sub Updater_NewVersionAvailable(ByVal VersionString As String) Handles Updater.NewVersionAvailable
        tsbStatus.Text = VersionString & " is available. Click here for details."
    End Sub
    Public Sub Updater_Finished() Handles Updater.Finished
        cLog.LogEvent("Updater has finished.")
    End Sub
    Public Sub Updater_Status(ByVal Message As String) Handles Updater.Status
        tsbStatus.Text = Message
    End Sub
    Public Sub Updater_InstallFile(ByVal SaveToFolder As String, ByVal UpdateFilename As String) Handles Updater.InstallFile
        ' The update is not run here. Storing its full path in RunOnExit makes ExitProgram launch
        ' it as the program's last step.
        RunOnExit = Path.Combine(SaveToFolder, UpdateFilename)
    End Sub
    Private Sub tsbStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStatus.Click
        CheckForUpdate(False, False)
    End Sub

    Private Sub TimerUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerUpdate.Tick
        ' While a job is running, the timer stays enabled and the check waits for a later tick. On
        ' the first idle tick the timer turns itself off, so at most one automatic check happens
        ' each time it is enabled. SuppressForm is True for this automatic check.
        If Not Running Then
            TimerUpdate.Enabled = False
            If Not Updater.NoAutoCheck() Then
                If Updater.DoCheckNow() Then
                    CheckForUpdate(True, False)
                End If
            End If
        End If
    End Sub

    Private Sub CacheSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CacheSettingsToolStripMenuItem.Click
        Try
            Dim dFilesize As Double
            Dim iMemsize As Integer

            ' The defaults, 0.5 MB file size and 256 MB memory, apply when no setting is stored
            ' yet. The dialog starts from the current values.
            dFilesize = cSettings.sGet("MaxCacheFileSizeMB", 0.5)
            iMemsize = cSettings.sGet("MaxCacheMemMB", 256)
            Dim frmCache As New frmCacheSettings(dFilesize, iMemsize, True)
            If frmCache.ShowDialog() = Windows.Forms.DialogResult.OK Then
                cSettings.sSet("MaxCacheFileSizeMB", frmCache.FileSize)
                cSettings.sSet("MaxCacheMemMB", frmCache.CacheMem)
                ' Settings are saved right away. If a copy is running, SetupCache is called again
                ' so the new limits take effect for the rest of that copy.
                cSettings.SaveSettings(SETTINGS_FILE)
                If CopyRunning Then
                    cCopyFolder.SetupCache()
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ViewLogToolStripMenuItem_Click( 
            ByVal sender As System.Object,
            ByVal e As System.EventArgs)

        Try
            ' Pending actions are written out first, so the log that opens includes everything up
            ' to this click.
            cLog.WriteActionsToLog()
            cFile.RunFile(cLog.CurrentLogFilename)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Try
            Dim frmAbout1 As New frmAbout
            ' Show opens the About form without blocking, so the main form keeps working while it
            ' is open.
            frmAbout1.Show()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub WhyFreeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhyFreeToolStripMenuItem.Click
        cWWW.ShowWhyFree()
    End Sub

    Private Sub YCopy2HomePageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YCopy2HomePageToolStripMenuItem.Click
        cWWW.VisitLorbetoCom("yCopy2.html")
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ExitProgram()
    End Sub


    Private Sub cCopyFolder_CopyStopped() Handles cCopyFolder.CopyStopped
        CopyRunning = False
    End Sub
#Region "Job handling routines"
    Private Sub listCopy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub grpSettings_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' An empty result means the dialog was cancelled, and the current destination is kept.
    ''' </summary>
    Private Sub cmdPickDest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPickDest.Click
        Dim s As String
        s = cFileSel.GetPath(txtDest.Text, "Select the destination folder", True)
        If s <> "" Then
            txtDest.Text = s
        End If
    End Sub

    Private Sub cmdPicSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPicSource.Click
        Dim s As String
        s = cFileSel.GetPath("", "Select a source folder to add", True)
        If s <> "" Then
            ' Sources are added to the end, one folder per line, so the box can hold several
            ' source folders. Typed or loaded text ends without a line break, so one goes first.
            ' The destination picker replaces its text instead.
            If txtSource.Text <> "" And Not txtSource.Text.EndsWith(vbLf) Then txtSource.Text = txtSource.Text & vbNewLine
            txtSource.Text = txtSource.Text & s & vbNewLine
        End If
    End Sub

    Private Sub cCopyFolder_FinishedCopy() Handles cCopyFolder.FinishedCopy
        Dim totalseconds As Integer
        Dim Minutes As Integer
        Dim Seconds As Integer
        Dim mesg As String = ""

        Try
            If CopyRunning Then
                ' DateAndTime.Timer counts seconds since midnight, and StartTime is subtracted
                ' from it. For 125 elapsed seconds, Minutes is 125 \ 60 = 2 and Seconds is 125 -
                ' 120 = 5, giving "2m 5s".
                totalseconds = CInt(Fix(DateAndTime.Timer - StartTime))
                Minutes = totalseconds \ 60
                Seconds = totalseconds - Minutes * 60

                ' A sync run also removes files and folders from the destination, so its message
                ' adds cCleanup's counts of erased files and folders.
                If cJob.Sync = True Then
                    mesg = "Copy complete in " & Minutes & "m " & Seconds & "s. " & "Files copied: " & cCopyFolder.ReadTotalFilesCopied() & ". Files erased: " & cCleanup.ReadProcessedFileCount & ". Folders erased: " & cCleanup.ReadProcessedFolderCount
                    AddToStatusAndList(eListIndex.iCopy, mesg)
                Else
                    mesg = "Copy complete in " & Minutes & "m " & Seconds & "s. " & "Files copied: " & cCopyFolder.ReadTotalFilesCopied()
                    AddToStatusAndList(eListIndex.iCopy, mesg)
                End If
                CopyRunning = False
            Else

                ' When CopyRunning is already false, the copy did not finish normally. StopRunning
                ' tells a user stop, which also calls StopEverything, apart from a failure, which
                ' only reports.
                If StopRunning Then
                    mesg = "Copy stopped."
                    AddToStatusAndList(eListIndex.iCopy, mesg)
                    StopEverything()
                Else
                    mesg = "Copy failed."
                    AddToStatusAndList(eListIndex.iCopy, mesg)
                End If
            End If
            SWCopying.Print(mesg)
            ' If the counter is still filling and no cleanup is running, the count is stopped as
            ' well, now that the copy is over.
            If (CountRunning And Not CleanupRunning) Then
                cCounter.StopFill()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub HelpFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpFileToolStripMenuItem.Click
        Try
            ' Errors from showing help are ignored and not logged.
            cHelp.ShowHelp()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HintsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HintsToolStripMenuItem.Click
        MsgBox("Create a file 'NoBackup.ycp' inside any source folders you don't want copied. (Warning - matching folders will be deleted from the destination on Sync. Also note: this is a recursive filter.)")
    End Sub

    Private Sub ViewLogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLogFileToolStripMenuItem.Click
        Try
            cLog.WriteActionsToLog()
            cFile.RunFile(cLog.CurrentLogFilename)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub CheckForUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForUpdateToolStripMenuItem.Click
        CheckForUpdate(False, False)
    End Sub

    Private Sub CheckForBetaUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForBetaUpdateToolStripMenuItem.Click
        CheckForUpdate(False, True)
    End Sub

#End Region

#Region "Progress Bars"

    Private Sub UpdateProgress(ByRef PB As ProgressBar, Current As Integer)
        Try
            ' Raising Maximum first lets a count above the expected total still be shown, so
            ' setting Value does not throw. With Maximum 100 and Current 120, Maximum becomes 120
            ' and the bar shows full. A value below Minimum still throws and is only logged.
            If Current > PB.Maximum Then
                PB.Maximum = Current
            End If
            PB.Value = Current
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub SetupProgress(ByRef PB As ProgressBar, Min As Integer, Max As Integer)
        ' Each property is set in its own Try, so a bad Min doesn't stop Max from being set. The
        ' fallbacks are 0 and 1. Value 0 is out of range when Min is above zero, and that error is
        ' ignored.
        Try
            PB.Minimum = Min
        Catch ex As Exception
            PB.Minimum = 0
        End Try
        Try
            PB.Maximum = Max
        Catch ex As Exception
            PB.Maximum = 1
        End Try
        Try
            PB.Value = 0
        Catch ex As Exception
        End Try

    End Sub
#End Region

#Region "Counters"

    Private Sub cmdDoCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDoCount.Click
        Try
            ' A second count is not started while one is running. The source is passed to cJob
            ' before the empty check, so cJob also gets an empty source.
            If CountRunning Then Exit Sub
            cJob.SetSource(txtSource.Text)
            If txtSource.Text.Trim = "" Then Exit Sub
            DoCount()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


#End Region

#Region "Job file routines"
    Private Sub pbOverallCopy_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub SaveJobToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveJobToolStripMenuItem.Click
        ' Save the job to a file
        Dim Filename As String
        Try
            ' The dialog opens in the last folder used for jobs, or My Documents the first time,
            ' with the current job file's name filled in.
            Filename = cFileSel.GetOutputFilename("Enter a filename for your job", cSettings.sGet("LastJobPath", cSpecialFolders.MyDocsFolder), CurrentJobFile, "*.yCopy2")
            If Filename <> "" Then
                ' FormToData is called before cJob.DataAsXML is written, so the saved file matches
                ' what the form shows.
                FormToData()
                cFile.WriteTextFile(Filename, cJob.DataAsXML, False)
                cSettings.sSet("LastJobPath", cFile.PathOnly(Filename))
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Sub LoadJobToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadJobToolStripMenuItem.Click
        ' Load a job file
        Dim Filename As String
        Try
            Filename = cFileSel.AskForFilename("Select a job file", cSettings.sGet("LastJobPath", cSpecialFolders.MyDocsFolder), "*.yCopy2")
            If Filename <> "" Then
                LoadJob(Filename)
                cSettings.sSet("LastJobPath", cFile.PathOnly(Filename))
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' This method has no Try of its own. A read or XML error goes to the caller: the menu handler
    ''' logs it, while ParseCommandLine lets it pass on. CurrentJobFile is set only after the form
    ''' is filled, so a failed load keeps the previous name for the next save.
    ''' </summary>
    Private Sub LoadJob(ByVal JobFile As String)
        Dim strJob As String = ""

        cFile.ReadTextFile(JobFile, strJob)
        cJob.CreateFromXML(strJob)
        DataToForm()
        CurrentJobFile = JobFile
    End Sub

#End Region

End Class
