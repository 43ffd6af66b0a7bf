' Shows the notices whose IDs are passed to Run in a modal grid and applies bulk actions to the
' rows the user ticks. Run cleans the ID list, looks up an invoice category, loads the grid
' through RefreshGrid, restores the saved layout and then blocks in ShowDialog. The ribbon
' handlers get their targets from GetSelectedIDs, which checks the selection and can leave out
' locked rows. They then delete, unlock, sync, export or edit text. Each handler that changes data
' sets bolChange, which Run returns, and reloads the grid, which also clears every tick.
Imports DorlaVex
Imports WfpLocCore
Imports CalneRio
Imports LanviVo
Imports JalviVia

Partial Public Class F_BM_SerienAnderung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


    ''' <summary>
    ''' Returns only after the dialog closes, and the result is True when a delete, unlock or
    ''' additional-text edit ran while the form was open.
    ''' </summary>
    Public Function Run(ByVal pReadOnly As Boolean, ByVal pSelIDs As String) As Boolean
        bolReadOnly = pReadOnly
        ' Keeps only digits and commas, so "12, 15;x" becomes "12,15". The result is put straight
        ' after a literal 0 inside the IN lists of RefreshGrid, and with Nothing the filter
        ' becomes IN (0).
        IDs_Bm = If(pSelIDs Is Nothing, Nothing, System.Text.RegularExpressions.Regex.Replace(pSelIDs, "[^0-9,]", ""))


        ' Takes the lowest ID of the categories flagged IST_AUSGANGSRECHNUNG = 1. CheckRechnungIDs
        ' uses it to count only invoices of that category.
        Dim dtRech = C_Data.Table("SELECT MIN(ID) AS ID_T_KAT_ADRESS FROM T_KAT_ADRESS WHERE T_KAT_ADRESS.IST_AUSGANGSRECHNUNG = 1")
        If dtRech.Rows.Count > 0 AndAlso Not IsDBNull(dtRech.Rows(0).Item(0)) Then
            IdT_KatAdress = dtRech.Rows(0).Item(0)
        Else
            ' When no category is flagged, or MIN returns NULL, it falls back to 0.
            IdT_KatAdress = 0
        End If
        dtRech = Nothing

        ' The grid is filled before the strings and the saved layout are loaded, so the grid
        ' columns already exist when C_Position.LoadFormDX applies the layout.
        RefreshGrid()

        InitReportsList()

        C_Loc.LoadFormStrings(Me, True)
        Call New C_FormAction(Me).InitCustomActionMenu()
        EnableButtons()
        C_Position.LoadFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
        ' Reset just before the dialog opens, so work done while the form was being set up does
        ' not count as a change.
        bolChange = False
        bolRun = False

        ShowDialog()

        Return bolChange

    End Function

    Private Sub EnableButtons()

        ' A focused row handle below 0 means no data row has focus, so deleting is disabled there
        ' and also whenever the form was opened read-only.
        bbiLoschen.Enabled = Not bolReadOnly And gvMain.FocusedRowHandle >= 0


        bbiClose.Enabled = True
        bbiExport.Enabled = True
        bbiPrintPreview.Enabled = True


    End Sub


    Private Sub RefreshGrid()

        ' AUSWAHL is a bit constant 0, so every reload starts with no row ticked. The HDS subquery
        ' sums STK and KUBATUR over the HAB rows linked to each notice. GESPERRT is 1 exactly when
        ' DATUM_GESPERRT is set, so neither AUSWAHL nor GESPERRT can be NULL when GetSelectedIDs
        ' reads them.
        Dim strSQl As String = " SELECT BM_KOPF.ID,CAST(0 AS bit) AS AUSWAHL, BM_KOPF.NAME  " +
                                ",BM_KOPF.DATUM  " +
                                ",BM_KOPF.ID_ADR_KU,ADR_KUNDE.KURZBEZEICHNUNG ADR_KUNDE_KURZBEZEICHNUNG  " +
                                ",BM_KOPF.ID_VERTRAG_KOPF,VERTRAG_KOPF.NUMMER AS VERTRAG_KOPF_NR  " +
                                ",BM_KOPF.ID_ADR_TRANS, ADR_TRANS.KURZBEZEICHNUNG AS ADR_TRANS_KURZ  " +
                                ",BM_KOPF.BEMERKUNG_INTERN, BM_KOPF.BEMERKUNG_EXTERN  " +
                                ",BM_KOPF.ID_T_LIEFERART,  T_LIEFERART.LANG AS LIEFERART_LANG  " +
                                ",HDS.STK,HDS.KUBATUR  " +
                                ",BM_KOPF.DATUM_ABFUHR_VON, DATUM_ABFUHR_BIS  " +
                                ",CAST( CASE WHEN BM_KOPF.DATUM_GESPERRT IS NULL THEN 0 ELSE 1 END AS BIT) GESPERRT   " +
                                "FROM BM_KOPF  " +
                                "LEFT JOIN ADR ADR_TRANS ON  ADR_TRANS.ID = BM_KOPF.ID_ADR_TRANS " +
                                "LEFT JOIN ADR ADR_KUNDE ON  ADR_KUNDE.ID = BM_KOPF.ID_ADR_KU " +
                                "LEFT JOIN T_LIEFERART ON T_LIEFERART.ID = BM_KOPF.ID_T_LIEFERART " +
                                "LEFT JOIN ADR ADR_ANSPP ON  ADR_ANSPP.ID = BM_KOPF.ID_ADR_ANSPP " +
                                "LEFT JOIN ADR ADR_ANSPP_LIEFER ON  ADR_ANSPP_LIEFER.ID = BM_KOPF.ID_ADR_ANSPP_LIEFER " +
                                "LEFT JOIN VERTRAG_KOPF ON VERTRAG_KOPF.ID = BM_KOPF.ID_VERTRAG_KOPF " +
                                "LEFT JOIN ACL ACL_ORG ON ACL_ORG.ID = BM_KOPF.ID_ACL " +
                                "LEFT JOIN ( " +
                                " SELECT BM_HAB.ID_BM_KOPF, SUM(HAB.STK) STK , SUM(HAB.KUBATUR) KUBATUR  " +
                                " FROM BM_HAB  " +
                                " INNER JOIN HAB ON HAB.ID = BM_HAB.ID_HAB" +
                                " WHERE BM_HAB.ID_BM_KOPF IN (0" + IDs_Bm + ")" +
                                " GROUP BY BM_HAB.ID_BM_KOPF  " +
                                ") HDS ON HDS.ID_BM_KOPF =BM_KOPF.ID " +
                                " WHERE BM_KOPF.ID IN (0" + IDs_Bm + ") ORDER BY BM_KOPF.NAME, BM_KOPF.ID "



        ' Binding a new table drops all earlier ticks and edits. Every handler that calls
        ' RefreshGrid therefore leaves the user with an empty selection.
        gcMain.DataSource = C_Data.Table(strSQl)

        With gvMain


            For col As Integer = 0 To .Columns.Count - 1

                ' Only the AUSWAHL checkbox column can be edited, focused or reached with Tab.
                ' Every other column is display-only.
                .Columns(col).OptionsColumn.ReadOnly = If(.Columns(col).FieldName = "AUSWAHL", False, True)
                .Columns(col).OptionsColumn.AllowEdit = If(.Columns(col).FieldName = "AUSWAHL", True, False)
                .Columns(col).OptionsColumn.AllowFocus = If(.Columns(col).FieldName = "AUSWAHL", True, False)
                .Columns(col).OptionsColumn.TabStop = If(.Columns(col).FieldName = "AUSWAHL", True, False)

                ' Alle ID Felder ausblenden
                If .Columns(col).FieldName.StartsWith("ID_") Then
                    .Columns(col).Visible = False
                    .Columns(col).OptionsColumn.ShowInCustomizationForm = False
                End If

                Select Case .Columns(col).FieldName
                    Case "AUSWAHL"

                        .Columns(col).Caption = ColString.Item("327") ' Auswahl'
                        .Columns(col).OptionsColumn.AllowShowHide = False
                        ' Takes the data table column at the same index as the grid column, so
                        ' this step needs the grid columns to be in the same order as the query's
                        ' columns.
                        C_GridDX.FormatColChc(DirectCast(gcMain.DataSource.columns(col), DataColumn).DataType)

                    Case "NAME"


                        .Columns(col).Caption = ColString.Item("1851") ' Nummer'


                    Case "DATUM"

                        .Columns(col).Caption = ColString.Item("1852") ' Datum"
                        C_GridDX.gvColumnFormat(.Columns(col), "dd.MM.yyyy")

                    Case "ADR_KUNDE_KURZBEZEICHNUNG"
                        .Columns(col).Caption = ColString.Item("1862") ' Kunde"

                    Case "VERTRAG_KOPF_NR"
                        .Columns(col).Caption = ColString.Item("729") ' Vertrag Nr"

                    Case "ADR_TRANS_KURZ"
                        .Columns(col).Caption = ColString.Item("1853") ' Spediteur"

                    Case "BEMERKUNG_INTERN"
                        .Columns(col).Caption = ColString.Item("1861") ' Bemerkung Intern"

                    Case "BEMERKUNG_EXTERN"
                        .Columns(col).Caption = ColString.Item("1860") ' Bemerkung Extern"

                    Case "LIEFERART_LANG"
                        .Columns(col).Caption = ColString.Item("1854") ' Lieferart"

                    Case "STK"

                        C_GridDX.gvColumnFormat(.Columns(col), "0")
                        .Columns(col).Caption = ColString.Item("573") ' Stk"

                    Case "KUBATUR"
                        C_GridDX.gvColumnFormat(.Columns(col), "0.00")
                        .Columns(col).Caption = ColString.Item("576") ' Kub." / Kubatur

                    Case "DATUM_ABFUHR_VON"
                        .Columns(col).Caption = ColString.Item("1855") ' Datum Abfuhr von
                        C_GridDX.gvColumnFormat(.Columns(col), "dd.MM.yyyy")
                    Case "DATUM_ABFUHR_BIS"
                        .Columns(col).Caption = ColString.Item("1856") ' Datum Abfuhr bis
                        C_GridDX.gvColumnFormat(.Columns(col), "dd.MM.yyyy")

                    Case "GESPERRT"
                        .Columns(col).Caption = ColString.Item("789") ' Gesperrt"

                End Select

            Next
        End With

        ' Run again because the reload can move the focused row, and with it the rule for enabling
        ' Delete.
        EnableButtons()


    End Sub


    Private Function GetSelectedIDs() As List(Of Integer)
        ' The overload without a parameter turns on the locked-row check, so locked notices are
        ' left out unless the user agrees to go on without them.
        Return GetSelectedIDs(True)
    End Function

    Private Sub F_BM_SerienAnderung_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the grid layout that Run loaded with C_Position.LoadFormDX.
        C_Position.SaveFormDX(Me, New DevExpress.XtraGrid.GridControl() {gcMain})
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAlle_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlle.ItemClick
        Dim dt As DataTable = gcMain.DataSource
        ' Works on the bound DataTable, not on the view, so rows hidden by a grid filter are
        ' ticked as well. GetSelectedIDs reads only the rows of the view, though.
        For I As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(I).Item("AUSWAHL") = True
        Next
    End Sub

    Private Sub bbiKeine_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiKeine.ItemClick
        Dim dt As DataTable = gcMain.DataSource
        ' Clears the ticks in the bound DataTable, including rows hidden by a filter.
        For I As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(I).Item("AUSWAHL") = False
        Next
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim al As List(Of Integer) = GetSelectedIDs()
        ' An empty list means GetSelectedIDs has already shown its message or the user said no.
        If al.Count = 0 Then Exit Sub
        ' c_BM.delete asks the user and refuses notices that are open in their own form.
        If c_BM.delete(String.Join(",", al), True) Then
            ' The grid is reloaded only when the delete reports success, so a refused delete keeps
            ' the current ticks.
            bolChange = True
            RefreshGrid()
        End If
    End Sub

    Private Sub bbiGesperrtReset_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiGesperrtReset.ItemClick
        ' Locked rows are the ones to unlock, so they are taken without the locked check.
        Dim al As List(Of Integer) = GetSelectedIDs(False)
        ' Read-only mode is checked after the selection is read, so the selection messages still
        ' appear when the form is read-only.
        If al.Count = 0 OrElse bolReadOnly Then Exit Sub
        ' Clearing DATUM_GESPERRT makes GESPERRT come back as 0 for these rows after the reload.
        C_Data.ExecuteSQL("UPDATE BM_KOPF SET DATUM_GESPERRT = NULL WHERE ID IN (" & String.Join(",", al) & ")")
        bolChange = True
        RefreshGrid()
    End Sub

    Private Sub bbiOpenBM_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenBM.ItemClick
        If gvMain.FocusedRowHandle >= 0 Then
            ' Opens the focused notice in its own form, with this form as owner.
            c_mdiRun.RunF_BM(Me, CInt(gvMain.GetFocusedRowCellValue("ID")))
        End If
    End Sub

    Private Sub bbiOpenAdr_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenAdr.ItemClick
        ' Notices without a customer have a NULL ID_ADR_KU, and for them nothing is opened.
        If gvMain.FocusedRowHandle >= 0 AndAlso Not IsDBNull(gvMain.GetFocusedRowCellValue("ID_ADR_KU")) Then
            CalneRio.c_mdiRun.RunF_Adr(Me, CInt(gvMain.GetFocusedRowCellValue("ID_ADR_KU")), "")
        End If
    End Sub

    Private Sub bbiOpenVertrag_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiOpenVertrag.ItemClick
        If gvMain.FocusedRowHandle < 0 OrElse IsDBNull(gvMain.GetFocusedRowCellValue("ID_VERTRAG_KOPF")) Then Exit Sub
        Dim idVertragKopf As Integer = CInt(gvMain.GetFocusedRowCellValue("ID_VERTRAG_KOPF"))
        ' The form type comes from the category TYP, as in F_BM.
        Dim tbl = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM VERTRAG_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = VERTRAG_KOPF.ID_T_KAT_ADRESS WHERE VERTRAG_KOPF.ID = " & idVertragKopf)
        If tbl.Rows.Count > 0 Then
            ' If the contract has no matching category row, nothing is opened. Otherwise a TYP
            ' value such as "A" gives the key "HOLZVERTRAGE_A".
            c_mdiRun.RunF_Vertrag(Me, idVertragKopf, "HOLZVERTRAGE_" & tbl.Rows(0).Item("TYP").ToString)
        End If
    End Sub

    Private Sub bbiSyncNL_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSyncNL.ItemClick
        ' Locked notices are synced too, because this call turns the locked check off.
        Dim al As List(Of Integer) = GetSelectedIDs(False)
        If al.Count = 0 Then Exit Sub
        Dim clNL As New C_NetLogistik(Me)
        ' Syncing happens only with a valid connection, as in F_BM.
        If clNL.ValidConnection Then
            ' The notices are synced one by one in grid order. Syncing does not set bolChange and
            ' does not reload the grid.
            For Each id As Integer In al
                clNL.SyncBereitstellung(id)
            Next
        End If
    End Sub

    Private Sub bbiExportEldat_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportEldat.ItemClick
        Dim al As List(Of Integer) = GetSelectedIDs(False)
        ' One export file per selected notice, as F_BM writes it for one.
        For Each id As Integer In al
            ' The message with the file name is shown only when the returned path exists, so a
            ' failed export for one notice is passed over silently and the loop goes on.
            Dim _fn As String = New C_EldatExport(id).Create_Holzbereitstellung
            If IO.File.Exists(_fn) Then C_MssgBox.Meldung("IN-G1-11{" + _fn + "}")
        Next
    End Sub

    ''' <summary>
    ''' One handler serves both buttons, and e.Item decides whether text 1 or text 2 is edited.
    ''' </summary>
    Private Sub bbiZusText_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiZusText1.ItemClick, bbiZusText2.ItemClick
        ' The additional text 1 or 2 is edited once for all selected notices, as in F_Rech_AutomAbrech.
        Dim lst As List(Of Integer) = GetSelectedIDs()
        If lst.Count = 0 Then Exit Sub
        Dim ucZusTextRTF_edit As New ucZusTextRTF_edit
        With ucZusTextRTF_edit
            .IDs = New ArrayList(lst)
            ' The single-record ID argument is 0 because the target notices come from the IDs list
            ' set just before.
            .Run(0, "BM_KOPF", If(e.Item Is bbiZusText2, 2, 1), False, True)
        End With
        Dim Coll As Collection = C_Loc.LoadColString(0, "836")
        ' The caption is localized string 836, then ten spaces, then this form's title.
        ShowUserControlForm(ucZusTextRTF_edit, Coll("836") & StrDup(10, " ") & Text, True)
        ucZusTextRTF_edit.Dispose()
        ' Set after the editor returns, whatever was done inside it, so Run reports a change and
        ' the grid is reloaded.
        bolChange = True
        RefreshGrid()
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcMain, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXlS.ItemClick, bbiExportToRTF.ItemClick
        ' One handler serves all the export buttons, and c_grid.Export chooses the format from the
        ' clicked item.
        c_grid.Export(gcMain, gvMain, e.Item)
    End Sub

    ''' <summary>
    ''' EnableButtons always sets bbiClose.Enabled to True, so with the code here, leaving a row is
    ''' never blocked.
    ''' </summary>
    Private Sub gvMain_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvMain.BeforeLeaveRow
        ' Leaving a row is allowed only while the close button is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvMain_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvMain.PopupMenuShowing
        Select Case e.MenuType
            ' All items of the footer summary menu are hidden, so the user cannot add or change
            ' totals.
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Summary
                With CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewFooterMenu)
                    For i = 0 To .Items.Count - 1
                        .Items(i).Visible = False
                    Next
                End With
            Case DevExpress.XtraGrid.Views.Grid.GridMenuType.Column
                With CType(e.Menu, DevExpress.XtraGrid.Menu.GridViewColumnMenu)
                    For i = 0 To .Items.Count - 1
                        Select Case .Items(i).Tag
                            ' The column header menu keeps only sorting, conditional formatting
                            ' and removing a column.
                            Case DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortAscending, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnSortDescending, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnFormatCondition, DevExpress.XtraGrid.Localization.GridStringId.MenuColumnRemoveColumn
                                .Items(i).Visible = True
                            Case Else
                                .Items(i).Visible = False
                        End Select
                    Next
                End With
        End Select
    End Sub


    Private Function GetSelectedIDs(ByVal bolCheckGesperrt As Boolean) As List(Of Integer)

        ' CloseEditor commits a checkbox that is still being edited. Moving the focus off every
        ' row makes sure that change reaches the row before AUSWAHL is read below.
        gvMain.CloseEditor()
        gvMain.FocusInvalidRow()

        Dim intCntGesperrt As Integer = 0
        Dim intCntNichtGesperrt As Integer = 0
        Dim alIDs As New List(Of Integer)

        ' Loops over the rows of the view, so rows hidden by a filter are skipped even when they
        ' are ticked.
        For row As Integer = 0 To gvMain.RowCount - 1

            If gvMain.GetRowCellValue(row, "AUSWAHL") Then
                ' With bolCheckGesperrt False, locked rows are counted as usable. For example,
                ' with ticked rows A (unlocked) and B (locked), True gives the counts 1 and 1,
                ' then asks, and returns [A] on Yes. False returns [A, B] without asking.
                If bolCheckGesperrt AndAlso gvMain.GetRowCellValue(row, "GESPERRT") Then
                    intCntGesperrt += 1
                Else
                    alIDs.Add(gvMain.GetRowCellValue(row, "ID"))
                    intCntNichtGesperrt += 1
                End If
            End If

        Next
        ' Nothing ticked gives an error message and an empty list.
        If intCntNichtGesperrt + intCntGesperrt = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return New List(Of Integer)
        End If

        ' Every ticked row is locked and was left out, so nothing is left to act on.
        If intCntNichtGesperrt = 0 Then
            C_MssgBox.Meldung("FE-BM-07", ucMssgBoxTyp.Critical, "", "")
            Return New List(Of Integer)
        End If

        If intCntGesperrt > 0 Then
            ' Some rows were left out as locked, so the user decides whether to go on with the
            ' rest. No gives an empty list.
            If C_MssgBox.Meldung("SI-BM-04", ucMssgBoxTyp.YesNo, "", "") = vbNo Then
                Return New List(Of Integer)
            End If
        End If

        Return alIDs

    End Function

    ''' <summary>
    ''' Prüft, ob Positionen der angegebenen Bestellungen in Rechnungen vorhanden sind
    ''' </summary>
    ''' <returns>Liste der Bestellungen die zur Änderung geeignet sind </returns>
    Private Function CheckRechnungIDs(al As List(Of Integer)) As List(Of Integer)

        ' Starts with all the given IDs. Notices that already have an invoice in category
        ' IdT_KatAdress are removed after the query.
        Dim alOK As New List(Of Integer)
        Dim lstblnRechNr As String = ""
        Dim lstblnErr As String = ""

        For index As Integer = 0 To al.Count - 1

            lstblnRechNr = lstblnRechNr & If(lstblnRechNr = "", "", ",") & al(index)
            alOK.Add(al(index))

        Next

        ' Counts, for each notice, the invoices of category IdT_KatAdress that contain any of its
        ' HAB rows. Only notices with at least one such invoice come back.
        Dim strSQL = "SELECT BM_KOPF.NAME, BM_HAB.ID_BM_KOPF, COUNT( RECH_KOPF.ID) CNT " &
              " FROM BM_HAB " &
              " inner join RECH_HOLZ_HAB on RECH_HOLZ_HAB.ID_HAB = BM_HAB.ID_HAB " &
              " INNER JOIN RECH_KOPF ON RECH_KOPF.ID= RECH_HOLZ_HAB.ID_RECH_KOPF AND RECH_KOPF.ID_T_KAT_ADRESS = " & IdT_KatAdress &
              " LEFT JOIN BM_KOPF on BM_KOPF.ID = BM_HAB.ID_BM_KOPF " &
              " WHERE BM_HAB.ID_BM_KOPF IN ( 0" & lstblnRechNr & ")" &
              " GROUP BY BM_KOPF.NAME, BM_HAB.ID_BM_KOPF "

        Dim dtRechNr As DataTable = C_Data.Table(strSQL)

        For index As Integer = 0 To dtRechNr.Rows.Count - 1

            ' The names of the notices that have invoices are joined with ";" for the question
            ' shown below.
            lstblnErr = lstblnErr & If(lstblnErr = "", "", ";") & dtRechNr.Rows(index)("NAME").ToString
            ' The value comes from a DataRow as Object and is converted to match an entry. Only
            ' the first matching entry is removed.
            alOK.Remove(dtRechNr.Rows(index)("ID_BM_KOPF"))

        Next
        dtRechNr = Nothing

        If lstblnErr <> "" Then
            ' The user can keep the notices that have no invoices. Any answer other than Yes gives
            ' an empty list.
            If C_MssgBox.Meldung("SI-BM-05{[" & lstblnErr & "]}", ucMssgBoxTyp.YesNo, "", "") <> vbYes Then
                Return New List(Of Integer)
            End If
        End If

        ' Every notice had an invoice, or the input was empty, so the error message is shown and
        ' nothing is returned.
        If alOK.Count = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return New List(Of Integer)
        End If

        Return alOK
    End Function

End Class
