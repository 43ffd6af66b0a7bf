' Flat log record with a field for each value: ids, a timestamp, user, program, action and info
' texts, company data, and Gemeinde and Gemarkung details. The numeric and reference fields at the
' end are nullable, so a record can leave them unset.
Namespace Models.WebApi.Lizenz
Public Class LogWFSFlaecheRequest
    Public Property ID As Integer
    Public Property GUID_AKTION As String
    Public Property DATUM As DateTime
    Public Property BENUTZER As String
    Public Property PROGRAMMNAME As String
    Public Property AKTION As String
    Public Property INFO As String
    Public Property ACL As String
    Public Property DB_NAME As String
    Public Property NG_VERSION As String
    Public Property FIRMA_NAME As String
    Public Property FIRMA_STRASSE As String
    Public Property FRIMA_PLZ_ORT As String
    Public Property GEMEINDESCHLUESSEL As String
    Public Property GEMEINDE As String
    Public Property GEMARKUNGSKENNZAHL As String
    Public Property GEMARKUNG As String
    ''' <summary>
    ''' ZAEHLER and NENNER are nullable Decimal values, so readers must check HasValue before using
    ''' them.
    ''' </summary>
    Public Property ZAEHLER As Decimal?
    Public Property NENNER As Decimal?
    ''' <summary>
    ''' Nullable integers keep Nothing distinct from zero.
    ''' </summary>
    Public Property ID_GIS_GEO As Integer?
    Public Property ID_GEMARKUNG As Integer?
End Class
End Namespace
