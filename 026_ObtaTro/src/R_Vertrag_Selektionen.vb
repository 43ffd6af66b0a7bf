' Builds a DevExpress report for one or more contracts whose IDs arrive as a comma-separated
' string. The constructor chain initialises the designer layout and connection, then optionally
' swaps in a layout file and fills report parameters through direct queries. It also builds an
' in-memory table of two RTF additional texts per contract and attaches it to sdsReport, and only
' then renders. While rendering, the BeforePrint handlers use the selection table passed to the
' constructor to turn stored selection codes into display texts.
Imports DevExpress.XtraReports.UI
Imports ObtaTro.ReportComm

Public Class R_Vertrag_Selektionen

    ''' <summary>
    ''' Expected columns are TYP, SELEKTION_NG and SELEKTION_TEXT; when it is Nothing, every
    ''' selection cell prints empty.
    ''' </summary>
    Private ReadOnly dtSelection As DataTable ' wird in ReportExecute Übergeben

#Region "Initialize"

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        Me.Name = "VERTRAG__Vorlage"
        ' DataSource must be a SqlDataSource here, otherwise the TryCast yields Nothing and the
        ' property assignment throws.
        SetConnStr()

    End Sub

    'wird aufgerufen beim Reportstart   
    Sub New(ByVal PathReportTemplate As String, ByVal Vertrag_IDs As String)
        ' Passes Nothing, so both selection cells will print empty.
        Me.New(PathReportTemplate, Vertrag_IDs, Nothing)
    End Sub

    'wird aufgerufen beim Reportstart   
    Sub New(ByVal PathReportTemplate As String, ByVal Vertrag_IDs As String, ByVal dtSelectionTexts As DataTable)

        Me.New()

        ' Must be assigned before CreateDocument, because the BeforePrint handlers read it during
        ' rendering.
        dtSelection = dtSelectionTexts
        ' An empty path or a missing file silently keeps the designer layout.
        If PathReportTemplate <> "" AndAlso
        IO.File.Exists(PathReportTemplate) Then
            Me.LoadLayout(PathReportTemplate)
            ' The loaded layout brings its own data source, so the connection string has to be
            ' applied again.
            SetConnStr()
        End If

        SetParameters(Vertrag_IDs)

        ' Parameters and the ZUSTEXT_DATEN table have to exist before this, since rendering runs
        ' the queries and fires BeforePrint.
        Me.CreateDocument()

    End Sub

#End Region

#Region "Events"
    'der Report selber kümmert sich um seine Datasources. Dazu ist es notwendig daß der ConnectionString von der Applikation geholt wird
    Private Sub SetConnStr()

        Dim ConnStr As New DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters(C_RepSharedData.GetReportConnectionString)
        TryCast(DataSource, DevExpress.DataAccess.Sql.SqlDataSource).ConnectionParameters = ConnStr

    End Sub

    ''' <summary>
    ''' Only custom-string parameters are overwritten; any other connection parameter type passes
    ''' through unchanged.
    ''' </summary>
    Private Sub sdsReport_ConfigureDataConnection(ByVal sender As Object, ByVal e As DevExpress.DataAccess.Sql.ConfigureDataConnectionEventArgs) Handles sdsReport.ConfigureDataConnection

        Dim ConnParams As DevExpress.DataAccess.ConnectionParameters.DataConnectionParametersBase = e.ConnectionParameters
        If TypeOf e.ConnectionParameters Is DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters Then
            CType(e.ConnectionParameters, DevExpress.DataAccess.ConnectionParameters.CustomStringConnectionParameters).ConnectionString =
            C_RepSharedData.GetReportConnectionString
        End If

    End Sub

#End Region

    Private Sub SetParameters(ByVal Vertrag_IDs As String)

        ' The whole comma list goes into one parameter, unlike the lookups below, which only work
        ' for a single ID.
        Me.pIDs_KOPF.Value = Vertrag_IDs
        Me.pID_ACL.Value = C_RepSharedData.ID_ACL
        Me.pID_USERS.Value = C_RepSharedData.ID_USER


        ' letze aktive adress_id aus acl des Vertrags suchen und als Mandant setzen       
        Me.pID_AdrMandant.Value = 0
        'Mandant aus ACL mit ID 1 bis 4
        Dim dt As DataTable = ObtaTro.DALReport.C_Data.Table("SELECT  VERTRAG_KOPF.ID_ADR_KU, " _
                                   & " ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR  " _
                                   & " FROM ACL LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " _
                                   & " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " _
                                   & " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " _
                                   & " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " _
                                   & " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " _
                                   & " LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID_ACL_ORG =ACL.ID " _
                                   & " WHERE VERTRAG_KOPF.ID = 0" & SqlIdValue(Vertrag_IDs))

        ' Columns are walked from last to first, i.e. ACL0, ACL1 … ACL4, then ID_ADR_KU, and the
        ' first non-empty value wins; NULLs give "" via ToString. Example: ACL0 NULL, ACL1 = 17
        ' gives "017".
        If dt.Rows.Count > 0 Then
            For i As Integer = dt.Columns.Count - 1 To 0 Step -1
                If dt.Rows(0).Item(i).ToString <> "" Then
                    Me.pID_AdrMandant.Value = "0" & dt.Rows(0).Item(i).ToString
                    Exit For
                End If
            Next
        End If

        dt = ObtaTro.DALReport.C_Data.Table("SELECT VERTRAG_KOPF.ID_ADR_KU " _
                                              & " FROM VERTRAG_KOPF " _
                                              & "WHERE VERTRAG_KOPF.ID =0" & SqlIdValue(Vertrag_IDs))
        ' With no row, pID_AdrKunde keeps whatever value it already had.
        If dt.Rows.Count > 0 Then
            Me.pID_AdrKunde.Value = "0" & dt.Rows(0).Item("ID_ADR_KU").ToString
        End If

        dt = Nothing

        Datasource_ZusText(Vertrag_IDs)

    End Sub

    'nur Ziffern dürfen in die SQL-Abfrage übernommen werden
    Private Shared Function SqlIdValue(ByVal value As String) As String

        ' Any non-digit, including a comma, makes the result "". The callers prefix "0", so "12"
        ' becomes ID = 012 (i.e. 12), while "12,15" or Nothing becomes ID = 0.
        If value IsNot Nothing AndAlso value.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            Return value
        End If
        Return ""

    End Function

    ''' <summary>
    ''' A code without a matching selection row is replaced by an empty text, not left as is.
    ''' </summary>
    Private Sub xrtcMengenSelektion_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrtcMengenSelektion.BeforePrint

        If xrtcMengenSelektion.Text <> "" Then
            xrtcMengenSelektion.Text = getSelectionText(xrtcMengenSelektion.Text, "VERTRAG_MENGEN")
        End If

    End Sub
    Private Sub xrtcPreisSelektion_BeforePrint(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles xrtcPreisSelektion.BeforePrint
        If xrtcPreisSelektion.Text <> "" Then
            xrtcPreisSelektion.Text = getSelectionText(xrtcPreisSelektion.Text, "VERTRAG_PREIS")
        End If

    End Sub

    Private Sub Datasource_ZusText(ByVal IdsKopf As String)

        ' Rows are keyed by ID_KOPF, which is passed to AddDatatableToReport together with "ID" to
        ' link them to wfp_REP_VERTRAG_KOPF_SEL.
        Dim dtText As New DataTable("ZUSTEXT_DATEN")
        dtText.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        dtText.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        dtText.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

        Dim ArrVerIdsKOPF() As String = IdsKopf.Split(",")

        For RowIndex As Integer = 0 To ArrVerIdsKOPF.Length - 1
            ' Empty entries are skipped, so "12,,15" yields rows for 12 and 15 only.
            If ArrVerIdsKOPF(RowIndex) <> "" Then
                Dim NewRow As DataRow = dtText.NewRow
                NewRow("ID_KOPF") = ArrVerIdsKOPF(RowIndex)

                'Text 1
                Dim VarBinaryText1 As Byte() = ObtaTro.DALReport.C_Data.VarBinaryValue("SELECT VERTRAG_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " _
                         & " FROM VERTRAG_KOPF " _
                         & " WHERE VERTRAG_KOPF.ID=0" & SqlIdValue(ArrVerIdsKOPF(RowIndex)))

                Dim TextBegleittext As String = ""
                ' Without stored RTF the row gets "" and xrtZustext1 is left untouched.
                If Not VarBinaryText1 Is Nothing Then
                    TextBegleittext = C_ReportHelper.FillZustexfRTF(CInt(ArrVerIdsKOPF(RowIndex)), VarBinaryText1)
                    ' Overwritten for every ID, so after the loop the control holds the last
                    ' contract's text.
                    xrtZustext1.Rtf = TextBegleittext
                End If
                NewRow("ZUS_TEXT_1") = TextBegleittext

                'Text 2
                Dim VarBinaryText2 As Byte() = ObtaTro.DALReport.C_Data.VarBinaryValue("SELECT VERTRAG_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " _
                         & " FROM VERTRAG_KOPF " _
                         & " WHERE VERTRAG_KOPF.ID=0" & SqlIdValue(ArrVerIdsKOPF(RowIndex)))

                Dim ProjektKopf_BegleittextFooter As String = ""
                If Not VarBinaryText2 Is Nothing Then
                    ProjektKopf_BegleittextFooter = C_ReportHelper.FillZustexfRTF(CInt(ArrVerIdsKOPF(RowIndex)), VarBinaryText2)
                    xrtZustext2.Rtf = ProjektKopf_BegleittextFooter
                End If
                NewRow("ZUS_TEXT_2") = ProjektKopf_BegleittextFooter

                dtText.Rows.Add(NewRow)
            End If
        Next

        'das DataTable wird den Report hinzugefügt
        ObtaTro.ReportComm.C_ReportHelper.AddDatatableToReport(sdsReport, dtText, "ZUSTEXT_DATEN", "wfp_REP_VERTRAG_KOPF_SEL", "ID", "ID_KOPF")

    End Sub

#Region "Selections"

    ''' <summary>
    ''' Returns "" for an empty code, a missing or empty table, or no match; otherwise the first row
    ''' matching both TYP and code wins.
    ''' </summary>
    Private Function getSelectionText(ByVal strSelectionValue As String, ByVal strTYP As String) As String

        If strSelectionValue = "" Then Return ""
        If dtSelection Is Nothing Then Return ""
        If dtSelection.Rows.Count = 0 Then Return ""

        Dim selectedText As String = (From myRow As DataRow In dtSelection.Rows
                               Where myRow("TYP").ToString = strTYP And myRow("SELEKTION_NG").ToString = strSelectionValue
                               Select myRow).FirstOrDefault?.Item("SELEKTION_TEXT").ToString

        ' FirstOrDefault with ?. yields Nothing when no row matches, which is mapped to "".
        If selectedText Is Nothing Then Return ""

        Return selectedText

    End Function

#End Region

End Class
