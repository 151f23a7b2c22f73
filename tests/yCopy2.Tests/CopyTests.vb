Imports System.Threading
Imports LibSpacejockWin.SJCopy

''' <summary>
''' Each test builds a throwaway tree under a Run's temporary Home and checks the destination tree
''' that results; the tests that drive clsXcopy directly wait on its events, because StartCopy
''' returns before the copy has ended.
''' </summary>
Public Class CopyTests
    <Fact>
    Public Sub CommandLineRunFiltersSyncsAndSkipsWhatThePrimaryHolds()
        Using R As New Run
            Dim Source As String = R.Make("job src/")
            R.Make("job src/a.txt", "a")
            R.Make("job src/big.txt", New String("b"c, 600000))
            R.Make("job src/skip.doc")
            R.Make("job src/sub/b.txt", "b")
            R.Make("job src/excluded/c.txt")
            R.Make("job src/nobak/NoBackup.ycp")
            R.Make("job src/nobak/d.txt", "d")
            R.Make("job src/inprimary.txt")
            R.Make("primary/job src/inprimary.txt")
            R.Make("dest/job src/stale.txt")
            Dim Excludes As String = R.Make("excludes.lst", "excluded")
            ' Expected result traced: skip.doc fails -EXT=*.txt; excluded/c.txt is cut by the
            ' folder name read from the excludes file; nobak/d.txt survives its NoBackup.ycp
            ' marker because of -IGNORE-NOBACKUP; inprimary.txt is skipped because the primary's
            ' copy was written after it; stale.txt is erased by -SYNC. The source path holds a
            ' space, so it is quoted.
            R.Start("""" & Source & """ " & R.Home & "/dest -SYNC -IGNORE-NOBACKUP -EXT=*.txt -EXCLUDEFOLDERS=" & Excludes &
                    " -DIFFERENTIALPRIMARY=" & R.Home & "/primary")
            Dim Copied As String = Path.Combine(R.Home, "dest", "job src")
            ' Strips the copied root plus one separator, so entries read like "sub/b.txt" and can
            ' be compared with the sorted list.
            Dim Found = Directory.GetFiles(Copied, "*", SearchOption.AllDirectories).Select(Function(f) f.Substring(Copied.Length + 1)).OrderBy(Function(f) f)
            Assert.Equal({"a.txt", "big.txt", "nobak/d.txt", "sub/b.txt"}, Found)
            ' The 600000 'b' characters are one byte each, so this length shows the large file
            ' arrived whole.
            Assert.Equal(600000, New FileInfo(Path.Combine(Copied, "big.txt")).Length)
        End Using
    End Sub

    Private Shared Function NewJob(R As Run) As clsJob
        ' Make trims the trailing slash, so one is added back. Copies land in dest/src, below the
        ' source folder's own name.
        Dim Job As New clsJob With {.DestFolder = R.Make("dest/") & "/", .OnlyCopyNewer = True}
        Job.SetSource(R.Make("src/"))
        Return Job
    End Function

    ''' <summary>Copies the job and waits for FinishedCopy.</summary>
    Private Shared Sub Copy(Job As clsJob)
        Dim Done As New ManualResetEventSlim
        Dim Copier As New clsXcopy
        AddHandler Copier.FinishedCopy, Sub() Done.Set()
        ' Folder filters are set up from the job's current settings right before each start,
        ' because tests change those settings after NewJob.
        Job.SetupFilteredFolders()
        Copier.StartCopy(Job)
        ' Wait returns False after 30 seconds without FinishedCopy, which fails the test instead
        ' of hanging it.
        Assert.True(Done.Wait(30000), "the copy did not finish")
    End Sub

    Private Shared Sub Cleanup(Job As clsJob)
        Dim Done As New ManualResetEventSlim
        Dim Cleaner As New clsCleanup
        AddHandler Cleaner.Finished, Sub() Done.Set()
        Cleaner.DoCleanup(Job)
        Assert.True(Done.Wait(30000), "the cleanup did not finish")
        ' Finishing is not enough; the cleaner must also report success.
        Assert.True(Cleaner.CleanupSuccessful)
    End Sub

    <Fact>
    Public Sub OnlyCopyNewerKeepsANewerDestinationAndWithoutItEverythingIsCopied()
        Using R As New Run
            Dim Job As clsJob = NewJob(R)
            ' The source is an hour older than the destination that is written next, so
            ' OnlyCopyNewer must leave "kept" alone. newer.txt, set an hour ahead, must replace
            ' its copy.
            File.SetLastWriteTime(R.Make("src/old.txt", "new text"), Now.AddHours(-1))
            R.Make("dest/src/old.txt", "kept")
            File.SetLastWriteTime(R.Make("src/newer.txt", "new text"), Now.AddHours(1))
            R.Make("dest/src/newer.txt", "replaced")
            Copy(Job)
            Assert.Equal("kept", File.ReadAllText(Path.Combine(R.Home, "dest/src/old.txt")))
            Assert.Equal("new text", File.ReadAllText(Path.Combine(R.Home, "dest/src/newer.txt")))
            ' With the newer-only check off, the older source overwrites the destination too.
            Job.OnlyCopyNewer = False
            Copy(Job)
            Assert.Equal("new text", File.ReadAllText(Path.Combine(R.Home, "dest/src/old.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub ExcludedFoldersByNameFullPathAndPatternAreLeftOutWithAllBelowThem()
        Using R As New Run
            Dim Job As clsJob = NewJob(R)
            R.Make("src/keep/a.txt")
            R.Make("src/byname/a.txt")
            R.Make("src/keep/bypath/a.txt")
            R.Make("src/cache123/deep/a.txt")
            Job.FilterExcludeFolders = True
            ' Shows the list rules: "; " separators with spaces, "ByName" matching the folder
            ' byname regardless of case, a full path, and the pattern cache\d+ matching cache123.
            ' The deep folder below cache123 must go with it.
            Job.ExcludeFoldersString = "ByName ; " & R.Home & "/src/keep/bypath; cache\d+"
            Copy(Job)
            Assert.True(File.Exists(Path.Combine(R.Home, "dest/src/keep/a.txt")))
            Assert.False(Directory.Exists(Path.Combine(R.Home, "dest/src/byname")))
            Assert.False(Directory.Exists(Path.Combine(R.Home, "dest/src/keep/bypath")))
            Assert.False(Directory.Exists(Path.Combine(R.Home, "dest/src/cache123")))
        End Using
    End Sub

    <Fact>
    Public Sub NoBackupFolderIsNotCopiedAndSyncErasesItsOldCopy()
        Using R As New Run
            Dim Job As clsJob = NewJob(R)
            ' Upper-case marker name, while the command-line test uses NoBackup.ycp, so the marker
            ' is matched without regard to case.
            R.Make("src/nobak/NOBACKUP.YCP")
            R.Make("src/nobak/a.txt")
            R.Make("src/keep.txt")
            R.Make("dest/src/nobak/old.txt")
            R.Make("dest/src/gone/old.txt")
            R.Make("dest/src/gone.txt")
            Copy(Job)
            Assert.False(File.Exists(Path.Combine(R.Home, "dest/src/nobak/a.txt")))
            ' Cleanup must remove every destination entry with no live source counterpart: the
            ' nobak folder, the gone folder and gone.txt.
            Cleanup(Job)
            ' GetFileSystemEntries returns full paths, hence the combined path.
            Assert.Equal({Path.Combine(R.Home, "dest/src/keep.txt")}, Directory.GetFileSystemEntries(Path.Combine(R.Home, "dest/src")))
        End Using
    End Sub

    <Fact>
    Public Sub DifferentialCopiesWhatThePrimaryLacksOrHoldsOlder()
        Using R As New Run
            Dim Job As clsJob = NewJob(R)
            Job.Differential = True
            Job.DifferentialPrimaryFolder = R.Make("primary/")
            R.Make("src/same.txt")
            R.Make("primary/src/same.txt")
            ' same.txt is written before its primary copy, so it is not newer and is skipped.
            ' changed.txt is set an hour ahead of its primary copy and added.txt has none, so both
            ' are copied.
            File.SetLastWriteTime(R.Make("src/changed.txt"), Now.AddHours(1))
            R.Make("primary/src/changed.txt")
            R.Make("src/added.txt")
            Copy(Job)
            Dim Names = Directory.GetFiles(Path.Combine(R.Home, "dest/src")).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f)
            Assert.Equal({"added.txt", "changed.txt"}, Names)
        End Using
    End Sub

    <Fact>
    Public Sub PausedCopyWritesNothingAndStopRaisesCopyStoppedThenFinishedCopy()
        Using R As New Run
            Dim Job As clsJob = NewJob(R)
            ' 200 files give the copier enough work that it cannot finish before it is paused and
            ' stopped.
            For i As Integer = 1 To 200
                R.Make("src/f" & i & ".txt")
            Next
            Dim Events As New List(Of String)
            Dim Copier As New clsXcopy
            AddHandler Copier.CopyStopped, Sub() Events.Add("CopyStopped")
            AddHandler Copier.FinishedCopy, Sub() Events.Add("FinishedCopy")
            ' Pausing before StartCopy means the half-second sleep must see no dest/src folder
            ' created at all.
            Copier.PauseUnpause()
            Copier.StartCopy(Job)
            Thread.Sleep(500)
            Assert.False(Directory.Exists(Path.Combine(R.Home, "dest/src")))
            Copier.StopCopy()
            ' The events can arrive on another thread, so the test polls for up to 5 seconds and
            ' then checks that CopyStopped came before FinishedCopy.
            SpinWait.SpinUntil(Function() Events.Count = 2, 5000)
            Assert.Equal({"CopyStopped", "FinishedCopy"}, Events)
        End Using
    End Sub

    <Fact>
    Public Sub FillFilesKeepsTheListedExtensionsAndLaterDates()
        Using R As New Run
            R.Make("src/a.TXT")
            R.Make("src/sub/b.doc")
            File.SetLastWriteTime(R.Make("src/sub/old.txt"), New Date(2000, 1, 1))
            R.Make("src/c.bin")
            Dim Found As New LibSpacejock.clsCollection(Of String)
            Dim Files As New LibSpacejockWin.clsFile
            ' Patterns are split on ";" and matched without regard to case (a.TXT is kept), with
            ' subfolders included (b.doc). old.txt, dated 2000, falls before the 2010 cutoff, and
            ' c.bin matches no pattern.
            Files.FillFilesAfterDateRecursed(R.Home & "/src", "*.txt;*.doc", Found, New Date(2010, 1, 1))
            Assert.Equal({"a.TXT", "b.doc"}, Found.Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        End Using
    End Sub
End Class
