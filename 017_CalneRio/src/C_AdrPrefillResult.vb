''' <summary>
''' Result of the AI address research (ObneZo's C_AI_AdrSearch, handed in through
''' C_FormAction.AIAdrPrefillProvider): the company's master data as text, the downloaded logo,
''' and whether the search succeeded or found nothing.
''' </summary>
Public Class C_AdrPrefillResult
    Public Property IsSuccess As Boolean
    Public Property NotFound As Boolean
    Public Property ErrorMessage As String = ""

    Public Property Name As String = ""
    Public Property Firma As String = ""
    Public Property Anrede As String = ""
    Public Property Vorname As String = ""
    Public Property Strasse As String = ""
    Public Property Postfach As String = ""
    Public Property Ortsteil As String = ""
    Public Property PLZ As String = ""
    Public Property Ort As String = ""
    Public Property NationNameDe As String = ""
    Public Property NationIso2 As String = ""
    Public Property Telefon As String = ""
    Public Property Telefax As String = ""
    Public Property Mobil As String = ""
    Public Property Email As String = ""
    ''' <summary>Coordinates as the service returns them, as text.</summary>
    Public Property Latitude As String = ""
    Public Property Longitude As String = ""
    Public Property LogoUrl As String = ""
    Public Property LogoBytes As Byte()
    ''' <summary>The source address the data was found at.</summary>
    Public Property Quelle As String = ""
End Class
