' Loads the data for one invoice report from the invoice header ID. The parameterised constructor
' first runs the default one, which applies connection strings and empty row arrays. It then may
' load a saved layout, sets the caption from the print type and calls FillIDs. FillIDs resolves
' the client and customer address IDs, fills every table adapter, sets the article and wood total
' labels, and renders the two additional RTF texts twice: once into the report's rich text
' controls and once into a ZUSTEXT_DATEN table related to the header table.
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DorlaVex
Imports LanviVo
Imports LanreTo

Partial Public Class R_RechSo
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' Stays True until ArtikelSummary replaces it with the result of ShowArticelTable for the
    ''' invoice.
    ''' </summary>
    Private bolArtikel As Boolean = True

    Public Sub New()

        'Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' The adapters are created by InitializeComponent, so their connection strings can only be
        ' set after it.
        SetConnStr()

        ' ReDim to -1 leaves empty arrays rather than Nothing, so code that loops over the rows
        ' sees zero elements.
        ReDim xrtrWAREN(-1)
        ReDim xrtrHOLZ(-1)
    End Sub

    ''' <summary>
    ''' Konstrucor 19.8.03
    ''' </summary>
    ''' <param name="pPathReportTemplate"></param>
    ''' <param name="pRech_IDs"></param>
    ''' <param name="pXrtrHOLZ"></param>
    ''' <param name="pXrtrWAREN"></param>
    ''' <param name="pRtyp"></param>
    ''' <param name="pFixColHolz"></param>
    ''' <param name="pFixColWaren"></param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal pPathReportTemplate As String, ByVal pRech_IDs As String, ByRef pXrtrHOLZ As XRTableRow(), ByRef pXrtrWAREN As XRTableRow(), ByVal pRtyp As Integer, ByVal pFixColHolz As Integer, ByVal pFixColWaren As Integer)
        ' Runs designer setup, connection strings and the empty arrays before any values from the
        ' caller are applied.
        Me.New()

        'Puls Layout
        Me.IdRechKopf = pRech_IDs
        '3.9.03
        Me.Rtyp = pRtyp
        ' A missing or empty template path keeps the designer layout.
        If (pPathReportTemplate <> "") AndAlso System.IO.File.Exists(pPathReportTemplate) Then
            Me.LoadLayout(pPathReportTemplate)
            ' Connection strings are applied again after LoadLayout so the adapters use the "Rep"
            ' connection after the layout is loaded.
            SetConnStr()
        End If
        ' Needs Rtyp, which must be set before this call.
        Me.SetReportCaption()  ' 3.9.03

        ' The data is loaded here, before the row arrays and fixed column counts below are stored.
        Me.FillIDs(pRech_IDs)
        'Den Tabellen ihre Items geben
        Me.xrtrHOLZ = pXrtrHOLZ     ' Beispiel pa 13813
        Me.xrtrWAREN = pXrtrWAREN   ' Beispiel pa 13813
        Me.FixColHolz = pFixColHolz
        Me.FixColWaren = pFixColWaren

    End Sub

    Private Sub SetReportCaption()
        ' Type 1 marks a trial print. Any other value clears the label.
        Select Case Rtyp
            Case 1
                xrlTyp.Text = "(Probedruck)"
            Case Else
                xrlTyp.Text = ""
        End Select
    End Sub
    Private Sub SetConnStr()
        ' All nine adapters get the same "Rep" connection string.
        Me.TaWfp_REP_RECH_KOPF_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.taWfp_REP_ADR_Kunde_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.taWfp_REP_ADR_Mandant_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")

        Me.TaWfp_REP_RECH_ABSCHLAG_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.TaWfp_REP_RECH_MWST_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")

        Me.Tawfp_REP_RECH_MWST_HOLZ_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.Tawfp_REP_RECH_MWST_WAREN_SEL.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")

        Me.TacCust_wfp_REP_RECH_KOPF_SEL1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
        Me.TaCust_wfp_REP_RECH_FUSS_SEL1.Connection.ConnectionString = C_ConnStr.ConnStrObneZo("Rep")
    End Sub


    Private Sub FillTables(ByRef _xrtrHOLZ As XRTableRow(), ByRef _xrtrWAREN As XRTableRow(), ByVal _FixColHolz As Integer, ByVal _FixColWaren As Integer)
        'Den Tabellen ihre Items geben
        Me.xrtrHOLZ = _xrtrHOLZ
        Me.xrtrWAREN = _xrtrWAREN
        Me.FixColHolz = _FixColHolz
        Me.FixColWaren = _FixColWaren
    End Sub

    ''' <summary>
    ''' Builds a one-row table holding the header ID and both additional texts as RTF strings. It
    ''' replaces any earlier copy of that table and relates it to the header table through ID.
    ''' </summary>
    Private Shadows Sub Datasource_ZusText(ByVal IdRech As String)

        Dim dtZusText As New DataTable("ZUSTEXT_DATEN")

        dtZusText.Columns.Add(New DataColumn("ID_KOPF", Type.GetType("System.Int32")))
        dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_1", Type.GetType("System.String")))
        dtZusText.Columns.Add(New DataColumn("ZUS_TEXT_2", Type.GetType("System.String")))

        Dim dr As DataRow = dtZusText.NewRow()
        ' The ID string from the constructor is converted when it is assigned to the Int32 column.
        dr.Item("ID_KOPF") = Me.IdRechKopf

        Dim bytarrRTF1 As Byte()
        ' Val reduces the ID string to its leading number, so only digits reach the SQL. For
        ' example, "42" gives "ID=042", which is read as 42, and a non-numeric ID gives "ID=00".
        bytarrRTF1 = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
            " FROM RECH_KOPF " & _
            " WHERE RECH_KOPF.ID=0" & CInt(Val(IdRech)))

        Dim strRTF1 As String
        strRTF1 = ""
        ' With no stored text the column holds an empty string.
        If Not bytarrRTF1 Is Nothing Then
            Using xrTextRTF1 As New RichEditControl
                Dim C_R_Rech1 As New C_R_Rech
                ' Unlike the query above, CInt here throws on an ID that is not numeric. The whole
                ' document range is then exported as RTF.
                C_R_Rech1.FillZustexfRTF(CInt(IdRech), xrTextRTF1, bytarrRTF1, True)
                strRTF1 = xrTextRTF1.Document.GetRtfText(xrTextRTF1.Document.Range)
            End Using
        End If
        dr.Item("ZUS_TEXT_1") = strRTF1


        Dim bytarrRTF2 As Byte()
        bytarrRTF2 = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
            " FROM RECH_KOPF " & _
            " WHERE RECH_KOPF.ID=0" & CInt(Val(IdRech)))

        Dim strRTF2 As String
        strRTF2 = ""
        If Not bytarrRTF2 Is Nothing Then
            Using xrTextRTF2 As New RichEditControl
                Dim C_R_Rech1 As New C_R_Rech
                C_R_Rech1.FillZustexfRTF(CInt(IdRech), xrTextRTF2, bytarrRTF2, True)
                strRTF2 = xrTextRTF2.Document.GetRtfText(xrTextRTF2.Document.Range)
            End Using
        End If
        dr.Item("ZUS_TEXT_2") = strRTF2

        dtZusText.Rows.Add(dr)

        Try
            ' A table that takes part in a relation cannot be removed. The relation is therefore
            ' dropped from the header table and from the data set before the table itself, and
            ' this order is required.
            If Me.DsRechSo1.Tables.Contains("ZUSTEXT_DATEN") Then
                Me.DsRechSo1.Tables("wfp_REP_RECH_KOPF_SEL").ChildRelations.Remove("RECHNUNG_ZUSTEXT_DATEN")
                Me.DsRechSo1.Relations.Remove("RECHNUNG_ZUSTEXT_DATEN")
                Me.DsRechSo1.Tables.Remove("ZUSTEXT_DATEN")
            End If
            Me.DsRechSo1.Tables.Add(dtZusText)
            ' Links each header row to its text row by header ID, so bands bound to the relation
            ' find the texts.
            Me.DsRechSo1.Relations.Add("RECHNUNG_ZUSTEXT_DATEN", _
                Me.DsRechSo1.Tables("wfp_REP_RECH_KOPF_SEL").Columns("ID"), dtZusText.Columns("ID_KOPF"))
            ' Marks the new rows as unchanged. Any exception in this block is ignored and the
            ' method returns normally.
            Me.DsRechSo1.AcceptChanges()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reads the same two texts as Datasource_ZusText but writes them directly to the two rich text
    ''' controls, clearing a control when no text is stored.
    ''' </summary>
    Private Shadows Sub FillZusTextRTF(ByVal id As Integer)

        Dim bytarrRTF1 As Byte()
        bytarrRTF1 = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF1 AS ZUSTEXT_RTF " & _
                                            " FROM RECH_KOPF " & _
                                            " WHERE RECH_KOPF.ID=0" & id)
        If bytarrRTF1 Is Nothing Then
            xrrtZustext1.Rtf = ""
        Else
            Using xrTextRTF1 As New RichEditControl
                Dim C_R_Rech1 As New C_R_Rech
                C_R_Rech1.FillZustexfRTF(id, xrTextRTF1, bytarrRTF1, True)
                Me.xrrtZustext1.Rtf = xrTextRTF1.Document.GetRtfText(xrTextRTF1.Document.Range)
            End Using
        End If

        Dim bytarrRTF2 As Byte()
        bytarrRTF2 = C_Data.VarBinaryValue("SELECT RECH_KOPF.ZUS_TEXT_RTF2 AS ZUSTEXT_RTF " & _
                                            " FROM RECH_KOPF " & _
                                            " WHERE RECH_KOPF.ID=0" & id)
        If bytarrRTF2 Is Nothing Then
            Me.xrrtZustext2.Rtf = ""
        Else
            Using xrTextRTF2 As New RichEditControl
                Dim C_R_Rech2 As New C_R_Rech
                C_R_Rech2.FillZustexfRTF(id, xrTextRTF2, bytarrRTF2, True)
                Me.xrrtZustext2.Rtf = xrTextRTF2.Document.GetRtfText(xrTextRTF2.Document.Range)
            End Using
        End If
    End Sub

    Private Shadows Sub ArtikelSummary(ByVal id_rech As String)
        Dim C_R_Rech1 As New C_R_Rech
        ' Sets the article total label and whether the article table is shown for this invoice.
        Me.xrlSumArtikelValue.Text = C_R_Rech1.SumArticel(CInt(id_rech))
        bolArtikel = C_R_Rech1.ShowArticelTable(CInt(id_rech))

    End Sub

    Private Shadows Sub HolzSummary(ByVal id_rech As String)

        Dim C_R_Rech1 As New C_R_Rech
        ' The quantity and price totals are set first, and then the piece and volume labels are
        ' passed to SumHolzStuck_Kub.
        Me.xrlSumMengenValue.Text = C_R_Rech1.SumHolzMengen(CInt(id_rech))
        Me.xrlSumPriceValue.Text = C_R_Rech1.SumHolzPrice(CInt(id_rech))
        C_R_Rech1.SumHolzStuck_Kub(Me.xrlSumStuckValue.Text, Me.xrlSumKubValue.Text, CInt(id_rech))
    End Sub

    ''' <summary>
    ''' Füllt Datenset
    ''' </summary>
    ''' <param name="Rech_IDs"></param>
    ''' <remarks></remarks>
    Private Shadows Sub FillIDs(ByVal Rech_IDs As String)
        'fehler 12804

        Dim dt As DataTable

        'Mandantenid holen
        Dim ID_ADR_MT As Integer
        ' Joins the header's ACL row to up to five ACL levels. The columns come back in the order
        ' level 4, 3, 2, 1, 0.
        dt = C_Data.Table("SELECT " & _
            " ACL4.ID_ADR , ACL3.ID_ADR , ACL2.ID_ADR, ACL1.ID_ADR,  ACL0.ID_ADR   " & _
            " FROM ACL " & _
            "LEFT JOIN ACL ACL0 ON ACL0.ID = ACL.ID_ACL_0 " & _
            " LEFT JOIN ACL ACL1 ON ACL1.ID = ACL.ID_ACL_1 " & _
            " LEFT JOIN ACL ACL2 ON ACL2.ID = ACL.ID_ACL_2 " & _
            " LEFT JOIN ACL ACL3 ON ACL3.ID = ACL.ID_ACL_3 " & _
            " LEFT JOIN ACL ACL4 ON ACL4.ID = ACL.ID_ACL_4 " & _
            " LEFT JOIN RECH_KOPF ON RECH_KOPF.ID_ACL =ACL.ID " & _
            " WHERE RECH_KOPF.ID = 0" & CInt(Val(Rech_IDs)))
        ' Scans from the last column, level 0, backwards and takes the first address that is set.
        ' For example, if level 0 is null and level 1 holds 7, the result is 7. If no level is
        ' set, ID_ADR_MT stays 0. No matching row makes Rows(0) throw.
        For i As Integer = dt.Columns.Count - 1 To 0 Step -1
            If dt.Rows(0).Item(i).ToString <> "" Then
                ID_ADR_MT = CInt(dt.Rows(0).Item(i).ToString)
                Exit For
            End If
        Next

        'KundenID und Kleinkunde holen
        dt = C_Data.Table("SELECT RECH_KOPF.ID_ADR_KU,ID_KLEINKUNDE_VERM FROM RECH_KOPF WHERE RECH_KOPF.ID =0" & CInt(Val(Rech_IDs)))
        ' A null customer address makes CInt throw, so the header must have one.
        Dim ID_ADR_KU As Integer = CInt(dt.Rows(0)("ID_ADR_KU"))
        ' Prefixing "0" turns null into 0 and leaves 15 as "015", which is 15.
        Dim ID_KLEINKUNDE_VERM As Integer = CInt("0" & dt.Rows(0)("ID_KLEINKUNDE_VERM").ToString)

        TaWfp_REP_RECH_KOPF_SEL.SetCommandTimeout()
        ' Each adapter gets its timeout before filling. Plain CInt requires Rech_IDs to be a
        ' single integer.
        Me.TaWfp_REP_RECH_KOPF_SEL.Fill(DsRechSo1.wfp_REP_RECH_KOPF_SEL, CInt(Rech_IDs))

        TaWfp_REP_RECH_ABSCHLAG_SEL.SetCommandTimeout()
        TaWfp_REP_RECH_ABSCHLAG_SEL.Fill(DsRechSo1.wfp_REP_RECH_ABSCHLAG_SEL, CInt(Rech_IDs))

        Me.TaWfp_REP_RECH_MWST_SEL.SetCommandTimeout()
        Me.TaWfp_REP_RECH_MWST_SEL.Fill(Me.DsRechSo1.wfp_REP_RECH_MWST_SEL, CInt(Rech_IDs))

        Me.Tawfp_REP_RECH_MWST_HOLZ_SEL.SetCommandTimeout()
        Me.Tawfp_REP_RECH_MWST_HOLZ_SEL.Fill(Me.DsRechSo1.wfp_REP_RECH_MWST_HOLZ_SEL, CInt(Rech_IDs))

        Me.Tawfp_REP_RECH_MWST_WAREN_SEL.SetCommandTimeout()
        Me.Tawfp_REP_RECH_MWST_WAREN_SEL.Fill(Me.DsRechSo1.wfp_REP_RECH_MWST_WAREN_SEL, CInt(Rech_IDs))

        Me.TacCust_wfp_REP_RECH_KOPF_SEL1.SetCommandTimeout()
        Me.TacCust_wfp_REP_RECH_KOPF_SEL1.Fill(Me.DsRechSo1.cust_wfp_REP_RECH_KOPF_SEL, CInt(Rech_IDs))

        Me.TaCust_wfp_REP_RECH_FUSS_SEL1.SetCommandTimeout()
        Me.TaCust_wfp_REP_RECH_FUSS_SEL1.Fill(Me.DsRechSo1.cust_wfp_REP_RECH_FUSS_SEL, CInt(Rech_IDs))

        taWfp_REP_ADR_Kunde_SEL.SetCommandTimeout()
        ' The customer address is filled with its ID as a string plus the small-customer ID. The
        ' client below is filled with 0 in that second argument.
        taWfp_REP_ADR_Kunde_SEL.Fill(Me.DsRechSo1.wfp_REP_ADR_Kunde_SEL, CStr(ID_ADR_KU), ID_KLEINKUNDE_VERM)

        taWfp_REP_ADR_Mandant_SEL.SetCommandTimeout()
        taWfp_REP_ADR_Mandant_SEL.Fill(Me.DsRechSo1.wfp_REP_ADR_Mandant_SEL, CStr(ID_ADR_MT), 0)

        ' The totals and texts are computed after all tables are filled. Each helper queries by
        ' the same invoice ID.
        ArtikelSummary(Rech_IDs)

        HolzSummary(Rech_IDs)

        FillZusTextRTF(CInt(Rech_IDs))

        Datasource_ZusText(Rech_IDs)

    End Sub

End Class
