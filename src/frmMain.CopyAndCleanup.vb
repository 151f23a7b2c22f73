' Drives a copy job from the main form: the Go button starts or stops a run, and the handlers here
' receive events from the cleanup and folder-copy workers. Most worker events only store their
' text in shared progress strings and set a matching Updated flag. They do not write to controls.
' Each worker's running flag is set just before it starts and is cleared when it finishes.
' AllFinished resets the form only once the counting, copying and cleanup flags are all false.
' Stopping sets StopRunning and then asks the counter, cleanup and copy workers to stop one by
' one.
Imports LibSpacejockWin
Imports LibSpacejockWin.Globals.modGlobals
Imports LibSpacejockWin.SJCopy
Imports LibSpacejock

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' One handler is shared by five checkboxes, but only chkNewerThan has any effect. When it is
    ''' checked, today's date is shown in lblAfterDate, and when it is unchecked the label is
    ''' hidden.
    ''' </summary>
    Private Sub chkAfter_CheckStateChanged(
                              ByVal eventSender As System.Object,
                              ByVal eventArgs As System.EventArgs
                            ) Handles chkDifferential.CheckStateChanged,
           chkNewerThan.CheckedChanged,
           chkExcludeFolderInFile.CheckStateChanged,
           chkExcludeFolders.CheckStateChanged,
           chkExcludeFiles.CheckStateChanged
        Try
            If eventSender IsNot chkNewerThan Then Exit Sub
            If chkNewerThan.Checked Then
                lblAfterDate.Visible = True
                lblAfterDate.Text = CStr(Now.Date)
            Else
                lblAfterDate.Visible = False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' The button toggles on Running. A second click during a run stops it instead of starting
    ''' another run.
    ''' </summary>
    Private Sub cmdGo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdGo.Click
        Try
            If Running Then
                StopEverything()
            Else
                ' AllFinished leaves StopRunning set to True, so it must be cleared here or the
                ' next run would start already flagged to stop.
                StopRunning = False
                DoRun()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' The button and tabs are disabled first so that settings cannot change while the stop
    ''' happens. Each worker's stop call has its own Try block, so one failing call does not prevent
    ''' the others.
    ''' </summary>
    Private Sub StopEverything()
        Try
            cmdGo.Enabled = False
            TabJobSettings.Enabled = False
            TabFilter.Enabled = False

            cmdGo.Text = "Stopping"
            StopRunning = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            ' The counter is stopped only if CountRunning shows that it was started.
            If CountRunning Then cCounter.StopFill()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            cCleanup.StopNow()
            SWClean.Print("Forcing stop")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Try
            cCopyFolder.StopCopy()
            SWCopying.Print("Forcing stop")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        cDelay.DoEventsForced()
    End Sub
    ''' <summary>
    ''' Every message goes to UpdateStatus. Only the clean, copy, count and error indexes are also
    ''' copied into their status strip label. Layout is suspended so that the label change is
    ''' applied in one pass.
    ''' </summary>
    Private Sub AddToStatusAndList(ByVal Listindex As eListIndex, ByVal StringToAdd As String)
        Try
            UpdateStatus(Listindex, StringToAdd)
            StatusStrip1.SuspendLayout()
            Select Case Listindex
                Case eListIndex.iClean : tsbClean.Text = StringToAdd
                Case eListIndex.iCopy : tsbCopy.Text = StringToAdd
                Case eListIndex.iCount : tsbCount.Text = StringToAdd
                Case eListIndex.iErrors : tsbStatus.Text = StringToAdd
            End Select
            StatusStrip1.ResumeLayout()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' CleanupRunning is cleared outside the Try block, so the flag resets even if building the
    ''' report throws.
    ''' </summary>
    Private Sub cCleanup_Finished() Handles cCleanup.Finished
        CleanupRunning = False
        Try
            If cCleanup.CleanupSuccessful Then
                ' Fix truncates the elapsed Timer seconds. For example, StartTime 100.0 with Timer
                ' at 112.7 reports 12 seconds.
                AddToStatusAndList(eListIndex.iClean, "Cleanup complete in " & Fix(DateAndTime.Timer - StartTime) & " seconds.")
                strCleanProgress = "Cleanup complete in " & Fix(DateAndTime.Timer - StartTime) & " seconds."
            Else
                AddToStatusAndList(eListIndex.iClean, "Cleanup failed.")
                strCleanProgress = "Cleanup failed"
            End If
            CleanUpdated = True
        Catch ex As Exception
        End Try
        Try
            ' The counter is stopped here only when no copy is still running. While a copy is in
            ' progress it is left going.
            If CountRunning And Not CopyRunning Then cCounter.StopFill()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cCleanup_Progress(ByVal ProgressString As String) Handles cCleanup.Progress
        strCleanProgress = ProgressString
        CleanUpdated = True
    End Sub
    ''' <summary>
    ''' These values hold the byte counts for the file currently being copied.
    ''' </summary>
    Private Sub cCopyFolder_CopyProgress(ByVal AmountCopied As Long, ByVal FileSize As Long) Handles cCopyFolder.CopyProgress
        mvarCopyFileProgress = AmountCopied
        mvarCopyFileSize = FileSize
    End Sub
    Private Sub cCopyFolder_Progress(ByVal ProgressString As String) Handles cCopyFolder.Progress
        ' Messages are routed by their case-sensitive prefix. For example, "Reading x" starts with
        ' "Read", so it goes to the read text. Any other prefix goes to the general progress text.
        If ProgressString.StartsWith("Wrote") Then
            strWriteProgress = ProgressString
            WriteUpdated = True
        ElseIf ProgressString.StartsWith("Read") Then
            strReadProgress = ProgressString
            ReadUpdated = True
        ElseIf ProgressString.StartsWith("Copying") Then
            strCopyingProgress = ProgressString
            CopyUpdated = True
        Else
            strProgress = ProgressString
            ProgressUpdated = True
        End If
    End Sub
    ''' <summary>
    ''' A cleanup error replaces both the error text and the cleanup text, and is recorded both in
    ''' the error list and in colErrors.
    ''' </summary>
    Private Sub cCleanup_ErrorRpt(ByVal ErrorRptString As String) Handles cCleanup.ErrorRpt
        strErrorProgress = ErrorRptString
        strCleanProgress = ErrorRptString
        ErrorUpdated = True
        CleanUpdated = True
        AddErrorItem("Cleanup", ErrorRptString)
        colErrors.Add(ErrorRptString)
    End Sub
    Private Sub cCopyFolder_ErrorRpt(ByVal ErrorRptString As String, ByVal Ex As System.Exception) Handles cCopyFolder.ErrorRpt
        strErrorProgress = ErrorRptString
        ErrorUpdated = True
        AddErrorItem("Copy", ErrorRptString)
        ' The exception message is added as a second error row, but only the report string goes
        ' into colErrors.
        AddErrorItem("Copy", Ex.Message)
        colErrors.Add(ErrorRptString)
    End Sub
    Private Sub cCleanup_DoingFolder(ByVal Folder As String) Handles cCleanup.DoingFolder
        strCleanProgress = "Cleanup scanning " & Folder
        CleanUpdated = True
    End Sub
    Private Sub cCopyFolder_DoingFolder(ByVal Folder As String) Handles cCopyFolder.DoingFolder
        strProgress = "Processing " & Folder
        ProgressUpdated = True
    End Sub
    ''' <summary>
    ''' CleanupRunning is set before the call, so AllFinished does not treat cleanup as done while
    ''' it is still running.
    ''' </summary>
    Private Sub DoCleanup()
        Try
            SWClean.Print("Cleaning stale files")
            CleanupRunning = True
            cCleanup.DoCleanup(cJob)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub DoCopy()
        Try
            ' Sources are counted from 1. Each destination is looked up from its parsed source
            ' string.
            For i As Integer = 1 To cJob.SourceCount
                SWProgress.Print("Copying " & cJob.ParsedSource(i) & " to " & cJob.ParsedDest(cJob.ParsedSource(i)))
            Next
            ' The flag is set before StartCopy for the same reason as in DoCleanup.
            CopyRunning = True
            cCopyFolder.StartCopy(cJob)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Private Sub AllFinished()

        ' Nothing happens while any of the three running flags is still true, so this only takes
        ' effect after the last worker has ended.
        If Not CountRunning And Not CopyRunning And Not CleanupRunning Then
            Try
                PBCacheMem.Value = 0
                PBCopyProgress.Value = 0
                SetupProgress(pbOverallCopy, 0, 1)
                SetupProgress(PBCacheMem, 0, 1)
                SetupProgress(PBCopyProgress, 0, 1)
                TimerShowInfo.Stop()
                ShowInfo()
                ' DoCleanup and DoCopy use these references, so they must be assigned again before
                ' another run.
                cCopyFolder = Nothing
                cCleanup = Nothing
                cCounter = Nothing
                cSubs.NormalMouse()

                cmdGo.Text = "Go"
                cmdGo.Enabled = True
                TabJobSettings.Enabled = True
                TabFilter.Enabled = True
                Running = False
                ' StopRunning stays True after completion, and cmdGo_Click clears it before the
                ' next DoRun.
                StopRunning = True
                cmdDoCount.Enabled = False
                PBCopyProgress.Value = 0
                Application.DoEvents()

                SWCopying.Print("Complete")
                SWProgress.Print("Complete")
                SWReading.Print("Complete")
                SWWriting.Print("Complete")


                cLog.AddAction("Job completed")
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
            ' The error report is written before the program exits, outside the Try block.
            If ExitAfterRun Then
                WriteErrors()
                ExitProgram()
            End If
        End If
    End Sub
    Private Sub frmMain_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Minimising the window marks the form as hidden.
        If WindowState = FormWindowState.Minimized Then
            Hidden = True
        End If
        If SuppressChange Then Exit Sub

    End Sub
End Class
