' Handles the cost-accounting (KLR) tab and the attachments of a document form. Saldo subtracts
' the costs and revenues of open rows from the invoice amount and shows the result in the tab
' caption. The lookup handlers build the SQL for partners, orders, projects, operation numbers and
' measures. Choosing an order fills each related lookup that has exactly one linked entry.
' CalcKosteErlos converts between total and per-unit amounts in either direction, and the
' attachment handlers keep files as binary rows in BELEGE_KOPF_ANHANGE, which they insert, list
' and open.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports CalneRio
Imports WfpNGgen

Partial Public Class F_Belege
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    Private Sub Saldo()
        ' The running balance starts at the invoice amount, and an empty value counts as 0.
        Dim DecBetrag As Double = IIf(ucnRechnungsBetrag.Value = "", 0, ucnRechnungsBetrag.Value)
        ' Rows with any STATUS value are skipped. With an invoice of 1000 and two open rows, one
        ' with KOSTEN 300 and one with ERLOSE 200, the balance comes out as 1000 - 300 - 200 =
        ' 500.
        For i As Integer = 0 To gvBelegKLR.RowCount - 1
            If gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(i), "STATUS").ToString = "" Then
                ' An empty KOSTEN or ERLOSE cell counts as 0. Costs and revenues are both
                ' subtracted from the balance.
                DecBetrag = DecBetrag - IIf(gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(i), "KOSTEN").ToString = "", 0, gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(i), "KOSTEN")) _
                           - IIf(gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(i), "ERLOSE").ToString = "", 0, gvBelegKLR.GetRowCellValue(gvBelegKLR.GetRowHandle(i), "ERLOSE"))
            End If
        Next
        ' The balance appears in the caption only when bolNew is False. A new document shows just
        ' the base caption text.
        xtpKLR.Text = ColString.Item("1684") & IIf(bolNew, "", "  " & ColString.Item("1700") & " :" & c_format.to_string(DecBetrag, "#,##0.00") & " " & lcEurRechBetrag.Text)
        ' Tag holds the unformatted Double, next to the formatted text in the caption.
        xtpKLR.Tag = DecBetrag
    End Sub

    Private Sub uchAdrZahlungsPartner_ValueChanged() Handles uchAdrZahlungsPartner.ValueChanged

    End Sub

    Private Sub uchAdrZahlungsPartner_ValueDataSource() Handles uchAdrZahlungsPartner.ValueDataSource
        ' Builds a key of the form ADR_<type>_..._HELP from every allowed address type. For
        ' example, the types K and L give ADR_K_L_HELP.
        Dim ListOfField As String = "ADR"

        Dim selDt As DataTable = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE UNZULASSIG=0")
        For i As Integer = 0 To selDt.Rows.Count - 1
            ListOfField += "_" + selDt.Rows(i)(0).ToString()
        Next
        selDt = Nothing
        ListOfField = ListOfField + "_HELP"

        Dim TableDef As String = ""
        Dim WhereDef As String = ""
        ' TableDef and WhereDef start empty and are filled from the key and the ACL. The query
        ' takes whatever they hold afterwards and leaves out the WHERE clause when WhereDef stays
        ' empty.
        C_Selection.MainFromWhere(ListOfField, TableDef, WhereDef, IdAcl)
        C_Comm.uchSQL(uchAdrZahlungsPartner, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & TableDef & IIf(WhereDef = "", "", " WHERE " & WhereDef))

    End Sub

    ''' <summary>
    ''' Ctrl opens the full address search. It uses the same type key as the data source, so both
    ''' lists cover the same address types.
    ''' </summary>
    Private Sub uchAdrZahlungsPartner_ValuePressCtrl() Handles uchAdrZahlungsPartner.ValuePressCtrl
        Dim ListOfField As String = "ADR"

        Dim selDt As DataTable = C_Data.Table("SELECT TYP FROM T_KAT_ADRESS WHERE UNZULASSIG=0")
        For i As Integer = 0 To selDt.Rows.Count - 1
            ListOfField += "_" + selDt.Rows(i)(0).ToString()
        Next
        selDt = Nothing
        ListOfField = ListOfField + "_HELP"

        Dim frm = New F_Adresse_Suchen()
        ' The dialog starts from the current ValueID. Only when Run returns True is the control
        ' told to take the chosen ID.
        If frm.Run(uchAdrZahlungsPartner.ValueID, ListOfField, IdAcl) Then
            uchAdrZahlungsPartner.ValuePressCtrlOK() = "ID"
        End If
        ' The dialog is disposed whether or not a partner was chosen.
        frm.Dispose()
    End Sub

    Private Sub uchAuftrag_Kopf_ValueDataSource() Handles uchAuftrag_Kopf.ValueDataSource
        Dim StrSql As String

        ' Lists only orders that are not yet closed (DATUM_ABSCHLIESEN IS NULL), restricted by the
        ' ACL and ordered by number.
        StrSql = "SELECT AUFTRAG_KOPF.ID,AUFTRAG_KOPF.NUMMER,AUFTRAG_KOPF.NAME AS LANG " &
                 "FROM AUFTRAG_KOPF WHERE AUFTRAG_KOPF.DATUM_ABSCHLIESEN IS NULL " &
                 C_Selection.ACL("AUFTRAG_KOPF", IdAcl) &
                 " ORDER BY AUFTRAG_KOPF.NUMMER"
        C_Comm.uchSQL(uchAuftrag_Kopf, StrSql)
    End Sub

    Private Sub uchAuftrag_Kopf_ValueChanged() Handles uchAuftrag_Kopf.ValueChanged
        ' With no order chosen, all lookups keep their values, but the ValueCheck calls at the end
        ' still run.
        If uchAuftrag_Kopf.ValueID <> "" Then
            Dim selTab = C_Data.Table("Select T_KLR_KOSTENTRAEGER.ID," &
                                                " T_KLR_KOSTENTRAEGER.NUMMER," &
                                                "T_KLR_KOSTENTRAEGER.LANG " &
                                       "From T_KLR_KOSTENTRAEGER " &
                                       "INNER JOIN AUFTRAG_T_KLR_KOSTENTRAEGER " &
                                       "On AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_KOSTENTRAEGER.ID_T_KLR_KOSTENTRAEGER = T_KLR_KOSTENTRAEGER.ID " &
                                       "WHERE AUFTRAG_T_KLR_KOSTENTRAEGER.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)))
            ' The cost carrier is filled only when the order links exactly one. With none or
            ' several links, the user's current value stays as it is.
            If selTab.Rows.Count = 1 Then
                uchKostenTraeger.ValueID = selTab.Rows(0).Item("ID").ToString
                uchKostenTraeger.Value = selTab.Rows(0).Item("NUMMER").ToString
                uchKostenTraeger.ValueLong = selTab.Rows(0).Item("LANG").ToString
            End If
            selTab = Nothing

            ' Activities also pass when ID_ACL_ORG is null, because ISNULL replaces the null with
            ' IdAcl, which then equals itself.
            selTab = C_Data.Table("Select T_KLR_TAETIGKEIT.ID," &
                                                " T_KLR_TAETIGKEIT.NUMMER," &
                                                "T_KLR_TAETIGKEIT.LANG " &
                                       "From T_KLR_TAETIGKEIT " &
                                       "INNER JOIN AUFTRAG_T_KLR_TAETIGKEIT " &
                                       "On AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF And AUFTRAG_T_KLR_TAETIGKEIT.ID_T_KLR_TAETIGKEIT = T_KLR_TAETIGKEIT.ID " &
                                       "WHERE AUFTRAG_T_KLR_TAETIGKEIT.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                                       " AND ISNULL(T_KLR_TAETIGKEIT.ID_ACL_ORG," & IdAcl & ") = " & IdAcl)
            If selTab.Rows.Count = 1 Then
                uchTaetigKeit.ValueID = selTab.Rows(0).Item("ID").ToString
                uchTaetigKeit.Value = selTab.Rows(0).Item("NUMMER").ToString
                uchTaetigKeit.ValueLong = selTab.Rows(0).Item("LANG").ToString
            End If
            selTab = Nothing

            ' Operation numbers marked UNZULASSIG are left out. Again, a value is taken only if
            ' exactly one row remains.
            selTab = C_Data.Table("SELECT T_KLR_BETRIEBSNR.ID,  " &
                                                "T_KLR_BETRIEBSNR.NUMMER," &
                                                "T_KLR_BETRIEBSNR.LANG " &
                                       "FROM T_KLR_BETRIEBSNR " &
                                       "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR " &
                                       "On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " &
                                       "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                                       " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0 ORDER BY T_KLR_BETRIEBSNR.LDNR")
            If selTab.Rows.Count = 1 Then
                uchBetriebsNr.ValueID = selTab.Rows(0).Item("ID").ToString
                uchBetriebsNr.Value = selTab.Rows(0).Item("NUMMER").ToString
                uchBetriebsNr.ValueLong = selTab.Rows(0).Item("LANG").ToString
            End If
            selTab = Nothing

            Dim selTab0 As DataTable

            ' For measures, NAME is returned under the alias NUMMER and BEMERKUNG serves as the
            ' long text, so the same ID/NUMMER column names as the other lookups can be used.
            selTab0 = C_Data.Table("SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, OBRINO_KOPF.BEMERKUNG " &
          "FROM OBRINO_KOPF " &
          "LEFT JOIN  T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
          "INNER JOIN AUFTRAG_OBRINO_MASSNAHME " &
          "ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF " &
          "AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " &
          "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) &
          " ORDER BY OBRINO_KOPF.NAME")

            If selTab0.Rows.Count = 1 Then
                uchObrinoMassnahme.ValueID = selTab0.Rows(0).Item("ID").ToString
                uchObrinoMassnahme.Value = selTab0.Rows(0).Item("NUMMER").ToString
                uchObrinoMassnahme.ValueLong = selTab0.Rows(0).Item("BEMERKUNG").ToString
            End If
            selTab0 = Nothing

            ' Projects follow the same rule: only allowed ones, and only taken over when the order
            ' links exactly one.
            selTab = C_Data.Table("SELECT T_KLR_PROJEKT.ID,  " &
                                                "T_KLR_PROJEKT.NUMMER," &
                                                "T_KLR_PROJEKT.LANG " &
                                       "FROM T_KLR_PROJEKT " &
                                       "INNER JOIN AUFTRAG_T_KLR_PROJEKT " &
                                       "On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " &
                                       "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                                       " AND T_KLR_PROJEKT.UNZULASSIG = 0 ORDER BY T_KLR_PROJEKT.LDNR")
            If selTab.Rows.Count = 1 Then
                uchProjekt.ValueID = selTab.Rows(0).Item("ID").ToString
                uchProjekt.Value = selTab.Rows(0).Item("NUMMER").ToString
                uchProjekt.ValueLong = selTab.Rows(0).Item("LANG").ToString
            End If
            selTab = Nothing
        End If

        ' All five lookups are checked again after every order change, including a change to an
        ' empty order.
        uchKostenTraeger.ValueCheck()
        uchTaetigKeit.ValueCheck()
        uchBetriebsNr.ValueCheck()
        uchProjekt.ValueCheck()
        uchObrinoMassnahme.ValueCheck()

    End Sub

    Private Sub uchProjekt_ValueDataSource() Handles uchProjekt.ValueDataSource
        Dim StrSql As String = ""

        ' Without an order, all allowed projects visible under the ACL are offered. With an order,
        ' only the projects linked to it are offered.
        If uchAuftrag_Kopf.ValueID = "" Then
            StrSql = "SELECT T_KLR_PROJEKT.ID, T_KLR_PROJEKT.NUMMER,T_KLR_PROJEKT.LANG " &
                     "FROM T_KLR_PROJEKT " &
                     "WHERE T_KLR_PROJEKT.UNZULASSIG = 0 AND (T_KLR_PROJEKT.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_PROJEKT", IdAcl), 6) & ") " &
                     "ORDER BY T_KLR_PROJEKT.LDNR"
        Else
            StrSql = "SELECT T_KLR_PROJEKT.ID,  " &
                                  "T_KLR_PROJEKT.NUMMER," &
                                  "T_KLR_PROJEKT.LANG " &
                    "FROM T_KLR_PROJEKT " &
                    "INNER JOIN AUFTRAG_T_KLR_PROJEKT " &
                    "On AUFTRAG_T_KLR_PROJEKT.ID_T_KLR_PROJEKT = T_KLR_PROJEKT.ID " &
                    "WHERE AUFTRAG_T_KLR_PROJEKT.ID_AUFTRAG_KOPF = " & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                    " AND T_KLR_PROJEKT.UNZULASSIG = 0 ORDER BY T_KLR_PROJEKT.LDNR"
        End If
        C_Comm.uchSQL(uchProjekt, StrSql)
    End Sub

    Private Sub uchBetriebsNr_ValueDataSource() Handles uchBetriebsNr.ValueDataSource
        Dim StrSql As String = ""

        ' Uses the same two cases as the project lookup: all allowed operation numbers under the
        ' ACL, or only those linked to the chosen order.
        If uchAuftrag_Kopf.ValueID = "" Then
            StrSql = "SELECT T_KLR_BETRIEBSNR.ID, " &
                              "T_KLR_BETRIEBSNR.NUMMER," &
                              "T_KLR_BETRIEBSNR.LANG " &
                    "FROM T_KLR_BETRIEBSNR " &
                    "WHERE T_KLR_BETRIEBSNR.UNZULASSIG = 0 AND (T_KLR_BETRIEBSNR.ID_ACL IS NULL OR " & Mid(C_Selection.ACL("T_KLR_BETRIEBSNR", IdAcl), 6) & ") " &
                    "ORDER BY T_KLR_BETRIEBSNR.LDNR"
        Else
            StrSql = "SELECT T_KLR_BETRIEBSNR.ID,  " &
                                  "T_KLR_BETRIEBSNR.NUMMER," &
                                  "T_KLR_BETRIEBSNR.LANG " &
                     "FROM T_KLR_BETRIEBSNR " &
                     "INNER JOIN AUFTRAG_T_KLR_BETRIEBSNR " &
                     "On AUFTRAG_T_KLR_BETRIEBSNR.ID_T_KLR_BETRIEBSNR = T_KLR_BETRIEBSNR.ID " &
                     "WHERE AUFTRAG_T_KLR_BETRIEBSNR.ID_AUFTRAG_KOPF = " & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                     " AND T_KLR_BETRIEBSNR.UNZULASSIG = 0 ORDER BY T_KLR_BETRIEBSNR.LDNR"
        End If
        C_Comm.uchSQL(uchBetriebsNr, StrSql)
    End Sub

    Private Sub uchBetriebsNr_ValueChanged() Handles uchBetriebsNr.ValueChanged

    End Sub

    ''' <summary>
    ''' Asks the stored procedure whether document Id_Beleg of the current header may be saved. The
    ''' first row gives a mode in column 0 and a message in column 1. INFO shows the message and
    ''' allows saving, FEHLER shows it and blocks, and SICHER asks the user and allows saving only
    ''' on Yes. Any other mode allows saving without a message.
    ''' </summary>
    Public Function CustPrufungungBelegSpeichern(Id_Beleg As Integer) As Boolean
        Dim bolReturn As Boolean = True
        Dim Mode As String
        Dim Text As String

        Dim selTab As DataTable = C_Data.Table(
          "cust_midetor_BELEGE_SPEICHERN_PRUEF",
      {C_Data.ParBindInt32("pIdBELEGE_KOPF", IdBelegeKopf),
      C_Data.ParBindInt32("pIdBELEGE", Id_Beleg),
      C_Data.ParBindInt32("pID_USERS", C_SharedData.ID_User),
      C_Data.ParBindInt32("pID_ACL", C_SharedData.ID_ACL)})

        ' No row, or fewer than two columns, blocks saving outright.
        If selTab.Rows.Count = 0 Then Return False
        If selTab.Columns.Count < 2 Then Return False

        Mode = selTab.Rows(0).Item(0).ToString

        Text = Trim(selTab.Rows(0).Item(1).ToString)

        ' An empty message is replaced by text naming the procedure and its parameter values, so
        ' the user still sees which call returned nothing.
        If Text = "" Then
            Text = "leer sp ( cust_midetor_BELEGE_SPEICHERN_PRUEF pIdBELEGE_KOPF =" & IdBelegeKopf &
                              "pIdBELEGE =" & Id_Beleg &
                              ", pID_USERS=" & C_SharedData.ID_User &
                              ", pID_ACL=" & C_SharedData.ID_ACL & " )"
        End If

        Select Case Mode
            Case "INFO"
                LanviVo.C_MssgBox.ucMssgBox(Text, 64)
            Case "FEHLER"
                LanviVo.C_MssgBox.ucMssgBox(Text, 16)
                bolReturn = False
            Case "SICHER"
                bolReturn = (LanviVo.C_MssgBox.ucMssgBox(Text, 4) = MsgBoxResult.Yes)
        End Select

        Return bolReturn
    End Function

    ''' <summary>
    ''' Opens the alert form for the table BELEGE_KOPF and the current header ID, then disposes it
    ''' once the form returns.
    ''' </summary>
    Private Sub bbiAlert_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim frmA As New F_Alert()
        frmA.RunInForm("BELEGE_KOPF", IdBelegeKopf)
        frmA.Dispose()
    End Sub

    ''' <summary>
    ''' tsPreisEinh chooses the direction. When it is on, the per-unit fields drive the totals
    ''' (total = unit × quantity). When it is off, the totals drive the per-unit fields (unit =
    ''' total / quantity). For example, with quantity 4 and a total cost of 100 while off, the unit
    ''' cost is 25. With a unit cost of 25 while on, the total is 100.
    ''' </summary>
    Private Sub CalcKosteErlos()
        ' The unit labels show currency per VAT value, for example "EUR/x". They are cleared when
        ' uchMWST is empty.
        If uchMWST.Value = "" Then
            lcMengeKosten.Text = ""
            lcMengeErlos.Text = ""
        Else
            lcMengeKosten.Text = lcEurKostenAbrechnung.Text + "/" + uchMWST.Value
            lcMengeErlos.Text = lcEurKosten.Text + "/" + uchMWST.Value
        End If


        ' An empty or zero quantity clears only the fields derived in the current direction, so
        ' the division below never sees a zero divisor.
        If ucnMenge.Value = "" OrElse ucnMenge.Value = 0 Then
            If tsPreisEinh.IsOn Then
                ucnKostenArt.Value = ""
                ucnErlos.Value = ""
            Else
                ucnMengeKosten.Value = ""
                ucnMengeErlos.Value = ""
            End If
        Else
            If tsPreisEinh.IsOn Then
                If ucnMengeKosten.Value = "" Then
                    ucnKostenArt.Value = ""
                Else
                    ucnKostenArt.Value = CDbl(ucnMengeKosten.Value) * CDbl(ucnMenge.Value)
                End If
            Else
                If ucnKostenArt.Value = "" Then
                    ucnMengeKosten.Value = ""
                Else
                    ucnMengeKosten.Value = CDbl(ucnKostenArt.Value) / CDbl(ucnMenge.Value)
                End If
            End If
            If tsPreisEinh.IsOn Then
                If ucnMengeErlos.Value = "" Then
                    ucnErlos.Value = ""
                Else
                    ucnErlos.Value = CDbl(ucnMengeErlos.Value) * CDbl(ucnMenge.Value)
                End If
            Else
                If ucnErlos.Value = "" Then
                    ucnMengeErlos.Value = ""
                Else
                    ucnMengeErlos.Value = CDbl(ucnErlos.Value) / CDbl(ucnMenge.Value)
                End If
            End If


        End If

    End Sub

    ''' <summary>
    ''' Handlers exist here only for the quantity and the two totals. Edits to the per-unit fields
    ''' recalculate only where they are wired up elsewhere.
    ''' </summary>
    Private Sub ucnMenge_ValueChanged() Handles ucnMenge.ValueChanged
        CalcKosteErlos()
    End Sub

    Private Sub ucnKostenArt_ValueChanged() Handles ucnKostenArt.ValueChanged
        CalcKosteErlos()
    End Sub

    Private Sub ucnErlos_ValueChanged() Handles ucnErlos.ValueChanged
        CalcKosteErlos()
    End Sub

    Private Sub uchObrinoMassnahme_ValueDataSource() Handles uchObrinoMassnahme.ValueDataSource
        ' Lists the measures linked to the chosen order, ordered by name, with no ACL condition.
        ' When no order is chosen, Val of the empty ID gives 0.
        Dim StrSql As String = "SELECT OBRINO_KOPF.ID, OBRINO_KOPF.NAME NUMMER, OBRINO_KOPF.BEMERKUNG " &
                                  "FROM OBRINO_KOPF " &
                                  "LEFT JOIN  T_OBRINO_MASSNAHMEN ON T_OBRINO_MASSNAHMEN.ID = OBRINO_KOPF.ID_T_OBRINO_MASSNAHMEN " &
                                  "INNER JOIN AUFTRAG_OBRINO_MASSNAHME " &
                                  "ON AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF " &
                                  "AND AUFTRAG_OBRINO_MASSNAHME.ID_OBRINO_KOPF = OBRINO_KOPF.ID " &
                                  "WHERE AUFTRAG_OBRINO_MASSNAHME.ID_AUFTRAG_KOPF = 0" & CLng(Val(uchAuftrag_Kopf.ValueID)) &
                                  " ORDER BY OBRINO_KOPF.NAME"
        C_Comm.uchSQL(uchObrinoMassnahme, StrSql)
    End Sub

    ''' <summary>
    ''' Reloads the attachment list of the current header. SelID only chooses which row to focus,
    ''' and 0 leaves the focus to the grid.
    ''' </summary>
    Private Sub RefreshBelegeDoc(SelID As Integer)
        Dim StrSql As String = "Select BELEGE_KOPF_ANHANGE.ID," &
                                      "BELEGE_KOPF_ANHANGE.DOKUMENT," &
                                      "BELEGE_KOPF_ANHANGE.DOKUMENT_FILE " &
                               "From BELEGE_KOPF_ANHANGE " &
                               "Where BELEGE_KOPF_ANHANGE.ID_BELEGE_KOPF = @ID"
        ' Binds the parameter to IdBelegeKopf. The query also loads the file contents, although
        ' that column is hidden.
        gcKopfDoc.DataSource = C_Data.Table(StrSql, {C_Data.ParBindInt32("ID", IdBelegeKopf)})
        With gvKopfDoc
            ' Only DOKUMENT is shown, with a fixed caption and no moving, sorting, filtering or
            ' editing. Every other column stays in the data but is hidden.
            For j As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(j).FieldName
                    Case "DOKUMENT"
                        .Columns(j).Caption() = ColString.Item("1733")
                        .Columns(j).OptionsColumn.AllowMove = False
                        .Columns(j).OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
                        .Columns(j).OptionsFilter.AllowFilter = False
                        .Columns(j).OptionsColumn.AllowEdit = False
                    Case Else
                        .Columns(j).Visible = False
                End Select
            Next
        End With

        Dim Rowhandel As Integer

        If SelID <> 0 Then
            ' Searches the displayed text of the ID column for SelID. If nothing matches, the
            ' result is Integer.MinValue and the focus is left as it is.
            Rowhandel = gvKopfDoc.LocateByDisplayText(Rowhandel, gvKopfDoc.Columns("ID"), SelID)
            If Rowhandel <> Integer.MinValue Then
                gvKopfDoc.FocusedRowHandle = Rowhandel
            End If
        End If


    End Sub

    ''' <summary>
    ''' Each selected file becomes its own row. The insert stores the header, the user and the file
    ''' name and returns the new ID through OUTPUT INSERTED.ID. A second statement then writes the
    ''' bytes into that row. Afterwards, the list is refreshed with the last inserted row focused,
    ''' and the form is marked as changed.
    ''' </summary>
    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        Dim ofd = New OpenFileDialog With {
            .Multiselect = True
        }
        If ofd.ShowDialog() = DialogResult.OK Then
            Dim sel_Tab As DataTable
            Dim Id As Integer
            For i As Integer = 0 To ofd.FileNames.Length - 1
                Dim fInfo = New IO.FileInfo(ofd.FileNames(i))
                Dim myFull As String = fInfo.FullName
                sel_Tab = C_Data.Table("INSERT INTO BELEGE_KOPF_ANHANGE (ID_BELEGE_KOPF,ID_USERS,DOKUMENT) OUTPUT INSERTED.ID " &
                                      " VALUES(" & IdBelegeKopf & ", " & C_SharedData.ID_User &
                                      ",'" + fInfo.Name.ToString().Replace("'", "''") + "')")
                Id = sel_Tab.Rows(0)(0)

                Dim fs As IO.FileStream = New IO.FileStream(myFull, IO.FileMode.Open, IO.FileAccess.Read)
                ' VB array bounds are inclusive, so an upper bound of Length - 1 gives exactly
                ' Length bytes for the whole file.
                Dim b(fs.Length - 1) As Byte
                fs.ReadExactly(b, 0, fs.Length)
                fs.Close()
                ' The bytes go in as a bound VarBinary parameter instead of being concatenated
                ' into the SQL text.
                C_Data.ExecuteSQL("UPDATE BELEGE_KOPF_ANHANGE SET DOKUMENT_FILE = @DOKUMENT_FILE" &
                                  " WHERE ID = " & Id,
                                  {C_Data.ParBindVarBinary("DOKUMENT_FILE", b)})
            Next
            RefreshBelegeDoc(Id)
            EnableButtons(True)
            bolChange = True

        End If
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        Dim bp As Integer

        ' Without a focused attachment row, the handler shows message FE-GL-01 and stops.
        If gvKopfDoc.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Exit Sub
        End If

        bp = CInt(gvKopfDoc.GetDataRow(gvKopfDoc.FocusedRowHandle).Item("ID"))

        Dim TempPath As String = C_SharedData.WindowsTempPath

        Dim Dokument = C_Data.VarBinaryValue("SELECT DOKUMENT_FILE FROM BELEGE_KOPF_ANHANGE WHERE ID = " & bp)

        ' An attachment without stored bytes does nothing and shows no message.
        If Dokument Is Nothing Then Exit Sub
        Dim SelTab As DataTable = C_Data.Table("SELECT DOKUMENT FROM BELEGE_KOPF_ANHANGE WHERE ID = " & bp)
        ' The temporary file keeps the stored document name, so it opens with the program
        ' registered for that file extension.
        Dim filePath As String = IO.Path.Combine(TempPath, SelTab.Rows(0).Item("DOKUMENT").ToString())

        Try
            ' An existing file with the same name is deleted first, so the newly written file
            ' replaces it.
            If IO.File.Exists(filePath) Then IO.File.Delete(filePath)

            Using fs1 As IO.FileStream = New IO.FileStream(filePath, IO.FileMode.Create, IO.FileAccess.Write)

                fs1.Write(Dokument, 0, UBound(Dokument))
            End Using
            C_PrintXtra.OpenFile(filePath)
        Catch ex As Exception
            C_MssgBox.Meldung("FE-GL-66{" & filePath & "}{" & vbCrLf & ex.ToString & "}")
            'Message kann nicht in die Vorlagen Datei geschrieben werden.
            Exit Sub
        End Try
    End Sub


End Class
