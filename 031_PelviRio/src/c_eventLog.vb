Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Shared helpers that write to the Windows event log and export entries from the Application
''' log.
''' </summary>
Public Class c_eventLog

  ''' <summary>
  ''' Defaults to the product name, read when the class is first used. WriteTo does not use this
  ''' value.
  ''' </summary>
  Private Shared _eventLogSource As String = Application.ProductName

  ''' <summary>
  ''' Uses the AppDomain friendly name as the source and always writes an Error entry. Creating a
  ''' missing source needs administrator rights.
  ''' </summary>
  Public Shared Sub WriteTo(ByVal pMessage As String)
    Dim eventLog_Source As String = AppDomain.CurrentDomain.FriendlyName
    Dim eventLog_Log As String = "Application"
    Dim eventLog_Text As String = pMessage
    If EventLog.SourceExists(eventLog_Source) = False Then
      EventLog.CreateEventSource(New EventSourceCreationData(eventLog_Source, eventLog_Log))
    Else
      ' A source belongs to exactly one log. Writing with a different log name than the
      ' registered one fails, so the registered log is looked up.
      eventLog_Log = EventLog.LogNameFromSourceName(eventLog_Source, ".")
    End If
    Using evtLog As EventLog = New EventLog(eventLog_Log, ".", eventLog_Source)
      evtLog.WriteEntry(eventLog_Text, EventLogEntryType.Error)
    End Using
  End Sub


  ''' <summary>
  ''' setzt die Anwendung als Event Source für Logs.
  ''' </summary>
  ''' <value></value>
  ''' <remarks></remarks>
  Public Shared Property m_EventLogSource() As String
    Get
      Return _eventLogSource
    End Get
    Set(value As String)
      _eventLogSource = value
    End Set
  End Property

  ''' <summary>
  ''' prüft ob die event source bereits vorhanden ist
  ''' </summary>
  ''' <param name="pEventSourceName">Name der zu prüfenden Event Source</param>
  ''' <remarks></remarks>
  Public Shared Function Exists(ByVal pEventSourceName As String) As Boolean
    Return EventLog.SourceExists(pEventSourceName)
  End Function

  ''' <summary>
  ''' Erzeugen der Event Source (der Anwendung).
  ''' </summary>
  ''' <remarks>
  ''' Um eine Eventsource anzulegen werden Administratorrechte benötigt.
  ''' 
  ''' </remarks>
  Public Shared Sub CreateSource()
    If Not EventLog.SourceExists(m_EventLogSource) Then
      EventLog.CreateEventSource(m_EventLogSource, "Application")
    End If
  End Sub
  ''' <summary>
  ''' Erzeugen der  EventSourcse (welche name auch immer)
  ''' </summary>
  ''' <param name="pEventSourceName">Name der event source</param>
  ''' <remarks>
  ''' Da die Korrektheit der event source nicht verifiziert wird obliegt es dem Programmierer 
  ''' alles nötige zu tun, damit keine Probleme auftreten können.
  ''' 
  ''' Um eine Eventsource anzulegen werden Administratorrechte benötigt.
  ''' </remarks>
  Public Shared Sub CreateSource(ByVal pEventSourceName As String)
    If Not EventLog.SourceExists(pEventSourceName) Then
      EventLog.CreateEventSource(pEventSourceName, "Application")
    End If
  End Sub

  ''' <summary>
  ''' Löschen der Event Source
  ''' </summary>
  ''' <param name="pEventSourceName">Name der zu löschenden Event Source</param>
  ''' <remarks>
  ''' Um eine Eventsource zu löschen werden Administratorrechte benötigt.
  ''' </remarks>
  Public Shared Sub RemoveSource(ByVal pEventSourceName As String)
    If EventLog.SourceExists(pEventSourceName) Then
      EventLog.DeleteEventSource(pEventSourceName)
    End If
  End Sub

  ''' <summary>
  ''' Fügt eine Fehlermeldung dem Windows Eventlog hinzu
  ''' </summary>
  ''' <param name="pMessage">Fehlermeldung</param>
  ''' <remarks>
  ''' ACHTUNG:
  ''' Wird die Eventsource nicht als Administrator angelegt so führt dieser Aufruf zu einem Folgefehler
  ''' </remarks>
  Public Shared Sub LogError(ByVal pMessage As String)
    LogEvent(m_EventLogSource, pMessage, EventLogEntryType.Error)
  End Sub

  ''' <summary>
  ''' Fügt eine Warunung dem Windows Eventlog hinzu
  ''' </summary>
  ''' <param name="pMessage">Warnungstext</param>
  ''' <remarks>
  ''' ACHTUNG:
  ''' Wird die Eventsource nicht als Administrator angelegt so führt dieser Aufruf zu einem Folgefehler
  ''' </remarks>
  Public Shared Sub LogWarning(ByVal pMessage As String)
    LogEvent(m_EventLogSource, pMessage, EventLogEntryType.Warning)
  End Sub

  ''' <summary>
  ''' Füt eine Hinweismeldung dem Windows Eventlog hinzu
  ''' </summary>
  ''' <param name="pMessage">Hinweistext</param>
  ''' <remarks>
  ''' ACHTUNG:
  ''' Wird die Eventsource nicht als Administrator angelegt so führt dieser Aufruf zu einem Folgefehler
  ''' </remarks>
  Public Shared Sub LogInformation(ByVal pMessage As String)
    LogEvent(m_EventLogSource, pMessage, EventLogEntryType.Information)
  End Sub

  ''' <summary>
  ''' Fülgt eine Hinweismeldung mit dem Inhalt des Objektes dem Windows Eventlog
  ''' </summary>
  ''' <param name="pMessage">Hinweistext</param>
  ''' <param name="pObjekt">das Objekt</param>
  ''' <remarks>
  ''' </remarks>
  Public Shared Sub LogInformation(ByVal pMessage As String, pObjekt As Object)
    LogEvent(m_EventLogSource, pMessage & FillWithMembersAndValues(pObjekt), EventLogEntryType.Information)
  End Sub

  ''' <summary>
  ''' Fügt einen Eintrag in das Windows Eventlog
  ''' </summary>
  ''' <param name="pEventLogSource">Quelle des Eintrages, die event source</param>
  ''' <param name="pMessage">Nachricht</param>
  ''' <param name="pEventLogEntryType">Art der Meldung, Fehler, Warnung, Hinweis ...</param>
  ''' <remarks></remarks>
  Private Shared Sub LogEvent(ByVal pEventLogSource As String, pMessage As String, pEventLogEntryType As EventLogEntryType)
    EventLog.WriteEntry(pEventLogSource, pMessage, pEventLogEntryType)
  End Sub

  ''' <summary>
  ''' Gibt Attributuname und Wert des Objektes in eine Zeichenkette zurück
  ''' </summary>
  ''' <param name="pObjekt">das Objekt</param>
  ''' <returns></returns>
  ''' <remarks>
  ''' </remarks>
  Public Shared Function FillWithMembersAndValues(pObjekt As Object) As String
    If pObjekt Is Nothing Then Return String.Empty
    Dim result As String = " <<Object>>" & pObjekt.ToString & "<<VALUES>>"
    Dim pis As PropertyInfo() = pObjekt.GetType().GetProperties(BindingFlags.Instance Or BindingFlags.Public)
    Dim isDataRow As Boolean = TypeOf pObjekt Is DataRow
    'Alle public Properties
    For Each pi As PropertyInfo In pis
      Dim name As String = pi.Name
      Dim itemValue As Object = Nothing
      If FilterEntry(isDataRow, pi.Name) Then
        Try
          ' For a DataRow only the item values are listed, each followed by ";" and a line
          ' break. Nothing is shown as "null", and DBNull as an empty string.
          If isDataRow AndAlso pi.Name = "ItemArray" Then
            Dim arr As Object() = TryCast(pi.GetValue(pObjekt, Nothing), Object())
            For Each val In arr
              If (Not (val) Is Nothing) Then
                itemValue += val.ToString & ";" + Environment.NewLine
              Else
                itemValue += "null;" + Environment.NewLine
              End If
            Next
          Else
            itemValue = pi.GetValue(pObjekt, Nothing)
          End If
        Catch ex As Exception
          itemValue = "EXCEPTION"
        End Try
        result += "Name: " + name + "Value: " + Convert.ToString(itemValue) + Environment.NewLine
      End If
    Next
    Return result
  End Function

  ''' <summary>
  ''' "Chars" is always skipped. For a DataRow only "ItemArray" passes.
  ''' </summary>
  Private Shared Function FilterEntry(ByVal pIsDataRow As Boolean, ByVal pName As String) As Boolean
    'Properties die nicht ausgegeben werden
    If (pName = "Chars") Then Return False
    If pIsDataRow Then
      'isDataRow = true but not ItemArray then return False
      Return (pName = "ItemArray")
    End If
    Return True
  End Function

  ''' <summary>
  ''' Export des aktuellen Eventlogs in eine Datei.
  ''' </summary>
  ''' <param name="pFileName">Name der zu erzeugenden Datei</param>
  ''' <param name="pOnlyTodaysErrors">Exportiert nur Fehler des heutigen Tages</param>
  ''' <returns>False bei einer Exception</returns>
  ''' <remarks>
  ''' Die Fehler stehen zwar in der Eventlog Datei, wegen dem sehr grossen 
  ''' overhead der so belegt wird ist der Export auf Sinvolle Daten begrenzt.
  ''' </remarks>
  Public Shared Function ExportEventLog(ByVal pFileName As String, ByVal pOnlyTodaysErrors As Boolean) As Boolean
    Try

      Using appLog As New System.Diagnostics.EventLog("Application")

      ' A failure to create the file is ignored; WriteAllLines below creates or overwrites the
      ' file anyway.
      Try
        'Datei anlegen
        System.IO.File.Create(pFileName).Close()
      Catch
        'Probleme bei anlegen der datei 
      End Try
      Dim eventLogTexte As String()
      If pOnlyTodaysErrors Then
        eventLogTexte = (From e As System.Diagnostics.EventLogEntry In appLog.Entries
                         Where e.Source = m_EventLogSource And e.TimeWritten.Date = DateTime.Now.Date
                         Select CType(e.TimeWritten & vbTab & e.Message & vbNewLine, String)).ToArray
      Else
        eventLogTexte = (From e As System.Diagnostics.EventLogEntry In appLog.Entries
                         Where e.Source = m_EventLogSource
                         Select CType(e.TimeWritten & vbTab & e.Message & vbNewLine, String)).ToArray
      End If

      ' Each text already ends in vbNewLine, and WriteAllLines adds another, so every entry is
      ' followed by an empty line. Any exception here or in the query returns False.
      System.IO.File.WriteAllLines(pFileName, eventLogTexte)
      Return True
      End Using
    Catch
      Return False
    End Try
  End Function
End Class 'c_eventLog
