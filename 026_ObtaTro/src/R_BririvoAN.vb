' Builds a printable report for one ANLIEFERBESTAETIGUNG record, identified by its ID. The
' constructors chain to the parameterless one, which names the report and points its SQL data
' source at the shared report connection string. The full constructor then finds the client
' address if none was passed, optionally swaps in a layout file, sets the two report parameters,
' and marks cancelled records with a watermark before building the pages. The connection string is
' applied again after a layout load and on every connection event.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Excel
Imports DevExpress.DataAccess.Sql
Imports DevExpress.Drawing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraReports.UI
Imports System.Drawing

Public Class R_BririvoAN

    Public Sub New()
        ' This call is required by the Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Name = "BRIRIVO_AN_Vorlage"
        SetConnection()

    End Sub

    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer)
        ' Passing 0 makes the full constructor look up the client address from the record itself.
        Me.New(PathReportTemplate, _ID_KOPF, 0)
    End Sub

    Public Sub New(PathReportTemplate As String, _ID_KOPF As Integer, _ID_Adr_Mandant As Integer)

        Me.New()

        If _ID_Adr_Mandant = 0 Then
            _ID_Adr_Mandant = GetMandantId(_ID_KOPF)
        End If

        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            ' A loaded layout brings its own data source, so the connection must be set again
            ' afterwards.
            Me.LoadLayout(PathReportTemplate)
            SetConnection()
        End If

        SetParameters(_ID_KOPF, _ID_Adr_Mandant)

        ' The ID is appended after a literal 0, so 42 becomes "ID=042", which SQL still reads as
        ' 42.
        Dim dt = DALReport.C_Data.Table("SELECT DATUM_STORNO from ANLIEFERBESTAETIGUNG WHERE ID=0" & _ID_KOPF)

        ' A null date turns into an empty string, so only a filled cancellation date adds the
        ' watermark.
        If dt.Rows.Count > 0 AndAlso dt.Rows(0)(0).ToString() <> "" Then
            SetTextWatermark(Me, "STORNO")
        End If
        dt = Nothing

        ' Runs last so that the parameters and the watermark are already in place when the pages
        ' are built.
        Me.CreateDocument()

    End Sub

#Region "Parameters"

    Private Sub SetParameters(_ID_KOPF As Integer, _ID_Adr_Mandant As Integer)
        pID_ADR_Mandatnt.Value = _ID_Adr_Mandant
        pID_KOPF.Value = _ID_KOPF
    End Sub

#End Region


#Region "XR Watermark "
    Private Sub SetTextWatermark(report As DevExpress.XtraReports.UI.XtraReport, WatermarkText As String)
        Dim watermark As Watermark = New Watermark()
        watermark.Text = WatermarkText
        watermark.TextDirection = DirectionMode.ForwardDiagonal
        watermark.Font = New DXFont(watermark.Font.Name, 160)
        watermark.ForeColor = Color.Red
        watermark.TextTransparency = 75
        ' False draws the text over the report content rather than behind it.
        watermark.ShowBehind = False
        report.Watermark.CopyFrom(watermark)
    End Sub
#End Region

#Region "Connection/Data, Column/Parameters"

    Private Sub SetConnection()
        Dim s = New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        ' Expects the report's data source to be a SqlDataSource.
        Dim msds = TryCast(Me.DataSource, DevExpress.DataAccess.Sql.SqlDataSource)
        msds.ConnectionParameters = s
    End Sub


    Private Shared Function GetMandantId(_IDKopf As Integer) As Integer
        Dim mandantId As Integer = 0
        Dim dt As DataTable

        ' ISNULL takes the first ACL address that is present, checking levels 0 to 4 in order.
        dt = DALReport.C_Data.Table("SELECT   ADR_MANDANT.ID AS ID_ADR_MANDANT    FROM ANLIEFERBESTAETIGUNG   LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR    FROM ANLIEFERBESTAETIGUNG L_TEMP  LEFT JOIN ACL ON L_TEMP.ID_ACL =ACL.ID  LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  WHERE L_TEMP.ID = ANLIEFERBESTAETIGUNG.ID)  WHERE ANLIEFERBESTAETIGUNG.ID = 0" & _IDKopf)
        If dt.Rows.Count > 0 Then
            ' Returns 0 when there is no row or the resolved address is null.
            mandantId = If(IsDBNull(dt.Rows(0)("ID_ADR_MANDANT")), 0, dt.Rows(0)("ID_ADR_MANDANT"))
        End If

        Return mandantId
    End Function

    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim cse = e.ConnectionParameters

        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then
            ' Replaces whatever connection string the layout stored with the current shared one
            ' each time the source connects.
            DirectCast(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString
        End If

    End Sub
#End Region

End Class
