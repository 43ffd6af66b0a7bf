' Handles the ribbon, tree and grid events of the invoice journal form. The tree picks what the
' journal shows, the master view gvJournal lists invoices with an AUSWAHL checkbox, and expanded
' detail views list each invoice's payments. The shared field focusedGv holds the focused detail
' view, or Nothing while the master view has focus, and most handlers read invoice and payment IDs
' from it first and fall back to gvJournal. After a change, handlers call RefreshGrid with the
' invoice and payment IDs so the reload can refocus them, and EnableButtons to switch between
' browse and edit states. The collection date control ucdEinzugsdatum drives row selection,
' payment booking and cell colouring.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraTreeList
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports C_Layout = LanviVo.C_Layout
Imports ValvaLia
Imports ObraBex
Imports DorlaVex
Imports WfpNGgen

Partial Public Class F_RechJournal
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' For a level 2 node the Tag is split at the first underscore and the leading part is returned
    ''' through implicit conversion to Integer, so a Tag of "3_17" yields 3. Nodes on any other
    ''' level yield 0.
    ''' </summary>
    Private Function GetNodeZahlArt() As Integer
        If Me.tlRechJournal.FocusedNode.Level = 2 Then
            GetNodeZahlArt = Me.tlRechJournal.FocusedNode.Tag.split("_")(0)
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' A level 2 node reports its parent's Tag, so a level 1 node and its children give the same
    ''' value. Other levels return 0, which the String return type turns into "0".
    ''' </summary>
    Private Function GetNodeKatAdr() As String
        If Me.tlRechJournal.FocusedNode.Level = 1 Then
            GetNodeKatAdr = CStr(Me.tlRechJournal.FocusedNode.Tag)
        ElseIf Me.tlRechJournal.FocusedNode.Level = 2 Then
            GetNodeKatAdr = CStr(Me.tlRechJournal.FocusedNode.ParentNode.Tag)
        Else
            GetNodeKatAdr = 0
        End If
    End Function

    ''' <summary>
    ''' The three filter switches are stored per user so the next opening can restore them, and then
    ''' the form layout is saved before the MDI host is told the form is closing.
    ''' </summary>
    Private Sub F_Rech_journal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        c_LetzteWerte.setBitUser("RJ_AusRechnung", btsiAusRechnung.Checked, C_SharedData.ID_User)
        c_LetzteWerte.setBitUser("RJ_AuszahlungFBG", btsiAuszahlungFBG.Checked, C_SharedData.ID_User)
        c_LetzteWerte.setBitUser("RJ_Ausfuhrungsdatum", bsiAusfuhrungsdatum.Checked, C_SharedData.ID_User)
        ' The grid layout is stored under the key in LastGC only when that key is not empty.
        If LastGC <> "" Then C_Position.SaveFormDX(LastGC, {gcJournal})
        C_Position.SaveFormDX(Me)
        c_mdi.MDIFormClose(Handle, False, 0)
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Buttons are switched to the edit state before the dialog opens. They are switched back only
    ''' on cancel, because on success the grid is reloaded around the same invoice and payment
    ''' instead.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Dim IDRechKopf As Integer
        Dim IDRechZahlung As Integer = 0
        Dim Betrag As Double = 0
        EnableButtons(False)

        ' From the master view only the invoice is known and the payment ID stays 0. From a detail
        ' view the focused payment's ID is passed as well.
        If IsNothing(focusedGv) Then
            IDRechKopf = gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF")
        Else
            IDRechKopf = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
            IDRechZahlung = focusedGv.GetFocusedRowCellValue("ID")

        End If
        ' The open amount always comes from the master view's focused row, even while a detail
        ' view has focus. DBNull leaves it at 0.
        If Not IsDBNull(gvJournal.GetFocusedRowCellValue("OFFENER_BETRAG")) Then
            Betrag = CDbl(gvJournal.GetFocusedRowCellValue("OFFENER_BETRAG"))
        End If
        Dim F As New F_RechZahlung
        If F.Run(bolReadOnly, IDRechKopf, IDRechZahlung, ucdEinzugsdatum.ValueDate, Betrag) Then
            RefreshGrid(IDRechKopf, IDRechZahlung)
        Else
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Books one payment for every checked invoice. Each payment is dated with the collection date
    ''' and carries the invoice's open amount.
    ''' </summary>
    Private Sub bbiBezahltSetzten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBezahltSetzten.ItemClick
        Dim IDRechZahlung As Integer
        Dim IDRechKopf As Integer
        Dim IDRechZahlArt As Integer
        Dim Betrag As Double = 0
        Dim bolAuswahl As Boolean = False

        ' Without a collection date nothing is booked.
        If ucdEinzugsdatum.Value = "" Then
            C_MssgBox.Meldung("FE-GL-49{" & ucdEinzugsdatum.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Commits a checkbox edit still held in the editor, so the loop below sees the current
        ' AUSWAHL values.
        gvJournal.CloseEditor()
        gvJournal.UpdateCurrentRow()
        WaitCursor.Show(Me)
        ' RowCount covers the rows the view currently shows, so rows hidden by a filter are not
        ' booked.
        For i = 0 To gvJournal.RowCount - 1
            If gvJournal.GetRowCellValue(i, "AUSWAHL") Then
                bolAuswahl = True
                IDRechKopf = gvJournal.GetRowCellValue(i, "ID_RECH_KOPF")
                ' These values are reset for each checked row, so a row without a payment type or
                ' open amount cannot inherit the previous row's values.
                IDRechZahlung = 0
                IDRechZahlArt = 0
                Betrag = 0
                If Not IsDBNull(gvJournal.GetRowCellValue(i, "OFFENER_BETRAG")) Then
                    Betrag = gvJournal.GetRowCellValue(i, "OFFENER_BETRAG")
                End If
                ' The "0" prefix keeps the literal numeric, so invoice 15 becomes "=015", which is
                ' still 15.
                Dim DT As DataTable = C_Data.Table("SELECT ID_T_ZAHLART FROM RECH_KOPF LEFT JOIN T_ZAHLART ON T_ZAHLART.ID = RECH_KOPF.ID_T_ZAHLART WHERE RECH_KOPF.ID =0" & IDRechKopf)

                ' An invoice without a payment type is skipped without a message, but it still
                ' counts as a selection, so the "nothing selected" message does not appear.
                If DT.Rows.Count > 0 Then
                    If Not IsDBNull(DT.Rows(0)("ID_T_ZAHLART")) Then
                        IDRechZahlArt = DT.Rows(0)("ID_T_ZAHLART")
                        DT = Nothing
                        ' The insert returns the new payment ID in the first cell of its first
                        ' row. That ID then keys the update that follows.
                        IDRechZahlung = C_Data.Table("midetor_RECH_ZAHLUNG_INS",
                                                        {C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User),
                                                        C_Data.ParBindInt32("ID_RECH_KOPF", IDRechKopf),
                                                        C_Data.ParBindInt32("ID_T_ZAHLART", IDRechZahlArt)}).Rows(0)(0)
                        C_Layout.ExecuteFormatSQL("RECH_ZAHLUNG", "ID", IDRechZahlung, {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}, {"DATUM_ZAHL", ucdEinzugsdatum.ValueDate}, {"BETRAG", Betrag}})
                    End If
                End If
            End If
        Next
        WaitCursor.Close()
        ' The "nothing selected" message is shown only after the whole loop has run, and the grid
        ' is then not reloaded.
        If Not bolAuswahl Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' Reloads with 0 and 0, meaning no particular invoice or payment is refocused after
        ' booking.
        RefreshGrid(0, 0)

    End Sub

    ''' <summary>
    ''' Cancel only returns the buttons to the browse state, and no data is written in this handler.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Like cancel, this handler only returns the buttons to the browse state.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        EnableButtons(True)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcJournal, Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        pmExport.ShowPopup(MousePosition)
    End Sub

    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick,
            bbiExportToXLSX.ItemClick, bbiExportToXlS.ItemClick
        c_grid.Export(gcJournal, gvJournal, e.Item)
    End Sub

    ''' <summary>
    ''' Acts as a toggle. If any row was unchecked, every row becomes checked; only when all rows
    ''' were already checked are they all cleared. With three rows of which one is checked, a click
    ''' checks all three, and a second click clears them.
    ''' </summary>
    Private Sub bbiAlleAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAlleAuswahl.ItemClick
        Dim x As Boolean = False
        gvJournal.UpdateCurrentRow()
        For i = 0 To gvJournal.RowCount - 1
            If Not gvJournal.GetRowCellValue(i, "AUSWAHL") Then
                gvJournal.SetRowCellValue(i, "AUSWAHL", True)
                x = True
            End If
        Next
        If Not x Then
            For i = 0 To gvJournal.RowCount - 1
                gvJournal.SetRowCellValue(i, "AUSWAHL", False)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Checks every row whose net due date is on or before the collection date and clears all
    ''' others, including rows without a due date. It then reports how many rows were checked. With
    ''' due dates on days 5, 12 and 20 and a collection date of day 12, two rows are checked.
    ''' </summary>
    Private Sub bbiAuswahl_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuswahl.ItemClick
        If ucdEinzugsdatum.Value = "" Then
            C_MssgBox.Meldung("FE-GL-42{" & ucdEinzugsdatum.ValueCaption & "}", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim Anz As Integer = 0

        gvJournal.UpdateCurrentRow()
        For i = 0 To gvJournal.RowCount - 1
            If Not IsDBNull(gvJournal.GetRowCellValue(i, "DATUM_NETTO")) AndAlso gvJournal.GetRowCellValue(i, "DATUM_NETTO") <= ucdEinzugsdatum.Value Then
                gvJournal.SetRowCellValue(i, "AUSWAHL", True)
                Anz += 1
            Else
                gvJournal.SetRowCellValue(i, "AUSWAHL", False)
            End If
        Next
        C_MssgBox.Meldung("IN-G1-03{" & Anz & "}", ucMssgBoxTyp.Information, "", "")
    End Sub

    ''' <summary>
    ''' A tree change alters what the grid loads, so the grid is reloaded while keeping the current
    ''' invoice and payment focused. InitSepaXSDList runs only after that reload.
    ''' </summary>
    Private Sub tlRechJournal_FocusedNodeChanged(sender As Object, e As FocusedNodeChangedEventArgs) Handles tlRechJournal.FocusedNodeChanged
        Dim IDRechKopf As Integer
        Dim IdRechZahlung As Integer = 0
        If Not IsNothing(focusedGv) Then
            IDRechKopf = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
        Else
            IDRechKopf = gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF")
        End If
        If Not IsNothing(focusedGv) Then IdRechZahlung = focusedGv.GetFocusedRowCellValue("ID")

        RefreshGrid(IDRechKopf, IdRechZahlung)
        InitSepaXSDList()
    End Sub

    ''' <summary>
    ''' The caption switches between two text resources according to the checked state, and the grid
    ''' is then reloaded with the same invoice and payment focus.
    ''' </summary>
    Private Sub btsiBelege_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsiBelege.CheckedChanged
        If btsiBelege.Checked Then
            btsiBelege.Caption = ColString("1492")
        Else
            btsiBelege.Caption = ColString("1493")
        End If
        Dim IDRechKopf As Integer
        Dim iDRechZahlung As Integer
        If Not IsNothing(focusedGv) Then
            IDRechKopf = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
        Else
            IDRechKopf = gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF")
        End If
        If Not IsNothing(focusedGv) Then iDRechZahlung = focusedGv.GetFocusedRowCellValue("ID")

        RefreshGrid(IDRechKopf, iDRechZahlung)
    End Sub

    Private Sub Filter_CheckedChanged(sender As Object, e As ItemClickEventArgs) Handles btsiAusRechnung.CheckedChanged, btsiAuszahlungFBG.CheckedChanged, bsiAusfuhrungsdatum.CheckedChanged
        ' The switches change the query, so the grid is reloaded and focus returns to the current
        ' invoice and payment.
        Ausfuhrungsdatum_Caption()
        ' While the form is loading, only the caption is updated and the reload is skipped.
        If bolLoad Then Exit Sub
        Dim IDRechKopf As Integer
        Dim iDRechZahlung As Integer
        If Not IsNothing(focusedGv) Then
            IDRechKopf = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
            iDRechZahlung = focusedGv.GetFocusedRowCellValue("ID")
        Else
            IDRechKopf = gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF")
        End If
        RefreshGrid(IDRechKopf, iDRechZahlung)
    End Sub

    Private Sub gvJournal_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvJournal.FocusedRowChanged
        ' The buttons follow the focused invoice, but edit mode is kept.
        If bbiClose.Enabled Then EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Prefers the detail view when it has a real row (handle &gt;= 0), then the master view, and
    ''' otherwise returns 0, which callers treat as "nothing focused". The "0" prefix turns an empty
    ''' or DBNull value into "0" and leaves 42 as "042", which is still 42.
    ''' </summary>
    Private Function FocusedRechKopf() As Integer
        If Not IsNothing(focusedGv) AndAlso focusedGv.FocusedRowHandle >= 0 Then Return CInt("0" & focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF").ToString)
        If gvJournal.FocusedRowHandle >= 0 Then Return CInt("0" & gvJournal.GetFocusedRowCellValue("ID_RECH_KOPF").ToString)
        Return 0
    End Function

    ''' <summary>
    ''' The form key is built from "RECHFA_" plus the TYP of the invoice's address category. If no
    ''' row is found, nothing opens.
    ''' </summary>
    Private Sub bbiOpenRechnung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiOpenRechnung.ItemClick
        Dim idRechKopf As Integer = FocusedRechKopf()
        If idRechKopf = 0 Then Exit Sub
        Dim dt As DataTable = C_Data.Table("SELECT T_KAT_ADRESS.TYP FROM RECH_KOPF INNER JOIN T_KAT_ADRESS ON T_KAT_ADRESS.ID = RECH_KOPF.ID_T_KAT_ADRESS WHERE RECH_KOPF.ID = " & idRechKopf)
        If dt.Rows.Count > 0 Then c_mdiRun.RunF_Rech(Me, idRechKopf, "RECHFA_" & dt.Rows(0)(0).ToString)
    End Sub

    ''' <summary>
    ''' Opens the address form for the invoice's ID_ADR_KU, and does nothing when the invoice row is
    ''' missing or that column is DBNull.
    ''' </summary>
    Private Sub bbiAdr_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAdr.ItemClick
        Dim idRechKopf As Integer = FocusedRechKopf()
        If idRechKopf = 0 Then Exit Sub
        Dim dt As DataTable = C_Data.Table("SELECT ID_ADR_KU FROM RECH_KOPF WHERE ID = " & idRechKopf)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then CalneRio.c_mdiRun.RunF_Adr(Me, CInt(dt.Rows(0)(0)), "")
    End Sub

    Private Sub tlRechJournal_BeforeFocusNode(sender As Object, e As BeforeFocusNodeEventArgs) Handles tlRechJournal.BeforeFocusNode
        ' While the save button is enabled (edit state), the tree refuses a new node. A tree
        ' change would otherwise reload the grid in the middle of an edit.
        If bbiSpeichern.Enabled Then e.CanFocus = False
    End Sub

    ''' <summary>
    ''' A double click acts as the edit button only when that button is enabled and visible and the
    ''' click lands on a data row rather than a header or empty space. The grid's focused view is
    ''' used, so the same check works for master and detail views.
    ''' </summary>
    Private Sub gcJournal_MouseDoubleClick(sender As Object, e As EventArgs) Handles gcJournal.MouseDoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim view As GridView = DirectCast(DirectCast(sender, GridControl).FocusedView, GridView)
            Dim pt As Point = view.GridControl.PointToClient(MousePosition)
            If view.CalcHitInfo(pt).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' focusedGv is cleared when the master view takes focus. Otherwise it is set to the detail
    ''' view, which is made read-only and ungrouped. Known payment columns get captions from text
    ''' resources, and every other column is hidden.
    ''' </summary>
    Private Sub gcJournal_FocusedViewChanged(sender As Object, e As ViewFocusEventArgs) Handles gcJournal.FocusedViewChanged
        If e.View Is Nothing Or e.View Is gvJournal Then
            focusedGv = Nothing
        Else
            DirectCast(e.View, GridView).OptionsBehavior.Editable = False
            DirectCast(e.View, GridView).OptionsView.ShowGroupPanel = False
            DirectCast(e.View, GridView).OptionsCustomization.AllowGroup = False
            focusedGv = DirectCast(e.View, GridView)
            With focusedGv
                For i = 0 To .Columns.Count - 1
                    Select Case .Columns(i).FieldName
                        Case "T_ZAHLART_LANG"
                            .Columns(i).Caption = ColString("1472")
                        Case "DATUM_ZAHL"
                            .Columns(i).Caption = ColString("1495")
                        Case "BEMERKUNG"
                            .Columns(i).Caption = ColString("1496")
                        Case "BETRAG"
                            .Columns(i).Caption = ColString("1497")
                        Case "IBAN_FROM"
                            .Columns(i).Caption = ColString("1499")
                        Case "IBAN_TO"
                            .Columns(i).Caption = ColString("1500")
                        Case "IST_KORREKTURBUCHUNG"
                            .Columns(i).Caption = ColString("2025")
                        Case Else
                            .Columns(i).Visible = False
                    End Select
                Next

                ' Removing the handlers before adding them means refocusing the same detail view
                ' does not attach them twice. RemoveHandler on a handler that is not attached has
                ' no effect.
                RemoveHandler focusedGv.FocusedRowChanged, AddressOf FocusedDetailRowChanged
                RemoveHandler focusedGv.RowCountChanged, AddressOf DetailRowCountChanged
                AddHandler focusedGv.FocusedRowChanged, AddressOf FocusedDetailRowChanged
                AddHandler focusedGv.RowCountChanged, AddressOf DetailRowCountChanged
                .BestFitColumns()
            End With
        End If
        ' Buttons are refreshed on every view change, because the available actions depend on
        ' whether a payment or an invoice is focused.
        EnableButtons(True)
    End Sub

    Private Sub FocusedDetailRowChanged(sender As Object, e As FocusedRowChangedEventArgs)
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' A change in the row count is forwarded so the buttons also follow added or removed payments,
    ''' not only focus moves.
    ''' </summary>
    Private Sub DetailRowCountChanged(sender As Object, e As EventArgs)
        FocusedDetailRowChanged(sender, Nothing)
    End Sub

    Private Sub gvJournal_MasterRowExpanded(sender As Object, e As CustomMasterRowEventArgs) Handles gvJournal.MasterRowExpanded
        ' Outside loading, focusing the new detail view raises FocusedViewChanged, which sets
        ' focusedGv. The 0 picks the first relation.
        If Not bolLoad Then gvJournal.GetDetailView(e.RowHandle, 0).Focus()
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Deletes the focused payment from the database, then removes its row locally. DoEvents lets
    ''' the grid settle its focus, and the newly focused payment, or none, becomes the reload
    ''' target.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim ID As Integer = CInt(focusedGv.GetDataRow(focusedGv.FocusedRowHandle)("ID").ToString)
        Dim IDRechKopf As Integer = focusedGv.GetFocusedRowCellValue("ID_RECH_KOPF")
        If C_Rech.deleteRechZahlung(ID) Then
            focusedGv.GetFocusedDataRow.Delete()
            Application.DoEvents()
            With focusedGv.GetDataRow(focusedGv.FocusedRowHandle)
                ' A negative handle means no payment row is left focused, so the reload targets
                ' the invoice alone with payment ID 0.
                If focusedGv.FocusedRowHandle < 0 Then
                    ID = 0
                Else
                    ID = CInt(.Item("ID").ToString)
                End If
            End With
            RefreshGrid(IDRechKopf, ID)
            EnableButtons(True)
        End If
    End Sub

    ''' <summary>
    ''' Colours the discount and net columns against a reference date. The reference is the row's
    ''' latest payment date MAXDATUM_ZAHL, or the collection date when there is no payment. Nothing
    ''' is coloured while the collection date is empty.
    ''' </summary>
    Private Sub gvJournal_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles gvJournal.CustomDrawCell
        If ucdEinzugsdatum.Value = "" Then Exit Sub
        Dim bezUser As Date
        If IsDBNull(gvJournal.GetRowCellValue(e.RowHandle, "MAXDATUM_ZAHL")) Then
            bezUser = ucdEinzugsdatum.ValueDate
        Else
            bezUser = CDate(gvJournal.GetRowCellValue(e.RowHandle, "MAXDATUM_ZAHL"))
        End If
        If (e.Column.FieldName = "BRUTTOPREIS_SKONTO1" Or e.Column.FieldName = "DATUM_SKONTO1") Then
            If Not IsDBNull(gvJournal.GetRowCellValue(e.RowHandle, "DATUM_SKONTO1")) Then
                ' Red when the discount date is earlier than the reference date, green otherwise.
                ' With a discount date of day 10 and no payment, a collection date of day 15 gives
                ' red, while a payment on day 8 makes the reference day 8 and gives green. Without
                ' a discount date the cell keeps its normal colours.
                If gvJournal.GetRowCellValue(e.RowHandle, "DATUM_SKONTO1") < bezUser Then
                    DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.PaleVioletRed
                    DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
                Else
                    DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
                    DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
                End If
            End If
        End If
        If (e.Column.FieldName = "BRUTTOPREIS_SKONTO2" Or e.Column.FieldName = "DATUM_SKONTO2") Then
            If Not IsDBNull(gvJournal.GetRowCellValue(e.RowHandle, "DATUM_SKONTO2")) Then
                If gvJournal.GetRowCellValue(e.RowHandle, "DATUM_SKONTO2") < bezUser Then
                    DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.PaleVioletRed
                    DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
                Else
                    DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
                    DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
                End If
            End If
        End If
        If (e.Column.FieldName = "BRUTTOPREIS" Or e.Column.FieldName = "DATUM_NETTO") Then
            ' Unlike the discount columns, a missing net due date falls into the green branch
            ' instead of keeping its normal colours.
            If Not IsDBNull(gvJournal.GetRowCellValue(e.RowHandle, "DATUM_NETTO")) AndAlso gvJournal.GetRowCellValue(e.RowHandle, "DATUM_NETTO") < bezUser Then
                DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.PaleVioletRed
                DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
            Else
                DirectCast(e.Cell, GridCellInfo).Appearance.BackColor = Color.LightGreen
                DirectCast(e.Cell, GridCellInfo).Appearance.ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub ucdEinzugsdatum_ValueChanged() Handles ucdEinzugsdatum.ValueChanged
        ' An empty date is replaced by the current date before the reload, so the date-based
        ' handlers above have a value to work with.
        If ucdEinzugsdatum.Value = "" Then ucdEinzugsdatum.Value = Date.Now
        RefreshGrid(0, 0)
    End Sub

    ''' <summary>
    ''' First takes the address linked to the current ACL entry. If none is found, it falls back to
    ''' the shared selection query, but only when that query yields exactly one address; with zero
    ''' or several results the field stays empty. When an address is found, the change handler is
    ''' then run directly.
    ''' </summary>
    Private Sub LoadStandartMandant()
        uchMandant.Value = ""
        Dim dt As DataTable = C_Data.Table("SELECT ADR.ID,ADR.NUMMER,ADR.KURZBEZEICHNUNG FROM ACL INNER JOIN ADR ON ADR.ID = ACL.ID_ADR WHERE ACL.ID = " & C_SharedData.ID_ACL)
        If dt.Rows.Count = 1 Then
            uchMandant.ValueID = dt.Rows(0)("ID").ToString
            uchMandant.Value = dt.Rows(0)("NUMMER").ToString
            uchMandant.ValueLong = dt.Rows(0)("KURZBEZEICHNUNG").ToString
        End If
        dt = Nothing
        If uchMandant.ValueID = "" Then
            Dim From As String = ""
            Dim Where As String = ""
            C_Selection.MainFromWhere("ADR_ORGEI_MISAVO_HELP", From, Where, C_SharedData.ID_ACL)
            Dim DTMand As DataTable = C_Data.Table("SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & From & " WHERE " & Where)
            If DTMand.Rows.Count = 1 Then
                uchMandant.ValueID = DTMand.Rows(0)("ID").ToString
                uchMandant.Value = DTMand.Rows(0)("NUMMER").ToString
                uchMandant.ValueLong = DTMand.Rows(0)("KURZBEZEICHNUNG").ToString
            End If
            DTMand = Nothing
        End If

        If uchMandant.ValueID <> "" Then uchMandant_ValueChanged()
    End Sub

    ''' <summary>
    ''' The lookup list uses the same FROM and WHERE as the fallback in LoadStandartMandant, ordered
    ''' by NUMMER, so the choices offered match what the fallback searches.
    ''' </summary>
    Private Sub uchMandant_ValueDataSource() Handles uchMandant.ValueDataSource
        Dim From As String = ""
        Dim Where As String = ""
        C_Selection.MainFromWhere("ADR_ORGEI_MISAVO_HELP", From, Where, C_SharedData.ID_ACL)
        C_Comm.uchSQL(uchMandant, "SELECT ADR.ID, ADR.NUMMER, ADR.KURZBEZEICHNUNG FROM " & From & " WHERE " & Where & " ORDER BY ADR.NUMMER")
    End Sub

End Class
