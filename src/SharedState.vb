' Keeps a process-wide string dictionary in which Info stores access tokens by key, so any code
' holding the same key reads the same value.
Imports System.Collections.Specialized

Friend Class SharedState
    Private Shared _store As StringDictionary
    Private Shared _lock As New Object

    Private Shared Sub InitStore()
        If _store Is Nothing Then
            ' CompareExchange installs a dictionary only while the field is still empty, so first
            ' callers that race share one store.
            Threading.Interlocked.CompareExchange(Of StringDictionary)(_store, New StringDictionary(), Nothing)
        End If
    End Sub

    Friend Shared Function GetString(ByVal key As String) As String
        InitStore()
        If _store.ContainsKey(key) Then
            Return _store(key)
        Else
            Return String.Empty
        End If
    End Function

    Friend Shared Sub SetString(ByVal key As String, ByVal value As String)
        InitStore()
        SyncLock _lock
            If _store.ContainsKey(key) Then
                _store(key) = value
            Else
                _store.Add(key, value)
            End If
        End SyncLock
    End Sub

End Class
