' Builds the data behind a DevExpress report for one BM_KOPF record. The constructor that takes a
' template path and an id optionally loads the layout from file, sets the "Rep" connection string
' on every table adapter, and then calls FillIDs. FillIDs fills the dsBM tables for that id,
' resolves the mandant address with an extra query, and finally calls Datasource_ZusText.
' Datasource_ZusText adds a one-row table of additional texts, linked by a relation to the head
' table, which must already be in the dataset.
Imports System.IO
Imports DevExpress.Utils

Imports DevExpress.XtraReports

Imports LanreTo


Imports DorlaVex
Imports DevExpress.XtraReports.UI
Partial Public Class R_BmKaufer
    Inherits DevExpress.XtraReports.UI.XtraReport

#Region "Enums und Felder"

    ''' <summary>
    ''' Typed dataset that all adapters fill and that receives the ZUSTEXT_DATEN table built at run
    ''' time.
    ''' </summary>
    Friend WithEvents DsBM1 As dsBM
    Friend WithEvents TaWfp_REP_BM_KOPF_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_SEL
    Friend WithEvents TaCust_Wfp_REP_BM_KOPF_SEL As dsBMTableAdapters.taCust_wfp_REP_BM_KOPF_SEL
    Friend WithEvents TaWfp_REP_ADR_MANDANT_SEL As dsBMTableAdapters.taWfp_REP_ADR_MANDANT_SEL
    Friend WithEvents TaWfp_REP_BM_KOPF_POLTER_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_POLTER_SEL
    Friend WithEvents TaCustWfp_REP_BM_KOPF_POLTER_SEL As dsBMTableAdapters.taCust_wfp_REP_BM_KOPF_POLTER_SEL
    Friend WithEvents XrTableCell145 As DevExpress.XtraReports.UI.XRTableCell
    Friend WithEvents frPolterDetailVisible As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents dbUbersicht As DevExpress.XtraReports.UI.DetailReportBand
    Friend WithEvents dbMapUbersicht As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents TaWfp_REP_BM_KOPF_KARTE_SEL As dsBMTableAdapters.taWfp_REP_BM_KOPF_KARTE_SEL
    Friend WithEvents ghUbersicht As DevExpress.XtraReports.UI.GroupHeaderBand
    Friend WithEvents xrpbOverview As DevExpress.XtraReports.UI.XRPictureBox
    Friend WithEvents xrlPolterUbersicht As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageBreak2 As DevExpress.XtraReports.UI.XRPageBreak
    Friend WithEvents frUbersichtKarteVisible As DevExpress.XtraReports.UI.FormattingRule
    Friend WithEvents gfUbersicht As DevExpress.XtraReports.UI.GroupFooterBand
    Friend WithEvents XrPageBreak3 As DevExpress.XtraReports.UI.XRPageBreak

    ''' <summary>
    ''' Set only by the constructor that takes an id, so it stays 0 when the report is built with
    ''' the parameterless constructor.
    ''' </summary>
    Private ReadOnly IdKopf As Integer


#End Region

#Region "Konstruktor"


    ''' <summary>
    ''' Used on its own for the designer template and chained by the second constructor, so
    ''' connection strings are set even when no id is loaded.
    ''' </summary>
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        SetConnStr()


        Name = "BMKAUFER_Vorlage"

    End Sub


    ''' <summary>
    ''' The layout file is optional: an empty or missing path keeps the designer layout, but the
    ''' data is filled either way.
    ''' </summary>
    Friend Sub New(pPathReportTemplate As String, pId As String)


        Me.New

        IdKopf = pId


        ' das Layout des Reports aus Datei (DB) laden

        If pPathReportTemplate <> "" AndAlso File.Exists(pPathReportTemplate) Then

            LoadLayout(pPathReportTemplate) 'aktives Layout der DB

            ' Applied again after LoadLayout so the adapters use C_ConnStr's connection string
            ' rather than settings carried by the loaded layout.
            SetConnStr()

        End If

        ' die notwendingen Datentabellen füllen
        FillIDs(IdKopf)

    End Sub

#End Region

#Region "Methoden"

    ''' <summary>
    ''' All six adapters point at the same "Rep" connection; an adapter added to the report must be
    ''' listed here, or it keeps its design-time connection.
    ''' </summary>
    Private Sub SetConnStr()

        TaWfp_REP_BM_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_ADR_MANDANT_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_BM_KOPF_POLTER_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaCust_Wfp_REP_BM_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaCustWfp_REP_BM_KOPF_POLTER_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        TaWfp_REP_BM_KOPF_KARTE_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")

    End Sub

    ''' <summary>
    ''' The ID string is passed unchanged to every Fill. The head table wfp_REP_BM_KOPF_SEL must be
    ''' filled before Datasource_ZusText, which relates its ID column to the new table.
    ''' </summary>
    Private Sub FillIDs(ID As String)

        TaWfp_REP_BM_KOPF_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_SEL, ID)

        TaCust_Wfp_REP_BM_KOPF_SEL.SetCommandTimeout()
        TaCust_Wfp_REP_BM_KOPF_SEL.Fill(DsBM1.cust_wfp_REP_BM_KOPF_SEL, ID)

        TaWfp_REP_BM_KOPF_POLTER_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_POLTER_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_POLTER_SEL, ID)

        TaCustWfp_REP_BM_KOPF_POLTER_SEL.SetCommandTimeout()
        TaCustWfp_REP_BM_KOPF_POLTER_SEL.Fill(DsBM1.cust_wfp_REP_BM_KOPF_POLTER_SEL, ID)

        TaWfp_REP_BM_KOPF_KARTE_SEL.SetCommandTimeout()
        TaWfp_REP_BM_KOPF_KARTE_SEL.Fill(DsBM1.wfp_REP_BM_KOPF_KARTE_SEL, ID)

        Dim idHB As Integer
        Dim idKd As Integer
        Dim idTransp As Integer
        Dim idLieferant As Integer
        Dim idAnspp As Integer

        ' The nested ISNULL chain takes the first non-null ID_ADR from ACL0 through ACL4 of the
        ' record's ACL as the processor address. Prefixing "0" to the id keeps the WHERE valid for
        ' an empty id: "" gives "BM.ID = 0", and "42" gives "042", which SQL reads as 42.
        Dim dtBM As DataTable = C_Data.Table("SELECT  BM.ID_ADR_KU, " & _
                                                        "BM.ID_ADR_TRANS, " & _
                                                        "BM.ID_ADR_ANSPP_LIEFER ," & _
                                                        " BM.ID_ADR_ANSPP, " & _
                                                        "  ADR_MANDANT.ID AS ID_ADR_HOLZBEARBEITER  " & _
                                                "  FROM BM_KOPF BM " & _
                                                "  LEFT JOIN ADR ADR_MANDANT ON ADR_MANDANT.ID = (SELECT ISNULL(ACL0.ID_ADR,ISNULL(ACL1.ID_ADR,ISNULL(ACL2.ID_ADR,ISNULL(ACL3.ID_ADR,ACL4.ID_ADR)))) AS MANDANT_ID_ADR  " & _
                                                "  FROM BM_KOPF BM_TEMP " & _
                                                " LEFT JOIN ACL ON BM_TEMP.ID_ACL =ACL.ID " & _
                                                " LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
                                                " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
                                                " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
                                                " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
                                                " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
                                                " WHERE BM_TEMP.ID = BM.ID)  " & _
                                                "WHERE BM.ID = 0" & ID)

        ' With no matching row, or a DBNull column, each address id stays 0.
        If dtBM.Rows.Count > 0 Then
            idHB = If(IsDBNull(dtBM.Rows(0)("ID_ADR_HOLZBEARBEITER")), 0, dtBM.Rows(0)("ID_ADR_HOLZBEARBEITER"))
            idKd = If(IsDBNull(dtBM.Rows(0)("ID_ADR_KU")), 0, dtBM.Rows(0)("ID_ADR_KU"))
            idTransp = If(IsDBNull(dtBM.Rows(0)("ID_ADR_TRANS")), 0, dtBM.Rows(0)("ID_ADR_TRANS"))
            idLieferant = If(IsDBNull(dtBM.Rows(0)("ID_ADR_ANSPP_LIEFER")), 0, dtBM.Rows(0)("ID_ADR_ANSPP_LIEFER"))
            idAnspp = If(IsDBNull(dtBM.Rows(0)("ID_ADR_ANSPP")), 0, dtBM.Rows(0)("ID_ADR_ANSPP"))

        End If

        TaWfp_REP_ADR_MANDANT_SEL.SetCommandTimeout()
        ' idHB is 0 when no processor address was found, so the mandant table is then filled for
        ' address 0.
        TaWfp_REP_ADR_MANDANT_SEL.Fill(DsBM1.wfp_REP_ADR_MANDANT_SEL, idHB, 0)

        Datasource_ZusText(ID)

    End Sub

    ''' <summary>
    ''' The table holds a single row: the head id and the two additional texts built from the RTF
    ''' columns.
    ''' </summary>
    Private Sub Datasource_ZusText(ByVal Id_BM As String)
        'first we create the destination table

        Dim dt As New DataTable("ZUSTEXT_DATEN")
        ' ID_KOPF is typed Integer to match the head table's ID column in the relation; the string
        ' id is converted when it is assigned.
        dt.Columns.Add(New DataColumn("ID_KOPF", GetType(Integer)))
        dt.Columns.Add(New DataColumn("ZUS_TEXT_1", GetType(String)))
        dt.Columns.Add(New DataColumn("ZUS_TEXT_2", GetType(String)))
        Dim OReport As New C_Reports
        'now we add one row
        Dim dr As DataRow = dt.NewRow()
        'and add the 3 data values
        dr("ID_KOPF") = Id_BM

        ' The same "0" prefix as in FillIDs is used. A Nothing result, meaning no stored RTF,
        ' leaves the text empty instead of calling FillZustexfRTF.
        Dim bZusText1 As Byte() = C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
                                        " FROM BM_KOPF " & _
                                        " WHERE BM_KOPF.ID=0" & Id_BM)

        Dim ZusText1 As String = ""
        If Not bZusText1 Is Nothing Then
            ZusText1 = OReport.FillZustexfRTF(Id_BM, bZusText1)
        End If

        dr("ZUS_TEXT_1") = ZusText1
        Dim bZusText2 As Byte() = C_Data.VarBinaryValue("SELECT BM_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
                                                 " FROM BM_KOPF " & _
                                                " WHERE BM_KOPF.ID=0" & Id_BM)

        Dim ZusText2 As String = ""
        If Not bZusText2 Is Nothing Then
            ZusText2 = OReport.FillZustexfRTF(Id_BM, bZusText2)
        End If

        dr("ZUS_TEXT_2") = ZusText2
        'and now finally we add this row to the table
        dt.Rows.Add(dr)
        Try

            ' Repeated calls would add a second ZUSTEXT_DATEN table, so any earlier one is dropped
            ' first. The relation is removed before the table, because a DataSet will not remove a
            ' table that still takes part in a relation.
            If DsBM1.Tables.Contains("ZUSTEXT_DATEN") Then
                DsBM1.Tables("wfp_REP_BM_KOPF_SEL").ChildRelations.Remove("BM_ZUSTEXT_DATEN")
                DsBM1.Relations.Remove("BM_ZUSTEXT_DATEN")
                DsBM1.Tables.Remove("ZUSTEXT_DATEN")
            End If
            DsBM1.Tables.Add(dt)
            'this relation needs to be created after the table has been added to the DataSet or it will not be available.
            DsBM1.Relations.Add("BM_ZUSTEXT_DATEN", DsBM1.Tables("wfp_REP_BM_KOPF_SEL").Columns("ID"), dt.Columns("ID_KOPF"))
            ' Marks the rebuilt data as unchanged, so the dataset reports no pending edits.
            DsBM1.AcceptChanges()
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
