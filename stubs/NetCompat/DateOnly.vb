' Stand-in for System.DateOnly of .NET 6 and later, which .NET Framework 4.8 lacks: only the members
' that CalbeTra's ExtensionsSQL.ToSQL(DateOnly?) reads. Compiled into CalbeTra.
Public Structure DateOnly
    Private ReadOnly _date As Date

    Public Sub New(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer)
        _date = New Date(year, month, day)
    End Sub

    Public Shared Function FromDateTime(ByVal dateTime As Date) As DateOnly
        Return New DateOnly(dateTime.Year, dateTime.Month, dateTime.Day)
    End Function

    Public ReadOnly Property Year As Integer
        Get
            Return _date.Year
        End Get
    End Property

    Public ReadOnly Property Month As Integer
        Get
            Return _date.Month
        End Get
    End Property

    Public ReadOnly Property Day As Integer
        Get
            Return _date.Day
        End Get
    End Property
End Structure
