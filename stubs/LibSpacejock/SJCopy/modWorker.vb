' Working replacement of the LibSpacejock library, which is not to be had: what the copy and cleanup workers share.
Imports System.Threading

Namespace LibSpacejockWin.SJCopy
    Friend Module modWorker
        ''' <summary>Runs Action on the thread that started the work, through Context where there is one.</summary>
        Friend Sub PostTo(Context As SynchronizationContext, Action As Action)
            If Context Is Nothing Then Action() Else Context.Post(Sub(State) Action(), Nothing)
        End Sub

        ''' <summary>Waits while Paused gives True.</summary>
        Friend Sub WaitWhile(Paused As Func(Of Boolean))
            Do While Paused()
                Thread.Sleep(100)
            Loop
        End Sub
    End Module
End Namespace
