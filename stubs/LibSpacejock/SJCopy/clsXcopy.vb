' Working replacement of the LibSpacejock library, which is not to be had: the copy engine. A reading
' thread walks the sources and holds small files in a memory cache; a writing thread writes them out.
' Larger files are copied directly in blocks by the reading thread.
Imports System.Threading
Imports LibSpacejockWin.Globals.modGlobals

Namespace LibSpacejockWin.SJCopy
    Public Class clsXcopy
        Public Event Progress(ProgressString As String)
        Public Event CopyProgress(AmountCopied As Long, FileSize As Long)
        Public Event DoingFolder(Folder As String)
        Public Event ErrorRpt(ErrorRptString As String, Ex As Exception)
        Public Event FinishedCopy()
        Public Event CopyStopped()

        Private Class CachedFile
            Public Source As String
            Public Dest As String
            Public Data As Byte()
            Public LastWrite As Date
        End Class

        Private Const MB As Double = 1048576
        Private ReadOnly mLock As New Object
        Private ReadOnly mQueue As New Queue(Of CachedFile)
        Private mCacheBytes As Long
        Private mMaxFileBytes As Long
        Private mMaxMemBytes As Long
        Private mJob As clsJob
        Private mContext As SynchronizationContext
        Private mReader As Thread
        Private mWriter As Thread
        Private mReadDone As Boolean
        Private mStop As Boolean
        Private mFailed As Boolean
        Private mEnded As Boolean
        Private mPaused As Boolean
        Private mReadingPaused As Boolean
        Private mWritingPaused As Boolean
        Private mProcessed As Integer
        Private mCopied As Integer

        Public ReadOnly Property Paused As Boolean
            Get
                Return mPaused
            End Get
        End Property

        Public ReadOnly Property ReadingPaused As Boolean
            Get
                Return mReadingPaused
            End Get
        End Property

        Public ReadOnly Property WritingPaused As Boolean
            Get
                Return mWritingPaused
            End Get
        End Property

        ''' <summary>Files that passed the extension and date filters, copied or already up to date.</summary>
        Public ReadOnly Property FilesProcessed As Integer
            Get
                Return mProcessed
            End Get
        End Property

        Public Function ReadTotalFilesCopied() As Integer
            Return mCopied
        End Function

        Public Function ReadMaxCacheMB() As Double
            Return mMaxMemBytes / MB
        End Function

        Public Function ReadCacheUseMB() As Double
            Return mCacheBytes / MB
        End Function

        Public Function ReadLoadedCount() As Integer
            SyncLock mLock
                Return mQueue.Count
            End SyncLock
        End Function

        ''' <summary>Reads MaxCacheFileSizeMB and MaxCacheMemMB from the settings.</summary>
        Public Sub SetupCache()
            SyncLock mLock
                mMaxFileBytes = CLng(cSettings.sGet("MaxCacheFileSizeMB", 0.5) * MB)
                mMaxMemBytes = CLng(cSettings.sGet("MaxCacheMemMB", 256) * MB)
                Monitor.PulseAll(mLock)
            End SyncLock
        End Sub

        ''' <summary>Starts the copy in the background and returns at once.</summary>
        Public Sub StartCopy(Job As clsJob)
            mJob = Job
            mContext = SynchronizationContext.Current
            SetupCache()
            mReader = New Thread(AddressOf ReadAll) With {.IsBackground = True}
            mWriter = New Thread(AddressOf WriteAll) With {.IsBackground = True}
            mReader.Start()
            mWriter.Start()
        End Sub

        Public Sub PauseUnpause()
            mPaused = Not mPaused
        End Sub

        ''' <summary>Ends the workers and returns once they have ended, having raised CopyStopped.</summary>
        Public Sub StopCopy()
            mStop = True
            SyncLock mLock
                Monitor.PulseAll(mLock)
            End SyncLock
            If mReader Is Nothing Then Return
            mReader.Join()
            mWriter.Join()
            SyncLock mLock
                mQueue.Clear()
                mCacheBytes = 0
            End SyncLock
            If ClaimEnd() Then
                RaiseEvent CopyStopped()
                PostTo(mContext, Sub() RaiseEvent FinishedCopy())
            End If
        End Sub

        Private Function ClaimEnd() As Boolean
            SyncLock mLock
                If mEnded Then Return False
                mEnded = True
                Return True
            End SyncLock
        End Function

        Private Sub ReportError(Text As String, Ex As Exception)
            cLog.AddAction(Text & ": " & Ex.Message)
            PostTo(mContext, Sub() RaiseEvent ErrorRpt(Text, Ex))
        End Sub

        Private Sub WaitWhilePaused()
            WaitWhile(Function() mPaused AndAlso Not mStop)
        End Sub

        Private Sub ReadAll()
            Try
                For Each Source As String In mJob.ParsedSources
                    If mStop Then Exit For
                    ScanFolder(Source, mJob.ParsedDest(Source))
                Next
            Catch ex As Exception
                mFailed = True
                ReportError("Copy failed", ex)
            Finally
                SyncLock mLock
                    mReadDone = True
                    Monitor.PulseAll(mLock)
                End SyncLock
            End Try
        End Sub

        Private Sub ScanFolder(Folder As String, Dest As String)
            If mJob.IsExcludedFolder(Folder) Then Return
            Dim Files, Folders As String()
            Try
                Files = Directory.GetFiles(Folder)
                Folders = Directory.GetDirectories(Folder)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                ReportError("Could not read folder " & Folder, ex)
                Return
            End Try
            If Not mJob.IgnoreNoBackupYCP AndAlso clsJob.HasNoBackup(Files) Then Return
            RaiseEvent DoingFolder(Folder)
            Array.Sort(Files)
            Array.Sort(Folders)
            For Each Source As String In Files
                WaitWhilePaused()
                If mStop Then Return
                Try
                    CopyOne(New FileInfo(Source), Dest & Path.GetFileName(Source))
                Catch ex As Exception
                    ReportError("Could not copy " & Source, ex)
                End Try
            Next
            For Each SubFolder As String In Folders
                If mStop Then Return
                ScanFolder(SubFolder & Path.DirectorySeparatorChar, Dest & Path.GetFileName(SubFolder) & Path.DirectorySeparatorChar)
            Next
        End Sub

        Private Function PassesFilters(Info As FileInfo) As Boolean
            If mJob.FilterIncludeExt AndAlso Not clsFile.ExtMatches(Info.Name, mJob.IncludeExt) Then Return False
            If mJob.FilterExcludeExt AndAlso mJob.ExcludeExt.Trim() <> "" AndAlso clsFile.ExtMatches(Info.Name, mJob.ExcludeExt) Then Return False
            If mJob.FilterDate AndAlso Info.LastWriteTime <= mJob.AfterDate Then Return False
            Return True
        End Function

        ''' <summary>False where the destination, or with Differential the primary folder, already holds the
        ''' file and, with OnlyCopyNewer, the source is not newer than that copy.</summary>
        Private Function NeedsCopy(Info As FileInfo, Dest As String) As Boolean
            If mJob.Differential AndAlso mJob.DifferentialPrimaryFolder.Trim() <> "" Then
                Dim Primary As String = clsJob.AddSlash(mJob.DifferentialPrimaryFolder.Trim()) & Dest.Substring(clsJob.AddSlash(mJob.DestFolder).Length)
                If File.Exists(Primary) AndAlso Not (mJob.OnlyCopyNewer AndAlso IsNewer(Info, Primary)) Then Return False
            End If
            If mJob.OnlyCopyNewer AndAlso File.Exists(Dest) Then Return IsNewer(Info, Dest)
            Return True
        End Function

        ''' <summary>Newer by more than the two seconds that some file systems round a time to.</summary>
        Private Shared Function IsNewer(Info As FileInfo, Copy As String) As Boolean
            Return (Info.LastWriteTime - File.GetLastWriteTime(Copy)).TotalSeconds > 2
        End Function

        Private Sub CopyOne(Info As FileInfo, Dest As String)
            If Not PassesFilters(Info) Then Return
            Interlocked.Increment(mProcessed)
            If Not NeedsCopy(Info, Dest) Then Return
            Dim Size As Long = Info.Length
            If Size > mMaxFileBytes Then
                RaiseEvent Progress("Copying " & Info.FullName)
                CopyDirect(Info, Dest)
                Return
            End If
            SyncLock mLock
                Do While Not mStop AndAlso mCacheBytes > 0 AndAlso mCacheBytes + Size > mMaxMemBytes
                    mReadingPaused = True
                    Monitor.Wait(mLock, 200)
                Loop
                mReadingPaused = False
            End SyncLock
            If mStop Then Return
            Dim Item As New CachedFile With {.Source = Info.FullName, .Dest = Dest, .Data = File.ReadAllBytes(Info.FullName), .LastWrite = Info.LastWriteTime}
            RaiseEvent Progress("Read " & Info.FullName)
            SyncLock mLock
                mQueue.Enqueue(Item)
                mCacheBytes += Item.Data.Length
                Monitor.PulseAll(mLock)
            End SyncLock
        End Sub

        Private Sub CopyDirect(Info As FileInfo, Dest As String)
            Directory.CreateDirectory(Path.GetDirectoryName(Dest))
            If File.Exists(Dest) Then File.SetAttributes(Dest, FileAttributes.Normal)
            Dim Buffer(1048575) As Byte
            Dim Done As Long = 0
            Using Input As FileStream = Info.OpenRead(), Output As FileStream = File.Create(Dest)
                Do
                    WaitWhilePaused()
                    If mStop Then Exit Do
                    Dim Count As Integer = Input.Read(Buffer, 0, Buffer.Length)
                    If Count = 0 Then Exit Do
                    Output.Write(Buffer, 0, Count)
                    Done += Count
                    RaiseEvent CopyProgress(Done, Info.Length)
                Loop
            End Using
            If mStop Then
                ' A part-copied file would look newer than its source next time.
                File.Delete(Dest)
                Return
            End If
            File.SetLastWriteTime(Dest, Info.LastWriteTime)
            Interlocked.Increment(mCopied)
        End Sub

        Private Sub WriteAll()
            Try
                Do
                    Dim Item As CachedFile
                    SyncLock mLock
                        Do While mQueue.Count = 0 AndAlso Not mReadDone AndAlso Not mStop
                            mWritingPaused = True
                            Monitor.Wait(mLock, 200)
                        Loop
                        mWritingPaused = False
                        If mStop OrElse mQueue.Count = 0 Then Exit Do
                        Item = mQueue.Peek()
                    End SyncLock
                    WaitWhilePaused()
                    If mStop Then Exit Do
                    Try
                        Directory.CreateDirectory(Path.GetDirectoryName(Item.Dest))
                        If File.Exists(Item.Dest) Then File.SetAttributes(Item.Dest, FileAttributes.Normal)
                        File.WriteAllBytes(Item.Dest, Item.Data)
                        File.SetLastWriteTime(Item.Dest, Item.LastWrite)
                        Interlocked.Increment(mCopied)
                        RaiseEvent Progress("Wrote " & Item.Dest)
                    Catch ex As Exception
                        ReportError("Could not copy " & Item.Source & " to " & Item.Dest, ex)
                    End Try
                    SyncLock mLock
                        mQueue.Dequeue()
                        mCacheBytes -= Item.Data.Length
                        Monitor.PulseAll(mLock)
                    End SyncLock
                Loop
            Catch ex As Exception
                mFailed = True
                ReportError("Copy failed", ex)
            End Try
            mReader.Join()
            If mStop OrElse Not ClaimEnd() Then Return
            If mFailed Then PostTo(mContext, Sub() RaiseEvent CopyStopped())
            PostTo(mContext, Sub() RaiseEvent FinishedCopy())
        End Sub
    End Class
End Namespace
