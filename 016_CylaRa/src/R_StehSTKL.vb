' Builds a DevExpress report for one protocol header ID by filling a typed dataset through several
' table adapters that all use the "Rep" connection string. A saved layout file can replace the
' designer layout. The last adapter is filled with an address ID, which is looked up through the
' ACL chain that belongs to the header.
Imports DorlaVex
Imports Microsoft.VisualBasic.Strings
Partial Public Class R_StehSTKL
    Inherits DevExpress.XtraReports.UI.XtraReport

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Call SetConnStr()
        Me.Name = "STEH_STKL_Vorlage"
    End Sub

    ''' <summary>
    ''' The parameterless constructor runs first and sets the connection strings. After a layout
    ''' file is loaded they are set again, so the adapters still use the configured connection once
    ''' the layout is restored.
    ''' </summary>
    Friend Sub New(ByVal pPathReportTemplate As String, ByVal pIDs As String)
        Me.New()
        IDs = pIDs
        If pPathReportTemplate <> "" AndAlso System.IO.File.Exists(pPathReportTemplate) Then
            Call LoadLayout(pPathReportTemplate)
            Call SetConnStr()
        End If
        ' This runs even when the path is empty or the file is missing, so the designer layout is
        ' filled with the same data.
        Call FillIDs(IDs)

    End Sub
    Sub SetConnStr()
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_STEH_PROTOKOLL_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        taWfp_REP_ADR_MANDANT_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
    End Sub

    ''' <summary>
    ''' Each adapter receives the same ID string, and each fill writes its own table in the dataset.
    ''' </summary>
    Private Sub FillIDs(ByVal ID As String)
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_KOPF_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_KOPF_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_DM_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_DM_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_DM_SUMME_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_SUMME_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_STKL_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_STKL_SEL, ID)

        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.SetCommandTimeout()
        TaWfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL.Fill(DsStehProtokol1.wfp_REP_STEH_PROTOKOLL_STKL_SUMME_SEL, ID)

        Dim tnid As Integer = 0
        Dim tnKopfID As Long = 0
        ' If ID is not numeric, tnKopfID stays 0. The query then targets header 0, and only a
        ' number ever reaches the SQL text.
        Long.TryParse(ID, tnKopfID)
        Dim tDtACL As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  LEFT JOIN STEH_PROTOKOLL_KOPF ON ISNULL(STEH_PROTOKOLL_KOPF.ID_ACL_ORG,STEH_PROTOKOLL_KOPF.ID_ACL) =ACL.ID  WHERE STEH_PROTOKOLL_KOPF.ID = " & tnKopfID.ToString)
        ' The columns are ordered ACL4 down to ACL0, so walking backwards checks ACL0 first. For
        ' example, with ACL0 null and ACL1 equal to 17, tnid becomes 17.
        For ind = tDtACL.Columns.Count - 1 To 0 Step -1
            If tDtACL.Rows.Count > 0 AndAlso tDtACL.Rows(0).Item(ind).ToString <> "" Then
                tnid = tDtACL.Rows(0).Item(ind).ToString
                Exit For
            End If
        Next
        taWfp_REP_ADR_MANDANT_SEL.SetCommandTimeout()
        ' tnid stays 0 when the query returns no row or every address column is empty.
        taWfp_REP_ADR_MANDANT_SEL.Fill(DsStehProtokol1.wfp_REP_ADR_MANDANT_SEL, tnid)
    End Sub
End Class
