' Records the local time each instance is created and exposes it read-only.
Option Explicit On
Option Strict On

Partial Public Class C_SyncADR
    ''' <summary>
    ''' Set once when the instance is constructed and never changed afterward.
    ''' </summary>
    Private ReadOnly _DatumLastImp As DateTime = Date.Now

    Public ReadOnly Property GetTimeImport As DateTime
        Get
            Return _DatumLastImp
        End Get
    End Property
End Class
