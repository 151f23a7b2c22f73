' Working replacement of the LibSpacejock library, which is not to be had: a plain typed list.
Namespace LibSpacejock
    Public Class clsCollection(Of T)
        Implements IEnumerable(Of T)

        Private ReadOnly mItems As New List(Of T)

        Public Sub Add(Item As T)
            SyncLock mItems
                mItems.Add(Item)
            End SyncLock
        End Sub

        Public Sub Clear()
            SyncLock mItems
                mItems.Clear()
            End SyncLock
        End Sub

        Public Function Count() As Integer
            SyncLock mItems
                Return mItems.Count
            End SyncLock
        End Function

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            SyncLock mItems
                Return New List(Of T)(mItems).GetEnumerator()
            End SyncLock
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
