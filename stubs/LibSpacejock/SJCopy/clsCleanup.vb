' Working replacement of the LibSpacejock library, which is not to be had: the Sync cleanup, which erases
' from each source's destination what the source no longer has.
Imports System.Threading

Namespace LibSpacejockWin.SJCopy
    Public Class clsCleanup
        Public Event DoingFolder(Folder As String)
        Public Event Progress(ProgressString As String)
        Public Event ErrorRpt(ErrorRptString As String)
        Public Event Finished()

        Private mJob As clsJob
        Private mContext As SynchronizationContext
        Private mThread As Thread
        Private mStop As Boolean
        Private mPaused As Boolean
        Private mSuccessful As Boolean
        Private mFiles As Integer
        Private mFolders As Integer

        ''' <summary>True where the cleanup ran to its end unstopped.</summary>
        Public ReadOnly Property CleanupSuccessful As Boolean
            Get
                Return mSuccessful
            End Get
        End Property

        Public Function ReadProcessedFileCount() As Integer
            Return mFiles
        End Function

        Public Function ReadProcessedFolderCount() As Integer
            Return mFolders
        End Function

        ''' <summary>Starts the cleanup in the background and returns at once.</summary>
        Public Sub DoCleanup(Job As clsJob)
            mJob = Job
            mContext = SynchronizationContext.Current
            mThread = New Thread(AddressOf Run) With {.IsBackground = True}
            mThread.Start()
        End Sub

        Public Sub PauseUnpause()
            mPaused = Not mPaused
        End Sub

        ''' <summary>Ends the worker and returns once it has ended.</summary>
        Public Sub StopNow()
            mStop = True
            If mThread IsNot Nothing Then mThread.Join()
        End Sub

        Private Sub ReportError(Text As String)
            PostTo(mContext, Sub() RaiseEvent ErrorRpt(Text))
        End Sub

        Private Sub Run()
            Try
                For Each Source As String In mJob.ParsedSources
                    If mStop Then Exit For
                    Dim Dest As String = mJob.ParsedDest(Source)
                    If Directory.Exists(Dest) AndAlso Directory.Exists(Source) Then Clean(Source, Dest)
                Next
                mSuccessful = Not mStop
            Catch ex As Exception
                ReportError("Cleanup failed: " & ex.Message)
            End Try
            PostTo(mContext, Sub() RaiseEvent Finished())
        End Sub

        Private Sub WaitWhilePaused()
            WaitWhile(Function() mPaused AndAlso Not mStop)
        End Sub

        Private Sub Clean(Source As String, Dest As String)
            RaiseEvent DoingFolder(Dest)
            For Each DestFile As String In Directory.GetFiles(Dest)
                WaitWhilePaused()
                If mStop Then Return
                If Not File.Exists(Source & Path.GetFileName(DestFile)) Then
                    Try
                        File.SetAttributes(DestFile, FileAttributes.Normal)
                        File.Delete(DestFile)
                        mFiles += 1
                        RaiseEvent Progress("Deleted " & DestFile)
                    Catch ex As Exception
                        ReportError("Could not delete " & DestFile & ": " & ex.Message)
                    End Try
                End If
            Next
            For Each DestFolder As String In Directory.GetDirectories(Dest)
                If mStop Then Return
                Dim SourceFolder As String = Source & Path.GetFileName(DestFolder) & Path.DirectorySeparatorChar
                If Not Directory.Exists(SourceFolder) OrElse (Not mJob.IgnoreNoBackupYCP AndAlso clsJob.HasNoBackup(Directory.GetFiles(SourceFolder))) Then
                    Try
                        DeleteTree(DestFolder)
                    Catch ex As Exception
                        ReportError("Could not delete " & DestFolder & ": " & ex.Message)
                    End Try
                Else
                    Clean(SourceFolder, DestFolder & Path.DirectorySeparatorChar)
                End If
            Next
        End Sub

        ''' <summary>Erases a folder with all below it, counting each file and folder.</summary>
        Private Sub DeleteTree(Folder As String)
            For Each SubFolder As String In Directory.GetDirectories(Folder)
                DeleteTree(SubFolder)
            Next
            For Each DestFile As String In Directory.GetFiles(Folder)
                File.SetAttributes(DestFile, FileAttributes.Normal)
                File.Delete(DestFile)
                mFiles += 1
            Next
            Directory.Delete(Folder)
            mFolders += 1
            RaiseEvent Progress("Deleted " & Folder)
        End Sub
    End Class
End Namespace
