' Working replacement of the LibSpacejock library, which is not to be had: one copy job's settings.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Xml.Linq

Namespace LibSpacejockWin.SJCopy
    Public Class clsJob
        Private Shared ReadOnly Files As New clsFile
        Private mSourceRaw As String = ""
        Private ReadOnly mSources As New List(Of String)
        Private mDest As String = ""
        Private ReadOnly mExcludePatterns As New List(Of String)
        Private ReadOnly mExcludeNames As New List(Of String)

        Public Property Sync As Boolean
        Public Property DoCount As Boolean
        Public Property AfterDate As Date
        Public Property FilterDate As Boolean
        Public Property OnlyCopyNewer As Boolean
        Public Property IgnoreNoBackupYCP As Boolean
        Public Property FilterExcludeFolders As Boolean
        Public Property ExcludeFoldersFile As String = ""
        Public Property ExcludeFoldersString As String = ""
        Public Property FilterIncludeExt As Boolean
        Public Property IncludeExt As String = ""
        Public Property FilterExcludeExt As Boolean
        Public Property ExcludeExt As String = ""
        Public Property Differential As Boolean
        Public Property DifferentialPrimaryFolder As String = ""

        ''' <summary>The properties that a job file holds, beside the source text and the destination.</summary>
        Private Shared ReadOnly SavedProperties As String() = {"Sync", "DoCount", "AfterDate", "FilterDate", "OnlyCopyNewer",
            "IgnoreNoBackupYCP", "FilterExcludeFolders", "ExcludeFoldersFile", "ExcludeFoldersString", "FilterIncludeExt",
            "IncludeExt", "FilterExcludeExt", "ExcludeExt", "Differential", "DifferentialPrimaryFolder"}

        ''' <summary>The Source(s) text, one folder a line.</summary>
        Public Sub SetSource(Text As String)
            mSourceRaw = Text
            mSources.Clear()
            For Each Line As String In Text.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                If Line.Trim() <> "" Then mSources.Add(AddSlash(Line.Trim()))
            Next
        End Sub

        Public ReadOnly Property JoinedSourceRaw As String
            Get
                Return mSourceRaw
            End Get
        End Property

        Public ReadOnly Property SourceCount As Integer
            Get
                Return mSources.Count
            End Get
        End Property

        ''' <summary>Source Index, counted from 1.</summary>
        Public ReadOnly Property ParsedSource(Index As Integer) As String
            Get
                Return mSources(Index - 1)
            End Get
        End Property

        Public ReadOnly Property ParsedSources As Collection
            Get
                Dim Result As New Collection
                For Each s As String In mSources
                    Result.Add(s)
                Next
                Return Result
            End Get
        End Property

        Public Property DestFolder As String
            Get
                Return mDest
            End Get
            Set(Value As String)
                mDest = Value
            End Set
        End Property

        Public ReadOnly Property UnparsedDestFolder As String
            Get
                Return mDest
            End Get
        End Property

        ''' <summary>Where a source's files go: DestFolder, the source folder's own name, and a separator.</summary>
        Public Function ParsedDest(Source As String) As String
            Return AddSlash(mDest) & Path.GetFileName(Source.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)) & Path.DirectorySeparatorChar
        End Function

        Friend Shared Function AddSlash(Folder As String) As String
            Return Files.AddSlashIfMissing(Folder)
        End Function

        ''' <summary>True where a folder's files include NoBackup.ycp, in any case.</summary>
        Friend Shared Function HasNoBackup(Files As String()) As Boolean
            Return Files.Any(Function(f) String.Equals(Path.GetFileName(f), "NoBackup.ycp", StringComparison.OrdinalIgnoreCase))
        End Function

        ''' <summary>Builds the excluded folders from ExcludeFoldersString (full paths or names, regex
        ''' allowed, separated with ;) and the lines of ExcludeFoldersFile (plain names or paths).</summary>
        Public Sub SetupFilteredFolders()
            mExcludePatterns.Clear()
            mExcludeNames.Clear()
            For Each Entry As String In ExcludeFoldersString.Split(";"c)
                If Entry.Trim() <> "" Then mExcludePatterns.Add(Entry.Trim())
            Next
            If ExcludeFoldersFile.Trim() <> "" Then
                For Each Line As String In File.ReadAllLines(ExcludeFoldersFile.Trim())
                    If Line.Trim() <> "" Then mExcludeNames.Add(Line.Trim())
                Next
            End If
        End Sub

        ''' <summary>True where FilterExcludeFolders is on and the folder's name or full path is excluded.</summary>
        Friend Function IsExcludedFolder(Folder As String) As Boolean
            If Not FilterExcludeFolders Then Return False
            Dim Full As String = Folder.TrimEnd(Path.DirectorySeparatorChar)
            Dim Name As String = Path.GetFileName(Full)
            For Each Entry As String In mExcludeNames.Concat(mExcludePatterns)
                Dim Plain As String = Entry.TrimEnd(Path.DirectorySeparatorChar)
                If String.Equals(Plain, Name, StringComparison.OrdinalIgnoreCase) OrElse String.Equals(Plain, Full, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            For Each Pattern As String In mExcludePatterns
                Try
                    If Regex.IsMatch(Name, "^(?:" & Pattern & ")$", RegexOptions.IgnoreCase) OrElse Regex.IsMatch(Full, "^(?:" & Pattern & ")$", RegexOptions.IgnoreCase) Then Return True
                Catch ex As ArgumentException
                    ' Not a valid pattern: it was compared as plain text above.
                End Try
            Next
            Return False
        End Function

        ''' <summary>The whole job as XML text.</summary>
        Public Function DataAsXML() As String
            Dim Root As New XElement("yCopy2Job", New XElement("Source", mSourceRaw), New XElement("DestFolder", mDest))
            For Each Name As String In SavedProperties
                Root.Add(New XElement(Name, Convert.ToString(GetType(clsJob).GetProperty(Name).GetValue(Me), CultureInfo.InvariantCulture)))
            Next
            Return Root.ToString()
        End Function

        ''' <summary>Reads a job back from DataAsXML's text.</summary>
        Public Sub CreateFromXML(Xml As String)
            Dim Root As XElement = XElement.Parse(Xml)
            SetSource(CStr(Root.Element("Source")))
            mDest = CStr(Root.Element("DestFolder"))
            For Each Name As String In SavedProperties
                Dim Item As XElement = Root.Element(Name)
                If Item Is Nothing Then Continue For
                Dim Prop As Reflection.PropertyInfo = GetType(clsJob).GetProperty(Name)
                Prop.SetValue(Me, Convert.ChangeType(Item.Value, Prop.PropertyType, CultureInfo.InvariantCulture))
            Next
        End Sub
    End Class
End Namespace
