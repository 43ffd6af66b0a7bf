' Builds an address report whose data comes from twelve table adapters, all filled from one ID
' string. The parameterless constructor sets up the designer components, points every adapter at
' the "Rep" connection and names the report. The second constructor chains to it, optionally loads
' a saved layout file, and then fills the dataset. Connection strings must be set before FillIDs
' runs, because each Fill queries the database through them.
Imports DevExpress.XtraReports.UI
Partial Public Class R_Adr02
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' The adapters are pointed at the database here, so a report built this way has working
    ''' connection strings but an empty dataset until FillIDs runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        SetConnStr()
        Me.Name = "ADR02_Vorlage"
    End Sub
    ''' <summary>
    ''' Adr_IDs is passed unchanged to every adapter; its format is set by the queries behind them,
    ''' not parsed here.
    ''' </summary>
    Friend Sub New(ByVal PathReportTemplate As String, ByVal Adr_IDs As String)
        Me.New()

        ' An empty path or a missing file keeps the built-in layout without raising an error, and
        ' the data is still filled.
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            MyBase.LoadLayout(PathReportTemplate)
            ' Runs again after LoadLayout so that the adapters present once the layout is loaded
            ' also get the "Rep" connection string.
            SetConnStr()
        End If

        FillIDs(Adr_IDs)
    End Sub
    ''' <summary>
    ''' Every adapter gets the same string from ConnStrObneZo("Rep"). An adapter added to the report
    ''' needs a line here and a matching Fill in FillIDs.
    ''' </summary>
    Private Sub SetConnStr()
        Me.taWfp_REP_ADR_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_ANSPRECH_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_BANK_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_ZERT_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_BEITRAEGE_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_JOURNAL_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_DOKUMENTE_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_QUASATORE_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_GEMARKUNGEN_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")

        Me.taWfp_REP_ADR_WB_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub
    ''' <summary>
    ''' Each adapter gets its timeout just before its Fill. The fills run one after another, so an
    ''' exception in one leaves the later tables empty.
    ''' </summary>
    Private Sub FillIDs(ByVal Adr_IDs As String)
        Me.taWfp_REP_ADR_SEL.SetCommandTimeout()
        ' This is the only adapter called with a third argument, passed as 0.
        Me.taWfp_REP_ADR_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_SEL, Adr_IDs, 0)

        Me.taWfp_REP_ADR_ANSPRECH_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_ANSPRECH_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_ANSPRECH_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_BANK_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_BANK_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_BANK_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_ZERT_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_ZERT_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_ZERT_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_BEITRAEGE_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_BEITRAEGE_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_BEITRAEGE_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_GEBUHREN_FBG_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_GEBUHREN_FBG_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_JOURNAL_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_JOURNAL_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_JOURNAL_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_DOKUMENTE_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_DOKUMENTE_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_DOKUMENTE_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_WFP32_DOCUMENTE_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_WFP32_DOCUMENTE_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_QUASATORE_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_QUASATORE_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_QUASATORE_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_GEMARKUNGEN_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_GEMARKUNGEN_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_GEMARKUNGEN_SEL, Adr_IDs)

        Me.taWfp_REP_ADR_WB_SEL.SetCommandTimeout()
        Me.taWfp_REP_ADR_WB_SEL.Fill(Me.dsAdr02.wfp_REP_ADR_WB_SEL, Adr_IDs)
    End Sub

    Private Sub R_Adr02_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.BeforePrint
    End Sub

    Private Sub R_Adr02_DesignerLoaded(sender As Object, e As DevExpress.XtraReports.UserDesigner.DesignerLoadedEventArgs) Handles MyBase.DesignerLoaded
    End Sub
End Class
