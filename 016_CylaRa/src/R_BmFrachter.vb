' Fills a DevExpress report for one BM_KOPF record: the constructor can load a layout from a
' template file, points every table adapter at the "Rep" connection string, then fills the typed
' dataset by the record's ID. FillIDs runs five adapters keyed by that ID. It then finds the
' mandant address through the record's ACL chain to fill the mandant adapter, and finally calls
' Datasource_ZusText. That method adds a one-row ZUSTEXT_DATEN table with the two additional RTF
' texts and relates it to wfp_REP_BM_KOPF_SEL. SetConnStr must therefore run before FillIDs, and
' the header table must be filled before the relation is added.
Imports DorlaVex.C_Data
Imports rtf = CalbeTra.StaticFunctionsCore.C_U_Text
Imports DevExpress.XtraReports.UI
Imports WfpNGrep.GeneralFunctions
Imports CalbeTra
Imports System.IO
Imports DevExpress.Utils.StyleInfo

Partial Public Class R_BmFrachter
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Typed dataset whose tables every adapter below fills and to which the text table is added.
    ''' </summary>
    Friend WithEvents DsBM1 As dsBM
    Friend WithEvents TaWfp_REP_BM_KOPF_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_SEL
    Friend WithEvents TaCust_Wfp_REP_BM_KOPF_SEL As dsBMTableAdapters.taCust_wfp_REP_BM_KOPF_SEL
    Friend WithEvents TaWfp_REP_ADR_MANDANT_SEL As dsBMTableAdapters.taWfp_REP_ADR_MANDANT_SEL
    Friend WithEvents TaWfp_REP_BM_KOPF_POLTER_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_POLTER_SEL
    Friend WithEvents TaCustWfp_REP_BM_KOPF_POLTER_SEL As dsBMTableAdapters.taCust_wfp_REP_BM_KOPF_POLTER_SEL
    Friend WithEvents frPolterDetailVisible As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents dbUbersicht As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbMapUbersicht As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents xrpbOverview As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents ghUbersicht As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrlPolterUbersicht As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageBreak2 As DevExpress.XtraReports.UI.XRPageBreak
    Friend WithEvents TaWfp_REP_BM_KOPF_KARTE_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_KARTE_SEL
    Friend WithEvents frUbersichtKarteVisible As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents gfUbersicht As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrPageBreak1 As DevExpress.XtraReports.UI.XRPageBreak

    ''' <summary>
    ''' Header record ID, assigned only in the parameterized constructor, so it stays 0 with the
    ''' parameterless one.
    ''' </summary>
    ReadOnly IdKopf As Integer


    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetConnStr()
        Name = "BMSPEDIT_Vorlage"
    End Sub

    ''' <summary>
    ''' pId is a string assigned to an Integer field, so a non-numeric value fails here before any
    ''' query runs.
    ''' </summary>
    Friend Sub New(pPathReportTemplate As String, pId As String)
        Me.New()
        IdKopf = pId

        ' An empty path or a missing file keeps the designer layout; only an existing file is
        ' loaded.
        If Not pPathReportTemplate = "" Then
            If File.Exists(pPathReportTemplate) Then
                LoadLayout(pPathReportTemplate)
                ' Connection strings are applied again after LoadLayout so the adapters also use
                ' the "Rep" connection with a loaded layout.
                SetConnStr()
            End If

        End If

        ' IdKopf, not pId, is passed on, so the queries get the value already converted to an
        ' integer.
        FillIDs(IdKopf)

    End Sub

    ''' <summary>
    ''' Each adapter gets the same "Rep" connection string; an adapter added to the report must be
    ''' added here too, or it keeps its designer connection.
    ''' </summary>
    Private Sub SetConnStr()
        TaWfp_REP_BM_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_ADR_MANDANT_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_BM_KOPF_POLTER_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaCust_Wfp_REP_BM_KOPF_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaCustWfp_REP_BM_KOPF_POLTER_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_BM_KOPF_KARTE_SEL.Connection.ConnectionString = DorlaVex.C_ConnStr.ConnStrObneZo("Rep")
    End Sub

    Private Sub FillIDs(pId As String)


        TaWfp_REP_BM_KOPF_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_SEL, CInt(pId))

        TaCust_Wfp_REP_BM_KOPF_SEL.SetCommandTimeout()
        TaCust_Wfp_REP_BM_KOPF_SEL.Fill(DsBM1.cust_wfp_REP_BM_KOPF_SEL, CInt(pId))

        TaWfp_REP_BM_KOPF_POLTER_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_POLTER_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_POLTER_SEL, CInt(pId))

        TaCustWfp_REP_BM_KOPF_POLTER_SEL.SetCommandTimeout()
        TaCustWfp_REP_BM_KOPF_POLTER_SEL.Fill(DsBM1.cust_wfp_REP_BM_KOPF_POLTER_SEL, CInt(pId))

        TaWfp_REP_BM_KOPF_KARTE_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_KARTE_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_KARTE_SEL, CInt(pId))

        ' Stays 0 when the query returns no row or a null mandant ID, and the mandant adapter is
        ' then filled with "0".
        Dim Id_Adr_Holzbearbeiter As Integer

        ' The mandant address is the first non-null ID_ADR among ACL levels 0 to 4 of the record's
        ' ACL, via nested ISNULL. The "0" prefix turns an ID such as "42" into "042", which still
        ' compares numerically as 42.
        Dim QueryView As String = "SELECT  BM.ID_ADR_KU, BM.ID_ADR_TRANS, BM.ID_ADR_ANSPP_LIEFER , BM.ID_ADR_ANSPP,   " &
"ADR_MANDANT.ID AS ID_ADR_HOLZBEARBEITER  " &
"FROM BM_KOPF BM  " &
"LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR   " &
"FROM BM_KOPF BM_TEMP  " &
"LEFT JOIN ACL ON BM_TEMP.ID_ACL =ACL.ID  " &
"LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0  " &
"LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1  " &
"LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2  " &
"LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3  " &
"LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4  " &
"WHERE BM_TEMP.ID = BM.ID)  " &
"WHERE BM.ID = 0" & pId
        Dim IDTable As DataTable = Table(QueryView)

        If IDTable.Rows.Count > 0 Then
            ' DBNull is mapped to 0 because the result is stored in an Integer.
            Id_Adr_Holzbearbeiter = If(IsDBNull(IDTable.Rows(0)("ID_ADR_HOLZBEARBEITER")), 0, IDTable.Rows(0)("ID_ADR_HOLZBEARBEITER"))
            Dim Id_Adr_KU As Integer = If(IsDBNull(IDTable.Rows(0)("ID_ADR_KU")), 0, IDTable.Rows(0)("ID_ADR_KU"))
            Dim Id_Adr_Trans As Integer = If(IsDBNull(IDTable.Rows(0)("ID_ADR_TRANS")), 0, IDTable.Rows(0)("ID_ADR_TRANS"))
            Dim Id_Adr_AnsppLief As Integer = If(IsDBNull(IDTable.Rows(0)("ID_ADR_ANSPP_LIEFER")), 0, IDTable.Rows(0)("ID_ADR_ANSPP_LIEFER"))
            Dim Id_Adr_Anspp As Integer = If(IsDBNull(IDTable.Rows(0)("ID_ADR_ANSPP")), 0, IDTable.Rows(0)("ID_ADR_ANSPP"))
        End If

        TaWfp_REP_ADR_MANDANT_SEL.SetCommandTimeout()
        TaWfp_REP_ADR_MANDANT_SEL.Fill(DsBM1.wfp_REP_ADR_MANDANT_SEL, CStr(Id_Adr_Holzbearbeiter), 0)

        Datasource_ZusText(pId)

    End Sub

    ''' <summary>
    ''' Builds the one-row text table. Each text column holds the converted RTF, or an empty string
    ''' when its query returns Nothing.
    ''' </summary>
    Private Sub Datasource_ZusText(Id_BM As String)

        Dim DtZusText As New DataTable("ZUSTEXT_DATEN")
        DtZusText.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        DtZusText.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        DtZusText.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))

        Dim RepText As New C_Reports
        Dim RowTextKopf As DataRow


        RowTextKopf = DtZusText.NewRow
        RowTextKopf("ID_KOPF") = Id_BM


        ' Uses the same "0" prefix as FillIDs and reads only the ZUS_TEXT_RTF1 binary.
        Dim StrQueryZusTextRTF As String = "SELECT BM_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " &
" FROM BM_KOPF " &
" WHERE BM_KOPF.ID=0" & Id_BM


        Dim VarTable_ZusText As Byte() = Nothing
        VarTable_ZusText = VarBinaryValue(StrQueryZusTextRTF)
        Dim RtfZusText As String = ""
        If Not VarTable_ZusText Is Nothing Then
            ' The stored bytes and the record ID go to FillZustexfRTF, and its result becomes the
            ' column value.
            RtfZusText = RepText.FillZustexfRTF(Id_BM, VarTable_ZusText)
        End If

        RowTextKopf("ZUS_TEXT_1") = RtfZusText

        ' The second text repeats the same steps with ZUS_TEXT_RTF2.
        StrQueryZusTextRTF = "SELECT BM_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " &
" FROM BM_KOPF " &
" WHERE BM_KOPF.ID=0" & Id_BM

        VarTable_ZusText = Nothing
        VarTable_ZusText = VarBinaryValue(StrQueryZusTextRTF)

        RtfZusText = ""

        If Not VarTable_ZusText Is Nothing Then
            RtfZusText = RepText.FillZustexfRTF(Id_BM, VarTable_ZusText)
        End If

        RowTextKopf("ZUS_TEXT_2") = RtfZusText


        DtZusText.Rows.Add(RowTextKopf)

        Try
            ' An earlier ZUSTEXT_DATEN table is dropped so that a repeated call replaces it rather
            ' than adding a duplicate. Its relation is removed first because a DataSet will not
            ' remove a table that is still part of a relation.
            If DsBM1.Tables.Contains("ZUSTEXT_DATEN") Then
                DsBM1.Tables("wfp_REP_BM_KOPF_SEL").ChildRelations.Remove("BM_ZUSTEXT_DATEN")
                DsBM1.Relations().Remove("BM_ZUSTEXT_DATEN")
                DsBM1.Tables.Remove("ZUSTEXT_DATEN")
            End If

            DsBM1.Tables.Add(DtZusText)
            ' The parent is the header table's ID and the child is ID_KOPF, so the text row joins
            ' the header row with the same ID.
            DsBM1.Relations.Add("BM_ZUSTEXT_DATEN", DsBM1.Tables("wfp_REP_BM_KOPF_SEL").Columns("ID"), DtZusText.Columns("ID_KOPF"))
            ' Marks all rows as unchanged so the dataset holds no pending changes.
            DsBM1.AcceptChanges()
        Catch ex As Exception

        End Try

    End Sub
End Class
