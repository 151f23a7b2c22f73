' Working replacement of the LibSpacejock library, which is not to be had: cursor, settings folder and splash.
Namespace LibSpacejockWin
    Public Module cSubs
        Public Sub BusyBGmouse()
            Application.UseWaitCursor = True
        End Sub

        Public Sub NormalMouse()
            Application.UseWaitCursor = False
        End Sub
    End Module

    Public Class clsFindSettingsFolder
        ''' <summary>The program's own folder where FileName lies there, else a folder named for the
        ''' program under the user's (or, with AllUsers, the machine's) application-data folder.</summary>
        Public Function FindSettingsFolder(FileName As String, AllUsers As Boolean) As String
            Dim Own As String = AppDomain.CurrentDomain.BaseDirectory
            If File.Exists(Path.Combine(Own, FileName)) Then Return Own
            Dim Base As String = Environment.GetFolderPath(If(AllUsers, Environment.SpecialFolder.CommonApplicationData, Environment.SpecialFolder.ApplicationData))
            Dim Folder As String = Path.Combine(Base, Reflection.Assembly.GetEntryAssembly().GetName().Name)
            Directory.CreateDirectory(Folder)
            Return Folder
        End Function
    End Class

    Public Class frmSplash
        Inherits Form

        Public lblStatus As New Label With {.Dock = DockStyle.Bottom, .TextAlign = ContentAlignment.MiddleCenter, .BackColor = Color.White}

        Public Sub New(Picture As Image)
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.CenterScreen
            ShowInTaskbar = False
            ClientSize = New Size(Picture.Width, Picture.Height + 24)
            Controls.Add(New PictureBox With {.Image = Picture, .Dock = DockStyle.Fill})
            Controls.Add(lblStatus)
        End Sub
    End Class
End Namespace
