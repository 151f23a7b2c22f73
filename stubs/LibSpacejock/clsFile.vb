' Working replacement of the LibSpacejock library, which is not to be had: file and folder helpers.
Imports System.Text.RegularExpressions

Namespace LibSpacejockWin
    Public Class clsFile
        Public Event Count(ItemCount As Long)
        Public Event FillingFolder(FolderName As String)

        Private mStopFill As Boolean
        Private mFound As Long

        Public Function FolderExists(Folder As String) As Boolean
            Return Directory.Exists(Folder)
        End Function

        ''' <summary>The extension without its dot.</summary>
        Public Function ExtOnly(FileName As String) As String
            Return Path.GetExtension(FileName).TrimStart("."c)
        End Function

        Public Function PathOnly(FileName As String) As String
            Return Path.GetDirectoryName(FileName)
        End Function

        Public Function AddSlashIfMissing(Folder As String) As String
            If Folder = "" OrElse Folder.EndsWith(Path.DirectorySeparatorChar) Then Return Folder
            Return Folder & Path.DirectorySeparatorChar
        End Function

        ''' <summary>The drive letter; without one, the mount point of the volume that holds the path.</summary>
        Public Function DriveOnly(Folder As String) As String
            If Regex.IsMatch(Folder, "^[A-Za-z]:") Then Return Folder.Substring(0, 1)
            Dim Full As String = Path.GetFullPath(Folder)
            Dim Best As String = Path.GetPathRoot(Full)
            For Each d As DriveInfo In DriveInfo.GetDrives()
                Dim Root As String = AddSlashIfMissing(d.Name)
                If AddSlashIfMissing(Full).StartsWith(Root) AndAlso Root.Length > Best.Length Then Best = Root
            Next
            Return If(Best.Length > 1, Best.TrimEnd(Path.DirectorySeparatorChar), Best)
        End Function

        ''' <summary>Free space in KB of the volume named by DriveOnly & ":\"; 0 when it can't be read.</summary>
        Public Function DiskFree(Drive As String) As Decimal
            Try
                If Drive.EndsWith(":\") AndAlso Not Regex.IsMatch(Drive, "^[A-Za-z]:\\$") Then
                    Drive = Drive.Substring(0, Drive.Length - 2)
                End If
                If Drive = "" Then Drive = Path.DirectorySeparatorChar
                Return CDec(New DriveInfo(Drive).AvailableFreeSpace / 1024)
            Catch ex As Exception
                Return 0
            End Try
        End Function

        Public Sub ReadTextFile(FileName As String, ByRef Text As String)
            Text = File.ReadAllText(FileName)
        End Sub

        Public Sub WriteTextFile(FileName As String, Text As String, Append As Boolean)
            If Append Then File.AppendAllText(FileName, Text) Else File.WriteAllText(FileName, Text)
        End Sub

        Public Function OpenOutputUnicodeStream(FileName As String) As StreamWriter
            Return New StreamWriter(FileName, False, Text.Encoding.Unicode)
        End Function

        ''' <summary>Opens a file or web address with the desktop's default program.</summary>
        Public Sub RunFile(FileName As String)
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start(New ProcessStartInfo("xdg-open", """" & FileName & """") With {.UseShellExecute = False})
            Else
                Process.Start(New ProcessStartInfo(FileName) With {.UseShellExecute = True})
            End If
        End Sub

        Public Sub StopFillFiles()
            mStopFill = True
        End Sub

        Public Sub FillFilesRecursed(Folder As String, ValidExt As String, Files As LibSpacejock.clsCollection(Of String))
            FillFilesAfterDateRecursed(Folder, ValidExt, Files, Date.MinValue)
        End Sub

        ''' <summary>Adds every file below Folder whose extension is in ValidExt ("*.ext;..."; empty: all)
        ''' and that was last written after AfterDate.</summary>
        Public Sub FillFilesAfterDateRecursed(Folder As String, ValidExt As String, Files As LibSpacejock.clsCollection(Of String), AfterDate As Date)
            mStopFill = False
            mFound = 0
            Fill(Folder, ValidExt, Files, AfterDate)
            RaiseEvent Count(mFound)
        End Sub

        Private Sub Fill(Folder As String, ValidExt As String, Files As LibSpacejock.clsCollection(Of String), AfterDate As Date)
            If mStopFill Then Return
            RaiseEvent FillingFolder(Folder)
            Try
                For Each f As String In Directory.GetFiles(Folder)
                    If mStopFill Then Return
                    If ExtMatches(f, ValidExt) AndAlso File.GetLastWriteTime(f) > AfterDate Then
                        Files.Add(f)
                        mFound += 1
                        If mFound Mod 100 = 0 Then RaiseEvent Count(mFound)
                    End If
                Next
                For Each d As String In Directory.GetDirectories(Folder)
                    Fill(d, ValidExt, Files, AfterDate)
                Next
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            End Try
        End Sub

        ''' <summary>True where the file's extension is in the "*.ext" list separated with ;, or the list is empty.</summary>
        Public Shared Function ExtMatches(FileName As String, ExtList As String) As Boolean
            If ExtList Is Nothing OrElse ExtList.Trim() = "" Then Return True
            Dim Name As String = Path.GetFileName(FileName)
            For Each Pattern As String In ExtList.Split(";"c)
                Pattern = Pattern.Trim()
                If Pattern <> "" AndAlso Name.ToLowerInvariant() Like Pattern.ToLowerInvariant().Replace("[", "[[]") Then Return True
            Next
            Return False
        End Function
    End Class
End Namespace
