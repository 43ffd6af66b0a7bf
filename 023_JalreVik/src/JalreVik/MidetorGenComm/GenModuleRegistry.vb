' Keeps a process-wide map from upper-cased module type names to lazily created modules, so
' lookups ignore case. Registration and lookup share one lock. Each registered factory runs only
' when GetModule first reads its entry.
Imports System.Threading
Namespace JalreVik.MidetorGenComm

''' <summary>
''' Thread-safe registry for lazy loading and caching of modules
''' </summary>
Public Class GenModuleRegistry
    Private Shared _modules As New Dictionary(Of String, Lazy(Of GenModule))
    Private Shared _lock As New Object

    Public Shared Sub Register(moduleType As String, factory As Func(Of GenModule))
        SyncLock _lock
            ' Registering an existing name again replaces its Lazy entry and drops any module
            ' already built from it.
            _modules(moduleType.ToUpper()) = New Lazy(Of GenModule)(factory)
        End SyncLock
    End Sub

    Public Shared Function GetModule(moduleType As String) As GenModule
        Dim key = moduleType.ToUpper()
        Dim entry As Lazy(Of GenModule) = Nothing
        SyncLock _lock
            If Not _modules.TryGetValue(key, entry) Then
                Throw New InvalidOperationException($"Modul '{moduleType}' nie je zaregistrovaný")
            End If
        End SyncLock
        ' Value is read outside the lock. Lazy's default thread-safe mode still runs the factory
        ' only once.
        Return entry.Value
    End Function

    Public Shared Function IsRegistered(moduleType As String) As Boolean
        SyncLock _lock
            Return _modules.ContainsKey(moduleType.ToUpper())
        End SyncLock
    End Function
End Class

End Namespace
