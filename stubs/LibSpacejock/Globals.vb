' Working replacement of the LibSpacejock library, which is not to be had: the shared helper objects.
Imports System.Globalization
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.Threading

Namespace LibSpacejockWin.Globals
    Partial Public Module modGlobals
        Public cLog As New clsLog
        Public cSettings As New clsSettings
        Public cSettingsW As New clsSettingsW
        Public cDelay As New clsDelay
        Public cDateSubs As New clsDateSubs
        Public cGetDate As New clsGetDate
        Public cText As New clsText
        Public cMath As New clsMath
        Public cFileSel As New clsFileSel
        Public cSpecialFolders As New clsSpecialFolders
    End Module

    ''' <summary>Gathers lines in memory and appends them to the log file.</summary>
    Public Class clsLog
        Private ReadOnly mPending As New List(Of String)
        Private mFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "log.txt")

        Public ReadOnly Property CurrentLogFilename As String
            Get
                Return mFile
            End Get
        End Property

        Public Sub OverrideLogFilename(FileName As String)
            mFile = FileName
        End Sub

        Private Shared Function Stamp(Text As String) As String
            Return Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "  " & Text
        End Function

        Public Sub AddAction(Text As String)
            SyncLock mPending
                mPending.Add(Stamp(Text))
            End SyncLock
        End Sub

        Public Sub AddAction(Text As String, Method As MethodBase)
            AddAction(Method.Name & ": " & Text)
        End Sub

        Public Sub AddAction(Ex As Exception, Method As MethodBase)
            AddAction("Error in " & Method.Name & ": " & Ex.Message)
        End Sub

        Public Sub WriteActionsToLog()
            SyncLock mPending
                If mPending.Count = 0 Then Return
                File.AppendAllLines(mFile, mPending)
                mPending.Clear()
            End SyncLock
        End Sub

        ''' <summary>Writes one line at once; NewSession puts a blank line before it.</summary>
        Public Sub LogEvent(Text As String, Optional NewSession As Boolean = False)
            SyncLock mPending
                File.AppendAllText(mFile, If(NewSession, Environment.NewLine, "") & Stamp(Text) & Environment.NewLine)
            End SyncLock
        End Sub
    End Class

    ''' <summary>Plain key=value settings.</summary>
    Public Class clsSettings
        Private ReadOnly mValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub LoadSettings(FileName As String)
            SyncLock mValues
                mValues.Clear()
                If Not File.Exists(FileName) Then Return
                For Each Line As String In File.ReadAllLines(FileName)
                    Dim i As Integer = Line.IndexOf("="c)
                    If i > 0 Then mValues(Line.Substring(0, i).Trim()) = Line.Substring(i + 1)
                Next
            End SyncLock
        End Sub

        Public Sub SaveSettings(FileName As String)
            SyncLock mValues
                Dim Lines As New List(Of String)
                For Each kv As KeyValuePair(Of String, String) In mValues
                    Lines.Add(kv.Key & "=" & kv.Value)
                Next
                File.WriteAllLines(FileName, Lines)
            End SyncLock
        End Sub

        ''' <summary>The stored value in the default's type, else the default.</summary>
        Public Function sGet(Of T)(Key As String, DefaultValue As T) As T
            SyncLock mValues
                Dim Value As String = Nothing
                If Not mValues.TryGetValue(Key, Value) Then Return DefaultValue
                Try
                    Return CType(Convert.ChangeType(Value, GetType(T), CultureInfo.InvariantCulture), T)
                Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                    Return DefaultValue
                End Try
            End SyncLock
        End Function

        Public Sub sSet(Key As String, Value As Object)
            SyncLock mValues
                mValues(Key) = Convert.ToString(Value, CultureInfo.InvariantCulture)
            End SyncLock
        End Sub
    End Class

    ''' <summary>Keeps a window's place and size in cSettings.</summary>
    Public Class clsSettingsW
        Public Sub StoreWindowSettings(Name As String, Frm As Form)
            If Frm.WindowState <> FormWindowState.Normal Then Return
            cSettings.sSet(Name & "Left", Frm.Left)
            cSettings.sSet(Name & "Top", Frm.Top)
            cSettings.sSet(Name & "Width", Frm.Width)
            cSettings.sSet(Name & "Height", Frm.Height)
        End Sub

        ''' <summary>Puts a stored place and size back; KeepOnScreen moves the window onto the screen.</summary>
        Public Sub ReadWindowSettings(Name As String, Frm As Form, KeepOnScreen As Boolean)
            Dim Width As Integer = cSettings.sGet(Name & "Width", 0)
            If Width <= 0 Then Return
            Dim Bounds As New Rectangle(cSettings.sGet(Name & "Left", Frm.Left), cSettings.sGet(Name & "Top", Frm.Top), Width, cSettings.sGet(Name & "Height", Frm.Height))
            If KeepOnScreen Then
                Dim Area As Rectangle = Screen.FromRectangle(Bounds).WorkingArea
                Bounds.X = Math.Max(Area.Left, Math.Min(Bounds.X, Area.Right - Bounds.Width))
                Bounds.Y = Math.Max(Area.Top, Math.Min(Bounds.Y, Area.Bottom - Bounds.Height))
            End If
            Frm.Bounds = Bounds
        End Sub
    End Class

    ''' <summary>Waits and message handling.</summary>
    Public Class clsDelay
        Private mLast As Date

        Public Sub Delay(Seconds As Double)
            Dim Until As Date = Now.AddSeconds(Seconds)
            Do While Now < Until
                Application.DoEvents()
                Thread.Sleep(10)
            Loop
        End Sub

        Public Sub DoEvents()
            Application.DoEvents()
        End Sub

        ''' <summary>Handles pending messages at most ten times a second.</summary>
        Public Sub RegularDoEvents()
            If (Now - mLast).TotalMilliseconds < 100 Then Return
            mLast = Now
            Application.DoEvents()
        End Sub

        ''' <summary>Keeps handling messages for a short while, so that workers can report in.</summary>
        Public Sub DoEventsForced()
            Delay(0.25)
        End Sub
    End Class

    Public Class clsDateSubs
        ''' <summary>yyyy-MM-dd: no spaces, and DateValue reads it back in any culture.</summary>
        Public Function ShortFormatDate(Value As Date) As String
            Return Value.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
        End Function

        ''' <summary>TODAY or YESTERDAY standing alone as an option's value (after = or ~, up to a space or
        ''' the end) becomes that date in ShortFormatDate form; nothing else changes.</summary>
        Public Function ConvertMyDateVar(Text As String) As String
            Return Regex.Replace(Text, "(?<=[=~])(TODAY|YESTERDAY)(?=\s|$)",
                Function(m) ShortFormatDate(If(m.Value.Equals("TODAY", StringComparison.OrdinalIgnoreCase), Today, Today.AddDays(-1))),
                RegexOptions.IgnoreCase)
        End Function
    End Class

    ''' <summary>A small modal dialog to pick a date.</summary>
    Public Class clsGetDate
        ''' <summary>The picked date, or Date.MinValue when cancelled.</summary>
        Public Function GetDate(Prompt As String, Start As Date) As Date
            Using Dlg As New Form With {.Text = Prompt, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 80), .MinimizeBox = False, .MaximizeBox = False}
                Dim Picker As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Value = Start, .Location = New Point(10, 10), .Width = 240}
                Dim OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(90, 45)}
                Dim Cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(175, 45)}
                Dlg.Controls.AddRange({Picker, OK, Cancel})
                Dlg.AcceptButton = OK
                Dlg.CancelButton = Cancel
                If Dlg.ShowDialog() <> DialogResult.OK Then Return Date.MinValue
                Return Picker.Value.Date
            End Using
        End Function
    End Class

    Public Class clsText
        Public Function StringsEqual(A As String, B As String) As Boolean
            Return String.Equals(A, B, StringComparison.OrdinalIgnoreCase)
        End Function

        ''' <summary>True where B holds A, case-insensitive.</summary>
        Public Function StringContains(A As String, B As String) As Boolean
            Return B.IndexOf(A, StringComparison.OrdinalIgnoreCase) >= 0
        End Function

        Public Function RemoveDblCRLF(Text As String) As String
            Do While Text.Contains(vbCrLf & vbCrLf)
                Text = Text.Replace(vbCrLf & vbCrLf, vbCrLf)
            Loop
            Return Text
        End Function

        Public Function RemoveCRLFFromStartF(Text As String) As String
            Do While Text.StartsWith(vbCrLf)
                Text = Text.Substring(2)
            Loop
            Return Text
        End Function

        Public Function RemoveCRLFFromEndF(Text As String) As String
            Do While Text.EndsWith(vbCrLf)
                Text = Text.Substring(0, Text.Length - 2)
            Loop
            Return Text
        End Function
    End Class

    Public Class clsMath
        Public Function SetToMax(A As Double, B As Double) As Double
            Return Math.Max(A, B)
        End Function
    End Class

    ''' <summary>Folder and file pickers; each gives "" when cancelled.</summary>
    Public Class clsFileSel
        Public Function GetPath(StartFolder As String, Title As String, ShowNewFolderButton As Boolean) As String
            Using Dlg As New FolderBrowserDialog With {.Description = Title, .SelectedPath = StartFolder, .ShowNewFolderButton = ShowNewFolderButton}
                Return If(Dlg.ShowDialog() = DialogResult.OK, Dlg.SelectedPath, "")
            End Using
        End Function

        Private Shared Function Filter(Pattern As String) As String
            Return Pattern & "|" & Pattern & "|All files|*.*"
        End Function

        Public Function GetOutputFilename(Title As String, Folder As String, FileName As String, Pattern As String) As String
            Using Dlg As New SaveFileDialog With {.Title = Title, .InitialDirectory = Folder, .FileName = Path.GetFileName(FileName), .Filter = Filter(Pattern)}
                Return If(Dlg.ShowDialog() = DialogResult.OK, Dlg.FileName, "")
            End Using
        End Function

        Public Function AskForFilename(Title As String, Folder As String, Pattern As String) As String
            Using Dlg As New OpenFileDialog With {.Title = Title, .InitialDirectory = Folder, .Filter = Filter(Pattern)}
                Return If(Dlg.ShowDialog() = DialogResult.OK, Dlg.FileName, "")
            End Using
        End Function
    End Class

    Public Class clsSpecialFolders
        Public ReadOnly Property MyDocsFolder As String
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End Get
        End Property
    End Class
End Namespace
