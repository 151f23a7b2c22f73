' Working replacement of the LibSpacejock library, which is not to be had: the program's web site, help,
' About and the update client. The update server itself is not rebuilt: the site is the settings.ini
' key WebSite, which a local folder (file:///...) or a server on 127.0.0.1 can stand in for.
Imports System.Net
Imports System.Reflection
Imports LibSpacejockWin.Globals.modGlobals

Namespace LibSpacejockWin.Globals
    Partial Public Module modGlobals
        Public cWWW As New clsWWW
        Public cHelp As New clsHelp
    End Module

    Public Class clsWWW
        ''' <summary>The program's web site, ending in /: the setting WebSite.</summary>
        Public Function Site() As String
            Dim Address As String = cSettings.sGet("WebSite", "https://www.example.com/")
            Return If(Address.EndsWith("/"), Address, Address & "/")
        End Function

        ''' <summary>Where the newest version's number lies.</summary>
        Public Function GenVersionLink(ProgName As String, Beta As Boolean) As String
            Return Site() & ProgName & If(Beta, "Beta", "") & ".ver"
        End Function

        ''' <summary>Where the newest version's details page lies.</summary>
        Public Function GenDetailsLink(ProgName As String, Beta As Boolean) As String
            Return Site() & ProgName & If(Beta, "Beta", "") & ".html"
        End Function

        Public Sub VisitLorbetoCom(Page As String)
            Call New clsFile().RunFile(Site() & Page)
        End Sub

        Public Sub ShowWhyFree()
            VisitLorbetoCom("whyfree.html")
        End Sub
    End Class

    Public Class clsHelp
        ''' <summary>Opens the program's manual page on the site.</summary>
        Public Sub ShowHelp()
            cWWW.VisitLorbetoCom(Assembly.GetEntryAssembly().GetName().Name & "Manual.html")
        End Sub
    End Class
End Namespace

Namespace LibSpacejockWin
    Public Class frmAbout
        Inherits Form

        Public Sub New()
            Dim Entry As Assembly = Assembly.GetEntryAssembly()
            Dim Product As String = Entry.GetCustomAttribute(Of AssemblyProductAttribute)().Product
            Dim Copyright As String = Entry.GetCustomAttribute(Of AssemblyCopyrightAttribute)().Copyright
            Text = "About " & Product & " " & Copyright
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ClientSize = New Size(300, 110)
            Dim OK As New Button With {.Text = "OK", .Location = New Point(210, 75)}
            AddHandler OK.Click, Sub() Close()
            Controls.AddRange({New Label With {.Text = Product & vbCrLf & "Version " & Entry.GetName().Version.ToString() & vbCrLf & Copyright, .Location = New Point(12, 12), .Size = New Size(270, 60)}, OK})
        End Sub
    End Class

    ''' <summary>The update client: reads the newest version number and fetches the updater.</summary>
    Public Class frmUpdater
        Inherits Form

        Public Event NewVersionAvailable(VersionString As String)
        Public Event Status(Message As String)
        Public Event InstallFile(SaveToFolder As String, UpdateFilename As String)
        Public Event Finished()

        Private ReadOnly mSettingsFile As String
        Private ReadOnly mSaveCheckDate As Boolean
        Private ReadOnly lblInfo As New Label With {.Location = New Point(12, 12), .Size = New Size(360, 40)}
        Private ReadOnly lnkDetails As New LinkLabel With {.Location = New Point(12, 55), .Size = New Size(360, 20)}
        Private ReadOnly cmdDownload As New Button With {.Text = "Download", .Location = New Point(200, 85)}
        Private ReadOnly cmdClose As New Button With {.Text = "Close", .Location = New Point(290, 85)}
        Private mDownloadLink, mDataPath, mUpdaterName As String

        ''' <summary>SaveCheckDate keeps the date of each check in the settings file.</summary>
        Public Sub New(SettingsFile As String, SaveCheckDate As Boolean)
            mSettingsFile = SettingsFile
            mSaveCheckDate = SaveCheckDate
            Text = "Update"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(380, 120)
            Controls.AddRange({lblInfo, lnkDetails, cmdDownload, cmdClose})
            AddHandler lnkDetails.LinkClicked, Sub() Call New clsFile().RunFile(lnkDetails.Text)
            AddHandler cmdDownload.Click, AddressOf Download
            AddHandler cmdClose.Click, Sub() Hide()
        End Sub

        ''' <summary>True where the settings turn automatic checks off.</summary>
        Public Function NoAutoCheck() As Boolean
            Return cSettings.sGet("NoAutoUpdateCheck", False)
        End Function

        ''' <summary>True when the last check is a day or more old, or there was none.</summary>
        Public Function DoCheckNow() As Boolean
            Return Now - cSettings.sGet("LastUpdateCheck", Date.MinValue) >= TimeSpan.FromDays(1)
        End Function

        Public Sub CheckForUpdate(SuppressForm As Boolean, CheckLink As String, InfoLink As String, UpdaterName As String, DataPath As String, CurrentVersion As String, ProductName As String)
            Try
                Dim Newest As Version
                Using Client As New WebClient
                    Newest = New Version(Client.DownloadString(CheckLink).Trim())
                End Using
                If mSaveCheckDate Then
                    cSettings.sSet("LastUpdateCheck", Now)
                    cSettings.SaveSettings(mSettingsFile)
                End If
                If Newest > New Version(CurrentVersion) Then
                    RaiseEvent NewVersionAvailable(ProductName & " " & Newest.ToString())
                    If Not SuppressForm Then
                        mDownloadLink = CheckLink.Substring(0, CheckLink.LastIndexOf("/"c) + 1) & UpdaterName
                        mDataPath = DataPath
                        mUpdaterName = UpdaterName
                        lblInfo.Text = ProductName & " " & Newest.ToString() & " is available (you have " & CurrentVersion & "). Details:"
                        lnkDetails.Text = InfoLink
                        Show()
                    End If
                Else
                    RaiseEvent Status(ProductName & " is up to date (" & CurrentVersion & ").")
                End If
            Catch ex As Exception
                RaiseEvent Status("Update check failed: " & ex.Message)
            End Try
            RaiseEvent Finished()
        End Sub

        Private Sub Download()
            Try
                Using Client As New WebClient
                    Client.DownloadFile(mDownloadLink, Path.Combine(mDataPath, mUpdaterName))
                End Using
                RaiseEvent InstallFile(mDataPath, mUpdaterName)
                RaiseEvent Status("Update downloaded; it runs when the program exits.")
                Hide()
            Catch ex As Exception
                RaiseEvent Status("Download failed: " & ex.Message)
            End Try
        End Sub
    End Class
End Namespace
