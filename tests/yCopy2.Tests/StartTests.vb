''' <summary>
''' Runs yCopy2.exe under mono with inputs it cannot act on and checks that it still exits by
''' itself. A missing source must leave the destination empty and log the command line, and a job
''' file with a blank destination must simply end.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub CommandLineWithMissingSourceEndsAndLogsTheCommand()
        Using R As New Run
            Dim Dest As String = R.Make("dest/")
            R.Start("""" & R.Home & "/no such folder"" " & Dest)
            Assert.Empty(Directory.GetFileSystemEntries(Dest))
            Assert.Contains("Command String: """ & R.Home & "/no such folder"" " & Dest, R.Log())
        End Using
    End Sub

    <Fact>
    Public Sub JobFileWithBlankDestinationEnds()
        Using R As New Run
            R.Make("src/a.txt")
            R.Start(R.Make("blank.yCopy2", "<yCopy2Job><Source>" & R.Home & "/src</Source><DestFolder></DestFolder></yCopy2Job>"))
        End Using
    End Sub
End Class
