<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the built yCopy2.exe under mono as its user does, in a temporary HOME.</summary>
Friend Class Run
    Implements IDisposable

    Public ReadOnly Home As String = Path.Combine(Path.GetTempPath(), "yCopy2Test-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Home)
    End Sub

    ''' <summary>The settings folder: the program's folder under the user's application data.</summary>
    Public ReadOnly Property DataPath As String
        Get
            Return Path.Combine(Home, ".config", "yCopy2")
        End Get
    End Property

    ''' <summary>A path below Home; a name ending in / makes a folder, any other a file with Text in it.</summary>
    Public Function Make(Name As String, Optional Text As String = "x") As String
        Dim Full As String = Path.Combine(Home, Name)
        If Name.EndsWith("/") Then
            Directory.CreateDirectory(Full)
        Else
            Directory.CreateDirectory(Path.GetDirectoryName(Full))
            File.WriteAllText(Full, Text)
        End If
        Return Full.TrimEnd("/"c)
    End Function

    ''' <summary>Runs yCopy2.exe with Arguments and asserts that it ends by itself.</summary>
    Public Sub Start(Arguments As String)
        Dim Exe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "yCopy2.exe")
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ " & Arguments) With {.UseShellExecute = False, .WorkingDirectory = Home,
            .RedirectStandardOutput = True, .RedirectStandardError = True}
        Info.EnvironmentVariables("HOME") = Home
        Info.EnvironmentVariables.Remove("XDG_CONFIG_HOME")
        Using P As Process = Process.Start(Info)
            Dim Output = P.StandardOutput.ReadToEndAsync()
            Dim Errors = P.StandardError.ReadToEndAsync()
            Dim Ended As Boolean = P.WaitForExit(60000)
            If Not Ended Then P.Kill()
            Assert.True(Ended, "yCopy2 did not end by itself")
            P.WaitForExit()
            Console.WriteLine("yCopy2 " & Arguments & " ended with " & P.ExitCode & ": " & Output.Result & Errors.Result)
        End Using
    End Sub

    Public Function Log() As String
        Return File.ReadAllText(Path.Combine(DataPath, "log.txt"))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Home, True)
    End Sub
End Class
