Imports LibSpacejockWin.SJCopy

Public Class CommandLineTests
    ''' <summary>
    ''' recent.doc fails the -EXT filter, and old.txt, dated three days back, is older than the
    ''' -AFTER=YESTERDAY cutoff, so recent.txt must be the only file in the copy of "my source". The
    ''' quotes keep the source path, which has a space in it, as one argument.
    ''' </summary>
    <Fact>
    Public Sub AfterYesterdayAsTheLastOptionCopiesOnlyRecentFiles()
        Using R As New Run
            Dim Source As String = R.Make("my source/")
            R.Make("my source/recent.txt")
            R.Make("my source/recent.doc")
            File.SetLastWriteTime(R.Make("my source/old.txt"), Today.AddDays(-3))
            R.Start("-EXT=*.txt """ & Source & """ " & R.Home & "/dest -SYNC -AFTER=YESTERDAY")
            Assert.Equal({Path.Combine(R.Home, "dest", "my source", "recent.txt")}, Directory.GetFiles(Path.Combine(R.Home, "dest", "my source")))
        End Using
    End Sub

    ''' <summary>
    ''' In "first", b.tmp matches the excluded *.tmp, and in "second" the folder named skipped is
    ''' left out, so only a.txt and d.txt should arrive.
    ''' </summary>
    <Fact>
    Public Sub JobFileAsTheOnlyArgumentRunsThatJob()
        Using R As New Run
            Dim Job As New clsJob With {.DestFolder = R.Make("dest/") & "/", .FilterExcludeExt = True, .ExcludeExt = "*.tmp",
                                        .FilterExcludeFolders = True, .ExcludeFoldersString = "skipped"}
            Job.SetSource(R.Make("first/") & vbCrLf & vbCrLf & R.Make("second/") & vbCrLf)
            R.Make("first/a.txt")
            R.Make("first/b.tmp")
            R.Make("second/skipped/c.txt")
            R.Make("second/d.txt")
            ' The saved job file is quoted because its name holds a space, and it is passed as the
            ' only argument.
            R.Start("""" & R.Make("my job.yCopy2", Job.DataAsXML()) & """")
            Dim Copied = Directory.GetFiles(Path.Combine(R.Home, "dest"), "*", SearchOption.AllDirectories).OrderBy(Function(f) f)
            Assert.Equal({Path.Combine(R.Home, "dest/first/a.txt"), Path.Combine(R.Home, "dest/second/d.txt")}, Copied)
        End Using
    End Sub

    <Fact>
    Public Sub FailedFileLeavesAnErrorlogNamingItAndTheRestIsCopied()
        Using R As New Run
            Dim Source As String = R.Make("src/")
            R.Make("src/good.txt")
            R.Make("src/left out/x.txt")
            ' ln -s to a path that does not exist leaves a dangling link named broken.txt, so
            ' reading that one file fails while good.txt still copies. This ties the test to
            ' systems that have ln.
            Process.Start("ln", "-s " & R.Home & "/missing " & Source & "/broken.txt").WaitForExit()
            ' The exclude list file holds the folder name "left out", so x.txt must not reach the
            ' destination.
            R.Start(Source & " " & R.Home & "/dest -EXCLUDEFOLDERS=" & R.Make("excludes.lst", "left out"))
            Assert.Equal({Path.Combine(R.Home, "dest/src/good.txt")}, Directory.GetFiles(Path.Combine(R.Home, "dest"), "*", SearchOption.AllDirectories))
            ' Assert.Single demands exactly one error log in the data folder, and that log must
            ' name the file that could not be read.
            Dim ErrorLog As String = Assert.Single(Directory.GetFiles(R.DataPath, "Errorlog *.txt"))
            Assert.Contains("broken.txt", File.ReadAllText(ErrorLog))
        End Using
    End Sub
End Class
