' Builds a grid of released, non-cancelled advance-payment invoices for the same customer and
' address category as the invoice IdRechKopf, and lets the user tick which ones to offset.
' RefreshGrid puts the FROM clause from mainSQL between its select list and its joins, loads the
' result into gcMain and leaves only the AUSWAHL checkbox editable. Each tick runs CheckedChanged,
' which adds up the ticked amounts, caps the total at ucnPreis and writes it to
' ucnAbschlagszahlung. The grid layout is passed to C_Position when the form closes.
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports LanreTo
Imports WfpNGgen

Partial Public Class F_Abschlagszahlung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' One row per advance invoice. PREIS adds each advance line's own amount to what other
    ''' invoices already booked against it, and rows that net to zero are dropped by HAVING.
    ''' </summary>
    Private Sub RefreshGrid()
        ' AUSWAHL is 1 when any line of the current invoice already points at a line of this
        ' invoice, so earlier choices come back ticked. Each STUFF(... FOR XML PATH('')) joins
        ' distinct values as ";a;b" and then cuts the leading ";".
        Dim strSQL As String = $"SELECT CAST(MAX(CASE WHEN AW.ID_RECH_KOPF IS NULL THEN 0 ELSE 1 END) as bit) as AUSWAHL,RECH_KOPF.NUMMER ,ADR.KURZBEZEICHNUNG,VERTRAG_KOPF.NUMMER VERTRAG_NUMMER,RECH_KOPF.DATUM_RECH,SUM(ISNULL(AZ.PREIS,0) + ISNULL(RE.PREIS,0)) AS PREIS," _
        & $"STUFF((SELECT ';'+AUFTRAG_KOPF.NAME FROM RECH_WAREN RW LEFT JOIN AUFTRAG_KOPF ON AUFTRAG_KOPF.ID = RW.ID_AUFTRAG_KOPF WHERE RW.ID_RECH_KOPF = RECH_KOPF.ID GROUP BY AUFTRAG_KOPF.NAME ORDER BY AUFTRAG_KOPF.NAME FOR XML PATH('')),1,1,'') AS AUFTRAG_KOPFNAME," _
        & $"STUFF((SELECT ';'+ ADR.KURZBEZEICHNUNG FROM RECH_WAREN RW LEFT JOIN ADR ON ADR.ID = RW.ID_ADR_LIEF WHERE RW.ID_RECH_KOPF = RECH_KOPF.ID GROUP BY ADR.KURZBEZEICHNUNG ORDER BY ADR.KURZBEZEICHNUNG FOR XML PATH('')),1,1,'') AS ADRLIEFKURZ," _
        & $"STUFF((SELECT ';'+ RW.BEZEICHNUNG FROM RECH_WAREN RW WHERE RW.BEZEICHNUNG IS NOT NULL AND RW.ID_RECH_KOPF = RECH_KOPF.ID GROUP BY RW.BEZEICHNUNG FOR XML PATH('')),1,1,'') AS RWBEZEICHNUNG," _
        & $"STUFF((SELECT ';'+ RW.BEMERKUNG FROM RECH_WAREN RW WHERE RW.BEMERKUNG IS NOT NULL AND RW.ID_RECH_KOPF = RECH_KOPF.ID GROUP BY RW.BEMERKUNG FOR XML PATH('')),1,1,'') AS RWBEMERKUNG," _
        & $"RECH_KOPF.ID{mainSQL()}" _
        & $" LEFT JOIN RECH_KOPF ON RECH_KOPF.ID = AZ.ID_RECH_KOPF " _
        & $" LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = RECH_KOPF.ID_VERTRAG_KOPF " _
        & $" LEFT JOIN ADR  ON ADR.ID = RECH_KOPF.ID_ADR_KU " _
        & $" LEFT JOIN (SELECT A.ID_RECH_KOPF FROM RECH_WAREN INNER JOIN RECH_WAREN A ON A.ID = RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG WHERE RECH_WAREN.ID_RECH_KOPF = {IdRechKopf} GROUP BY A.ID_RECH_KOPF) AW ON AW.ID_RECH_KOPF = AZ.ID_RECH_KOPF" _
        & $" GROUP BY RECH_KOPF.NUMMER,RECH_KOPF.DATUM_RECH, ADR.KURZBEZEICHNUNG ,RECH_KOPF.ID, VERTRAG_KOPF.NUMMER HAVING SUM(ISNULL(AZ.PREIS,0) + ISNULL(RE.PREIS,0)) <> 0"
        ' The loop below uses index i for both the view column and the DataTable column, so their
        ' order has to stay the same.
        gcMain.DataSource = C_Data.Table(strSQL)
        With gvMain
            For i As Integer = 0 To .Columns.Count - 1
                ' Only AUSWAHL can be edited, focused or tabbed to. Every other column is
                ' read-only.
                .Columns(i).OptionsColumn.ReadOnly = .Columns(i).FieldName <> "AUSWAHL"
                .Columns(i).OptionsColumn.AllowEdit = (.Columns(i).FieldName = "AUSWAHL")
                .Columns(i).OptionsColumn.AllowFocus = (.Columns(i).FieldName = "AUSWAHL")
                .Columns(i).OptionsColumn.TabStop = (.Columns(i).FieldName = "AUSWAHL")
                Select Case .Columns(i).FieldName
                    Case "AUSWAHL"
                        .Columns(i).Caption = ColString("1164")
                        ' A new check editor is made on each refresh, and the handler is attached
                        ' to that new editor.
                        Dim RepositoryItemChk As RepositoryItemCheckEdit = C_GridDX.FormatColChc(gcMain.DataSource.columns(i).DataType)
                        AddHandler RepositoryItemChk.CheckedChanged, AddressOf CheckedChanged
                        .Columns(i).ColumnEdit = RepositoryItemChk
                        .Columns(i).OptionsColumn.AllowShowHide = False
                    Case "KURZBEZEICHNUNG"
                        .Columns(i).Caption = ColString("728")
                    Case "NUMMER"
                        .Columns(i).Caption = ColString("696")
                    Case "DATUM_RECH"
                        .Columns(i).Caption = ColString("698")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColDate()
                    Case "PREIS"
                        .Columns(i).Caption = ColString("704")
                        .Columns(i).ColumnEdit = C_GridDX.FormatColNum("0.00")
                    Case "AUFTRAG_KOPFNAME"
                        .Columns(i).Caption = ColString("1557")
                    Case "ADRLIEFKURZ"
                        .Columns(i).Caption = ColString("1072")
                    Case "VERTRAG_NUMMER"
                        .Columns(i).Caption = ColString("729")
                    Case "RWBEZEICHNUNG"
                        .Columns(i).Caption = ColString("683")
                    Case "RWBEMERKUNG"
                        .Columns(i).Caption = ColString("684")
                    ' Columns with no caption here, such as ID, stay in the data but are hidden.
                    Case Else
                        .Columns(i).Visible = False
                End Select
            Next
        End With
    End Sub
    Private Sub CheckedChanged(sender As Object, e As EventArgs)
        ' Closes the editor first so the checkbox that was just clicked is already in the row data
        ' before the sum is taken.
        gvMain.CloseEditor()
        Dim SumPreisAuswahl As Double = 0
        For iRow As Integer = 0 To gvMain.RowCount - 1
            If gvMain.GetRowCellValue(iRow, "AUSWAHL") Then
                SumPreisAuswahl += gvMain.GetRowCellValue(iRow, "PREIS")
            End If
        Next
        ' Nothing is set while ucnPreis is empty. Example: with ucnPreis 1000 and ticked rows of
        ' 300 and 900, the sum is 1200, so the result is capped at 1000. With only 300 ticked, the
        ' result is "300.00".
        If ucnPreis.Value <> "" Then
            If SumPreisAuswahl = 0 Then
                ucnAbschlagszahlung.Value = ""
            ElseIf SumPreisAuswahl >= CDbl(ucnPreis.Value) Then
                ucnAbschlagszahlung.Value = ucnPreis.Value
            Else
                ucnAbschlagszahlung.Value = c_format.to_string(SumPreisAuswahl, "0.00")
            End If
        End If
    End Sub
    Private Sub F_Abschlagszahlung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        C_Position.SaveFormDX(Me, gcMain)
    End Sub
    Private Sub gvMain_PopupMenuShowing(sender As System.Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        C_GridDX.AllMenuInVisible(e)
    End Sub
    Private Function mainSQL() As String
        Dim AusgSQL As String
        ' Candidate advance invoices share the customer and address category of the current
        ' invoice and must be released, not cancelled and flagged as advance, with the ACL filter
        ' added.
        Dim MainKatSQL As String = $"SELECT RECH_KOPF.ID FROM RECH_KOPF INNER JOIN RECH_KOPF MAIN ON MAIN.ID = {IdRechKopf} AND MAIN.ID_ADR_KU = RECH_KOPF.ID_ADR_KU AND MAIN.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.DATUM_FREIGABE IS NOT NULL AND RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 1" _
        & C_Selection.ACL("RECH_KOPF", C_SharedData.ID_ACL)
        ' Regular invoices of the same customer and category. The current invoice is left out, so
        ' its own deductions don't lower the open amount shown for rows it already uses.
        Dim MainZaSQL As String = $"SELECT RECH_KOPF.ID FROM RECH_KOPF INNER JOIN RECH_KOPF MAIN ON MAIN.ID = {IdRechKopf} AND MAIN.ID_ADR_KU = RECH_KOPF.ID_ADR_KU AND MAIN.ID_T_KAT_ADRESS = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.DATUM_STORNO IS NULL AND RECH_KOPF.IST_ABSCHLAGSZAHLUNG = 0" _
        & C_Selection.ACL("RECH_KOPF", C_SharedData.ID_ACL) & $" AND RECH_KOPF.ID <> {IdRechKopf}"
        ' The returned text starts with " FROM", because RefreshGrid places it straight after its
        ' select list. RE groups per referenced advance line, so each AZ line matches at most one
        ' RE row.
        AusgSQL = $" FROM (SELECT RECH_WAREN.ID,RECH_WAREN.ID_RECH_KOPF,{C_Gen.GetColumn("RECH", 114, False, False)} AS PREIS FROM {C_Gen.GetFrom("RECH", 114, "")} WHERE RECH_KOPF.ID IN ({MainKatSQL})) AZ" _
        & $" LEFT JOIN (SELECT RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG,{C_Gen.GetColumn("RECH", 114, True, False)} AS PREIS FROM {C_Gen.GetFrom("RECH", 114, "")} WHERE RECH_WAREN.ID_RECH_KOPF IN ({MainZaSQL}) GROUP BY RECH_WAREN.ID_RECH_WAREN_ABSCHLAGSZAHLUNG) RE ON RE.ID_RECH_WAREN_ABSCHLAGSZAHLUNG = AZ.ID"
        Return AusgSQL
    End Function
    ''' <summary>
    ''' Does the same as the OK button.
    ''' </summary>
    Private Sub bbiWeiter_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiWeiter.ItemClick
        bbiOK.PerformClick()
    End Sub
    Private Sub bbiOpenRechnung_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenRechnung.ItemClick
        ' A negative handle means no data row has focus.
        If gvMain.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Putting "0" in front turns an empty ID into 0, and "57" becomes "057", which converts to
        ' 57.
        Dim IdRech As Integer = "0" & gvMain.GetDataRow(gvMain.FocusedRowHandle)("ID").ToString
        If IdRech > 0 Then
            ' The form key joins the fixed prefix with AdrKatTyp.
            c_mdiRun.RunF_Rech(Me, IdRech, "RECHFA_" & AdrKatTyp)
        End If
    End Sub
End Class
