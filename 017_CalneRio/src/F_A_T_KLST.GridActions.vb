' Maintains table T_KLST through a grid with a browse mode and an edit mode. RefreshGrid loads the
' rows and refocuses a record. The focus handler copies the focused row into the detail controls,
' and New and Edit switch to edit mode through EnableButtons(False), with bbiNeu.Tag recording
' which of the two is active. Save checks required fields, KURZ uniqueness and ID uniqueness,
' inserts through a stored procedure for a new record, writes every field, and reloads. The
' enabled state of bbiClose and bbiSpeichern tells the row-leave and closing handlers whether an
' edit is in progress.
Imports LanviVo
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports ObraBex
Imports DorlaVex
Imports JalviVia
Imports DevExpress.XtraGrid.Columns

Partial Public Class F_A_T_KLST
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' This reloads the whole table and refocuses the entry with pSelID. A value of 0 leaves the
    ''' focus as it is.
    ''' </summary>
    Private Sub RefreshGrid(ByVal pSelID As Integer)

        ' Each listed column takes its caption from the matching detail control, so grid headers
        ' and field labels show the same localized text. Every other column the procedure returns
        ' stays in the data source but is hidden.
        gcKLST.DataSource = C_Data.Table("wfp_T_KLST_SEL")

        With gvKLST
            For i As System.Int32 = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "ID"
                        .Columns.Item(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(i).Caption = uctLang.ValueCaption
                    Case "IST_FSTUCK"
                        .Columns.Item(i).Caption = uccIstFStuck.ValueCaption
                    Case "IST_KSTUCK"
                        .Columns.Item(i).Caption = uccIstKStuck.ValueCaption
                    Case "LDNR"
                        .Columns.Item(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next i

            gvKLST.ClearGrouping()

            gcKLST.ForceInitialize()
            gvKLST.OptionsSelection.EnableAppearanceFocusedCell = False

            'Focus Auf SetzenEinzelner Eintrag!
            Dim rowHandle As Integer
            ' VB treats Nothing as 0 when comparing it with an Integer, so this test is the same
            ' as pSelID <> 0. rowHandle is still 0 here, so the search below starts at the first
            ' row.
            If pSelID <> Nothing Then
                ' Matches the displayed text of the ID column against CStr(pSelID), so ID 17 finds
                ' the row showing "17". The code treats Integer.MinValue as not found and leaves
                ' the focus unchanged in that case.
                rowHandle = .LocateByDisplayText(rowHandle, .Columns("ID"), CStr(pSelID))

                If rowHandle <> Integer.MinValue Then
                    .FocusedRowHandle = rowHandle
                    ' The handler ignores both of its arguments. It is called directly to refill
                    ' the detail controls and reset the buttons for the newly focused row.
                    gvKLST_FocusedRowChanged(Nothing, Nothing)
                End If
            End If

            ' The ID is locked again after every reload. Only bbiNeu unlocks it, so an existing
            ' record's key cannot be typed over.
            ucnID.ValueLock = True

        End With

    End Sub

    Private Sub gvKLST_FocusedRowChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvKLST.FocusedRowChanged

        ' drRow is used only in the Else branch. A negative handle means no data row is focused,
        ' for example when the grid is empty.
        Dim drRow As DataRow = gvKLST.GetDataRow(gvKLST.FocusedRowHandle)
        If gvKLST.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            uccIstFStuck.ValueChecked = False
            uccIstKStuck.ValueChecked = False
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
        Else
            ucnID.Value = drRow("ID").ToString
            ucnNummer.Value = drRow("NUMMER").ToString
            uctKurz.Value = drRow("KURZ").ToString
            uctLang.Value = drRow("LANG").ToString
            ' The flag columns are assigned directly to ValueChecked and depend on VB's implicit
            ' conversion of the stored value to Boolean.
            uccIstFStuck.ValueChecked = drRow("IST_FSTUCK")
            uccIstKStuck.ValueChecked = drRow("IST_KSTUCK")
            ucnLDNR.Value = drRow("LDNR").ToString
            uccUnzulassig.ValueChecked = drRow("UNZULASSIG")
            uccStandart.ValueChecked = drRow("STANDART")
        End If

        ' Every focus change puts the buttons back into browse mode, so Edit and Delete follow
        ' whether a data row is focused.
        EnableButtons(True)

    End Sub

    Private Sub bbiNeu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick

        EnableButtons(False)

        ' "NEW" marks an insert. Save, UniqueKurz and UniqueID all read this Tag, and Edit sets it
        ' to "".
        bbiNeu.Tag = "NEW"

        ' Proposes the largest existing ID plus one, or 1 for an empty table. With IDs 3, 7 and 12
        ' the proposal is 13. The user may still change it, because the ID is unlocked below.
        Dim strSEL = " SELECT " &
            "CASE WHEN MAX(T_KLST.ID) IS NULL THEN 1 ELSE MAX(T_KLST.ID) + 1 END AS NEW_ID " &
            "FROM T_KLST "
        Dim tbl As DataTable = C_Data.Table(strSEL)

        ucnID.Value = CStr(tbl.Rows(0)("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        uccIstFStuck.ValueChecked = False
        uccIstKStuck.ValueChecked = False
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False

        ucnID.ValueLock = False

        ucnID.Focus()

    End Sub

    Private Sub bbiBearbeiten_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick

        EnableButtons(False)

        bbiNeu.Tag = ""

        ucnNummer.Focus()

    End Sub

    Private Sub bbiSpeichern_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick

        ' When the required-field check fails, nothing is written and the form stays in edit mode.
        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) Then
            ' UniqueKurz returns True when a clash exists, so True here blocks the save.
            If UniqueKurz() Then
                C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Warnung, "", "")
                uctKurz.Focus()
                Exit Sub
            End If

            If UniqueID() Then
                C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warnung, "", "")
                ucnID.Focus()
                Exit Sub
            End If

            Dim intID As Integer
            If bbiNeu.Tag = "NEW" Then
                Dim strSPName As String = "wfp_T_KLST_INS"

                ' The checkboxes are sent as 1 or 0. An empty LDNR is sent as Nothing rather than
                ' as an empty string.
                Dim sqlPar() As Microsoft.Data.SqlClient.SqlParameter = New Microsoft.Data.SqlClient.SqlParameter() { _
                C_Data.ParBindInt32("ID", ucnID.Value), _
                C_Data.ParBindDec("NUMMER", 9, 0, ucnNummer.Value), _
                C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value), _
                C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, uctLang.Value), _
                C_Data.ParBindDec("IST_FSTUCK", 1, 0, IIf(uccIstFStuck.ValueChecked, 1, 0)), _
                C_Data.ParBindDec("IST_KSTUCK", 1, 0, IIf(uccIstKStuck.ValueChecked, 1, 0)), _
                C_Data.ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)), _
                C_Data.ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)), _
                C_Data.ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0))}

                C_Data.Table(strSPName, sqlPar)
                ' A new record is addressed by the typed ID. An edited record is addressed by the
                ' ID in its focused grid row, which is the stored key.
                intID = CInt(ucnID.Value)
            Else
                Dim drRow As DataRow = gvKLST.GetDataRow(gvKLST.FocusedRowHandle)
                intID = CInt(drRow("ID").ToString)
            End If
            ' Runs for both new and edited records and writes every field to the row identified by
            ' intID, so a freshly inserted row is written a second time here.
            LanviVo.C_Layout.ExecuteFormatSQL("T_KLST", "ID", intID, {
                         {"ID", ucnID}, _
                         {"NUMMER", ucnNummer}, _
                         {"KURZ", uctKurz.Value}, _
                         {"LANG", uctLang}, _
                         {"IST_FSTUCK", uccIstFStuck}, _
                         {"IST_KSTUCK", uccIstKStuck}, _
                         {"LDNR", ucnLDNR}, _
                         {"STANDART", uccStandart}, _
                         {"UNZULASSIG", uccUnzulassig}})
            ' Only one record keeps STANDART. Saving ID 5 with the flag set clears it on every
            ' other row, for example on ID 2 if ID 2 held it before.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_KLST SET STANDART = 0 WHERE ID <> @ID", {C_Data.ParBindInt32("ID", intID)})
            End If

            EnableButtons(True)

            ' Reloading refocuses the saved record, and the focus handler then refills the detail
            ' controls from the stored values.
            RefreshGrid(intID)
        End If

    End Sub

    Private Sub bbiLoschen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick

        Dim drRow As DataRow = gvKLST.GetDataRow(gvKLST.FocusedRowHandle)
        Dim intNextID As Integer
        ' Delete is enabled only while a data row is focused, so a focused DataRow exists here.
        Dim intID As Integer = CInt(drRow("ID").ToString)

        ' C_Delete.T_KLST decides whether the record is removed. The grid row is dropped only when
        ' it returns True.
        If C_Delete.T_KLST(CStr(intID)) Then

            ' Deleting the local DataRow lets the grid move the focus to a neighbouring row.
            ' DoEvents lets that happen before the new focus is read.
            gvKLST.GetFocusedDataRow.Delete()
            Application.DoEvents()

            Dim drRowNext As DataRow = gvKLST.GetDataRow(gvKLST.FocusedRowHandle)
            ' When no row remains, 0 is passed, so RefreshGrid does not try to refocus anything.
            If gvKLST.FocusedRowHandle < 0 Then
                intNextID = 0
            Else
                intNextID = CInt(drRowNext("ID").ToString)
            End If

            RefreshGrid(intNextID)
            EnableButtons(True)

        End If

    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Me.Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick

        gvKLST_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True

        EnableButtons(True)

    End Sub

    Private Sub gvKLST_BeforeLeaveRow(ByVal sender As Object, ByVal e As RowAllowEventArgs) Handles gvKLST.BeforeLeaveRow

        ' Zeilenwechsel nur erlaubt, wenn bearbeiten/neu nicht aktiv
        e.Allow = bbiClose.Enabled

    End Sub

    Private Sub F_A_T_KLST_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Close abfangen und prüfung ob Speichern oder Verwerfen
        If bbiSpeichern.Enabled Then
            ' Yes attempts a save; if Save is still enabled afterwards, the save did not complete
            ' and closing is cancelled. No discards the edit through Cancel. Cancel keeps the
            ' dialog open.
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled Then
                        e.Cancel = True
                        Exit Sub
                    End If
                Case MsgBoxResult.No
                    bbiAbbrechen.PerformClick()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' The grid layout is saved only when the close actually goes ahead.
        C_Position.SaveFormDX(Me, {gcKLST})

    End Sub

    Private Function UniqueKurz() As Boolean
        UniqueKurz = False

        ' Returns False without querying when KURZ is empty or no row is focused.
        If Not (uctKurz.Value = "" Or gvKLST.FocusedRowHandle < 0) Then
            ' In edit mode the record's own row is excluded; a new row is compared with all (-1).
            Dim intOwnID As Integer = If(bbiNeu.Tag = "NEW", -1, CInt(gvKLST.GetDataRow(gvKLST.FocusedRowHandle)("ID")))
            Dim sql As String = "SELECT COUNT(T_KLST.KURZ) AS POCET FROM T_KLST " &
                " WHERE T_KLST.KURZ = @KURZ AND T_KLST.UNZULASSIG = @UNZULASSIG AND T_KLST.ID <> @OWN_ID"

            ' The count converts to a Boolean: 0 gives False and any clash gives True. KURZ only
            ' has to be unique among rows with the same UNZULASSIG value, so "AB" may exist once
            ' as allowed and once as not allowed.
            UniqueKurz = C_Data.Table(sql, {C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, uctKurz.Value),
                                            C_Data.ParBindInt32("UNZULASSIG", IIf(uccUnzulassig.ValueChecked, 1, 0)),
                                            C_Data.ParBindInt32("OWN_ID", intOwnID)}).Rows(0)("POCET")
        End If
    End Function

    ''' <summary>
    ''' Checks on every change, so the warning can appear while the user is still typing. Save
    ''' repeats the same check.
    ''' </summary>
    Private Sub uctKurz_ValueChanged() Handles uctKurz.ValueChanged
        If UniqueKurz() Then
            C_MssgBox.Meldung("FE-GL-05", ucMssgBoxTyp.Warnung, "", "")
            uctKurz.Focus()
        End If
    End Sub

    Private Function UniqueID() As Boolean
        UniqueID = False

        ' The same early exit as in UniqueKurz. A new record is compared with every row, because
        ' -1 is passed as its own ID.
        If Not (ucnID.Value = "" Or gvKLST.FocusedRowHandle < 0) Then
            Dim intOwnID As Integer = If(bbiNeu.Tag = "NEW", -1, CInt(gvKLST.GetDataRow(gvKLST.FocusedRowHandle)("ID")))
            Dim sql As String = "SELECT COUNT(T_KLST.ID) AS POCET FROM T_KLST WHERE T_KLST.ID = @ID AND T_KLST.ID <> @OWN_ID"

            ' The clash count becomes True for any value above zero.
            UniqueID = C_Data.Table(sql, {C_Data.ParBindInt32("ID", ucnID.Value), C_Data.ParBindInt32("OWN_ID", intOwnID)}).Rows(0)("POCET")
        End If
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03", ucMssgBoxTyp.Warnung, "", "")
            ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A log class is either an F piece or a K piece (F_HAB reads IST_FSTUCK first), so checking
    ''' one clears the other.
    ''' </summary>
    Private Sub uccIstFStuck_ValueChanged() Handles uccIstFStuck.ValueChanged
        If uccIstFStuck.ValueChecked And uccIstKStuck.ValueChecked Then uccIstKStuck.ValueChecked = False
    End Sub

    Private Sub uccIstKStuck_ValueChanged() Handles uccIstKStuck.ValueChanged
        If uccIstKStuck.ValueChecked And uccIstFStuck.ValueChecked Then uccIstFStuck.ValueChecked = False
    End Sub

    Private Sub Export_Click(ByVal sender As System.Object, _
            ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
            Handles bbiExportToHTML.ItemClick, bbiExportToMHT.ItemClick, bbiExportToPDF.ItemClick, bbiExportToRTF.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick

        ' All seven export buttons share this handler, and c_grid.Export receives the clicked item
        ' along with the grid.
        c_grid.Export(gcKLST, gvKLST, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcKLST, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(ByVal sender As System.Object, _
                                            ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Shows the export popup at the current cursor position.
        pmExport.ShowPopup(Windows.Forms.Control.MousePosition)

    End Sub

    Private Sub gvKLST_RowCountChanged(sender As Object, e As EventArgs) Handles gvKLST.RowCountChanged
        'Bei einer Reihe und beim ersten mal wird der Row gesetzet! 
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            Call gvKLST_FocusedRowChanged(gvKLST, Nothing)
        End If
    End Sub

End Class
