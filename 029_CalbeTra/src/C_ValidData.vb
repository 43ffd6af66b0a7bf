' Collects error messages for a validating subclass, which implements ValidData and records
' failures through AddErrorMsg; IsValid and ErrorMessage then read that list.
Imports System.Collections.Generic

Public MustInherit Class C_ValidData

    Private _lError As New List(Of String)

    Public MustOverride Function ValidData() As Boolean

    Public ReadOnly Property IsValid As Boolean
        Get
            Return _lError.Count = 0
        End Get
    End Property

    Public ReadOnly Property ErrorMessage As String
        Get
            Return String.Join(vbCrLf, _lError.ToArray())
        End Get
    End Property
    Public ReadOnly Property ErrorList As List(Of String)
        Get
            Return _lError
        End Get
    End Property

    Public Sub AddErrorMsg(ByVal strErr As String)
        _lError.Add(strErr)
    End Sub

    ''' <summary>
    ''' The list is replaced rather than emptied, so a list taken earlier from ErrorList keeps its
    ''' old entries.
    ''' </summary>
    Public Sub CleaErrors()
        _lError = New List(Of String)
    End Sub

End Class
