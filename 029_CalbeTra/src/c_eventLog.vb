' Shared helpers write to and export from the Windows event log. A shared source name starts as
' the application's product name and can be changed through m_EventLogSource. LogError, LogWarning
' and LogInformation route through LogEvent under that name, and the parameterless CreateSource
' and ExportEventLog's filter use it too. WriteTo instead logs under the app domain's friendly
' name. FillWithMembersAndValues renders an object's public instance properties as text for log
' messages, reducing a DataRow to its cell values.
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports System.Windows.Forms
Imports System.Reflection
Public Class c_eventLog

    ''' <summary>
    ''' One source name shared by every caller; changing it redirects all later log calls and
    ''' exports.
    ''' </summary>
    Private Shared _eventLogSource As String = Application.ProductName

    Public Shared Sub WriteTo(ByVal strMessage As String)

        ' WriteTo does not use m_EventLogSource, so its entries appear under a different source
        ' name.
        Dim source As String = AppDomain.CurrentDomain.FriendlyName
        Dim logName As String = "Application"

        ' A new source is registered in Application; an existing one may belong to another log, so
        ' its actual log name is looked up so the write goes there.
        If Not EventLog.SourceExists(source) Then
            EventLog.CreateEventSource(New EventSourceCreationData(source, logName))
        Else
            logName = EventLog.LogNameFromSourceName(source, ".")
        End If

        Using customLog As New EventLog(logName, ".", source)
            ' Every WriteTo entry is logged as an Error regardless of content.
            customLog.WriteEntry(strMessage, EventLogEntryType.Error)
        End Using
    End Sub

    Shared Property m_EventLogSource() As String
        Get
            Return _eventLogSource
        End Get
        Set(ByVal Value As String)
            _eventLogSource = Value
        End Set
    End Property

    Public Shared Function Exists(ByVal eventSourceName As String) As Boolean
        Return EventLog.SourceExists(eventSourceName)
    End Function

    Public Shared Sub CreateSource()
        If Not EventLog.SourceExists(m_EventLogSource) Then
            EventLog.CreateEventSource(m_EventLogSource, "Application")
        End If
    End Sub

    Public Shared Sub CreateSource(ByVal eventSourceName As String)
        If Not EventLog.SourceExists(eventSourceName) Then
            EventLog.CreateEventSource(eventSourceName, "Application")
        End If
    End Sub

    Public Shared Sub RemoveSource(ByVal eventSourceName As String)
        ' An empty or Nothing name is skipped before SourceExists is queried.
        If Not String.IsNullOrEmpty(eventSourceName) AndAlso EventLog.SourceExists(eventSourceName) Then
            EventLog.DeleteEventSource(eventSourceName)
        End If
    End Sub

    Public Shared Sub LogError(ByVal message As String)
        LogEvent(m_EventLogSource, message, EventLogEntryType.[Error])
    End Sub

    Public Shared Sub LogWarning(ByVal message As String)
        LogEvent(m_EventLogSource, message, EventLogEntryType.Warning)
    End Sub

    Public Shared Sub LogInformation(ByVal message As String)
        LogEvent(m_EventLogSource, message, EventLogEntryType.Information)
    End Sub

    Public Shared Sub LogInformation(ByVal message As String, ByVal objekt As Object)

        LogEvent(m_EventLogSource, message & FillWithMembersAndValues(objekt), EventLogEntryType.Information)

    End Sub

    Private Shared Sub LogEvent(ByVal eventLogSource As String, ByVal message As String, ByVal eventLogEntryType As EventLogEntryType)
        ' The static WriteEntry registers the source on first use if it does not exist yet.
        EventLog.WriteEntry(eventLogSource, message, eventLogEntryType)
    End Sub

    Public Shared Function FillWithMembersAndValues(ByVal objekt As Object) As String
        If objekt IsNot Nothing Then
            ' Output starts with the object's ToString between markers, then one line per
            ' property.
            Dim propertyStr As String = " <<Object>>" & objekt.ToString & "<<VALUES>>"

            Dim properties As PropertyInfo() = objekt.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.[Public])

            Dim dataRowSerilisation = TypeOf objekt Is DataRow
            For Each pi As PropertyInfo In properties
                Dim name As String = pi.Name
                Dim value As Object = Nothing
                If FilterEntry(dataRowSerilisation, pi.Name) Then
                    Try
                        ' ItemArray {5, DBNull} renders as "5;" and ";" on separate lines, since
                        ' DBNull.ToString is empty; only a Nothing element prints "null;".
                        If dataRowSerilisation AndAlso pi.Name = "ItemArray" Then
                            Dim array As Object() = TryCast(pi.GetValue(objekt, Nothing), Object())
                            For Each _value As Object In array
                                If _value IsNot Nothing Then
                                    value += _value.ToString & ";" & Environment.NewLine
                                Else
                                    value += "null;" & Environment.NewLine
                                End If
                            Next
                        Else
                            value = pi.GetValue(objekt, Nothing)
                        End If
                    Catch ex As Exception
                        ' A getter that throws is recorded as EXCEPTION so the remaining
                        ' properties are still listed.
                        value = "EXCEPTION"
                    End Try
                    ' Name and Value have no separator between them, e.g. "Name: IdValue: 5".
                    propertyStr += "Name: " & name & "Value: " & Convert.ToString(value) & Environment.NewLine
                End If
            Next
            Return propertyStr
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' Chars is excluded because it is an indexed property and cannot be read without an index; for
    ''' a DataRow only ItemArray passes, so properties such as Table and RowState are omitted.
    ''' </summary>
    Private Shared Function FilterEntry(ByVal isDataRow As Boolean, ByVal name As String) As Boolean
        'hack
        Return name <> "Chars" AndAlso (Not isDataRow OrElse (isDataRow AndAlso name = "ItemArray"))
    End Function

    'public for importing wie LogParser under windows
    Public Shared Function ExportEventLog(ByVal fileName As String, ByVal onlyTodaysErrors As Boolean) As Boolean
        ' Any failure while opening the log, reading entries or writing the file returns False
        ' instead of throwing.
        Try
            Using myEventLog As New EventLog("Application")

            Try
                ' Creates or empties the file first and ignores errors here; WriteAllLines below
                ' overwrites it anyway.
                File.Create(fileName).Close()
            Catch
            End Try
            Dim data As String()
            If onlyTodaysErrors Then
                ' Keeps entries from the shared source whose TimeWritten falls on today's local
                ' date.
                data = myEventLog.Entries.Cast(Of EventLogEntry)().Where(Function(e) e.Source = m_EventLogSource And e.TimeWritten.Date = Date.Now.Date).[Select](Function(e) e.TimeWritten & vbTab & e.Message & vbNewLine).ToArray()
            Else
                data = myEventLog.Entries.Cast(Of EventLogEntry)().Where(Function(e) e.Source = m_EventLogSource).[Select](Function(e) e.TimeWritten & vbTab & e.Message & vbNewLine).ToArray()
            End If
            ' Each element already ends with a newline and WriteAllLines adds another, so entries
            ' are separated by blank lines.
            System.IO.File.WriteAllLines(fileName, data)
            End Using
            Return True
        Catch
            Return False
        End Try
    End Function

End Class
