' Working replacement of the LibSpacejock library, which is not to be had: a scrolling status pane.
Namespace LibSpacejockControls
    Public Class StatusWindow
        Inherits ListBox

        Private Const MaxLines As Integer = 1000

        Public Sub New()
            IntegralHeight = False
            HorizontalScrollbar = True
        End Sub

        ''' <summary>Adds a line and scrolls it into view; callable from any thread.</summary>
        Public Sub Print(Text As String)
            If InvokeRequired Then
                BeginInvoke(New Action(Of String)(AddressOf Print), Text)
                Return
            End If
            Items.Add(Text)
            If Items.Count > MaxLines Then Items.RemoveAt(0)
            TopIndex = Items.Count - 1
        End Sub
    End Class
End Namespace
