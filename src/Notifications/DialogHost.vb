Namespace Notifications
    ''' <summary>
    ''' Passes notices to the open windows: a close code and a text message. Windows register a
    ''' callback on Load and remove it on closing.
    ''' </summary>
    Friend Class DialogHost

        Public Delegate Sub CloseCallback(ByVal code As Integer)
        Public Delegate Sub ResultCallback(ByVal message As String)

        Public Event CloseRequested As CloseCallback
        Public Event ResultReturned As ResultCallback

        Public Sub AddCloseCallback(ByVal callback As CloseCallback)
            AddHandler CloseRequested, callback
        End Sub

        Public Sub RemoveCloseCallback(ByVal callback As CloseCallback)
            RemoveHandler CloseRequested, callback
        End Sub

        Public Sub AddResultCallback(ByVal callback As ResultCallback)
            AddHandler ResultReturned, callback
        End Sub

        Public Sub RemoveResultCallback(ByVal callback As ResultCallback)
            RemoveHandler ResultReturned, callback
        End Sub

        ''' <summary>Sends a text notice (the language mode) to every window.</summary>
        Public Sub SendText(ByVal text As String)
            RaiseEvent ResultReturned(text)
        End Sub

        ''' <summary>Sends the saved skin name to every window, then asks them to refresh.</summary>
        Public Sub SendSkinName(ByVal text As String)
            RaiseEvent ResultReturned(text)
            RaiseEvent CloseRequested(0)
        End Sub

    End Class
End Namespace
