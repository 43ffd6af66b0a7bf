Imports DevExpress.XtraReports.UI

Partial Public Class R_LohnMitarbeiterAll
    Inherits DevExpress.XtraReports.UI.XtraReport

    Friend WithEvents DsLohnMitarbeiterAll1 As dsLohnMitarbeiterAll
    Friend WithEvents taCust_wfp_UebersichtMitarbeiter As CylaRa.dsLohnMitarbeiterAllTableAdapters.tacust_wfp_UebersichtMitarbeiter

    Friend WithEvents xrlDatumBisValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents xrlDatumVonValue As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrTableCell34 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell35 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell36 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell37 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell38 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell39 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell40 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell41 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell49 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell42 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell43 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell44 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell45 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell46 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell47 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell48 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents xtrSum As DevExpress.XtraReports.UI.XRTable
    Friend WithEvents XrTableRow3 As DevExpress.XtraReports.UI.XRTableRow
    Friend WithEvents XrTableCell58 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell59 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell60 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell61 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell62 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell63 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell64 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell65 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell66 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell67 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell68 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell69 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell70 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell71 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell72 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell73 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell74 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell75 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrTableCell51 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents XrPanel1 As DevExpress.XtraReports.UI.XRPanel

#Region " Constructor "
    ''' <summary>
    ''' Designer Usage only
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SetConnStr()
        Me.Name = "ARBEIT01_Vorlage"
    End Sub

    ''' <summary>
    ''' Parameter Constructor
    ''' </summary>
    ''' <param name="PathReportTemplate">Pfad der ReportTemplate wird als Übergabeparameter mitgegeben, statt Template direkt
    ''' vom Server zu holen.</param>
    ''' <remarks>Die Template wird über eine Datei oder bei Deployment über das Tabel TCust_wfp_Vorlagen vom Server bereitgestellt.
    ''' Wird dieses ReportTemplate verwendet, müssen die Connection Strings der Devexpress Designer in den Propertys manuell eingefügt werden.</remarks>
    Public Sub New(ByVal PathReportTemplate As String, ByVal dFrom As Date, ByVal dTo As Date)
        ' Runs InitializeComponent and SetConnStr first, so the adapter and labels exist and are
        ' connected before the optional layout load and the fill.
        Me.New()

        'Template von einer Datei Laden
        If PathReportTemplate <> "" AndAlso IO.File.Exists(PathReportTemplate) Then
            MyBase.LoadLayout(PathReportTemplate)
            ' Runs again after the layout is loaded, so the adapter ends up with the connection
            ' string from ConnStrObneZo("Rep") and not one carried by the layout file.
            SetConnStr()
        End If

        ' Runs whether or not a layout file was loaded, and only after the connection string has
        ' been set for the last time.
        FillParameters(dFrom, dTo)
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Set ConnStr for Report
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetConnStr()
        Me.taCust_wfp_UebersichtMitarbeiter.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

    ''' <summary>
    ''' FillParameters in Report
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillParameters(ByVal dFrom As Date, ByVal dTo As Date)
        ' Must come before Fill so the timeout applies to this query.
        Me.taCust_wfp_UebersichtMitarbeiter.SetCommandTimeout()
        ' Rows are limited to the date range and to the access list ID held in shared data for the
        ' current user.
        Me.taCust_wfp_UebersichtMitarbeiter.Fill(Me.DsLohnMitarbeiterAll1.cust_wfp_UebersichtMitarbeiter, dFrom, dTo, LanviVo.C_SharedData.ID_ACL)

        ' The Date is converted to String implicitly with the current culture. A time part appears
        ' only when it is not midnight.
        Me.xrlDatumVonValue.Text = dFrom
        Me.xrlDatumBisValue.Text = dTo

    End Sub
#End Region

End Class
