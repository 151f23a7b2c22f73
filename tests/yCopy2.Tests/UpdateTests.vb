Imports LibSpacejockWin
Imports LibSpacejockWin.Globals.modGlobals

Public Class UpdateTests
    <Fact>
    Public Sub VersionCheckTellsNewerFromUpToDateAndUnreachable()
        Using R As New Run
            R.Make("site/yCopy2.ver", "2.1.0")
            R.Make("site/yCopy2Beta.ver", "2.0.0.0")
            ' Points the web site at a local folder as a file URI, so the version files are read
            ' straight from disk.
            cSettings.sSet("WebSite", New Uri(R.Home & "/site/").AbsoluteUri)
            Dim Said As New List(Of String)
            Using Updater As New frmUpdater(R.Make("settings.ini", ""), True)
                AddHandler Updater.NewVersionAvailable, Sub(Version) Said.Add("New: " & Version)
                AddHandler Updater.Status, Sub(Message) Said.Add(Message)
                Assert.True(Updater.DoCheckNow())
                For Each Beta As Boolean In {False, True}
                    Updater.CheckForUpdate(True, cWWW.GenVersionLink("yCopy2", Beta), cWWW.GenDetailsLink("yCopy2", Beta), "yCopy2Upd.exe", R.Home, "2.0.0.0", "yCopy2")
                Next
                ' The checks just made use up the due check, so DoCheckNow turns from True to
                ' False.
                Assert.False(Updater.DoCheckNow())
                ' Nothing listens on port 9 locally, so this check must report a failure.
                cSettings.sSet("WebSite", "http://127.0.0.1:9/")
                Updater.CheckForUpdate(True, cWWW.GenVersionLink("yCopy2", False), cWWW.GenDetailsLink("yCopy2", False), "yCopy2Upd.exe", R.Home, "2.0.0.0", "yCopy2")
            End Using
            ' Exactly three entries: the release offers 2.1.0, the beta reports up to date, and
            ' the unreachable site reports failure, each once.
            Assert.Equal(3, Said.Count)
            Assert.Equal("New: yCopy2 2.1.0", Said(0))
            Assert.Equal("yCopy2 is up to date (2.0.0.0).", Said(1))
            Assert.StartsWith("Update check failed: ", Said(2))
        End Using
    End Sub
End Class
