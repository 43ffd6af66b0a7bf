' Builds a DevExpress report for one or more comma-separated HAB IDs. The constructor can load a
' saved layout, points each table adapter at the "Rep" connection, and then fills the report
' dataset. SetConnStr runs again after LoadLayout, so the adapters hold the Rep strings once the
' layout is loaded. FillIDs first finds one address ID through the ACL chain of the HAB records,
' then fills seven adapters, the last of them with that address ID.
Imports DorlaVex

Partial Class R_HAB
    Inherits DevExpress.XtraReports.UI.XtraReport

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetConnStr()
    End Sub

    Friend Sub New(ByVal PathReportTemplate As String, ByVal HAB_IDs As String)
        Me.New()
        ' An empty or missing template path keeps the designer layout, and the IDs are filled
        ' either way.
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            LoadLayout(PathReportTemplate)
            SetConnStr()
        End If
        FillIDs(HAB_IDs)
    End Sub

    Public Sub SetConnStr()
        taUdp_REP_HAB_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaUdp_REP_HAB_LOS_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Taudp_REP_HAB_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaUdp_REP_HAB_GROUP_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaUdp_REP_HAB_JALVEVIA_IND_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        taWfp_REP_ADR_Mandant_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
    End Sub
    Private Sub FillIDs(ByVal HAB_IDs As String)
        Dim vID_ADR As Integer = 0
        Dim safeIDs As String = ""
        ' Only parts that parse as integers are kept, each with a leading comma; for example, " 4,
        ' x,7" gives ",4,7".
        For Each idPart As String In Trim(HAB_IDs).Split(","c)
            Dim idValue As Integer
            If Integer.TryParse(Trim(idPart), idValue) Then
                safeIDs &= "," & idValue.ToString
            End If
        Next
        ' The leading 0 keeps the IN list valid when no part parsed, which gives IN (0 ).
        Dim dtADR As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " &
                                               " FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " &
                                               " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " &
                                               " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN HAB_KOPF ON HAB_KOPF.ID_ACL =ACL.ID " &
                                               " WHERE HAB_KOPF.ID IN (0" & safeIDs & " )")
        ' id_adr aus oberstem acl desjenigen hab herausfinden
        ' geht davon aus dass in allen hab die gleiche Adresse !!!
        For i As Integer = If(dtADR.Rows.Count > 0, dtADR.Columns.Count - 1, -1) To 0 Step -1
            ' Columns run from ACL4 to ACL0, so the loop starts at ACL0 and takes the first
            ' non-empty ID_ADR of the first row; with ACL0 null and ACL1 = 17 the result is 17.
            ' With no rows the loop starts at -1 and vID_ADR stays 0.
            If dtADR.Rows(0)(i).ToString <> "" Then
                vID_ADR = CInt(dtADR.Rows(0)(i).ToString)
                Exit For
            End If
        Next


        taUdp_REP_HAB_KOPF_SEL.SetCommandTimeout()
        taUdp_REP_HAB_KOPF_SEL.Fill(DsHAB1.udp_REP_HAB_KOPF_SEL, HAB_IDs)
        TaUdp_REP_HAB_LOS_KOPF_SEL.SetCommandTimeout()
        TaUdp_REP_HAB_LOS_KOPF_SEL.Fill(DsHAB1.udp_REP_HAB_LOS_KOPF_SEL, HAB_IDs)
        Taudp_REP_HAB_SEL.SetCommandTimeout()
        Taudp_REP_HAB_SEL.Fill(DsHAB1.udp_REP_HAB_SEL, HAB_IDs)
        TaUdp_REP_HAB_GROUP_SEL.SetCommandTimeout()
        TaUdp_REP_HAB_GROUP_SEL.Fill(DsHAB1.udp_REP_HAB_GROUP_SEL, HAB_IDs)
        TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL.SetCommandTimeout()
        TaUdp_REP_HAB_JALVEVIA_ESTPRO_SEL.Fill(DsHAB1.udp_REP_HAB_JALVEVIA_ESTPRO_SEL, HAB_IDs)
        TaUdp_REP_HAB_JALVEVIA_IND_SEL.SetCommandTimeout()
        TaUdp_REP_HAB_JALVEVIA_IND_SEL.Fill(DsHAB1.udp_REP_HAB_JALVEVIA_IND_SEL, HAB_IDs)
        taWfp_REP_ADR_Mandant_SEL.SetCommandTimeout()
        ' The address adapter gets the derived ID as a string, while the other adapters get the
        ' HAB_IDs text as passed in.
        taWfp_REP_ADR_Mandant_SEL.Fill(DsHAB1.wfp_REP_ADR_MANDANT_SEL, CStr(vID_ADR), 0)


    End Sub

End Class
