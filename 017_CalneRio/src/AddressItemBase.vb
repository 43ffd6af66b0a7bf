Imports System.ComponentModel.DataAnnotations

Public Class AddressItemBase
    ''' <summary>
    ''' A new instance starts with non-nullable value properties at their defaults (0, Guid.Empty,
    ''' False, DateTime.MinValue), so a zero or empty value cannot be told apart from an unset one.
    ''' </summary>
    Public Property ID As Integer
    Public Property GUID As Guid
    Public Property NUMMER As String

    <Display(AutoGenerateField:=False)> Public Property ID_ACL As Integer
    ''' <summary>
    ''' Unlike ID_ACL, this is Integer?, so it can hold Nothing instead of 0 when no value is
    ''' present.
    ''' </summary>
    <Display(AutoGenerateField:=False)> Public Property ID_ACL_ORG As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_USERS As Integer
    <Display(AutoGenerateField:=False)> Public Property ID_USERS_ANDERUNG As Integer
    ''' <summary>
    ''' Date and DateTime are the same .NET type; these two are non-nullable, while GEBURTSDATUM,
    ''' DATUM_ANDERUNG_SUBDATA and LAST_ADR_IMP are nullable.
    ''' </summary>
    Public Property DATUM As DateTime
    Public Property DATUM_ANDERUNG As DateTime

    Public Property UNZULASSIG As Boolean
    Public Property MATCHCODE As String
    Public Property KURZBEZEICHNUNG As String
    Public Property FIRMA As String
    Public Property ANREDE As String

    Public Property VORNAME As String
    Public Property NAME As String
    Public Property STRASSE As String
    Public Property PLZ As String
    Public Property ORT As String
    ''' <summary>
    ''' These nullable IDs are hidden from generated views, whereas ID_T_NATIONEN_LI further down
    ''' carries no Display attribute and therefore does appear there.
    ''' </summary>
    <Display(AutoGenerateField:=False)> Public Property ID_T_NATIONEN As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_BUNDESLAND As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_LANDKREIS As Integer?
    Public Property STRASSE_LI As String
    Public Property PLZ_LI As String
    Public Property ORT_LI As String
    Public Property ID_T_NATIONEN_LI As Integer?
    Public Property TELEFON As String
    Public Property TELEFAX As String
    Public Property MOBIL As String
    Public Property EMAIL As String
    Public Property INTERNET As String
    Public Property SOCIALMEDIA As String
    Public Property VOIP As String
    ''' <summary>
    ''' Nullable, so a missing value is Nothing rather than a default date.
    ''' </summary>
    Public Property GEBURTSDATUM As Date?
    Public Property BEMERKUNG As String

    Public Property IST_BANKEINZUG_BEITRAG As Boolean
    Public Property IST_RECHNUNG_BEITRAG As Boolean
    Public Property IST_BANK_EINZUG As Boolean
    Public Property IST_BANK_UEBERW As Boolean
    Public Property IST_KLEINMENGEN As Boolean
    Public Property NL_GUID_WEBFIRMA As Guid?
    <Display(AutoGenerateField:=False)> Public Property ID_KONTO_DEBITOR As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_KONTO_KREDITOR As Integer?
    Public Property FIBU_DEBITORKONTO As String
    Public Property FIBU_KREDITORKONTO As String
    ''' <summary>
    ''' An array property hands out a reference, so a caller that changes elements of the returned
    ''' array changes this instance's data.
    ''' </summary>
    <Display(AutoGenerateField:=False)> Public Property LOGO As Byte()
    ''' <summary>
    ''' These are Decimal? and may be Nothing; no range or ordering between the first and second
    ''' tier is enforced here.
    ''' </summary>
    Public Property SKONTOTAGE1 As Decimal?
    Public Property SKONTO1 As Decimal?
    Public Property SKONTOTAGE2 As Decimal?
    Public Property SKONTO2 As Decimal?
    Public Property NETTOTAGE As Decimal?
    Public Property MIDETOR32_ID_PERSONAL As Integer?
    Public Shadows Property STEUERNUMMER As String
    Public Property UID_NUMMER As String
    <Display(AutoGenerateField:=False)> Public Property ID_T_MWST As Integer?
    Public Shadows Property ORTTEIL As String

    <Display(AutoGenerateField:=False)> Public Property ID_T_KAT_PREISE As Integer?
    <Display(AutoGenerateField:=False)> Public Property DATUM_ANDERUNG_SUBDATA As Date?
    <Display(AutoGenerateField:=False)> Public Property LAST_ADR_IMP As Date?
    Public Shadows Property TELEFON_PRIVAT As String
    Public Shadows Property TELEFON_GESCH As String
    Public Shadows Property MOBIL_PRIVAT As String
    Public Shadows Property MOBIL_GESCH As String
    <Display(AutoGenerateField:=False)> Public Property ID_GEO_POSITION As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_ZAHLART_AUSGANGSRECH As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_ZAHLART_EINGANGSRECH As Integer?
    Public Property AKADEMISCHER_TITEL As String
    Public Shadows Property NAMENSZUSATZ As String

    <Display(AutoGenerateField:=False)> Public Property ACL_ORG_BERICHTINFO As String
    Public Property NL_ID_WEBFIRMA As Integer?
    Public Property TECH_EMAIL As String
    Public Property IST_LOGISTIKKOORDINATOR As Boolean
    Public Property IST_ANLIEFERBESTAETIGUNG As Boolean
    Shadows Public Property JALVEVIA_PASSWORT As String
    Public Property RECHNUNG_EMAIL As String
    Public Property IST_MOBILE_CRM_ERSTELLT As Boolean
    <Display(AutoGenerateField:=False)> Public Property ACL_ORG_BERICHTINFO_KOPF As String
    <Display(AutoGenerateField:=False)> Public Property ACL_ORG_BERICHTINFO_FUSS As String
    <Display(AutoGenerateField:=False)> Public Property ID_T_UNZULASSIG_GRUND As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_GEMEINDE As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_WAEHRUNG As Integer?
    <Display(AutoGenerateField:=False)> Public Property ID_T_NETTOTAGE As Integer?
    <Display(AutoGenerateField:=False)> Public Property DUNS_NUMMER As String
    ''' <summary>
    ''' This group repeats the skonto and net-day fields above as separate properties; setting one
    ''' group leaves the other unchanged.
    ''' </summary>
    Public Property SKONTOTAGE1_KREDITOR As Decimal?
    Public Property SKONTO1_KREDITOR As Decimal?
    Public Property SKONTOTAGE2_KREDITOR As Decimal?
    Public Property SKONTO2_KREDITOR As Decimal?
    Public Property NETTOTAGE_KREDITOR As Decimal?
    <Display(AutoGenerateField:=False)> Public Property ID_T_NETTOTAGE_KREDITOR As Integer?
    ''' <summary>
    ''' A free string; nothing here restricts its format or allowed values.
    ''' </summary>
    Public Property LANGUAGE As String
End Class
