' Counts the files that match an extension filter across a set of folders, on a background thread.
' DoCount stores its inputs in fields and starts a BackgroundWorker; the work handler fills a
' collection per folder through cFile and adds each size to TotalFileCount. When the work ends,
' CountDone reports the total. Events from cFile are passed on as Progress and FillingFolder.
' StopFill sets a flag that is checked after each folder.
Imports System.ComponentModel
Imports LibSpacejock
Friend Class clsCounter
    Dim colFolders As New Collection
    Dim ValidExt As String
    Dim AfterDate As Date
    Dim TotalFileCount As Integer
    Public Event CountDone(FileCount As Integer)
    Public Event Progress(Filecount As Integer)
    Public Event FillingFolder(Foldername As String)
    Public Event ErrorRpt(ErrorDetails As String)
    WithEvents cFile As New LibSpacejockWin.clsFile
    Dim mvarStop As Boolean

    Public Sub StopFill()
        cFile.StopFillFiles()
        mvarStop = True
    End Sub
    Public Sub DoCount(FolderCollection As Collection, vValidExt As String, Optional vAfterDate As Date = Nothing)
        colFolders = FolderCollection
        ValidExt = vValidExt
        AfterDate = vAfterDate
        ' Reset here so that an earlier StopFill does not end this run at once.
        mvarStop = False
        Dim BGWork As New BackgroundWorker
        BGWork.WorkerSupportsCancellation = True
        AddHandler BGWork.DoWork, AddressOf BGWork_DoWork
        AddHandler BGWork.RunWorkerCompleted, AddressOf BGWork_Done
        BGWork.RunWorkerAsync()

    End Sub
    Private Sub BGWork_DoWork()
        Dim collFil As New clsCollection(Of String)
        Dim Folder As String
        TotalFileCount = 0
        For Each Folder In colFolders
            RaiseEvent FillingFolder("Counting files in " & Folder)
            collFil.Clear()
            ' An omitted date is Nothing, whose year is 1, so this branch counts without a date
            ' filter.
            If Year(AfterDate) <= 1900 Then
                cFile.FillFilesRecursed(Folder, ValidExt, collFil)
            Else
                cFile.FillFilesAfterDateRecursed(Folder, ValidExt, collFil, AfterDate)
            End If
            TotalFileCount += collFil.Count
            ' Checked only after a folder is complete. On stop, CountDone still fires with the
            ' partial total, and the finished message is skipped.
            If mvarStop Then Exit Sub
        Next
        RaiseEvent FillingFolder("Finished counting files")
    End Sub
    Private Sub BGWork_Done()
        RaiseEvent CountDone(TotalFileCount)
    End Sub

    Private Sub cFile_Count(ItemCount As Long) Handles cFile.Count
        RaiseEvent Progress(ItemCount)
    End Sub

    Private Sub cFile_FillingFolder(FolderName As String) Handles cFile.FillingFolder
        RaiseEvent FillingFolder(FolderName)
    End Sub
End Class
