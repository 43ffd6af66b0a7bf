Imports CalbeTra

''' <summary>
''' Enthaelt alle Daten zum Versenden einer XML-Datei an Empfangstellen.
''' </summary>
Public Class JalveviaMailPackage

    ''' <summary>
    ''' Das JALVEVIA-Objekt, nach dessen ID_KOPF die Empfaenger aufgeloest werden.
    ''' </summary>
    Public Property JalveviaObject As C_JALVEVIABase
    ''' <summary>
    ''' Fachliche Identifikation des Bewegungskopfes.
    ''' </summary>
    Public Property IdKopf As Integer
    ''' <summary>
    ''' Klassifizierung der Meldung: ARR (Ankunft), DEP (Abfahrt), ETA (Vorankündigung), etc.
    ''' </summary>
    Public Property JalveviaType As JalveviaType
    ''' <summary>
    ''' Adressen-ID der Empfangstelle. Zielgruppe fuer die Mail.
    ''' </summary>
    Public Property IdAdr As Integer
    ''' <summary>
    ''' Ziel-E-Mail-Adresse(n) der Empfangstelle.
    ''' </summary>
    Public Property MailTo As String
    ''' <summary>
    ''' FK auf TLOG_JALVEVIA_FILES. Verweist auf die erzeugte XML-Datei in der Datenbank.
    ''' </summary>
    Public Property IdJalveviaFile As Integer
    ''' <summary>
    ''' Schluessel fuer Deduplizierung.
    ''' </summary>
    Public Property DedupKey As Integer

    ''' <summary>
    ''' Volltstaendiger Pfad der zu versendenden XML-Datei.
    ''' </summary>
    Public Property XmlFilePath As String

    ''' <summary>
    ''' Vorbereitetes Mail-Objekt.
    ''' </summary>
    Public Property MailData As C_MailData

End Class

''' <summary>
''' Auswahl-Optionen fuer den Versand einer JALVEVIA-Mail.
''' </summary>
Public Class JalveviaMailOptions

    ''' <summary>
    ''' A default options object sends the report without the map and keeps the temp files.
    ''' </summary>
    Public Property IncludeReport As Boolean = True
    ''' <summary>
    ''' Versand mit HTML-Attachments
    ''' </summary>
    Public Property IncludeMap As Boolean = False

    ''' <summary>
    ''' Steuert, ob Temp-Dateien (XML, Berichte, Karten) nach dem Versand geloescht werden.
    ''' </summary>
    Public Property CleanupTempFiles As Boolean = False

End Class

''' <summary>
''' Ergebnis des Mailversands fuer eine einzelne Empfangstelle (Address). 
''' </summary>
Public Class JalveviaMailRecipientResult

    ''' <summary>
    ''' Identifies the receiving station this entry belongs to, matching IdAdr of
    ''' JalveviaMailPackage.
    ''' </summary>
    Public Property IdAdr As Integer

    Public Property MailTo As String

    ''' <summary>
    ''' Result for this recipient only. JalveviaMailResult.Success is a separate property, and
    ''' nothing here derives it from the recipient entries.
    ''' </summary>
    Public Property Success As Boolean

    Public Property ErrorMessage As String

    ''' <summary>
    ''' FK auf TLOG_JALVEVIA_MAILS.ID.
    ''' </summary>
    Public Property IdJalveviaMail As Integer

End Class

''' <summary>
''' Gesamtergebnis des Mailversands: Globaler Status nach Abarbeitung aller Empfangstellen.
''' </summary>
Public Class JalveviaMailResult

    ''' <summary>
    ''' Globaler Status. 
    ''' </summary>
    Public Property Success As Boolean

    ''' <summary>
    ''' Ergebnis je Empfaenger.
    ''' </summary>
    Public Property Recipients As New List(Of JalveviaMailRecipientResult)()

End Class
