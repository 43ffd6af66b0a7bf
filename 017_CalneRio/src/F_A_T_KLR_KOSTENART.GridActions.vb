' Drives a ribbon form that lists cost-type records in a grid and edits the focused record through
' bound input controls. RefreshGrid reloads the grid from a stored query, labels columns from the
' edit controls' captions and re-focuses a given ID; FocusedRowChanged copies the focused row into
' the controls. New, Edit, Save and Cancel switch the form between browsing and editing through
' EnableButtons, and bbiNeu.Tag = "NEW" tells Save whether to insert or update. Uniqueness checks
' on number and ID run both when those values change and before saving, and closing with pending
' edits asks whether to save, discard or stay.
Imports DevExpress.XtraBars
Partial Public Class F_A_T_KLR_KOSTENART
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Refresh GRID"
    ''' <summary>
    ''' Replaces the whole data source, so the grid always shows the stored data after a call; SelID
    ''' 0 means no row is re-focused.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        ' Grid befüllen
        gcKostenart.DataSource = DorlaVex.C_Data.Table("midetor_T_KLR_KOSTENART_SEL")

        ' Captions come from the edit controls so grid and form labels match; any other column,
        ' such as ID_T_KLR_GRUPPE or T_KLR_GRUPPE_NUMMER, is hidden but stays in the data for
        ' FocusedRowChanged to read.
        With gvKostenart
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ID" : .Columns(i).Caption = ucnID.ValueCaption
                    Case "NUMMER" : .Columns(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ" : .Columns(i).Caption = uctKurz.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "LDNR" : .Columns(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART" : .Columns(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case "T_KLR_GRUPPE_LANG" : .Columns(i).Caption = uchKLRGruppe.ValueCaption
                    Case "BAR_KA" : .Columns(i).Caption = uctBarKA.ValueCaption
                    Case Else : .Columns(i).Visible = False
                End Select
            Next

        End With

        ' Grouping is removed and the control initialized before the row search below, so the
        ' search runs over plain data rows.
        gvKostenart.ClearGrouping()
        gcKostenart.ForceInitialize()
        gvKostenart.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            Dim rowHandle As Integer
            ' rowHandle starts at 0, so the search begins at the first row and compares the ID as
            ' display text.
            rowHandle = gvKostenart.LocateByDisplayText(rowHandle, gvKostenart.Columns("ID"), SelID)
            ' Integer.MinValue is the grid's invalid row handle, returned when no row shows that
            ' ID; focus then stays where it was.
            If rowHandle <> Integer.MinValue Then
                gvKostenart.FocusedRowHandle = rowHandle
                ' Called directly so the edit controls are filled from the located row even if no
                ' focus event fired.
                gvKostenart_FocusedRowChanged(Nothing, Nothing)
            End If
        End If
        ' The ID field is read-only while browsing; only bbiNeu unlocks it.
        ucnID.ValueLock = True

    End Sub
#End Region

#Region "FocusedRowChanged"
    Private Sub gvKostenart_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKostenart.FocusedRowChanged
        Dim row As DataRow = gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)

        ' Negative handles are the new-item and filter rows, or an empty grid, which have no
        ' DataRow, so the controls are cleared instead of read.
        If gvKostenart.FocusedRowHandle < 0 Then
            ' NewField or Filter field
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            ' The group lookup holds three parts: the ID sent when saving, the group number shown
            ' and its long name.
            uchKLRGruppe.ValueID = ""
            uchKLRGruppe.Value = ""
            uchKLRGruppe.ValueLong = ""
            uctBarKA.Value = ""
        Else
            ucnID.Value = row("ID").ToString
            ucnNummer.Value = row("NUMMER").ToString
            uctKurz.Value = row("KURZ").ToString
            uctLang.Value = row("LANG").ToString
            ucnLDNR.Value = row("LDNR").ToString
            ' Both flag columns must hold a value CBool can convert, e.g. 0 or 1.
            uccUnzulassig.ValueChecked = CBool(row("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(row("STANDART"))
            uchKLRGruppe.ValueID = row("ID_T_KLR_GRUPPE").ToString
            uchKLRGruppe.Value = row("T_KLR_GRUPPE_NUMMER").ToString
            uchKLRGruppe.ValueLong = row("T_KLR_GRUPPE_LANG").ToString
            uctBarKA.Value = row("BAR_KA").ToString
        End If
        row = Nothing

        ' Runs on every refresh of the controls, including calls from Cancel, RefreshGrid and
        ' RowCountChanged, so the browse buttons come back each time.
        EnableButtons(True)
    End Sub
#End Region

#Region "Button Neue Kostenart"
    Private Sub bbiNeu_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        ' Save, UniqueNummer and UniqueID all read this tag to tell an insert from an update.
        bbiNeu.Tag = "NEW"
        Dim s As String
        ' Proposes the current maximum ID plus one, e.g. 1 on an empty table or 43 when the
        ' highest ID is 42; the user can still change it because the ID field is unlocked below.
        s = " SELECT  CASE WHEN  MAX(T_KLR_KOSTENART.ID) IS NULL THEN 1 ELSE MAX(T_KLR_KOSTENART.ID)+1 END AS NEW_ID " _
            & " FROM T_KLR_KOSTENART "

        ucnID.Value = CStr(DorlaVex.C_Data.Table(s).Rows(0)("NEW_ID"))

        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""

        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        uchKLRGruppe.ValueID = ""
        uchKLRGruppe.Value = ""
        uchKLRGruppe.ValueLong = ""
        uctBarKA.Value = ""

        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub
#End Region

#Region "Button Bearbeiten"
    Private Sub bbiBearbeiten_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty tag makes Save update the focused row instead of inserting.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub
#End Region

#Region "Button Speichern"
    Private Sub bbiSpeichern_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' Nothing is saved unless RequiredCheckDX on gcMain returns True; each duplicate check
        ' then stops the save with a message and moves focus to the offending field.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            If UniqueNummer() Then
                LanviVo.C_MssgBox.Meldung("FE-GL-02")
                ucnNummer.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                LanviVo.C_MssgBox.Meldung("FE-GL-03")
                ucnID.Focus()
                Exit Sub
            End If

            Dim SelID As Integer
            Dim _table As String
            Dim _column As String
            If CStr(bbiNeu.Tag) = "NEW" Then
                _table = "midetor_T_KLR_KOSTENART_INS"
                ' Nine slots, indices 0 to 8; empty short text, long text and LDNR are sent as
                ' Nothing rather than empty strings, and the flags as 1 or 0.
                Dim xParam(8) As Microsoft.Data.SqlClient.SqlParameter
                xParam(0) = DorlaVex.C_Data.ParBindInt32("ID", ucnID.Value)
                xParam(1) = DorlaVex.C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
                xParam(2) = DorlaVex.C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, If(uctKurz.Value = "", Nothing, uctKurz.Value))
                xParam(3) = DorlaVex.C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, If(uctLang.Value = "", Nothing, uctLang.Value))
                xParam(4) = DorlaVex.C_Data.ParBindDec("LDNR", 10, 0, If(ucnLDNR.Value = "", Nothing, ucnLDNR.Value))
                xParam(5) = DorlaVex.C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0))
                xParam(6) = DorlaVex.C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))
                xParam(7) = DorlaVex.C_Data.ParBindInt32("ID_T_KLR_GRUPPE", uchKLRGruppe.ValueID)
                xParam(8) = DorlaVex.C_Data.ParBindNVarCh("BAR_KA", uctBarKA.ValueMaxLenght, uctBarKA.Value)

                DorlaVex.C_Data.Table(_table, xParam)
                ' Cleared after the insert so a later Save on this form updates instead of
                ' inserting again.
                bbiNeu.Tag = ""
                SelID = CInt(ucnID.Value)
            Else
                ' The update key is the focused row's stored ID, not the value in the ID field.
                SelID = CInt(gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)("ID").ToString)

                _table = "T_KLR_KOSTENART"
                _column = "ID"
                Dim _filter As String = "" & SelID
                ' Each pair joins a column name with the control holding its value;
                ' ExecuteFormatSQL gets them with the table, the key column ID and the key value
                ' in _filter.
                Dim _controls As Object(,) = {
                {"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz}, {"LANG", uctLang},
                {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig},
                {"ID_T_KLR_GRUPPE", uchKLRGruppe},
                {"BAR_KA", uctBarKA}}

                Call LanviVo.C_Layout.ExecuteFormatSQL(_table, _column, _filter, _controls)
                SelID = CInt(_filter)

                ' Marking a record as default while updating clears STANDART on every other row,
                ' e.g. saving ID 7 with the box checked leaves ID 7 as the only default.
                If uccStandart.ValueChecked Then
                    DorlaVex.C_Data.ExecuteSQL("UPDATE T_KLR_KOSTENART SET STANDART = 0 WHERE ID <> " & SelID)
                End If

            End If
            EnableButtons(True)

            ' Reloads so the grid shows the saved values with the saved ID focused.
            RefreshGrid(SelID)
        End If
    End Sub
#End Region

#Region "Button Loschen"
    Private Sub bbiLoschen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        'Fokusierten Datensatz selektieren
        Dim SelID As Integer = CInt(gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)("ID").ToString)

        ' The grid row is removed only when C_Delete.T_KLR_KOSTENART returns True.
        If C_Delete.T_KLR_KOSTENART(SelID) Then
            gvKostenart.GetFocusedDataRow().Delete()
            ' Lets the grid process the removal and move its focus before the new focused row is
            ' read.
            System.Windows.Forms.Application.DoEvents()

            Dim Row As DataRow = gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)
            ' With no data row focused, e.g. after deleting the last one, SelID 0 makes
            ' RefreshGrid focus nothing.
            If gvKostenart.FocusedRowHandle < 0 Then
                SelID = 0
            Else
                SelID = CInt(Row("ID").ToString)
            End If
            Row = Nothing
            RefreshGrid(SelID)
            EnableButtons(True)
        End If

    End Sub
#End Region

#Region "Button Close"
    Private Sub bbiClose_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub
#End Region

#Region "Button Abbrechen"
    Private Sub bbiAbbrechen_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        bbiNeu.Tag = ""
        ' Reloads the controls from the focused row, dropping typed values without touching the
        ' database.
        gvKostenart_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub
#End Region

#Region "BeforeLeaveRow"
    Private Sub gvKostenart_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKostenart.BeforeLeaveRow
        ' The focused row can only change while bbiClose is enabled, so the edit controls and the
        ' focused row stay in step during editing.
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

#Region "Form Closing"
    Private Sub F_A_T_KLR_KOSTENART_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is taken as a sign of pending edits; if Save is still enabled
        ' after Yes, a check failed and closing is cancelled.
        If bbiSpeichern.Enabled Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True : Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True : Exit Sub
            End Select
        End If

        ' Stores the form and grid layout on every close that is not cancelled.
        Call LanviVo.C_Position.SaveFormDX(Me, gcKostenart)
    End Sub
#End Region

#Region "Unique Nummer check"
    Private Function UniqueNummer() As Boolean
        ' True means a duplicate exists; the check is skipped, leaving False, when the number is
        ' empty or no data row is focused.
        UniqueNummer = False
        If Not (ucnNummer.Value = "" Or gvKostenart.FocusedRowHandle < 0) Then
            Dim uniq, OID As String
            'Pruefung auf Uniqunes setzen
            If CStr(bbiNeu.Tag) = "NEW" Then
                OID = ""
            Else
                ' When editing, the record's own ID is excluded so it does not count as its own
                ' duplicate.
                OID = " AND T_KLR_KOSTENART.ID <> " & gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)("ID").ToString
            End If

            ' Numbers only clash among records with the same UNZULASSIG flag, so number 4711 may
            ' exist once allowed and once not allowed; single quotes are doubled before going into
            ' the literal.
            uniq = "SELECT COUNT(T_KLR_KOSTENART.KURZ) AS POCET " _
                   & " FROM T_KLR_KOSTENART " _
                   & " WHERE T_KLR_KOSTENART.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") _
                   & "' AND T_KLR_KOSTENART.UNZULASSIG = " & (IIf(uccUnzulassig.ValueChecked, 1, 0)) & OID
            ' CBool turns any count above zero into True.
            UniqueNummer = CBool(DorlaVex.C_Data.Table(uniq).Rows(0)("POCET"))

        End If
    End Function

    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        ' Warns as soon as the number changes; the value is kept and Save repeats the check.
        If UniqueNummer() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-02")
            ucnNummer.Focus()
        End If
    End Sub
#End Region

#Region "Unique ID check"
    ''' <summary>
    ''' Same pattern as UniqueNummer but over the ID alone, without the UNZULASSIG condition.
    ''' </summary>
    Private Function UniqueID() As Boolean
        If Not (ucnID.Value = "" Or gvKostenart.FocusedRowHandle < 0) Then
            Dim uniq, OID As String
            'Pruefung auf Uniqunes setzen
            If CStr(bbiNeu.Tag) = "NEW" Then
                OID = ""
            Else
                OID = " AND T_KLR_KOSTENART.ID <> " & gvKostenart.GetDataRow(gvKostenart.FocusedRowHandle)("ID").ToString
            End If

            uniq = "SELECT COUNT(T_KLR_KOSTENART.ID) AS POCET " _
                   & " FROM T_KLR_KOSTENART " _
                   & " WHERE T_KLR_KOSTENART.ID ='" & Replace(ucnID.Value, "'", "''") & "'" & OID
            UniqueID = CBool(DorlaVex.C_Data.Table(uniq).Rows(0)("POCET"))
        End If
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns as soon as the ID changes; the value is kept and Save repeats the check.
        If UniqueID() Then
            LanviVo.C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub
#End Region


    Private Sub Export_Click(sender As Object, e As ItemClickEventArgs) Handles bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToHTML.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick
        ' One handler serves all export buttons; the clicked item is passed on to Export.
        LanviVo.c_grid.[Export](gcKostenart, gvKostenart, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcKostenart, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Opens the export menu at the current mouse position.
        pmExport.ShowPopup(System.Windows.Forms.Control.MousePosition)
    End Sub

    Private Sub gvKostenart_DoubleClick(sender As Object, e As System.EventArgs) Handles gvKostenart.DoubleClick
        ' Starts editing only when Edit is enabled and shown, and only when the click lands on a
        ' row, not on a header or empty area.
        If bbiBearbeiten.Enabled And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim _Gridview As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim pPosition As Drawing.Point = _Gridview.GridControl.PointToClient(System.Windows.Forms.Control.MousePosition)
            If _Gridview.CalcHitInfo(pPosition).InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvKostenart_RowCountChanged(sender As Object, e As EventArgs) Handles gvKostenart.RowCountChanged
        ' Runs late-bound on sender; when the row count changes, e.g. through filtering, the
        ' controls are refreshed from the focused data row if there is one.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvKostenart_FocusedRowChanged(gvKostenart, Nothing)
        End If
    End Sub

End Class
