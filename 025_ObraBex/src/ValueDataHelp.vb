''' <summary>
''' Snapshot of a ucHelp value: key, short text and long text (ucHelp.ValueEdit).
''' Written for the build: the class was missing from the first commit; its members are the ones its callers use.
''' </summary>
Public Class ValueDataHelp
    Public Property ValueID As String = ""
    Public Property Value As String = ""
    Public Property ValueLong As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal pValueID As String, ByVal pValue As String, ByVal pValueLong As String)
        ValueID = pValueID
        Value = pValue
        ValueLong = pValueLong
    End Sub

    ''' <summary>
    ''' Empties the value: key, short and long text (the view models clear a picked help value with it).
    ''' </summary>
    Public Sub Clear()
        ValueID = ""
        Value = ""
        ValueLong = ""
    End Sub
End Class
