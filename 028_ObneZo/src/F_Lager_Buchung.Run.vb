' Shows the stock receipts of one booking header in a grid and lets the user switch between a
' browse mode and an edit mode for them. Run sets up the form, locks the source storage and loads
' the units of measure. It then fills the grid through RefreshGrid and opens the form modally.
' Focusing a grid row copies that row into the edit fields, and EnableButtons switches between the
' two modes. The closing handler saves the grid layout and releases the lock, and Run returns
' bolChange once the dialog has closed.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ValvaLia
Imports DorlaVex
Imports MidetorLocCore
Imports CalneRio
Imports JaldeRio

Partial Public Class F_Lager_Buchung
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Variable
    ''' <summary>
    ''' Opens the form modally for one booking header. Returns whether anything was changed once the
    ''' dialog has closed.
    ''' </summary>
    Public Overloads Function Run(pIdT_Lager As Integer, pIdT_LagerActual As Integer, pIdLagerBuchungKopf As Integer, pReadOnly As Boolean) As Boolean
        ' Captions come first because RefreshGrid and the code below copy editor captions into
        ' grid columns and other captions.
        Call C_Loc.LoadFormStrings(Me, True)
        'OpenCustomActionMenu
        Call New C_FormAction(Me).InitCustomActionMenu()
        'Variablen init
        bolReadOnly = pReadOnly
        ' The three ids are form state and are read by RefreshGrid and the closing handler.
        IdT_Lager = pIdT_Lager
        IdT_LagerActual = pIdT_LagerActual
        IdLagerBuchungKopf = pIdLagerBuchungKopf
        'Sperre setzen
        If bolReadOnly = False AndAlso IdT_Lager <> 0 AndAlso Not C_Lock.LockOn("ID_T_LAGER", IdT_Lager) Then bolReadOnly = True
        ' The lock is tried only for an editable form with a real source storage. If LockOn fails,
        ' the form falls back to read-only so no other user's booking gets changed.
        Dim dt As DataTable
        ' Returns one row, and Rows(0) needs the row for pIdT_LagerActual to exist. ME1 is the
        ' unit of the actual storage and ME2 is the unit of the source storage. AAA is 1 when the
        ' two units differ. With IdT_Lager = 0 the source join finds nothing, the NULL comparison
        ' is not true, and AAA becomes 0.
        dt = C_Data.Table("SELECT T_ME.KURZ ME1, ME_VON.KURZ ME2,T_LAGER.KURZ LAGER ,(CASE WHEN T_LAGER.ID_T_ME <> A.ID_T_ME THEN 1 ELSE 0 END) AAA" _
                           & " FROM (SELECT ID_T_ME FROM T_LAGER WHERE ID = " & IdT_LagerActual & ") A" _
                           & " LEFT JOIN T_ME ON T_ME.ID = A.ID_T_ME" _
                           & " LEFT JOIN T_LAGER ON T_LAGER.ID = " & IdT_Lager _
                           & " LEFT JOIN T_ME ME_VON ON ME_VON.ID = T_LAGER.ID_T_ME")
        uchQuelllager.ValueID = IdT_Lager
        uchQuelllager.Value = dt.Rows(0).Item("LAGER").ToString
        lcMe1.Text = dt.Rows(0).Item("ME1").ToString
        lcMe1a.Text = "€/" & dt.Rows(0).Item("ME1").ToString
        lcMe2.Text = dt.Rows(0).Item("ME2").ToString
        lcMe2a.Text = "€/" & dt.Rows(0).Item("ME2").ToString
        lcMe3.Text = dt.Rows(0).Item("ME2").ToString
        ' The second quantity is locked when both storages use the same unit (AAA = 0), so it can
        ' follow the first quantity. It stays open for entry only when a conversion between units
        ' is needed.
        ucnMenge2.ValueLock = dt.Rows(0).Item("AAA").ToString = "0"
        dt = Nothing
        ucnMenge2.ValueCaption = ucnMenge1.ValueCaption & " " & uchQuelllager.ValueCaption
        'Grid
        Call RefreshGrid(0)
        Call C_Position.LoadFormDX(Me, {gcLager})

        ' IdT_Lager = 0 means bookings without a source storage. Source-related controls and
        ' actions are hidden, and only the HAB selection button is shown.
        rpgAktionen.Visible = IdT_Lager <> 0
        bbiHABauswahl.Visibility = IIf(IdT_Lager = 0, BarItemVisibility.Always, BarItemVisibility.Never)
        uchQuelllager.Visible = IdT_Lager <> 0
        ucnMenge2.Visible = IdT_Lager <> 0
        lcMe2.Visible = IdT_Lager <> 0
        ' Reset just before the modal call, so the return value reflects only what happened while
        ' this dialog was open.
        bolChange = False
        Call ShowDialog()

        Return bolChange
    End Function
    ''' <summary>
    ''' Reloads the grid for the current header. When pSelID is not 0, the row with that ID is then
    ''' focused again.
    ''' </summary>
    Private Sub RefreshGrid(pSelID As Integer)
        ' Reads only the receipt rows of the header. LAGERBUCHUNG_VON_ZU links each receipt to the
        ' issue booking (F) that it came from. REST is the current stock per article in the source
        ' storage: receipts count as plus and issues as minus, inventory rows are skipped, and the
        ' counts of the latest inventory are added. Articles are limited to those assigned to the
        ' actual storage. For example, a receipt of 10, an issue of 3 and an inventory count of 5
        ' give a stock of 12.
        Dim sql As String = "SELECT LAGERBUCHUNG.ID" _
                           & " ,LAGERBUCHUNG.DATUM_BUCHUNG" _
                           & ",LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" _
                           & ",WARENKATALOG.KURZ WARENKATALOGKURZ" _
                           & ",LAGERBUCHUNG.MENGE_ZUGANG" _
                           & ",T_ME.KURZ ME1" _
                           & ",LAGERBUCHUNG.PREIS_EINH_ZUGANG" _
                           & ",ROUND(LAGERBUCHUNG.MENGE_ZUGANG*LAGERBUCHUNG.PREIS_EINH_ZUGANG,2) PREIS" _
                           & ",L.KURZ LAGER" _
                           & ",F.MENGE_ABGANG" _
                           & ",ME_VON.KURZ ME2" _
                           & ",LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" _
                           & ",LAGERBUCHUNG_VON_ZU.ID ID_LAGERBUCHUNG_VON_ZU" _
                           & ",REST.MENGE RESTMENGE" _
                           & ",F.PREIS_EINH_ABGANG" _
                           & ",LAGERBUCHUNG.MENGE_ZUGANG*CASE WHEN Z.PROZENT IS NULL THEN 0 WHEN Z.PROZENT>100 THEN 100 ELSE Z.PROZENT END/100 MENGE_ZERT" _
                           & " FROM LAGERBUCHUNG" _
                           & " INNER JOIN T_LAGER ON T_LAGER.ID = LAGERBUCHUNG.ID_T_LAGER" _
                           & " LEFT JOIN WARENKATALOG ON WARENKATALOG.ID = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" _
                           & " LEFT JOIN T_ME ON T_ME.ID = T_LAGER.ID_T_ME" _
                           & " LEFT JOIN LAGERBUCHUNG_VON_ZU ON LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_ZU = LAGERBUCHUNG.ID" _
                           & " LEFT JOIN LAGERBUCHUNG F ON F.ID = LAGERBUCHUNG_VON_ZU.ID_LAGERBUCHUNG_VON" _
                           & " LEFT JOIN T_LAGER L ON L.ID = F.ID_T_LAGER" _
                           & " LEFT JOIN T_ME ME_VON ON ME_VON.ID = L.ID_T_ME" _
                           & " LEFT JOIN (SELECT MAIN.ID_T_WARENKATALOG,SUM(MAIN.MENGE) MENGE" _
                                       & " FROM (SELECT CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN LAGERBUCHUNG.ID_T_WARENKATALOG_ABGANG ELSE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG END ID_T_WARENKATALOG" _
                                                 & ",(CASE WHEN LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NULL THEN -1*LAGERBUCHUNG.MENGE_ABGANG ELSE LAGERBUCHUNG.MENGE_ZUGANG END) MENGE" _
                                           & " FROM LAGERBUCHUNG" _
                                           & " WHERE LAGERBUCHUNG.ID_LAGERINVENTUR_KOPF IS NULL AND LAGERBUCHUNG.ID_T_LAGER = " & IdT_Lager _
                          & " UNION ALL" _
                                                & " SELECT ID_T_WARENKATALOG,MENGE FROM LAGERINVENTURBUCHUNG WHERE ID_LAGERINVENTUR_KOPF IN (SELECT MAX(ID) FROM LAGERINVENTUR_KOPF WHERE ID_T_LAGER = " & IdT_Lager & ")" _
                          & ") MAIN" _
                          & " INNER JOIN TSP_LAGER_ARTIKEL ON TSP_LAGER_ARTIKEL.ID_WARENKATALOG = MAIN.ID_T_WARENKATALOG AND TSP_LAGER_ARTIKEL.ID_T_LAGER = " & IdT_LagerActual _
                          & " GROUP BY MAIN.ID_T_WARENKATALOG) REST ON REST.ID_T_WARENKATALOG = LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG" _
                                    & " LEFT JOIN (SELECT LAGERBUCHUNG_ZERT.ID_LAGERBUCHUNG,SUM(LAGERBUCHUNG_ZERT.PROZENT) PROZENT" _
                                                & " FROM LAGERBUCHUNG_ZERT" _
                                                & " GROUP BY LAGERBUCHUNG_ZERT.ID_LAGERBUCHUNG) Z ON Z.ID_LAGERBUCHUNG = LAGERBUCHUNG.ID" _
                           & " WHERE LAGERBUCHUNG.ID_T_WARENKATALOG_ZUGANG IS NOT NULL" _
                           & " AND LAGERBUCHUNG.ID_LAGERBUCHUNG_KOPF = " & IdLagerBuchungKopf _
                           & " AND F.ID_T_LAGER" & IIf(IdT_Lager = 0, " IS NULL", " = " & IdT_Lager)
        ' The last condition keeps receipts whose source booking sits in IdT_Lager. For 0 it keeps
        ' those whose source storage is NULL.
        gcLager.DataSource = C_Data.Table(sql)
        With gvLager
            ' Grid captions copy the edit fields' captions so both match. Columns not listed here
            ' are hidden and cannot be brought back by the user.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "DATUM_BUCHUNG" : .Columns.Item(i).Caption = ucdDatum.ValueCaption : .Columns(i).ColumnEdit = C_GridDX.FormatColDateTime
                    Case "WARENKATALOGKURZ" : .Columns.Item(i).Caption = uchQualitat.ValueCaption
                    Case "MENGE_ZUGANG" : .Columns.Item(i).Caption = ucnMenge1.ValueCaption : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case "ME1" : .Columns.Item(i).Caption = " "
                    Case "PREIS_EINH_ZUGANG" : .Columns.Item(i).Caption = ucnPreisEinh1.ValueCaption : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000000")
                    Case "PREIS" : .Columns.Item(i).Caption = ColString.Item("4017") : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.00")
                    Case "LAGER" : .Columns.Item(i).Caption = uchQuelllager.ValueCaption : .Columns.Item(i).Visible = IdT_Lager <> 0 : .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = IdT_Lager <> 0
                    Case "MENGE_ABGANG" : .Columns.Item(i).Caption = ucnMenge2.ValueCaption : .Columns(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000") : .Columns.Item(i).Visible = IdT_Lager <> 0 : .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = IdT_Lager <> 0
                    Case "ME2" : .Columns.Item(i).Caption = " " : .Columns.Item(i).Visible = IdT_Lager <> 0 : .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = IdT_Lager <> 0
                    Case "MENGE_ZERT" : .Columns.Item(i).Caption = ColString.Item("4567") : .Columns.Item(i).ColumnEdit = C_GridDX.FormatColNum("#,###,##0.000")
                    Case Else : .Columns.Item(i).Visible = False : .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next
            ' LocateByDisplayText compares the ID column's display text and searches from row
            ' handle 0. Integer.MinValue is the grid's invalid handle, meaning not found.
            If pSelID <> 0 Then
                Dim RowHandle As Integer
                RowHandle = .LocateByDisplayText(RowHandle, .Columns("ID"), pSelID)
                If RowHandle <> Integer.MinValue Then
                    .FocusedRowHandle = RowHandle
                End If
                If RowHandle <> Integer.MinValue Then
                    .SelectRow(RowHandle)
                End If
            End If
            ' A reload always ends in browse mode.
            EnableButtons(True)
        End With
    End Sub
    ''' <summary>
    ''' True is browse mode and False is edit mode. The data group box is editable only in edit
    ''' mode. Edit, delete and certificate actions need a writable form and a focused data row.
    ''' </summary>
    Private Sub EnableButtons(pValue As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcData)
        bbiNeu.Enabled = pValue AndAlso Not bolReadOnly
        bbiBearbeiten.Enabled = pValue AndAlso Not bolReadOnly AndAlso gvLager.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = bbiBearbeiten.Enabled
        bbiZert.Enabled = bbiBearbeiten.Enabled
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiClose.Enabled = pValue
    End Sub
    ''' <summary>
    ''' Only an editable form can hold the lock, because a failed LockOn in Run switches the form to
    ''' read-only.
    ''' </summary>
    Private Sub F_Lager_Buchung_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call C_Position.SaveFormDX(Me, {gcLager})
        If bolReadOnly = False Then
            C_Lock.LockOff("ID_T_LAGER", IdT_Lager)
        End If
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        Call C_PrintXtra.DruckPreview(gcLager, Me.Text, 1)
    End Sub
    Private Sub bbiExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        Call c_grid.Export(gcLager, gvLager, e.Item)
    End Sub
    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        If bbiExport.Visibility = BarItemVisibility.Always Then
            Call pmExport.ShowPopup(MousePosition)
        End If
    End Sub
    Private Sub gvLager_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles gvLager.PopupMenuShowing
        Call C_GridDX.AllMenuInVisible(e)
    End Sub
    ''' <summary>
    ''' bbiClose is disabled only in edit mode, so the focus cannot leave a row that is being
    ''' edited.
    ''' </summary>
    Private Sub gvLager_BeforeLeaveRow(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLager.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub
    ''' <summary>
    ''' Starts an edit only when editing is allowed and the double-click hit a data row rather than
    ''' a header or empty space.
    ''' </summary>
    Private Sub gvLager_DoubleClick(sender As Object, e As EventArgs) Handles gvLager.DoubleClick
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim grid As GridView = sender
            Dim p As Point = grid.GridControl.PointToClient(MousePosition)
            Dim info As GridHitInfo = grid.CalcHitInfo(p)
            If info.InRow Then
                Call bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a reload the focus can stay on the same handle without FocusedRowChanged firing. This
    ''' refreshes the edit fields from the row now under the focus.
    ''' </summary>
    Private Sub gvLager_RowCountChanged(sender As Object, e As EventArgs) Handles gvLager.RowCountChanged
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            Call gvLager_FocusedRowChanged(gvLager, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Copies the focused row into the edit fields. Without a focused row, a blank new row of the
    ''' same table is used, so every field is cleared through DBNull values.
    ''' </summary>
    Private Sub gvLager_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLager.FocusedRowChanged
        Dim dR As DataRow
        If gvLager.FocusedRowHandle < 0 Then
            dR = CType(gcLager.DataSource, DataTable).NewRow
        Else
            dR = gvLager.GetFocusedDataRow()
        End If
        ucdDatum.Value = c_format.to_string(dR.Item("DATUM_BUCHUNG"), "dd.MM.yyyy")
        teInventur.EditValue = dR.Item("DATUM_BUCHUNG")
        uchQualitat.ValueID = dR.Item("ID_T_WARENKATALOG_ZUGANG").ToString
        uchQualitat.Value = dR.Item("WARENKATALOGKURZ").ToString
        ucnMenge1.Value = c_format.to_string(dR.Item("MENGE_ZUGANG"), "0.000")
        uchQuelllager.Value = dR.Item("LAGER").ToString
        ucnMenge2.Value = c_format.to_string(dR.Item("MENGE_ABGANG"), "0.000")
        ' The stock caption names the quality, for example "Lagerstand (ABC)". It falls back to
        ' plain "Lagerstand" when no quality is set.
        ucnLagerStand.ValueCaption = "Lagerstand" & IIf(uchQualitat.Value = "", "", " (" & uchQualitat.Value & ")")
        ucnLagerStand.Value = c_format.to_string(dR.Item("RESTMENGE"), "0.000")
        ucnPreisEinh1.Value = c_format.to_string(dR.Item("PREIS_EINH_ZUGANG"), "0.000000")
        ucnPreisEinh2.Value = c_format.to_string(dR.Item("PREIS_EINH_ABGANG"), "0.000000")
        ' Any focus change returns the form to browse mode.
        Call EnableButtons(True)
    End Sub
    ''' <summary>
    ''' Tag "NEW" marks a new booking, and bbiBearbeiten clears the tag for an edit of the focused
    ''' one. The fields are cleared and the date is set to today, but the source storage field keeps
    ''' its value.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ucdDatum.Value = c_format.to_string(Now.Date, "dd.MM.yyyy")
        teInventur.EditValue = Now
        uchQualitat.Value = ""
        ucnMenge1.Value = ""
        ucnMenge2.Value = ""
        ucnLagerStand.Value = ""
        ucnLagerStand.ValueCaption = "Lagerstand"
        ucnPreisEinh1.Value = ""
        ucnPreisEinh2.Value = ""
        uchQualitat.Focus()
    End Sub
    Private Sub bbiBearbeiten_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        Call EnableButtons(False)
        bbiNeu.Tag = ""
        uchQualitat.Focus()
    End Sub
End Class
