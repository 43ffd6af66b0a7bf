' Written for the build: the report functions that C_GenReports calls by their older names (R_Adr02(...), R_RechSo(...),
' ...) were in no part. CylaRa's C_Reports.Get_R_* hand a template that is not XML on to this program, so here each
' report class of 026_ObtaTro (and CylaRa's R_LohnMitarbeiterAll) is created directly, after the shared report data
' are set as CylaRa's C_Reports and the main program set them.
Imports DevExpress.XtraReports.UI
Imports LanviVo

''' <summary>
''' Every public function here first calls FillReportVaribles and then constructs the report. Each
''' report therefore starts with the connection, user, ACL and language that are current at that
''' moment, not the values from an earlier call.
''' </summary>
Module C_ReportsExe
    ''' <summary>
    ''' Copies the current connection, user, ACL and language into ObtaTro.C_RepSharedData. Because
    ''' this runs on every call, a change of user or language between two reports is picked up.
    ''' </summary>
    Private Sub FillReportVaribles()
        ' The connection string is requested under the "Report" key, not the main program's own
        ' connection.
        ObtaTro.C_RepSharedData.SetConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Report")
        ObtaTro.C_RepSharedData.ID_USER = C_SharedData.ID_User
        ObtaTro.C_RepSharedData.ID_ACL = C_SharedData.ID_ACL
        ObtaTro.C_RepSharedData.Language = WfpLocCore.C_Loc.Language
    End Sub

    ''' <summary>
    ''' The IDs string is forwarded unchanged. Any parsing or validation is left to the report
    ''' class.
    ''' </summary>
    Public Function R_Adr02(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_Adr02(PathReportTemplate, IDs)
    End Function
    Public Function R_AdrDemo(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_AdrDemo(PathReportTemplate, IDs)
    End Function
    Public Function R_WPV01(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_WPV01(PathReportTemplate, IDs)
    End Function
    Public Function R_HAB(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_HAB(PathReportTemplate, IDs)
    End Function
    Public Function R_Users(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_Users(PathReportTemplate, IDs)
    End Function
    Public Function R_StehAufnahme(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_StehAufnahme(PathReportTemplate, IDs)
    End Function
    Public Function R_StehSTKL(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_StehSTKL(PathReportTemplate, IDs)
    End Function
    Public Function R_BmKaufer(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_BmKaufer(PathReportTemplate, IDs)
    End Function
    Public Function R_BmFrachter(PathReportTemplate As String, IDs As String) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_BmFrachter(PathReportTemplate, IDs)
    End Function
    ''' <summary>
    ''' The date range and the bolAbschliesen flag are passed through exactly as received.
    ''' </summary>
    Public Function R_LohnMitarbeiterMonth(PathReportTemplate As String, IDs As String, dFrom As Date, dTo As Date, bolAbschliesen As Boolean) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_LohnMitarbeiterMonth(PathReportTemplate, IDs, dFrom, dTo, bolAbschliesen)
    End Function
    ''' <summary>
    ''' This report takes no IDs and is built from CylaRa, yet the shared data that is filled is
    ''' still ObtaTro's.
    ''' </summary>
    Public Function R_LohnMitarbeiterAll(PathReportTemplate As String, dFrom As Date, dTo As Date) As XtraReport
        FillReportVaribles()
        Return New CylaRa.R_LohnMitarbeiterAll(PathReportTemplate, dFrom, dTo)
    End Function
    Public Function R_Vertrag_Selektionen(PathReportTemplate As String, IDs As String, dtSelectionTexts As DataTable) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_Vertrag_Selektionen(PathReportTemplate, IDs, dtSelectionTexts)
    End Function
    ''' <summary>
    ''' Unlike the other wrappers, this one identifies its record by a single integer head id
    ''' instead of an IDs string.
    ''' </summary>
    Public Function R_RechLieferschein(PathReportTemplate As String, ID_Kopf As Integer) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_RechLieferschein(PathReportTemplate, ID_Kopf)
    End Function
    ''' <summary>
    ''' The row arrays are handed to the constructor as they are.
    ''' </summary>
    Public Function R_RechSo(PathReportTemplate As String, IDs As String, ByRef xrtrHOLZ() As XRTableRow, ByRef xrtrWAREN() As XRTableRow,
                             Rtyp As Integer, FixColHolz As Integer, FixColWaren As Integer) As XtraReport
        FillReportVaribles()
        ' The third constructor argument is always Nothing here, because this wrapper gives
        ' callers no way to supply it.
        Return New ObtaTro.R_RechSo(PathReportTemplate, IDs, xrtrHOLZ, xrtrWAREN, Nothing, Rtyp, FixColHolz, FixColWaren)
    End Function
    Public Function R_Angebot(PathReportTemplate As String, IDs As String, ByRef xrtrHOLZ() As XRTableRow, ByRef xrtrWAREN() As XRTableRow, Rtyp As Integer) As XtraReport
        FillReportVaribles()
        ' The two trailing arguments are fixed at 0. R_RechSo forwards caller values in the
        ' matching positions.
        Return New ObtaTro.R_Angebot(PathReportTemplate, IDs, xrtrHOLZ, xrtrWAREN, Rtyp, 0, 0)
    End Function
    ''' <summary>
    ''' Only the WAREN row array is taken here, and RepType is passed along as a string.
    ''' </summary>
    Public Function R_Auftrag(PathReportTemplate As String, IDs As String, RepType As String, ByRef xrtrWAREN() As XRTableRow, FixColWaren As Integer) As XtraReport
        FillReportVaribles()
        Return New ObtaTro.R_Auftrag(PathReportTemplate, IDs, RepType, xrtrWAREN, FixColWaren)
    End Function
End Module
