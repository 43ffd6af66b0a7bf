Imports DevExpress.XtraReports.UI
Imports LanviVo
Imports CalbeTra
Imports CalbeTra.c_format
Imports DorlaVex
Partial Public Class R_WPV01
    Inherits DevExpress.XtraReports.UI.XtraReport

#Enable Warning BC42105 ' Funktionen lösen keine Werte aus
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        SetConnStr()
        Me.Name = "WPV01_Vorlage"
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub
    Friend Sub New(ByVal PathReportTemplate As String, ByVal WPV_Kopf_IDs As String)
        Me.New()
        ' An empty path or a missing file keeps the designer layout without raising an error.
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            Me.LoadLayout(PathReportTemplate)
            ' Loading a layout can replace the adapters' settings, so the connection strings are
            ' applied again after it.
            SetConnStr()
        End If
        ' Data is filled after any layout load, so the filled tables belong to the final report
        ' instance.
        FillIDs(WPV_Kopf_IDs)

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#Disable Warning BC42105 ' Funktionen lösen keine Werte aus
    Private Sub XrtcNachweisErgebnis_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrtcNachweisErgebnis.BeforePrint
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus
        ' The balance is income total minus expense total, computed at print time from the two
        ' cell summaries. For example, 1250.5 - 300 prints as "950.50".
        CType(xrtcNachweisErgebnis, XRFieldEmbeddableControl).Text = to_string(CType(xrtcNachweisGesamtEinnahme, XRLabel).Summary.GetResult() - CType(xrtcNachweisGesamtAusgabe, XRLabel).Summary.GetResult(), "0.00")

    End Sub


#Disable Warning BC42105 ' Funktionen lösen keine Werte aus
    Private Sub XrlAdresseWaldbesitzer_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlAdresseWaldbesitzer.BeforePrint
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus

    End Sub

#Disable Warning BC42105 ' Funktionen lösen keine Werte aus
    Private Sub XrlFooter_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrlFooter.BeforePrint
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus

    End Sub


#Disable Warning BC42105 ' Funktionen lösen keine Werte aus
    Private Sub XrtcPlanErlData_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrtcPlanErlData.BeforePrint
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus

    End Sub
    ''' <summary>
    ''' Every adapter must point at the "Rep" connection. An adapter added to the report needs its
    ''' line here, or it keeps its designer connection.
    ''' </summary>
    Public Sub SetConnStr()
        Me.Wfp_REP_WPV_KOPF_SELTableAdapter.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.Wfp_REP_WPV_NACHWEIS_SELTableAdapter1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.Wfp_REP_WPV_PLAN_SELTableAdapter1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.Wfp_REP_WPV_T_GEMARKUNG_SELTableAdapter1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.Wfp_REP_WPV_T_QUASATOR_SELTableAdapter1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_ADR_Mandant_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")


    End Sub

    ''' <summary>
    ''' Loads the contract headers for the comma-separated IDs, then resolves the owning client's
    ''' address through the ACL hierarchy and loads that address.
    ''' </summary>
    Private Sub FillIDs(ByVal WPV_Kopf_IDs As String)
        Wfp_REP_WPV_KOPF_SELTableAdapter.SetCommandTimeout()
        Wfp_REP_WPV_KOPF_SELTableAdapter.Fill(DsWPV11.wfp_REP_WPV_KOPF_SEL, WPV_Kopf_IDs)

        Dim ID_Adr As Integer = 0
        ' Only digits and commas survive, because this copy is pasted into the SQL text below. The
        ' stored procedure above receives the string as given.
        Dim safeIDs As String = New String(Trim(WPV_Kopf_IDs).Where(Function(c) (c >= "0"c AndAlso c <= "9"c) OrElse c = ","c).ToArray())
        ' The leading "0" keeps the IN list valid when no IDs remain: "" gives "IN ( 0 )".
        ' Otherwise it prefixes the first ID, and "12,15" becomes "IN ( 012,15 )", which still
        ' reads as 12 and 15.
        Dim dt As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN WPV_KOPF ON WPV_KOPF.ID_ACL =ACL.ID  WHERE WPV_KOPF.ID IN ( 0" & safeIDs & " )")
        ' Columns run ACL4 to ACL0, so the backwards loop tries ACL0 first and falls back level by
        ' level until a non-empty address is found. Only the first row is read, so with several
        ' headers the first returned row decides the address.
        For y As Integer = If(dt.Rows.Count > 0, dt.Columns.Count - 1, -1) To 0 Step -1
            If dt.Rows(0)(y).ToString <> "" Then
                ' If every level is empty, ID_Adr stays 0, and "0" is passed on to the client
                ' address query.
                ID_Adr = CInt(dt.Rows(0)(y).ToString)
                Exit For
            End If
        Next
        TaWfp_REP_ADR_Mandant_SEL.SetCommandTimeout()
        ' The address ID is passed as text because the adapter's parameter takes a string.
        TaWfp_REP_ADR_Mandant_SEL.Fill(DsWPV11.wfp_REP_ADR_Mandant_SEL, CStr(ID_Adr))
    End Sub

#Disable Warning BC42105 ' Funktionen lösen keine Werte aus
    Private Sub R_WPV01_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.BeforePrint
#Enable Warning BC42105 ' Funktionen lösen keine Werte aus

    End Sub

End Class
