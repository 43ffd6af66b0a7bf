' Saves, cancels, deletes and reorders the price rows of a contract shown in gvPreis, writing to
' VERTRAG_PREIS with SQL strings built in code. Saving turns the filled filter controls into a
' selection string in selectTag, checks the length limits, creates a row through
' midetor_VERTRAG_PREIS_INS when bbiNeu.Tag is "New", and then updates every column of that row.
' Deleting and moving keep ORDNUNG numbered from 1 in grid order. bbiNeu.Tag marks insert mode,
' and bolChange records that the contract was changed; both are shared across the handlers.
Imports DevExpress.XtraReports.UI
Imports MidetorAI.C_AI
Imports DorlaVex
Imports LanviVo
Imports ValvaLia
Imports ObraBex.dalDTO

Partial Public Class ucVertragPreis_edit
    Inherits ucBaseVertragPreis_Edit

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim strSelect As String = ""
        Dim strSQL As String = ""
        Dim IDPreis As Integer
        AutoGenerateBezeichnung()
        If C_Layout.RequiredCheckDX("", gcMain) Then
            ' Each filled criterion adds a "code|operator|value" entry, joined by ";". For
            ' example, Holzart and Gkl together give "57|8|…;60|8|…". Text values pass through
            ' StrIns.
            If uctHolzart.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "57|8|" & StrIns(uctHolzart.Value)
            If uctHolzsorte.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "59|8|" & StrIns(uctHolzsorte.Value)
            If uctGkl.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "60|8|" & StrIns(uctGkl.Value)
            If uctStkl.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "62|8|" & StrIns(uctStkl.Value)
            ' The decimal comma becomes a point before StrIns. Von and Bis share code 64 and
            ' differ only in operator 4 or 5.
            If ucnLaengeVon.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "64|4|" & StrIns(ucnLaengeVon.Value.Replace(",", "."))
            If ucnLaengeBis.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "64|5|" & StrIns(ucnLaengeBis.Value.Replace(",", "."))
            If uctAbfOrtName.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "388|8|" & StrIns(uctAbfOrtName.Value)
            ' Date values are appended as they are, without StrIns.
            If ucdListendatumBis.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "12|5|" & ucdListendatumBis.Value
            If ucdLosdatumBis.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "210|5|" & ucdLosdatumBis.Value
            If ucdPolterdatumBis.Value <> "" Then strSelect = strSelect & IIf(strSelect = "", "", ";") & "211|5|" & ucdPolterdatumBis.Value

            ' When no control is filled, the existing selectTag is kept, so a selection set
            ' elsewhere still counts.
            If strSelect <> "" Then selectTag = strSelect
            bbiSpeichern.Tag = ""

            ' With no selection at all, the save stops after a message and the selection dialog is
            ' opened through sbSelektion.
            If selectTag = "" Then
                C_MssgBox.Meldung("FE-GL-36", ucMssgBoxTyp.BoxOK, "", "")
                sbSelektion.PerformClick()
                Exit Sub
            End If

            ' A length of zero is rejected. CDbl reads the raw control value in the current
            ' culture.
            If ucnLaengeVon.Value <> "" AndAlso CDbl(ucnLaengeVon.Value) = 0 Then
                C_MssgBox.Meldung("FE-GL-49{" & ucnLaengeVon.ValueCaption & "}", ucMssgBoxTyp.BoxOK, "", "")
                ucnLaengeVon.Focus()
                Exit Sub
            End If
            If ucnLaengeBis.Value <> "" AndAlso CDbl(ucnLaengeBis.Value) = 0 Then
                C_MssgBox.Meldung("FE-GL-49{" & ucnLaengeBis.ValueCaption & "}", ucMssgBoxTyp.BoxOK, "", "")
                ucnLaengeBis.Focus()
                Exit Sub
            End If

            ' Only Bis below Von fails; equal values pass. For example, Von 4 and Bis 3 shows the
            ' message and focuses Bis.
            If ucnLaengeVon.Value <> "" AndAlso ucnLaengeBis.Value <> "" AndAlso CDbl(ucnLaengeBis.Value) < CDbl(ucnLaengeVon.Value) Then
                C_MssgBox.Meldung("FE-GL-35{" & ucnLaengeBis.ValueCaption & "}", ucMssgBoxTyp.BoxOK, "", "")
                ucnLaengeBis.Focus()
                Exit Sub
            End If

            uccSelektion.ValueChecked = True

            ' In insert mode the procedure creates a row for IdVertragKopf and returns its ID in
            ' the first cell. Otherwise the ID comes from the focused grid row.
            If bbiNeu.Tag = "New" Then
                'Id holen der neuen Selektion
                Dim dtZw As DataTable
                Dim strSql2 As String = "midetor_VERTRAG_PREIS_INS"
                Dim SQLpar() As Microsoft.Data.SqlClient.SqlParameter = {C_Data.ParBindInt32("pIdVertragKopf", IdVertragKopf)}
                dtZw = C_Data.Table(strSql2, SQLpar)
                IDPreis = dtZw.Rows(0)(0)
            Else
                IDPreis = CInt(gvPreis.GetDataRow(gvPreis.FocusedRowHandle)("ID").ToString)
            End If

            ' A new row gets ORDNUNG RowCount+1, or 1 when the grid holds only one row whose ID is
            ' empty; with 3 rows it gets 4. An edited row gets its data source index+1. Quotes in
            ' text are doubled, and empty optional values become NULL.
            strSQL = "UPDATE VERTRAG_PREIS Set " _
               & "ORDNUNG = " & If(bbiNeu.Tag = "New",
                               If(gvPreis.RowCount = 1 AndAlso gvPreis.GetDataRow(0)("ID").ToString = "", "1", gvPreis.RowCount + 1), gvPreis.GetFocusedDataSourceRowIndex() + 1) & "," _
               & "BEZEICHNUNG = '" & Replace(uctBezeichnung.Value, "'", "''") & "'," _
               & "SELEKTION_NG  = '" & selectTag.Replace("'", "''") & "'," _
               & "ID_T_ME = " & If(uchMe.ValueID = "", "NULL", CInt(uchMe.ValueID).ToString(Globalization.CultureInfo.InvariantCulture)) & "," _
               & "IST_ZU_ABSCHLAG = " & IIf(uccZuAbschlag.ValueChecked = True, 1, 0) & "," _
               & "NICHT_DRUCKEN = " & IIf(uccNichtDrucken.ValueChecked = True, 1, 0) & "," _
               & "PREIS = " & SqlZahl(ucnPreis.Value) & "," _
               & "ID_T_MWST = " & If(uchMwst.ValueID = "", "NULL", CInt(uchMwst.ValueID).ToString(Globalization.CultureInfo.InvariantCulture)) & ", " _
               & "ZOPF_MIN = " & SqlZahl(ucnZopfMin.Value) & ", " _
               & "ZOPF_MAX = " & SqlZahl(ucnZopfMax.Value) & ", " _
               & "STOCK_MAX = " & SqlZahl(ucnStockMax.Value) & ", " _
               & "UBERMASS = " & SqlZahl(ucnUbermass.Value) & ", " _
               & "FREITEXT1 = " & IIf(uctFreitext1.Value = "", "NULL", "N'" & Replace(uctFreitext1.Value, "'", "''") & "'") & "," _
                   & "ARTIKEL_BESCHREIBUNG = " & IIf(ucrArtikelBeschreibung.Value = "", "NULL", "'" & ucrArtikelBeschreibung.Value.Replace("'", "''") & "'") _
               & " WHERE ID = " & IDPreis

            ' After the update, the customizing hook, the contract header change and SumPreis all
            ' run for the saved ID, before the grid is refreshed.
            C_Data.ExecuteSQL(strSQL)
            'Customizing nach Aktualisierung Vertrag Preis
            c_vertrag.CustomUpdAfterVertragPreisSave(IDPreis)

            VERTRAG_KOPF_ANDERUNG()

            SumPreis(IDPreis)

            ' Leaving insert mode and refreshing on IDPreis puts the focus back on the saved row.
            bbiNeu.Tag = ""
            If uccAllAus.ValueChecked Then uccAllAus.ValueChecked = False
            EnableButtons(True)
            RefreshGrid(IDPreis)
            bolChange = True
            C_Focus.SetFocus(Me, bbiNeu)
        End If
    End Sub

    ''' <summary>
    ''' An empty value gives NULL. Otherwise the comma becomes a point and the value is parsed
    ''' invariantly, so "1,5" becomes 1.5. A value with both separators, such as "1.234,5", becomes
    ''' "1.234.5" and Decimal.Parse throws.
    ''' </summary>
    Private Shared Function SqlZahl(value As String) As String
        If value = "" Then Return "NULL"
        Return Decimal.Parse(value.Replace(",", "."), Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Calling the focus-changed handler with Nothing arguments reloads the editor controls from
    ''' the focused row, which discards the edits.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        gvPreis_FocusedRowChanged(Nothing, Nothing)
        If uccAllAus.ValueChecked Then uccAllAus.ValueChecked = False
        EnableButtons(True)

    End Sub


    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim IDs As String = ""
        Dim IDPosition As Integer
        Dim rows() As Integer

        ' Selecting the focused row lets a delete work when the user has only focused a row.
        If gvPreis.IsRowSelected(gvPreis.FocusedRowHandle) = False Then
            gvPreis.SelectRow(gvPreis.FocusedRowHandle)
        End If

        rows = gvPreis.GetSelectedRows
        'Alle zum Löschen markierten Einträge in Variable reinigen
        For Each row As Integer In rows
            ' The IDs are collected as a comma-separated list such as "12,15" for deletePreise.
            IDs &= If(IDs = "", "", ",") & gvPreis.GetRowCellValue(row, "ID")
        Next

        If IDs = "" Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.BoxOK, "", "")
            Exit Sub
        End If

        If c_vertrag.deletePreise(IDs) Then
            ' When only one row is left, nothing is removed from the grid view and the refresh
            ' targets ID 0.
            If gvPreis.RowCount > 1 Then
                'löscht die ausgewählten Zeilen aus Grid
                gvPreis.DeleteSelectedRows()
                ' DoEvents lets the grid settle its new focus before the focused row is read.
                Application.DoEvents()

                Dim row As DataRow = gvPreis.GetDataRow(gvPreis.FocusedRowHandle)

                If gvPreis.FocusedRowHandle < 0 Then
                    IDPosition = 0
                Else
                    IDPosition = CInt(row("ID").ToString)
                End If
                row = Nothing
            Else
                IDPosition = 0
            End If

            EnableButtons(True)
            RefreshGrid(IDPosition)
            bolChange = True
            WaitCursor.Show(Me)
            ' ORDNUNG is renumbered from the first selected handle+1 up to RowCount. For example,
            ' with rows(0)=1 and 4 rows left, rows 1 to 3 get 2 to 4. If the first row's ID is
            ' DBNull, the upper bound is -1 and the loop is skipped.
            For ix As Integer = rows(0) + 1 To If(IsDBNull(gvPreis.GetRowCellValue(0, "ID")), -1, gvPreis.RowCount)
                C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = " & ix & " WHERE ID = " & gvPreis.GetDataRow(ix - 1)("ID").ToString)
            Next
            VERTRAG_KOPF_ANDERUNG()
            ' The second refresh shows the renumbered order.
            RefreshGrid(IDPosition)
            WaitCursor.Close()
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' Posts a system command to the window handle of the control that holds this widget's
        ' document.
        DevExpress.Skins.XtraForm.FormPainter.PostSysCommand(Me.ParentForm, CType(Me.Parent, DevExpress.XtraBars.Docking2010.Views.Widget.WidgetContainer).Document.Control.Parent.Handle, 61728)
    End Sub

    Private Sub bbiUp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiUp.ItemClick
        ' The first row cannot move up.
        If gvPreis.GetFocusedDataSourceRowIndex < 1 Then Exit Sub
        If gvPreis.IsRowSelected(gvPreis.FocusedRowHandle) = False Then
            gvPreis.SelectRow(gvPreis.FocusedRowHandle)
        End If
        ' The row is refocused by ID after the refresh, so the moved row stays focused.
        If MovePositionRow(True) Then
            VERTRAG_KOPF_ANDERUNG()
            'Grid refreshen
            RefreshGrid(gvPreis.GetDataRow(gvPreis.FocusedRowHandle)("ID"))
            bolChange = True
        End If
        bolChange = True
    End Sub

    Private Sub bbiDown_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiDown.ItemClick
        ' Nothing moves when no row is focused or the last row is focused.
        If gvPreis.FocusedRowHandle < 0 Then Exit Sub
        If gvPreis.GetFocusedDataSourceRowIndex = gvPreis.RowCount - 1 Then Exit Sub

        If MovePositionRow(False) Then
            VERTRAG_KOPF_ANDERUNG()
            'Grid refreshen
            RefreshGrid(gvPreis.GetDataRow(gvPreis.FocusedRowHandle)("ID"))
            bolChange = True
        End If
    End Sub
    ''' <summary>
    ''' Swaps ORDNUNG between the focused row and its neighbour in the underlying DataTable. It
    ''' returns False when the data source is neither a DataView nor a DataTable, or when the row is
    ''' at the edge.
    ''' </summary>
    Private Function MovePositionRow(moveUp As Boolean) As Boolean
        Dim ixID As Integer = gvPreis.GetFocusedDataSourceRowIndex()
        Dim dt As DataTable = Nothing

        If TypeOf gcPreis.DataSource Is DataView Then
            dt = DirectCast(gcPreis.DataSource, DataView).Table
        ElseIf TypeOf gcPreis.DataSource Is DataTable Then
            dt = DirectCast(gcPreis.DataSource, DataTable)
        End If

        If dt Is Nothing Then Return False
        If moveUp AndAlso ixID < 1 Then Return False
        If Not moveUp AndAlso ixID >= dt.Rows.Count - 1 Then Return False

        ' For example, moving up from index 2 makes newIndex 1. The neighbour then gets ORDNUNG 3
        ' and the focused row gets 2.
        Dim offset As Integer = If(moveUp, -1, 1)
        Dim newIndex As Integer = ixID + offset

        Dim row1 As DataRow = dt.Rows(ixID)
        Dim row2 As DataRow = dt.Rows(newIndex)

        Dim id1 = row1("ID")
        Dim id2 = row2("ID")

        ' Setting NULL first keeps both rows from holding the same ORDNUNG at any point during the
        ' swap.
        C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = NULL WHERE ID = " & id1)
        C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = " & ixID + 1 & " WHERE ID = " & id2)
        C_Data.ExecuteSQL("UPDATE VERTRAG_PREIS SET ORDNUNG = " & newIndex + 1 & " WHERE ID = " & id1)

        bolChange = True
        Return bolChange
    End Function
End Class
