' Holds the outcome of one XRechnung validation. That outcome is either a system error text, set
' through the string constructor when the service could not be used, or a list of findings added
' through AddError, each flagged as error or warning. IsValid and HasWarning derive the overall
' state from these two, and getMessage formats every finding as text.
Imports System.Collections.Generic

Public Class XrechValidationResult

    ' System-Fehlermeldung (nicht vom Xrech bezogen - z.B. Fehler beim Webservice)
    Private _SystemErrorText As String
    Public ReadOnly Property IsSystemError As Boolean
        Get
            ' An empty or Nothing text counts as no system error.
            Return Not String.IsNullOrEmpty(SystemErrorText)
        End Get
    End Property
    Public Property SystemErrorText() As String
        Get
            Return _SystemErrorText
        End Get
        Set(ByVal Value As String)
            _SystemErrorText = Value
        End Set
    End Property

    ' Status der Validierung
    ' ist gültig, kein Fehler vorhanden
    Public ReadOnly Property IsValid As Boolean
        Get
            ' A system error makes the result invalid even when no items exist. Otherwise warnings
            ' alone keep it valid, so two warnings and no errors give IsValid true and HasWarning
            ' true.
            If IsSystemError Then
                Return False
            End If
            ' keine Fehler vorhanden
            If ErrorItems.Count = 0 Then
                Return True
            End If
            ' kein Error vorhanden, nur Warning
            Return ErrorItems.Where(Function(x) x.IsError = True).Any = False
        End Get
    End Property

    ' Status der Validierung
    ' nur Warning, kein Error Wrrror vorhanden
    Public ReadOnly Property HasWarning As Boolean
        Get
            If ErrorItems.Count = 0 Then
                Return False
            End If
            ' The system error is not checked here, so a result built from a service error has no
            ' items and returns False.
            Return ErrorItems.Where(Function(x) x.IsError = False).FirstOrDefault IsNot Nothing
        End Get
    End Property

    ' Fehlermeldungen von xRechnung
    Private _ErrorItems As List(Of XrechErrorItem)
    Public Property ErrorItems() As List(Of XrechErrorItem)
        Get
            Return _ErrorItems
        End Get
        Set(ByVal Value As List(Of XrechErrorItem))
            _ErrorItems = Value
        End Set
    End Property

    ' Für alle Fehlermeldungen aus ErrorItems
    Public ReadOnly Property getMessage As String
        Get
            ' Each item is followed by a blank line, so the text ends in two line breaks. With no
            ' items, it is empty.
            Dim result As String = ""
            For Each Item As XrechErrorItem In ErrorItems
                result &= Item.ToString & vbNewLine & vbNewLine
            Next
            Return result
        End Get
    End Property

    ' Pfad zur Html-Datei des Ergebnisberichts (ohne Error)
    Private _HtmlReportPath As String
    Public Property HtmlReportPath() As String
        Get
            Return _HtmlReportPath
        End Get
        Set(ByVal Value As String)
            _HtmlReportPath = Value
        End Set
    End Property

    ' Konstruktoren
    Public Sub New()
        ' The list is created here, and the string constructor chains to this one, so ErrorItems
        ' starts as a list after either constructor.
        ErrorItems = New List(Of XrechErrorItem)
    End Sub
    Public Sub New(ByVal pServiceError As String)
        Me.New()
        SystemErrorText = pServiceError
    End Sub

    ' Füge die Fehlermeldung hinzu
    Protected Friend Sub AddError(ByVal pIsError As Boolean,
                      ByVal pID As String, ByVal pFieldName As String,
                      ByVal pText As String, pLocation As String)
        Dim newErrorItem As New XrechValidationResult.XrechErrorItem
        ' Attribute aus X-Rechnung-Datein auslesen
        newErrorItem.IsError = pIsError
        newErrorItem.ID = pID
        newErrorItem.FieldName = pFieldName
        newErrorItem.Text = pText
        newErrorItem.Location = pLocation
        ErrorItems.Add(newErrorItem)
    End Sub

    ' X-Recht Error Item
    Public Class XrechErrorItem
        Public IsError As Boolean
        Public ID As String
        Public FieldName As String
        Public Text As String
        Public Location As String
        Public Overrides Function ToString() As String
            ' Returns two lines: "Field : " with the field name, then "Error : " or "Warning : "
            ' with the text. ID and Location are not included.
            Return $"Field : {FieldName}" & vbNewLine &
                   $"{If(IsError, "Error", "Warning")} : {Text}"
        End Function
    End Class

End Class
