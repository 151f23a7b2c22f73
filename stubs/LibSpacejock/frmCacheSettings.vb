' Working replacement of the LibSpacejock library, which is not to be had: the cache settings dialog.
Namespace LibSpacejockWin
    Public Class frmCacheSettings
        Inherits Form

        Private ReadOnly numFileSize As New NumericUpDown With {.DecimalPlaces = 2, .Increment = 0.1D, .Maximum = 100000, .Location = New Point(200, 12), .Width = 100}
        Private ReadOnly numCacheMem As New NumericUpDown With {.Minimum = 1, .Maximum = 1000000, .Location = New Point(200, 44), .Width = 100}

        ''' <summary>AsDialog gives OK and Cancel their dialog results, for ShowDialog.</summary>
        Public Sub New(FileSizeMB As Double, MemMB As Integer, AsDialog As Boolean)
            Text = "Cache Settings"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False
            MaximizeBox = False
            ClientSize = New Size(320, 120)
            numFileSize.Value = CDec(Math.Min(Math.Max(FileSizeMB, 0), 100000))
            numCacheMem.Value = Math.Min(Math.Max(MemMB, 1), 1000000)
            Dim OK As New Button With {.Text = "OK", .Location = New Point(140, 82)}
            Dim Cancel As New Button With {.Text = "Cancel", .Location = New Point(225, 82)}
            Controls.AddRange({New Label With {.Text = "Largest cached file (MB):", .Location = New Point(10, 14), .AutoSize = True}, numFileSize,
                               New Label With {.Text = "Cache memory (MB):", .Location = New Point(10, 46), .AutoSize = True}, numCacheMem, OK, Cancel})
            If AsDialog Then
                OK.DialogResult = DialogResult.OK
                Cancel.DialogResult = DialogResult.Cancel
                AcceptButton = OK
                CancelButton = Cancel
            End If
        End Sub

        Public ReadOnly Property FileSize As Double
            Get
                Return CDbl(numFileSize.Value)
            End Get
        End Property

        Public ReadOnly Property CacheMem As Integer
            Get
                Return CInt(numCacheMem.Value)
            End Get
        End Property
    End Class
End Namespace
