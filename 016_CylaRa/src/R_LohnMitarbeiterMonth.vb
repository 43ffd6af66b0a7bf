' Builds a monthly employee payroll report: the constructor that takes a template path loads an
' optional saved layout, points every table adapter at the "Rep" connection string from
' DorlaVex.C_ConnStr, and then fills the report's dataset. All month tables are filled with the
' same ID string, date range and closing flag, while the address table gets only the ID string.
' Connection strings must be set before any fill and again after a layout load, so SetConnStr runs
' both in the parameterless constructor and after LoadLayout. The end date also drives the month
' caption and the total-row date labels.
Partial Public Class R_LohnMitarbeiterMonth
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region " ObneZo "

#End Region

#Region " Deklarations "

#End Region

#Region " Init / Exit "

    ''' <summary>
    ''' Called alone, this gives the designer layout with connections set but no data filled.
    ''' </summary>
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()

        ' ConnString
        SetConnStr()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.Name = "ARBEIT02_Vorlage" 'wird anstelle von "XrtNo" verwendet (Default-Ausdruck)
    End Sub

    'Neuer Aufruf oder Eigentliche report desgin
    Friend Sub New(ByVal pPathReportTemplate As String, ByVal pIDs As String,
                   ByVal pdDateFrom As Date, ByVal pDateTo As Date, ByVal pAbschliesen As Boolean)
        ' Chaining runs InitializeComponent and the first SetConnStr, so the adapters exist and
        ' are connected before anything below uses them.
        MyClass.New()

        Me.IDs = pIDs
        Me.dateFrom = pdDateFrom
        Me.dateTo = pDateTo

        'Laden Layout(Vorlage)
        If pPathReportTemplate <> "" Then
            ' An empty path or a missing file is skipped without an error, and the designer layout
            ' stays in place.
            If System.IO.File.Exists(pPathReportTemplate) Then
                LoadLayout(pPathReportTemplate)
                'ConnString (Den Hat LoadLayout zurückgesetzt)
                SetConnStr()
            End If
        End If

        'Daten holen
        Call FillParameters(IDs, dateFrom, dateTo, pAbschliesen)

    End Sub

#End Region

#Region " ConnStr "

    ''' <summary>
    ''' Every listed adapter gets the same "Rep" connection string, and any adapter not listed here
    ''' is not redirected.
    ''' </summary>
    Public Sub SetConnStr()
        'Tables
        Me.Tawfp_REP_ADR_SEL1.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.Tacust_wfp_MonatMitarbeiter.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.Tacust_wfp_MonatMitarbeiter_Zulagen.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.Tacust_wfp_MonatMitarbeiter_Dienst.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben1.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben2.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

#End Region

#Region " FillParameters "

    ''' <summary>
    ''' Each adapter's command timeout is set just before its Fill, and the fills run one after
    ''' another, so one slow query delays the whole constructor.
    ''' </summary>
    Private Sub FillParameters(ByVal strIDs As String, ByVal dFrom As Date, ByVal dTo As Date, ByVal bolAbschliesen As Boolean)

        ' Adressen
        Tawfp_REP_ADR_SEL1.SetCommandTimeout()
        Me.Tawfp_REP_ADR_SEL1.Fill(Me.DsLohnMitarbeiterMonth1.wfp_REP_ADR_SEL, strIDs)

        Me.Tacust_wfp_MonatMitarbeiter.SetCommandTimeout()
        Me.Tacust_wfp_MonatMitarbeiter.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter, dFrom, dTo, strIDs, bolAbschliesen)

        Me.Tacust_wfp_MonatMitarbeiter_Zulagen.SetCommandTimeout()
        Me.Tacust_wfp_MonatMitarbeiter_Zulagen.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_Zulagen, dFrom, dTo, strIDs, bolAbschliesen)

        Me.Tacust_wfp_MonatMitarbeiter_Dienst.SetCommandTimeout()
        Me.Tacust_wfp_MonatMitarbeiter_Dienst.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_Dienst, dFrom, dTo, strIDs, bolAbschliesen)

        Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol.SetCommandTimeout()
        Me.Tacust_wfp_MonatMitarbeiter_Ferienkontrol.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_Ferienkontrol, dFrom, dTo, strIDs, bolAbschliesen)

        Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo.SetCommandTimeout()
        Me.Tacust_wfp_MonatMitarbeiter_Gleitzeitsaldo.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_Gleitzeitsaldo, dFrom, dTo, strIDs, bolAbschliesen)

        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben1.SetCommandTimeout()
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben1.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_FreiGuthaben1, dFrom, dTo, strIDs, bolAbschliesen)

        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben2.SetCommandTimeout()
        Me.TaCust_wfp_MonatMitarbeiter_FreiGuthaben2.Fill(Me.DsLohnMitarbeiterMonth1.cust_wfp_MonatMitarbeiter_FreiGuthaben2, dFrom, dTo, strIDs, bolAbschliesen)

        'Monat
        xrlMonatValue.Text = dTo.ToString("MMMM yyyy")

        ' TABELLENTOTAL
        xrlToatalDienstDate.Text = CStr(dTo)
        ' CStr uses the current culture's date format. These labels therefore change with the
        ' thread culture, as does the month caption built from dTo with the "MMMM yyyy" pattern
        ' (full month name and four-digit year).
        xrlToatalFerienDate.Text = CStr(dTo)
        clSaldoTotalAllDate.Text = CStr(dTo)

    End Sub


#End Region


End Class
