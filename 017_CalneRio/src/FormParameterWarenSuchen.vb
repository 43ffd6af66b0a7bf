''' <summary>
''' Parameters that F_WarenKatalog_Suchen.Run hands to WarenKatalog_SuchenViewModel and on to
''' CommDataRepository's catalogue searches.
''' </summary>
Public Class FormParameterWarenSuchen
    Public Property AclID As Integer
    Public Property UserID As Integer
    Public Property IsReadOnly As Boolean
    ''' <summary>The preselected catalogue IDs, a comma list.</summary>
    Public Property IdWarenkatalog As String = ""
    Public Property IdRechKopf As Integer
    ''' <summary>"RECH_KOPF" for an invoice head, else "".</summary>
    Public Property ActionName As String = ""
    ''' <summary>Checked goods group IDs, a comma list ("" for none).</summary>
    Public Property WarenGrIDs As String = ""
End Class
