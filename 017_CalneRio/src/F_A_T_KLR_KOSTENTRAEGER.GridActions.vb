' Runs an editing form for cost-carrier records: a DevExpress grid lists rows loaded through
' C_Data.Table, and the focused row is copied into a panel of editor controls. EnableButtons
' switches between browse mode and edit mode. The new and edit buttons enter edit mode, and save
' writes the record back and reloads the grid on the saved ID. The Tag of bbiNeu ("NEW" or empty)
' is state shared by save and both uniqueness checks, and tells them whether a record is being
' inserted or updated. Changing rows and closing the form are both guarded while an edit is open.
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports LanviVo
Imports DorlaVex
Imports JalviVia
Imports CalbeTra
Imports ValvaLia
Imports ObraBex
Imports JaldeRio

Partial Public Class F_A_T_KLR_KOSTENTRAEGER
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Value True is browse mode: the editor group box is disabled (the helper receives Not Value),
    ''' grid actions are on, and save/cancel are off. False is edit mode, with the reverse. Edit and
    ''' delete also need the form not to be read-only and a focused data row (handle &gt;= 0).
    ''' bbiClose.Enabled doubles as the browse-mode flag that BeforeLeaveRow reads.
    ''' </summary>
    Private Sub EnableButtons(ByVal Value As Boolean)
        JalviVia.C_Layout.EnabledGroupBoxDX(Not Value, gcMain)

        bbiNeu.Enabled = Not bolReadOnly And Value
        bbiBearbeiten.Enabled = Not bolReadOnly And Value And gvKostentraeger.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not Value
        bbiAbbrechen.Enabled = Not Value
        bbiLoschen.Enabled = Not bolReadOnly And Value And gvKostentraeger.FocusedRowHandle >= 0
        bbiClose.Enabled = Value
        bbiExport.Enabled = Value
        bbiPrintPreview.Enabled = Value

        ' Passes the same mode flag to gvMem so it follows the switch.
        gvMem.SetValue(Value)

        ' Focus returns to the grid only in browse mode; in edit mode each caller moves focus to a
        ' specific editor instead.
        If Value = True Then
            gvKostentraeger.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the grid to fresh data and gives known columns the captions of their matching
    ''' editors, so grid and panel share labels. Any other column is hidden. It then refocuses the
    ''' row whose ID equals SelID; a SelID of 0 skips reselection.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        Dim SelRow As Integer
        Dim Col As String

        gcKostentraeger.DataSource = C_Data.Table("midetor_T_KLR_KOSTENTRAEGER_SEL")

        With gvKostentraeger
            For i As Integer = 0 To .Columns.Count - 1
                Col = .Columns.Item(i).FieldName
                Select Case Col
                    Case "ID"
                        .Columns.Item(i).Caption = ucnID.ValueCaption
                    Case "NUMMER"
                        .Columns.Item(i).Caption = ucnNummer.ValueCaption
                    Case "KURZ"
                        .Columns.Item(i).Caption = uctKurz.ValueCaption
                    Case "LANG"
                        .Columns.Item(i).Caption = uctLang.ValueCaption
                    Case "LDNR"
                        .Columns.Item(i).Caption = ucnLDNR.ValueCaption
                    Case "STANDART"
                        .Columns.Item(i).Caption = uccStandart.ValueCaption
                    Case "UNZULASSIG"
                        .Columns.Item(i).Caption = uccUnzulassig.ValueCaption
                    Case "T_KLR_GRUPPE_LANG"
                        .Columns.Item(i).Caption = uchKLRGruppe.ValueCaption
                    Case "ACL_KURZ"
                        .Columns.Item(i).Caption = uchACL.ValueCaption
                    Case "BAR_KT_NUMMER"
                        .Columns.Item(i).Caption = uctBarKTNummer.ValueCaption
                    Case "UNPRODUKTIV"
                        .Columns.Item(i).Caption = uccUnproduktiv.ValueCaption
                    ' Helper columns such as ID_T_KLR_GRUPPE, T_KLR_GRUPPE_NUMMER, ID_ACL and
                    ' ACL_LANG stay in the data source for FocusedRowChanged to read, but are not
                    ' shown.
                    Case Else
                        .Columns.Item(i).Visible = False
                End Select
            Next
        End With

        gvKostentraeger.ClearGrouping()

        ' Forces the grid to build its rows now, so the ID lookup below has rows to search.
        gcKostentraeger.ForceInitialize()

        gvKostentraeger.OptionsSelection.EnableAppearanceFocusedCell = False

        If SelID <> 0 Then
            ' SelRow is still 0 here, so the search starts at row handle 0 and compares the
            ' displayed ID text. For example, SelID 42 matches the row showing "42"; no match
            ' yields Integer.MinValue.
            SelRow = gvKostentraeger.LocateByDisplayText(SelRow, gvKostentraeger.Columns.Item("ID"), SelID)

            If SelRow <> Integer.MinValue Then
                gvKostentraeger.FocusedRowHandle = SelRow
                ' Called explicitly so the editor panel is reloaded from the refreshed data even
                ' when the focused handle did not change.
                gvKostentraeger_FocusedRowChanged(Nothing, Nothing)
            End If
        End If

        ' The ID editor is locked again after every refresh; only the new-record path unlocks it.
        ucnID.ValueLock = True
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors, or clears them all when the handle is negative (no
    ''' row or a group row). Each lookup editor takes three parts: ID, short value and long text. It
    ''' ends by forcing browse mode, which is why the cancel handler reuses it to discard edits.
    ''' </summary>
    Private Sub gvKostentraeger_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvKostentraeger.FocusedRowChanged
        Dim dtRow As DataRow

        ' Fetched before the handle check; for a negative handle the result is not used.
        dtRow = gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle)

        If gvKostentraeger.FocusedRowHandle < 0 Then
            ucnID.Value = ""
            ucnNummer.Value = ""
            uctKurz.Value = ""
            uctLang.Value = ""
            ucnLDNR.Value = ""
            uccStandart.ValueChecked = False
            uccUnzulassig.ValueChecked = False
            uchKLRGruppe.ValueID = ""
            uchKLRGruppe.Value = ""
            uchKLRGruppe.ValueLong = ""
            uchACL.ValueID = ""
            uchACL.Value = ""
            uchACL.ValueLong = ""
            uctBarKTNummer.Value = ""
            uccUnproduktiv.ValueChecked = False
        Else
            ucnID.Value = dtRow.Item("ID").ToString()
            ucnNummer.Value = dtRow.Item("NUMMER").ToString
            uctKurz.Value = dtRow.Item("KURZ").ToString
            uctLang.Value = dtRow.Item("LANG").ToString
            ucnLDNR.Value = dtRow.Item("LDNR").ToString
            ' CBool assumes these flag columns hold non-null values; 0 gives False and any other
            ' number gives True.
            uccUnzulassig.ValueChecked = CBool(dtRow.Item("UNZULASSIG"))
            uccStandart.ValueChecked = CBool(dtRow.Item("STANDART"))
            uchKLRGruppe.ValueID = dtRow.Item("ID_T_KLR_GRUPPE").ToString()
            uchKLRGruppe.Value = dtRow.Item("T_KLR_GRUPPE_NUMMER").ToString()
            uchKLRGruppe.ValueLong = dtRow.Item("T_KLR_GRUPPE_LANG").ToString()
            uchACL.ValueID = dtRow.Item("ID_ACL").ToString()
            uchACL.Value = dtRow.Item("ACL_KURZ").ToString()
            uchACL.ValueLong = dtRow.Item("ACL_LANG").ToString()
            uctBarKTNummer.Value = dtRow.Item("BAR_KT_NUMMER").ToString
            uccUnproduktiv.ValueChecked = CBool(dtRow.Item("UNPRODUKTIV"))
        End If

        dtRow = Nothing

        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' Enters edit mode, marks the tag "NEW" and proposes the next ID. It then clears every editor
    ''' and unlocks the ID so the user may change the proposal.
    ''' </summary>
    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        Dim strSQL As String

        EnableButtons(False)
        bbiNeu.Tag = "NEW"

        ' MAX(ID)+1, with 1 for an empty table because MAX is then NULL. For example, existing IDs
        ' 3, 7 and 12 give NEW_ID 13.
        strSQL = " SELECT " &
                 " CASE WHEN " &
                 " MAX(T_KLR_KOSTENTRAEGER.ID) IS NULL THEN 1 " &
                 "ELSE MAX(T_KLR_KOSTENTRAEGER.ID)+1 " &
                 "END AS NEW_ID " &
                 " FROM T_KLR_KOSTENTRAEGER "

        ucnID.Value = CStr(C_Data.Table(strSQL).Rows(0).Item("NEW_ID"))
        ucnNummer.Value = ""
        uctKurz.Value = ""
        uctLang.Value = ""
        ucnLDNR.Value = ""
        uccUnzulassig.ValueChecked = False
        uccStandart.ValueChecked = False
        uchKLRGruppe.ValueID = ""
        uchKLRGruppe.Value = ""
        uchKLRGruppe.ValueLong = ""
        uchACL.ValueID = ""
        uchACL.Value = ""
        uchACL.ValueLong = ""
        uctBarKTNummer.Value = ""
        uccUnproduktiv.ValueChecked = False

        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    ''' <summary>
    ''' Keeps the current editor values and clears the tag, so save takes the update path; the ID
    ''' stays locked.
    ''' </summary>
    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    ''' <summary>
    ''' Runs the required-field check over gcMain, then the NUMMER and ID duplicate checks; each
    ''' failure aborts with a message and focus on the field. It then inserts or updates, returns to
    ''' browse mode and reloads the grid focused on the saved ID.
    ''' </summary>
    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        Dim strTable As String
        Dim intSelID As Integer
        ' Declares 11 slots (indices 0 to 10), one for each parameter bound below.
        Dim sp(10) As SqlParameter

        If LanviVo.C_Layout.RequiredCheckDX("", gcMain) = False Then
            Exit Sub
        End If

        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02")
            ucnNummer.Focus()
            Exit Sub
        End If

        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
            Exit Sub
        End If

        If bbiNeu.Tag = "NEW" Then
            strTable = "midetor_T_KLR_KOSTENTRAEGER_INS"
            sp(0) = C_Data.ParBindInt32("ID", ucnID.Value)
            sp(1) = C_Data.ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value)
            ' Empty text is replaced by Nothing before binding, so no empty string is passed as
            ' the value.
            sp(2) = C_Data.ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, CStr(IIf(uctKurz.Value = "", Nothing, uctKurz.Value)))
            sp(3) = C_Data.ParBindNVarCh("LANG", uctLang.ValueMaxLenght, CStr(IIf(uctLang.Value = "", Nothing, uctLang.Value)))
            sp(4) = C_Data.ParBindDec("LDNR", 10, 0, CStr(IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)))
            ' Checkbox states are bound as decimal 0 or 1 with precision 1.
            sp(5) = C_Data.ParBindDec("STANDART", 1, 0, CStr(IIf(uccStandart.ValueChecked, 1, 0)))
            sp(6) = C_Data.ParBindDec("UNZULASSIG", 1, 0, CStr(IIf(uccUnzulassig.ValueChecked, 1, 0)))
            sp(7) = C_Data.ParBindInt32("ID_T_KLR_GRUPPE", uchKLRGruppe.ValueID)
            sp(8) = C_Data.ParBindDec("ID_ACL", 10, 0, CStr(IIf(uchACL.ValueID = "", Nothing, uchACL.ValueID)))
            sp(9) = C_Data.ParBindNVarCh("BAR_KT_NUMMER", uctBarKTNummer.ValueMaxLenght, uctBarKTNummer.Value)
            sp(10) = C_Data.ParBindDec("UNPRODUKTIV", 1, 0, CStr(IIf(uccUnproduktiv.ValueChecked, 1, 0)))
            C_Data.Table(strTable, sp)

            ' The ID the user accepted or typed is used to reselect the new row.
            intSelID = ucnID.Value
        Else
            ' On the update path, the key is the stored ID of the focused row, not the editor
            ' value; the same ID is used for the update and for reselection.
            intSelID = gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle).Item("ID").ToString()
            strTable = "T_KLR_KOSTENTRAEGER"

            ' Each entry pairs a column name with its source. The list is passed to
            ' ExecuteFormatSQL together with the table name, the key column ID and intSelID.
            Dim flds(,) As Object = {
                {"ID", ucnID},
                {"NUMMER", ucnNummer},
                {"KURZ", uctKurz.Value},
                {"LANG", uctLang},
                {"LDNR", ucnLDNR},
                {"STANDART", uccStandart},
                {"UNZULASSIG", uccUnzulassig},
                {"ID_T_KLR_GRUPPE", uchKLRGruppe},
                {"ID_ACL", uchACL},
                {"BAR_KT_NUMMER", uctBarKTNummer},
                {"UNPRODUKTIV", uccUnproduktiv}
            }

            LanviVo.C_Layout.ExecuteFormatSQL(strTable, "ID", intSelID, flds)

            ' Keeps STANDART set on one record only: after saving a record with the flag, every
            ' other row has it cleared. This happens only on the update path.
            If uccStandart.ValueChecked Then
                C_Data.ExecuteSQL("UPDATE T_KLR_KOSTENTRAEGER SET STANDART = 0 WHERE ID <> " & intSelID)
            End If
        End If

        EnableButtons(True)
        ' EnableButtons must come first. BeforeLeaveRow allows a row change only when bbiClose is
        ' enabled, so RefreshGrid could not refocus while still in edit mode.
        RefreshGrid(intSelID)
    End Sub

    ''' <summary>
    ''' C_Delete decides on and performs the delete. Only when it returns True is the local row
    ''' removed; the grid is then reloaded and the row the grid now focuses is reselected.
    ''' </summary>
    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim lngID As Integer
        Dim dtRow As DataRow

        lngID = gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle).Item("ID").ToString

        If C_Delete.T_KLR_KOSTENTRAEGER(lngID) = True Then
            gvKostentraeger.GetFocusedDataRow.Delete()
            ' Lets the grid process the removal and move its focus before the focused row is read.
            Application.DoEvents()

            dtRow = gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle)

            ' With no rows left the handle is negative, so lngID becomes 0 and RefreshGrid skips
            ' reselection.
            If gvKostentraeger.FocusedRowHandle < 0 Then
                lngID = 0
            Else
                lngID = dtRow.Item("ID").ToString()
            End If
            dtRow = Nothing

            RefreshGrid(lngID)

            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    ''' <summary>
    ''' Discards edits by reloading the editors from the focused row, and relocks the ID editor that
    ''' "new" may have unlocked.
    ''' </summary>
    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        gvKostentraeger_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' bbiClose is enabled only in browse mode, so the user cannot move to another row while an
    ''' edit is open.
    ''' </summary>
    Private Sub gvKostentraeger_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvKostentraeger.BeforeLeaveRow
        e.Allow = bbiClose.Enabled
    End Sub

    ''' <summary>
    ''' An enabled save button means an edit is open. Yes saves, and if save is still enabled
    ''' afterwards (a check failed) the close is cancelled. No discards the edits and closes. Cancel
    ''' keeps the form open. Form and grid layout are stored only when closing goes ahead.
    ''' </summary>
    Private Sub F_A_T_KLR_KOSTENTRAEGER_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    If bbiSpeichern.Enabled = True Then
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

        C_Position.SaveFormDX(Me, {gcKostentraeger})
    End Sub

    ''' <summary>
    ''' Returns True when another record has the same NUMMER, the same ACL (null counted as 0) and
    ''' the same UNZULASSIG flag. When editing, the focused row itself is excluded. It returns False
    ''' without querying when NUMMER is empty or no row is focused.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        Dim strNID As String
        Dim strSQL As String

        UniqueNummer = False
        If Not (ucnNummer.Value = "" Or gvKostentraeger.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                strNID = ""
            Else
                strNID = " AND T_KLR_KOSTENTRAEGER.ID <> " & gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle).Item("ID").ToString()
            End If

            strSQL = "SELECT COUNT(T_KLR_KOSTENTRAEGER.NUMMER) AS POCET " &
                     " FROM T_KLR_KOSTENTRAEGER " &
                     " WHERE T_KLR_KOSTENTRAEGER.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "' AND ISNULL(T_KLR_KOSTENTRAEGER.ID_ACL,0) = " &
                     CLng("0" & uchACL.ValueID) & " AND T_KLR_KOSTENTRAEGER.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) &
                     strNID

            ' The count becomes a Boolean: 0 gives False, and any positive count gives True.
            UniqueNummer = CBool(C_Data.Table(strSQL).Rows(0).Item("POCET"))
        End If
    End Function

    ''' <summary>
    ''' Checked on every value change for immediate feedback; save repeats the check before writing.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() Then
            C_MssgBox.Meldung("FE-GL-02")
            ucnNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as UniqueNummer, but for the ID. When editing, the own row is excluded so an
    ''' unchanged ID passes; for a new record, any existing row with that ID clashes. For example,
    ''' proposed ID 13 with no row 13 counts 0 and returns False.
    ''' </summary>
    Private Function UniqueID() As Boolean
        Dim strNID As String
        Dim strSQL As String

        UniqueID = False
        If Not (ucnID.Value = "" Or gvKostentraeger.FocusedRowHandle < 0) Then
            If bbiNeu.Tag = "NEW" Then
                strNID = ""
            Else
                strNID = " AND T_KLR_KOSTENTRAEGER.ID <> " & gvKostentraeger.GetDataRow(gvKostentraeger.FocusedRowHandle).Item("ID").ToString()
            End If

            strSQL = "SELECT COUNT(T_KLR_KOSTENTRAEGER.ID) AS POCET " &
                     " FROM T_KLR_KOSTENTRAEGER " &
                     " WHERE T_KLR_KOSTENTRAEGER.ID =" & CLng(ucnID.Value) &
                     strNID

            UniqueID = CBool(C_Data.Table(strSQL).Rows(0).Item("POCET"))
        End If
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        If UniqueID() Then
            C_MssgBox.Meldung("FE-GL-03")
            ucnID.Focus()
        End If
    End Sub

    ''' <summary>
    ''' All export buttons share this handler; the clicked item tells c_grid.Export which format to
    ''' produce.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
                bbiExportToHTML.ItemClick,
                bbiExportToMHT.ItemClick,
                bbiExportToPDF.ItemClick,
                bbiExportToRTF.ItemClick,
                bbiExportToText.ItemClick,
                bbiExportToXLS.ItemClick,
                bbiExportToXLSX.ItemClick

        c_grid.Export(gcKostentraeger, gvKostentraeger, e.Item)

    End Sub


    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick

        C_PrintXtra.DruckPreview(gcKostentraeger, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick

        ' The export group's caption button opens the export popup menu at the cursor.
        pmExport.ShowPopup(MousePosition)

    End Sub

    ''' <summary>
    ''' A double-click on a data row acts as the edit button, but only while that button is enabled
    ''' and visible. The hit test ignores clicks on headers or empty space.
    ''' </summary>
    Private Sub gvKostentraeger_DoubleClick(sender As Object, e As EventArgs) Handles gvKostentraeger.DoubleClick
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim View As DevExpress.XtraGrid.Views.Grid.GridView = CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim pt As Point = View.GridControl.PointToClient(MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = View.CalcHitInfo(pt)
            If info.InRow Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the row count changes and the focused handle still maps to a data row, the editors are
    ''' reloaded, which also forces browse mode through FocusedRowChanged.
    ''' </summary>
    Private Sub gvKostentraeger_RowCountChanged(sender As Object, e As EventArgs) Handles gvKostentraeger.RowCountChanged
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvKostentraeger_FocusedRowChanged(gvKostentraeger, Nothing)
        End If
    End Sub
End Class
