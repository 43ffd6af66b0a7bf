' Builds an invoice report on a DevExpress SqlDataSource. Construction points the data source at
' the shared report connection string and can load a saved layout. It then fills the query
' parameters, the summary labels and an extra one-row text table, and renders last. SetParameters
' drives the loading: it sets parameters from the invoice id and shared session values, then calls
' the article and wood summaries and Datasource_ZusText, each running its own SQL through C_Data.
' The connection string is applied at construction and again in ConfigureDataConnection when the
' source connects.
Imports DevExpress.DataAccess.ConnectionParameters
Imports DevExpress.DataAccess.Sql
Imports System.IO
Imports ObtaTro.DALReport
Imports ObtaTro.ReportComm.C_ReportHelper
Imports ObtaTro.ReportComm.c_format

Partial Public Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' WithEvents lets the Handles clause below attach the ConfigureDataConnection handler to this
    ''' data source.
    ''' </summary>
    Private WithEvents sdsReport As DevExpress.DataAccess.Sql.SqlDataSource
    ''' <summary>
    ''' Filled in SetParameters; the address parameters are stored as strings prefixed with "0".
    ''' </summary>
    Private WithEvents pID_KOPF As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrMandant As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_ACL As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_USERS As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_AdrKunde As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents pID_KleineKunde As DevExpress.XtraReports.Parameters.Parameter
    Private WithEvents cfSkonto1 As DevExpress.XtraReports.UI.CalculatedField
    Private WithEvents cfSkonto2 As DevExpress.XtraReports.UI.CalculatedField

    ''' <summary>
    ''' Starts True and is replaced by ShowArticelTable's result in ArtikelSummary.
    ''' </summary>
    Dim bolArtikel As Boolean = True

    ''' <summary>
    ''' Sets the three row arrays to empty arrays, so they are not Nothing when this constructor is
    ''' used alone.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        SetConnStr()
        xrtrWAREN = {}
        xrtrHOLZ = {}
        xrtrHOLZCust = {}
        Me.Name = "RECH_Vorlage"

    End Sub
    ''' <summary>
    ''' Runs the default setup, optionally swaps the layout and loads all data, then calls
    ''' CreateDocument last, after parameters, labels and row arrays are set. Only the
    ''' custom-customer rows fall back to an empty array when Nothing is passed; the other two
    ''' arrays are taken as given.
    ''' </summary>
    Sub New(ByVal pPathReportTemplate As String, ByVal pRech_IDs As String, ByRef pXrtrHOLZ() As DevExpress.XtraReports.UI.XRTableRow, ByRef pXxrtrWAREN() As DevExpress.XtraReports.UI.XRTableRow, ByRef pXrtrHOLZCust() As DevExpress.XtraReports.UI.XRTableRow, ByVal pRtyp As Integer, ByVal pFixColHolz As Integer, ByVal pFixColWaren As Integer)

        Me.New()
        IdRechKopf = pRech_IDs

        Rtyp = pRtyp

        If pPathReportTemplate <> "" Then
            If File.Exists(pPathReportTemplate) Then
                Me.LoadLayout(pPathReportTemplate)
                ' The loaded layout carries its own data source definition, so the connection
                ' parameters are applied again after LoadLayout.
                SetConnStr()
            End If
        End If

        SetParameters(pRech_IDs)
        SetReportCaption()


        xrtrHOLZ = pXrtrHOLZ
        xrtrWAREN = pXxrtrWAREN
        xrtrHOLZCust = If(pXrtrHOLZCust, {})
        FixColHolz = pFixColHolz
        FixColWaren = pFixColWaren

        CreateDocument()

    End Sub
    Private Sub SetReportCaption()

        ' Rtyp 1 marks a trial print; any other value clears the caption.
        Select Case Rtyp
            Case 1
                xrlTyp.Text = "(Probedruck)"
            Case Else
                xrlTyp.Text = ""
        End Select

    End Sub
    Private Sub SetConnStr()
        ' Requires the report's DataSource to be a SqlDataSource, since TryCast returns Nothing
        ' for any other type.
        Dim ccsp As CustomStringConnectionParameters = New CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(Me.DataSource, SqlDataSource).ConnectionParameters = ccsp
    End Sub
    Private Sub sdsReport_ConfigureDataConnection(sender As Object, e As ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection
        Dim ccsp As DataConnectionParametersBase = e.ConnectionParameters
        ' Runs when the data source opens its connection, so a custom-string connection uses the
        ' shared connection string current at that moment rather than the one stored in a layout.
        If TypeOf e.ConnectionParameters Is CustomStringConnectionParameters Then DirectCast(e.ConnectionParameters, CustomStringConnectionParameters).ConnectionString = C_RepSharedData.GetReportConnectionString

    End Sub

    Private Sub Datasource_ZusText(pIdRechKopf As String)

        ' Val reads the leading number and yields 0 for text without one, so "123abc" becomes
        ' "123". The SQL below prefixes a "0", giving ID=0123, which still compares as 123.
        Dim sqlId As String = CLng(Val(pIdRechKopf)).ToString

        Dim dt As DataTable = New System.Data.DataTable("ZUSTEXT_DATEN")
        dt.Columns.Add(New System.Data.DataColumn("ID_KOPF", GetType(Integer)))
        dt.Columns.Add(New System.Data.DataColumn("ZUS_TEXT_1", GetType(String)))
        dt.Columns.Add(New System.Data.DataColumn("ZUS_TEXT_2", GetType(String)))
        ' The table holds one row carrying the invoice id and both texts.
        Dim tablerow As DataRow = dt.NewRow()
        ' Uses the IdRechKopf field rather than the argument; the argument constructor sets both
        ' to the same value.
        tablerow("ID_KOPF") = IdRechKopf

        Dim rTf1 As Byte() = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF  FROM RECH_KOPF  WHERE RECH_KOPF.ID=0" + sqlId)
        Dim rtf1AsText As String = ""

        ' A NULL column leaves the rich text control as designed and stores an empty string in the
        ' table.
        If Not rTf1 Is Nothing Then
            rtf1AsText = FillZustexfRTF(IdRechKopf, rTf1)
            xrrtZustext1.Rtf = rtf1AsText
        End If

        tablerow("ZUS_TEXT_1") = rtf1AsText

        Dim rTf2 As Byte() = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF  FROM RECH_KOPF  WHERE RECH_KOPF.ID=0" + sqlId)
        Dim rtf2AsText As String = ""

        If Not rTf2 Is Nothing Then
            rtf2AsText = FillZustexfRTF(IdRechKopf, rTf2)
            xrrtZustext2.Rtf = rtf2AsText
        End If

        tablerow("ZUS_TEXT_2") = rtf2AsText
        dt.Rows.Add(tablerow)

        ' Hands the one-row table to the report's SqlDataSource as ZUSTEXT_DATEN. The query
        ' wfp_REP_RECH_KOPF_SEL and the columns ID and ID_KOPF are passed as the pairing between
        ' that query and this table.
        AddDatatableToReport(TryCast(Me.DataSource, SqlDataSource), dt, "ZUSTEXT_DATEN", "wfp_REP_RECH_KOPF_SEL", "ID", "ID_KOPF")

    End Sub
    Private Sub ArtikelSummary(ByVal id_rech As String)
        ' The string id is converted implicitly to SumArticel's Integer parameter, so a
        ' non-numeric value raises an InvalidCastException here.
        xrlSumArtikelValue.Text = SumArticel(id_rech)
        bolArtikel = ShowArticelTable(id_rech)
    End Sub
    Private Sub HolzSummary(ByVal id_rech As String)
        xrlSumMengenValue.Text = SumHolzMengen(id_rech)
        xrlSumPriceValue.Text = SumHolzPrice(id_rech)
        ' Passing the label Text properties ByRef makes VB copy them in and write the assigned
        ' values back to the labels after the call.
        SumHolzStuck_Kub(xrlSumStuckValue.Text, xrlSumKubValue.Text, id_rech)
    End Sub

    Private Sub SetParameters(ByVal Rech_IDs As String)

        ' Same numeric normalisation as in Datasource_ZusText; pID_KOPF below still receives the
        ' raw string.
        Dim sqlId As String = CLng(Val(Rech_IDs)).ToString

        pID_KOPF.Value = Rech_IDs
        pID_ACL.Value = C_RepSharedData.ID_ACL
        pID_USERS.Value = C_RepSharedData.ID_USER

        ' Selects the address of each ACL level for the invoice's ACL, level 4 in the first column
        ' down to level 0 in the last. The WHERE on RECH_KOPF makes the LEFT JOIN act as an inner
        ' join, so an unknown invoice returns no row and Rows(0) below fails.
        Dim dtadres As DataTable = C_Data.Table("SELECT  ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   " +
                                               "FROM ACL " +
                                               "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  " +
                                               "LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  " +
                                               "LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  " +
                                               "LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  " +
                                               "LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  " +
                                               "LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID  " +
                                               "WHERE RECH_KOPF.ID = 0" + sqlId)

        ' Walking the columns backwards checks level 0 first, then 1, up to 4, and takes the first
        ' non-empty address. If every level is empty, pID_AdrMandant keeps its previous value.
        For iCol = (dtadres.Columns.Count - 1) To 0 Step -1
            If dtadres.Rows(0)(iCol).ToString <> "" Then
                pID_AdrMandant.Value = "0" + dtadres.Rows(0)(iCol).ToString
                Exit For
            End If
        Next

        dtadres = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE RECH_KOPF.ID =0" + sqlId)
        ' The "0" prefix turns a NULL column into "0" and keeps a number's value, e.g. 57 becomes
        ' "057".
        pID_AdrKunde.Value = "0" + dtadres.Rows(0)("ID_ADR_KU").ToString
        pID_KleineKunde.Value = "0" + dtadres.Rows(0)("ID_KLEINKUNDE_VERM").ToString

        ArtikelSummary(Rech_IDs)
        HolzSummary(Rech_IDs)

        Datasource_ZusText(Rech_IDs)

    End Sub
    Private Function SumArticel(ByVal ID As Integer) As String
        Dim dtArtikel As DataTable = C_Data.Table("SELECT CASE WHEN RECH_KOPF.IST_NETTO =1 THEN   RECH_KOPF.NETTOPREIS_WAREN  " +
                  "ELSE RW.PREIS " +
                  "END SUM_PREIS  " +
                  "FROM RECH_KOPF  " +
                  "LEFT JOIN ( SELECT SUM(MENGE * RECH_WAREN.PREIS_EINH)  PREIS FROM  RECH_WAREN WHERE ID_RECH_KOPF =0" + ID.ToString + " )  RW ON 1=1  " +
                  "WHERE RECH_KOPF.ID = " + ID.ToString)

        If dtArtikel.Rows.Count > 0 Then
            SumArticel = to_string(dtArtikel.Rows(0)(0), "#,##0.00")
        Else
            ' Reached only when the invoice row does not exist.
            dtArtikel = Nothing
            SumArticel = ""
        End If

    End Function

    Private Function ShowArticelTable(ByVal ID As Integer) As Boolean
        ' COUNT always returns one row, so Rows(0) exists; the "0" prefix turns "3" into "03",
        ' which converts to 3.
        Dim dtArtikel As DataTable = C_Data.Table("SELECT COUNT(ID) FROM RECH_WAREN WHERE ID_RECH_KOPF =0" + ID.ToString)

        If (CType("0" + dtArtikel.Rows(0)(0).ToString, Integer)) = 0 Then
            ShowArticelTable = False
        Else
            dtArtikel = Nothing
            ShowArticelTable = True
        End If

    End Function


    Private Function SumHolzMengen(ByVal ID As Integer) As String
        ' Groups the non-subtotal wood quantities by unit short name; without ORDER BY the order
        ' of the units is not fixed.
        Dim dtHolz As DataTable = C_Data.Table("SELECT SUM(RECH_HOLZ.MENGE) AS MENGE, T_ME.KURZ  " +
              "FROM RECH_HOLZ  " +
              "LEFT JOIN T_ME ON T_ME.ID = RECH_HOLZ.ID_T_ME  " +
              "WHERE ID_RECH_KOPF = 0" + ID.ToString + " and SUBTOTAL =0  " +
              "GROUP BY T_ME.KURZ ")

        Dim holzsum As String = ""
        For i As Integer = 0 To dtHolz.Rows.Count - 1
            ' Joins the groups with ", ", e.g. 12.5 in unit A and 3 in unit B give "12.500 A,
            ' 3.000 B".
            holzsum += (If(holzsum = "", "", ", ")) +
                       to_string(dtHolz.Rows(i)("MENGE"), "#,##0.000") +
                       " " + dtHolz.Rows(i)("KURZ").ToString
        Next

        Return holzsum
    End Function


    Private Function SumHolzPrice(ByVal ID As Integer) As String
        ' Net invoices take the stored net wood price. Otherwise the query sums, over this
        ' invoice's wood rows that are neither subtotals nor deduction rows, each row's price plus
        ' the prices of the deduction rows linked to it via RECH_HOLZ_HAB. MAIN is grouped so each
        ' deduction counts once per wood row even with several HAB links. Example: price 1000 with
        ' linked rows summing to -120 contributes 880.
        Dim dtHolz As DataTable = C_Data.Table("SELECT CASE WHEN RECH_KOPF.IST_NETTO =1 THEN   RECH_KOPF.NETTOPREIS_HOLZ " +
              "ELSE H.PREIS " +
              "END SUM_PREIS   " +
              "FROM RECH_KOPF  " +
              "LEFT JOIN ( SELECT SUM(ISNULL(RECH_HOLZ.PREIS,0)+ISNULL(A.PREIS,0)) AS PREIS" +
              " FROM RECH_HOLZ" +
              " LEFT JOIN (SELECT MAIN.ID_RECH_HOLZ,SUM(RECH_HOLZ.PREIS) AS PREIS" +
              " FROM" +
              " (SELECT RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID" +
              " FROM RECH_HOLZ_HAB" +
              " INNER JOIN RECH_HOLZ_ABSCHLAG ON RECH_HOLZ_ABSCHLAG.ID_RECH_HOLZ_ABSCHLAG_KOPF = RECH_HOLZ_HAB.ID_RECH_HOLZ_ABSCHLAG_KOPF" +
              " WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = 0" + ID.ToString +
              " GROUP BY RECH_HOLZ_HAB.ID_RECH_HOLZ, RECH_HOLZ_ABSCHLAG.ID) MAIN" +
              " INNER JOIN RECH_HOLZ ON RECH_HOLZ.ID_RECH_HOLZ_ABSCHLAG = MAIN.ID" +
              " GROUP BY MAIN.ID_RECH_HOLZ) A ON A.ID_RECH_HOLZ = RECH_HOLZ.ID" +
              " WHERE ID_RECH_HOLZ_ABSCHLAG IS NULL AND SUBTOTAL = 0 And ID_RECH_KOPF = 0" + ID.ToString +
              " ) H ON 1=1  " +
              "WHERE RECH_KOPF.ID = 0" + ID.ToString)

        If dtHolz.Rows.Count > 0 Then
            SumHolzPrice = to_string(dtHolz.Rows(0)(0), "#,##0.00")
        Else
            SumHolzPrice = ""
        End If
    End Function

    Private Sub SumHolzStuck_Kub(ByRef STK As String, ByRef Kub As String, ByVal ID As Integer)
        ' Clears both outputs first so they stay empty if no row comes back.
        STK = ""
        Kub = ""
        ' Sums pieces and volume of the HAB rows linked to the invoice through RECH_HOLZ_HAB. As
        ' an aggregate without GROUP BY it returns one row even when nothing is linked, with NULL
        ' sums.
        Dim dtHolz As DataTable = C_Data.Table("SELECT SUM(STK) AS STUCK, SUM(KUBATUR) AS KUB  FROM HAB  LEFT JOIN RECH_HOLZ_HAB ON RECH_HOLZ_HAB.ID_HAB = HAB.ID  WHERE RECH_HOLZ_HAB.ID_RECH_KOPF = 0" + ID.ToString)
        If dtHolz.Rows.Count > 0 Then
            STK = to_string(dtHolz.Rows(0)("STUCK"), "#,##0.00")
            Kub = to_string(dtHolz.Rows(0)("KUB"), "#,##0.00")
        End If
    End Sub



End Class
