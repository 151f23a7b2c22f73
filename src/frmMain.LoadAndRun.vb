' Handles start-up, closing to the tray, periodic progress display and the sequence of a copy run.
' Load finds the data folder, then sets up the log, the job and the settings from it. With
' command-line arguments it parses them and runs quietly at once; otherwise it shows the main
' window. DoRun checks the destination and sources, creates fresh cleanup and copy objects, starts
' TimerShowInfo, and calls DoCleanup, DoCount and DoCopy in turn unless StopRunning is set.
' Workers publish text through shared strings and *Updated flags, and the count through
' cCounter_CountDone; ShowInfo, driven by the timer tick, moves these into the controls and works
' out the time estimate.
Imports LibSpacejockWin.Globals.modGlobals

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Hiding the tray icon on close takes it out of the notification area; any exception here is
    ''' ignored.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            NotifyIcon1.Visible = False

        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Minimise rather than close

        If e.CloseReason = CloseReason.UserClosing Then

            ' Only a user close during a run is cancelled: the form hides and Hidden is set, and
            ' the work carries on. Other close reasons, and a user close while idle, go ahead
            ' normally.
            If Running Then
                e.Cancel = True
                Me.Hide()
                Hidden = True

            End If

        End If

    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load


        Dim strParams As String
        Dim frmSplash As LibSpacejockWin.frmSplash

        Try

            tsbStatus.Text = ""

            ' For command line starts
            strParams = Command()

            ' The data folder is found by searching for settings.ini. The log file and
            ' SETTINGS_FILE are both combined from it, so this must run before either is used.
            DataPath = New LibSpacejockWin.clsFindSettingsFolder().FindSettingsFolder("settings.ini", False)

            cLog.OverrideLogFilename(IO.Path.Combine(DataPath, "log.txt"))

            cLog.LogEvent("yCopy started", True)

            cJob = New LibSpacejockWin.SJCopy.clsJob

            SETTINGS_FILE = IO.Path.Combine(DataPath, "settings.ini")

            cSettings.LoadSettings(SETTINGS_FILE)
            ' Window settings are read here, and again on a normal start after WindowState has
            ' been reset.
            cSettingsW.ReadWindowSettings("Main", Me, True)

            frmSplash = New LibSpacejockWin.frmSplash(My.Resources.yCopy2Splash)
            frmSplash.lblStatus.Text = "yCopy2 is loading"
            ' The splash shows only when there are no command-line arguments; Command() returns
            ' the same text held in strParams.
            If Command() = "" Then
                frmSplash.Show()
                Application.DoEvents()
            End If

            cLog.AddAction("Datapath: " & DataPath)

            SuppressChange = False

            NotifyIcon1.Visible = True

            ' Command line start
            If strParams <> "" Then

                ' In a command-line start QuietRunning makes DoRun put startup errors in the error
                ' list instead of a message box. ExitAfterRun makes such errors end the process.
                ' DoRun is called from inside Load, so the whole run happens before Load returns.
                QuietRunning = True

                cLog.AddAction("Command String: " & strParams)
                cLog.WriteActionsToLog()

                ParseCommandLine(strParams)
                ExitAfterRun = True
                ShowInTaskbar = False
                DoRun()

            Else

                ' Normal start

                Updater = New LibSpacejockWin.frmUpdater(SETTINGS_FILE, True)

                TimerUpdate.Enabled = True

                frmSplash.lblStatus.Text = "yCopy2 loaded"
                Application.DoEvents()
                ' The splash stays up for 0.75 seconds after showing the loaded status, then
                ' hides.
                cDelay.Delay(0.75)

                frmSplash.Hide()
                WindowState = FormWindowState.Normal
                cDelay.DoEventsForced()

                ' This is applied after WindowState has been forced to Normal, so the saved window
                ' settings are the last ones applied before the form is shown.
                cSettingsW.ReadWindowSettings("Main", Me, True)

                Hidden = False
                Me.Show()

            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub lblAfterDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAfterDate.Click
        Dim dateResult As Date
        Try

            ' A blank label is first set to today, so DateValue below has text to parse.
            If lblAfterDate.Text = "" Then
                lblAfterDate.Text = cDateSubs.ShortFormatDate(Now)
            End If

            dateResult = cGetDate.GetDate("Enter date", DateValue(lblAfterDate.Text))

            ' A result whose OLE Automation date rounds to 0 leaves the label unchanged;
            ' Date.MinValue is one such value, because ToOADate maps it to 0.
            If CLng(dateResult.ToOADate) <> 0 Then
                lblAfterDate.Text = cDateSubs.ShortFormatDate(dateResult)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub TimerShowInfo_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerShowInfo.Tick

        ' The timer stops on every tick and restarts only while work continues, so ticks never
        ' overlap and the timer ends on its own.
        TimerShowInfo.Stop()

        Try

            ' StopRunning skips the display; the tick comes back while the count, copy or cleanup
            ' flags are still set.
            If StopRunning Then

                ' After a stop request AllFinished is called on every tick, and the timer restarts
                ' only while Running is still True.
                AllFinished()
                If Running Then TimerShowInfo.Start()

            ElseIf (CountRunning = False And CopyRunning = False And CleanupRunning = False) Then

                ' Once the count, copy and cleanup flags are all clear, the run is finished and
                ' the timer is left stopped.
                AllFinished()

            Else
                ShowInfo()
                TimerShowInfo.Start()

            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub ShowInfo()

        Dim dSecondsPassed As Double
        Dim dFractionDone As Double
        Dim dTimeLeft As Double
        Dim strTimeLeft As String = ""
        ' Static, so the last estimate carries over from tick to tick; it is set back to 0 during
        ' the first 2 seconds of a run, which drops the previous run's value.
        Static intLastTimeLeft As Integer
        Dim strADrive As String
        Dim decFreeSpace As Decimal
        Dim iLoop1 As Integer

        Try

            If CopyRunning Then

                ' Each flag is cleared once its string is printed, so a message prints once even
                ' if several ticks pass before the worker posts new text.
                If CleanUpdated Then
                    SWClean.Print(strCleanProgress)
                    CleanUpdated = False
                End If

                If CopyUpdated Then
                    SWCopying.Print(strCopyingProgress)
                    CopyUpdated = False
                End If

                If ErrorUpdated Then
                    SWerrors.Print(strErrorProgress)
                    ErrorUpdated = False
                End If

                If CountUpdated Then
                    lblCountProgress.Text = strCountProgress
                    CountUpdated = False
                End If

                If ReadUpdated Then
                    SWReading.Print(strReadProgress)
                    ReadUpdated = False
                End If

                If WriteUpdated Then
                    SWWriting.Print(strWriteProgress)
                    WriteUpdated = False
                End If

                If ProgressUpdated Then
                    SWProgress.Print(strProgress)
                    ProgressUpdated = False
                End If

                ' Only the pass with iLoop1 = 2 does anything, so the colours are set once per
                ' call: red while reading or writing is paused, green otherwise.
                For iLoop1 = 0 To 3

                    If iLoop1 = 2 Then
                        If cCopyFolder.WritingPaused Then
                            lblWriting.ForeColor = Color.Red
                        Else
                            lblWriting.ForeColor = Color.Green
                        End If
                        If cCopyFolder.ReadingPaused Then
                            lblReading.ForeColor = Color.Red
                        Else
                            lblReading.ForeColor = Color.Green
                        End If
                    End If

                Next

            End If

            StatusStrip1.SuspendLayout()

            ' While no count is running and none has finished, for example when the job skips
            ' counting, the status shows the processed and copied totals instead.
            If CountRunning = False And CountDone = False Then
                tsbCount.Text = ConvertToK(cCopyFolder.FilesProcessed) & " files processed, " & ConvertToK(cCopyFolder.ReadTotalFilesCopied) & " copied."
            End If

            ' Show amount copied and approximate time remaining

            If CountDone Then

                dSecondsPassed = DateAndTime.Timer - StartTime

                If dSecondsPassed < 2 Then intLastTimeLeft = 0

                ' A destination containing "\\" (a UNC path) gets no free-space figure. One
                ' containing ".\" is treated as relative and uses the drive of the current
                ' directory.
                If InStr(txtDest.Text, "\\") > 0 Then
                    tssSpace.Text = "Free Space: N/A"
                Else
                    If InStr(txtDest.Text, ".\") > 0 Then
                        strADrive = cFile.DriveOnly(CurDir())
                    Else
                        strADrive = cFile.DriveOnly(txtDest.Text)
                    End If
                    decFreeSpace = cFile.DiskFree(strADrive & ":\")

                    tssSpace.ForeColor = Color.Green
                    Try
                        ' The thresholds treat DiskFree as kb. 2,048,000 is divided by 1,024,000
                        ' and shows "2.00 gb". 5,120 is divided by 1024 and shows "5.00 mb". 500
                        ' shows "500.00 kb" in red.
                        If decFreeSpace > 1024000 Then
                            decFreeSpace = decFreeSpace / 1024000
                            tssSpace.Text = "Free Space: " & Format(decFreeSpace, "#,##0.00") & " gb (" & strADrive & ":\)"
                        ElseIf decFreeSpace > 1000 Then
                            decFreeSpace = decFreeSpace / 1024
                            tssSpace.Text = "Free Space: " & Format(decFreeSpace, "#,##0.00") & " mb (" & strADrive & ":\)"
                        Else
                            tssSpace.Text = "Free Space: " & Format(decFreeSpace, "#,##0.00") & " kb (" & strADrive & ":\)"
                            tssSpace.ForeColor = Color.Red
                        End If
                    Catch ex As Exception
                        cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
                    End Try

                End If

                If CleanupRunning Then
                    tsbClean.Text = "Cleaning up"
                End If

                If CopyRunning Then
                    Try
                        ' The fraction and time estimate need TotalFileCount from
                        ' cCounter_CountDone, which is why this block sits inside the CountDone
                        ' check.
                        If TotalFileCount > 0 Then

                            If cCopyFolder.FilesProcessed > 0 Then
                                dFractionDone = cCopyFolder.FilesProcessed / TotalFileCount
                            Else
                                dFractionDone = 0
                            End If

                            ' If copying started: calculate average files copied per second, and estimate time remaining. Take average of two results
                            If dFractionDone > 0.01 Then
                                ' The total time is projected from elapsed time over the fraction
                                ' done, less the elapsed time. With 30 s passed and 0.25 done this
                                ' gives 120 - 30 = 90 s.
                                dTimeLeft = dSecondsPassed / dFractionDone - dSecondsPassed

                                If intLastTimeLeft > 0 Then
                                    ' This weights the previous estimate 3 to 1 to smooth out
                                    ' jumps. With a new 90 and a last of 100, the result is (90 +
                                    ' 300) / 4 = 97.5, stored as 98.
                                    dTimeLeft = (dTimeLeft + (3 * intLastTimeLeft)) / 4 ' Average of estimate and last
                                End If

                                If dTimeLeft < 1 Then dTimeLeft = 1
                                ' intLastTimeLeft is an Integer, so the stored estimate is rounded to
                                ' whole seconds, and it is never below 1.
                                intLastTimeLeft = dTimeLeft

                                ' The text appears only past 5% done. Estimates over 120 s show
                                ' whole minutes, cut by Fix, so 250 s shows "4 minutes".
                                If dFractionDone > 0.05 Then
                                    If dTimeLeft > 120 Then
                                        strTimeLeft = ". Approx " & Fix(dTimeLeft / 60) & " minutes remaining."
                                    Else
                                        strTimeLeft = ". Approx " & Fix(dTimeLeft) & " seconds remaining."
                                    End If
                                End If

                            End If

                            ' The per-file bar is reset here and set again further down in this
                            ' method.
                            PBCopyProgress.Value = 0

                            ' The overall bar runs from 1 to TotalFileCount and is moved to
                            ' FilesProcessed.
                            SetupProgress(pbOverallCopy, 1, TotalFileCount) ' Min is 1, as can't have 0 - untrue.
                            UpdateProgress(pbOverallCopy, cCopyFolder.FilesProcessed)
                            tsbCopy.Text = cCopyFolder.FilesProcessed & " of " & TotalFileCount & " files done" & strTimeLeft

                        End If
                    Catch ex As Exception
                        cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
                    End Try
                End If

            End If

            Try
                PBCacheMem.Minimum = 0
                PBCacheMem.Maximum = cMath.SetToMax(cCopyFolder.ReadMaxCacheMB, cCopyFolder.ReadCacheUseMB) + 1
                ' The value is assigned only when it lies between Minimum and Maximum, because
                ' ProgressBar.Value throws outside that range; any exception in this block is
                ' ignored.
                If cCopyFolder.ReadCacheUseMB >= PBCacheMem.Minimum And cCopyFolder.ReadCacheUseMB <= PBCacheMem.Maximum Then
                    PBCacheMem.Value = cCopyFolder.ReadCacheUseMB
                End If
                lblCache.Text = Math.Round(cCopyFolder.ReadCacheUseMB, 2) & "/" & Math.Round(cCopyFolder.ReadMaxCacheMB, 1) & "mb (" & cCopyFolder.ReadLoadedCount & " files)"
            Catch ex As Exception
            End Try


            If mvarCopyFileProgress > 0 Then

                ' Files of up to 1,000,000 bytes show a full bar as soon as any progress is
                ' reported. Larger ones are scaled down by 1000: a size of 5,000,000 with
                ' 2,000,000 done gives Maximum 5000 and Value 2000.
                If mvarCopyFileSize <= 1000000 Then
                    PBCopyProgress.Maximum = 1
                    PBCopyProgress.Value = 1
                Else
                    PBCopyProgress.Maximum = mvarCopyFileSize / 1000
                    PBCopyProgress.Value = mvarCopyFileProgress / 1000
                End If
            Else
                ' With no progress reported the bar is shown empty.
                PBCopyProgress.Maximum = 1
                PBCopyProgress.Value = 0
            End If

            StatusStrip1.ResumeLayout()
            cDelay.RegularDoEvents()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

#Region "Update copy or count progress"

    ''' <summary>
    ''' Any index outside eListIndex is ignored.
    ''' </summary>
    Private Sub UpdateStatus(ByVal LabelIndex As Integer, ByVal StatusText As String)

        ' Called by copy and count - to (hopefully) stop threading problems
        Select Case LabelIndex
            ' Each list index goes to its own control; the count index sets a label instead of
            ' printing to a list.
            Case eListIndex.iErrors
                SWerrors.Print(StatusText)
            Case eListIndex.iClean
                SWClean.Print(StatusText)
            Case eListIndex.iCopy
                SWCopying.Print(StatusText)
            Case eListIndex.iCount ' Folder count
                lblCountProgress.Text = StatusText
        End Select

    End Sub

    Private Function ConvertToK(ByVal Fig As Long) As String

        ' Over 2,500,000 shows millions to two places, so 3,456,789 gives "3.46m ". Over 2,500
        ' shows thousands, so 2,600 gives "2.6k ". Values up to 2,500 print as they are. Only the
        ' scaled forms carry a trailing space.
        If Fig > 2500000 Then
            ConvertToK = Math.Round((Fig / 1000000), 2) & "m "
        ElseIf Fig > 2500 Then
            ConvertToK = Math.Round((Fig / 1000), 2) & "k "
        Else
            ConvertToK = Fig.ToString
        End If

    End Function

    Private Sub ClearInfo()

        ' Clearing CountDone and the totals stops ShowInfo from using the last run's count for the
        ' fraction and time estimate.
        TotalFolderCount = 0
        TotalFileCount = 0
        CountDone = False

        tssSpace.Text = ""
        tsbCount.Text = ""
        tsbClean.Text = ""
        tsbCopy.Text = ""

        Try

            cDelay.RegularDoEvents()

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

#End Region

#Region "Run Count"

    Private Sub DoCount()

        ' Runs a count on all folders to copy, create overall file count (TotalFileCount) then updates the progress bar with files processed (!)

        CountRunning = True

        Try

            ' CountRunning is set before the Try, so the timer tick treats counting as active
            ' until cCounter_CountDone clears it.
            tsbCount.Text = "Counting source files"
            cDelay.DoEventsForced()

            cmdDoCount.Enabled = False

            TimerShowInfo.Enabled = True
            TimerShowInfo.Interval = 250

            cCounter = New clsCounter()

            ' With the date filter unchecked the counter gets Date.MinValue; otherwise it gets the
            ' date parsed from lblAfterDate.
            If chkNewerThan.CheckState = CheckState.Unchecked Then
                cCounter.DoCount(cJob.ParsedSources, cJob.IncludeExt, Date.MinValue)
            Else
                cCounter.DoCount(cJob.ParsedSources, cJob.IncludeExt, DateValue(lblAfterDate.Text))
            End If

        Catch ex As Exception
            cLog.AddAction(Err.Description, _
                              System.Reflection.MethodInfo.GetCurrentMethod())
        End Try

    End Sub

#End Region

    Public Sub cCounter_CountDone(ByVal FileCount As Integer) Handles cCounter.CountDone
        Try

            AddToStatusAndList(eListIndex.iCount, "Count done: " & FileCount & " files.")

            ' TotalFileCount is set before CountRunning is cleared, and CountDone lets ShowInfo
            ' start its fraction and time estimate.
            CountDone = True
            TotalFileCount = FileCount
            CountRunning = False

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

#Region "Run"

    Private Sub DoRun()

        Dim strErrorText As String = ""
        Dim bolError As Boolean
        Dim parsedsource As String

        colErrors.Clear()

        Try
            tsbCount.Text = ""

            TabControl1.SelectedTab = TabCopyProgress

            bolError = False


            FormToData()

            ' Drop out if destination is empty
            If txtDest.Text.Trim = "" Then
                bolError = True
                strErrorText = "Destination folder is blank."
                If Not QuietRunning Then
                    MsgBox(strErrorText)
                Else
                    AddErrorItem("Startup", strErrorText)
                    If ExitAfterRun Then
                        Me.Hide()
                        Application.DoEvents()
                        End
                    End If
                End If
                Exit Sub
            End If

            ' Check folders ok

            For Each parsedsource In cJob.ParsedSources
                ' Every source is checked; strErrorText is overwritten each time, so only the last
                ' missing folder is named.
                If cFile.FolderExists(parsedsource) = False Then
                    bolError = True
                    strErrorText = "Source folder " & parsedsource & " not found."
                End If
            Next

            ' The same-folder and nesting checks run only when every source exists.
            If Not bolError Then

                For Each parsedsource In cJob.ParsedSources

                    ' Each source is compared with its own destination: equal, destination inside
                    ' source, or source inside destination; any match blocks the run.
                    If cText.StringsEqual(parsedsource, cJob.ParsedDest(parsedsource)) Then
                        strErrorText = "Source and destination folders are the same."
                        bolError = True
                    End If

                    If cText.StringContains(parsedsource, cJob.ParsedDest(parsedsource)) Then
                        strErrorText = "Destination folder is contained within the source folder."
                        bolError = True
                    End If

                    If cText.StringContains(cJob.ParsedDest(parsedsource), parsedsource) Then
                        strErrorText = "Source folder is contained within the destination folder."
                        bolError = True
                    End If

                Next

            End If

            If bolError Then

                If Not QuietRunning Then
                    MsgBox(strErrorText)
                Else
                    AddErrorItem("Startup", strErrorText)
                    If ExitAfterRun Then
                        Me.Hide()
                        Application.DoEvents()
                        End
                    End If
                End If

            Else

                ' Setup happens only when all checks pass. The button becomes "Stop", fresh
                ' cleanup and copy objects are made for this run, and StartTime is the
                ' seconds-since-midnight value that ShowInfo subtracts from.
                Running = True
                cmdGo.Text = "Stop"
                cmdDoCount.Enabled = True
                tsbCopy.Text = "Beginning copy process"
                cDelay.DoEvents()

                ClearInfo()

                cSubs.BusyBGmouse()

                cCleanup = New clsCleanup()
                cCopyFolder = New LibSpacejockWin.SJCopy.clsXcopy()

                StartTime = DateAndTime.Timer

                TimerShowInfo.Enabled = True
                TimerShowInfo.Interval = 250

                ' Cleanup runs first, and only for sync jobs. Counting follows only if the job
                ' asks for it, then the copy. Each later step is skipped once StopRunning is set,
                ' and AllFinished runs in every case.
                If cJob.Sync Then
                    DoCleanup()
                End If

                If Not StopRunning Then
                    If cJob.DoCount Then
                        DoCount()
                    End If
                End If

                If Not StopRunning Then
                    DoCopy()
                End If

                AllFinished()

            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

#End Region

End Class
