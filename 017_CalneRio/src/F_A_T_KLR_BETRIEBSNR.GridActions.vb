' Runs a single-table maintenance form: a grid shows the rows returned by a stored procedure, and
' focusing a row copies its fields into the edit controls. Ribbon buttons switch between browse
' and edit mode through EnableButtons. bbiNeu.Tag = "NEW" tells Save to insert, while an empty Tag
' makes Save take the key from the focused row. Save runs the required-field check and the number
' and ID duplicate queries, then writes the row, clears STANDART on all other rows if it is
' checked, and reloads the grid focused on the saved ID.
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports LanviVo.C_Layout
Imports LanviVo.C_MssgBox
Imports LanviVo.C_Position
Imports DorlaVex.C_Data
Imports JalviVia.C_PrintXtra
Imports CalneRio.C_MsgboxMeldung

Partial Public Class F_A_T_KLR_BETRIEBSNR
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "GRID Betriebsnummer"

    ''' <summary>
    ''' Rebinds the grid to a fresh query result. Each known field takes its caption from the
    ''' matching edit control, so headers and labels match. Every other column is hidden, including
    ''' ID_T_KLR_GRUPPE, T_KLR_GRUPPE_NUMMER, ID_ACL and ACL_LANG, which the row handler still
    ''' reads.
    ''' </summary>
    Private Sub RefreshGrid(ByVal SelID As Integer)
        gcBetribsNr.DataSource = Table("midetor_T_KLR_BETRIEBSNR_SEL")
        With gvBetribsNr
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
                    Case "ACL_KURZ" : .Columns(i).Caption = uchACL.ValueCaption
                    Case Else : .Columns(i).Visible = False
                End Select
            Next
            .ClearGrouping()
            gcBetribsNr.ForceInitialize()
            gvBetribsNr.OptionsSelection.EnableAppearanceFocusedCell = False
            ' For an Integer, Nothing is 0, so passing 0 skips refocusing and leaves the grid's
            ' default focus.
            If Not SelID = Nothing Then
                Dim FokusRow As Integer = gvBetribsNr.LocateByDisplayText(Nothing, gvBetribsNr.Columns("ID"), SelID)
                ' LocateByDisplayText gives Integer.MinValue when no row shows that ID, and focus
                ' is then left unchanged.
                If Not FokusRow = Integer.MinValue Then
                    gvBetribsNr.FocusedRowHandle = FokusRow
                    ' Called directly so the edit controls load even when setting FocusedRowHandle
                    ' raises no change event.
                    gvBetribsNr_FocusedRowChanged(Nothing, Nothing)
                End If
            End If
            ' After every reload the ID is read-only; only bbiNeu unlocks it.
            ucnID.ValueLock = True
        End With
    End Sub

    ''' <summary>
    ''' Copies the focused row into the edit controls and returns the form to browse mode.
    ''' </summary>
    Private Sub gvBetribsNr_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvBetribsNr.FocusedRowChanged
        With gvBetribsNr
            Dim dr As DataRow = .GetDataRow(.FocusedRowHandle)
            ' A negative handle has no data row (an empty grid or a group row), so dr is Nothing
            ' and every control is blanked instead.
            If .FocusedRowHandle < 0 Then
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
            Else
                ucnID.Value = dr("ID").ToString
                ucnNummer.Value = dr("NUMMER").ToString
                uctKurz.Value = dr("KURZ").ToString
                uctLang.Value = dr("LANG").ToString
                ucnLDNR.Value = dr("LDNR").ToString
                uccUnzulassig.ValueChecked = dr("UNZULASSIG")
                uccStandart.ValueChecked = dr("STANDART")
                uchKLRGruppe.ValueID = dr("ID_T_KLR_GRUPPE").ToString
                uchKLRGruppe.Value = dr("T_KLR_GRUPPE_NUMMER").ToString
                uchKLRGruppe.ValueLong = dr("T_KLR_GRUPPE_LANG").ToString
                uchACL.ValueID = dr("ID_ACL").ToString
                uchACL.Value = dr("ACL_KURZ").ToString
                uchACL.ValueLong = dr("ACL_LANG").ToString
            End If
            dr = Nothing
        End With
        ' Runs on every focus change. BeforeLeaveRow blocks row changes during an edit, so this
        ' does not end an edit by accident.
        EnableButtons(True)
    End Sub

#End Region

#Region "FORM - Button Aktion"

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        EnableButtons(False)
        bbiNeu.Tag = "NEW"
        ' Suggests the next key as the highest ID plus one, or 1 when the table is empty. For
        ' example, existing IDs 3 and 7 give 8.
        Dim strSQL As String = " SELECT  CASE WHEN " & _
                                " MAX(T_KLR_BETRIEBSNR.ID) IS NULL THEN 1 " & _
                               " ELSE MAX(T_KLR_BETRIEBSNR.ID)+1 " & _
                               " END AS NEW_ID " & _
                               " FROM T_KLR_BETRIEBSNR "
        Dim ID As String = Table(strSQL).Rows(0)("NEW_ID")
        ucnID.Value = ID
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
        ' Unlocking lets the user overwrite the suggested ID; ucnID_ValueChanged and Save still
        ' reject duplicates.
        ucnID.ValueLock = False
        ucnID.Focus()
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        EnableButtons(False)
        ' An empty Tag marks edit mode, so Save updates the focused row instead of inserting.
        bbiNeu.Tag = ""
        ucnNummer.Focus()
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        If RequiredCheckDX("", gcMain) = True Then
            ' The number is checked before the ID, so a duplicate number is reported first and the
            ' ID check is skipped.
            If UniqueNummer() = True Then
                Meldung("FE-GL-02", ucMssgBoxTyp.Achtung, "", "")
                ucnNummer.Focus()
            ElseIf UniqueID() = True Then
                Meldung("FE-GL-03", ucMssgBoxTyp.Achtung, "", "")
                ucnID.Focus()
            Else
                Dim NewID As Integer
                If bbiNeu.Tag = "NEW" Then
                    Dim strSQL As String = "midetor_T_KLR_BETRIEBSNR_INS"
                    ' Empty text fields go to the procedure as Nothing, and the two check boxes go
                    ' as decimal 1 or 0. ID_ACL is not among these parameters but is in the column
                    ' list passed to ExecuteFormatSQL below.
                    Dim SqlPa() As SqlParameter = {ParBindInt32("ID", ucnID.Value), _
                                                   ParBindDec("NUMMER", ucnNummer.ValueSize, 0, ucnNummer.Value), _
                                                   ParBindNVarCh("KURZ", uctKurz.ValueMaxLenght, If(uctKurz.Value = "", Nothing, uctKurz.Value)), _
                                                   ParBindNVarCh("LANG", uctLang.ValueMaxLenght, If(uctLang.Value = "", Nothing, uctLang.Value)), _
                                                   ParBindDec("LDNR", 10, 0, IIf(ucnLDNR.Value = "", Nothing, ucnLDNR.Value)), _
                                                   ParBindDec("STANDART", 1, 0, IIf(uccStandart.ValueChecked, 1, 0)), _
                                                   ParBindDec("UNZULASSIG", 1, 0, IIf(uccUnzulassig.ValueChecked, 1, 0)), _
                                                   ParBindInt32("ID_T_KLR_GRUPPE", uchKLRGruppe.ValueID)}
                    Table(strSQL, SqlPa)
                    NewID = CInt(ucnID.Value)
                Else
                    ' In edit mode the key comes from the focused grid row, not from the ID
                    ' control.
                    NewID = CInt(gvBetribsNr.GetDataRow(gvBetribsNr.FocusedRowHandle)("ID").ToString)
                End If
                ExecuteFormatSQL("T_KLR_BETRIEBSNR", "ID", NewID, {{"ID", ucnID}, {"NUMMER", ucnNummer}, {"KURZ", uctKurz.Value}, {"LANG", uctLang}, {"LDNR", ucnLDNR}, {"STANDART", uccStandart}, {"UNZULASSIG", uccUnzulassig}, {"ID_T_KLR_GRUPPE", uchKLRGruppe}, {"ID_ACL", uchACL}})
                ' Keeps at most one row flagged as standard. Saving ID 5 with the box checked sets
                ' STANDART = 0 on every row whose ID is not 5.
                If uccStandart.ValueChecked = True Then
                    Dim UpdateSQL As String = "UPDATE T_KLR_BETRIEBSNR SET STANDART = 0 WHERE ID <> " & NewID
                    ExecuteSQL(UpdateSQL)
                End If
                EnableButtons(True)
                ' Reloading with NewID puts focus back on the saved row.
                RefreshGrid(NewID)
            End If
        End If
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        Dim SelectID As Integer = CInt(gvBetribsNr.GetDataRow(gvBetribsNr.FocusedRowHandle)("ID").ToString)
        If C_Delete.T_KLR_BETRIEBSNR(SelectID) = True Then
            ' Deleting the local row moves focus to a neighbour. DoEvents lets the grid settle
            ' before that neighbour's ID is read for refocusing after the reload.
            gvBetribsNr.GetFocusedDataRow.Delete()
            Application.DoEvents()
            Dim dr As DataRow = gvBetribsNr.GetDataRow(gvBetribsNr.FocusedRowHandle)
            ' With no rows left, SelectID becomes 0 and RefreshGrid skips refocusing.
            If gvBetribsNr.FocusedRowHandle < 0 Then
                SelectID = Nothing
            Else
                SelectID = CInt(dr("ID").ToString)
            End If
            dr = Nothing
            RefreshGrid(SelectID)
            EnableButtons(True)
        End If
    End Sub

    Private Sub bbiClose_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        Close()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ' Reloads the focused row's stored values, which discards any unsaved edits in the
        ' controls.
        gvBetribsNr_FocusedRowChanged(Nothing, Nothing)
        ucnID.ValueLock = True
        EnableButtons(True)
    End Sub

    Private Sub gvBetribsNr_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvBetribsNr.BeforeLeaveRow
        ' bbiClose's enabled state acts as the browse-mode flag: while it is disabled, focus
        ' cannot leave the current row.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub F_A_T_KLR_BETRIEBSNR_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button means an edit is in progress.
        If bbiSpeichern.Enabled = True Then
            Select Case C_MsgboxMeldung.Show("SI-GL-22")
                Case MsgBoxResult.Yes
                    bbiSpeichern.PerformClick()
                    ' If Save is still enabled after the click, the save did not complete (for
                    ' example, a failed check), so the close is cancelled and the edits stay open.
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
        ' Runs on every close that is not cancelled, after the unsaved-edit prompt has been
        ' handled.
        SaveFormDX(Me, gcBetribsNr)
    End Sub

#End Region

#Region "EVENT - Funktion"

    ''' <summary>
    ''' Returns True when another row has the same NUMMER and the same UNZULASSIG flag. An empty
    ''' number or a missing focused row gives False. In edit mode the focused row itself is
    ''' excluded, so saving ID 4 with its own number 100 does not count as a clash.
    ''' </summary>
    Private Function UniqueNummer() As Boolean
        UniqueNummer = False
        If ucnNummer.Value = "" Or gvBetribsNr.FocusedRowHandle < 0 Then Exit Function
        Dim FiltrSQL As String
        If bbiNeu.Tag = "NEW" Then
            FiltrSQL = ""
        Else
            FiltrSQL = " AND T_KLR_BETRIEBSNR.ID <> " & gvBetribsNr.GetDataRow(gvBetribsNr.FocusedRowHandle)("ID").ToString
        End If
        Dim strSQL As String = "SELECT COUNT(T_KLR_BETRIEBSNR.KURZ) AS POCET " & _
                                " FROM T_KLR_BETRIEBSNR " & _
                                " WHERE T_KLR_BETRIEBSNR.NUMMER ='" & Replace(ucnNummer.Value, "'", "''") & "' AND T_KLR_BETRIEBSNR.UNZULASSIG = " & IIf(uccUnzulassig.ValueChecked, 1, 0) & FiltrSQL
        ' COUNT becomes a Boolean, so any count above zero means a duplicate exists.
        UniqueNummer = CBool(Table(strSQL).Rows(0)("POCET"))
    End Function

    ''' <summary>
    ''' Warns as soon as the number changes. Save repeats the same check before writing.
    ''' </summary>
    Private Sub ucnNummer_ValueChanged() Handles ucnNummer.ValueChanged
        If UniqueNummer() = True Then
            Meldung("FE-GL-02", ucMssgBoxTyp.Achtung, "", "")
            ucnNummer.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as UniqueNummer, keyed on ID. Text that does not parse as an Integer gives
    ''' False instead of an error.
    ''' </summary>
    Private Function UniqueID() As Boolean
        UniqueID = False
        If ucnID.Value = "" Or gvBetribsNr.FocusedRowHandle < 0 Then Exit Function
        Dim IdWert As Integer
        If Not Integer.TryParse(ucnID.Value, IdWert) Then Exit Function
        Dim FiltrSQL As String
        If bbiNeu.Tag = "NEW" Then
            FiltrSQL = ""
        Else
            FiltrSQL = " AND T_KLR_BETRIEBSNR.ID <> " & gvBetribsNr.GetDataRow(gvBetribsNr.FocusedRowHandle)("ID").ToString
        End If
        Dim strSQL As String = "SELECT COUNT(T_KLR_BETRIEBSNR.ID) AS POCET " & _
                                " FROM T_KLR_BETRIEBSNR " & _
                                " WHERE T_KLR_BETRIEBSNR.ID =" & IdWert.ToString(System.Globalization.CultureInfo.InvariantCulture) & FiltrSQL
        UniqueID = CBool(Table(strSQL).Rows(0)("POCET"))
    End Function

    Private Sub ucnID_ValueChanged() Handles ucnID.ValueChanged
        ' Warns and returns focus to the ID field while it still matches an existing key.
        If UniqueID() = True Then
            Meldung("FE-GL-03", ucMssgBoxTyp.Achtung, "", "")
            ucnID.Focus()
        End If
    End Sub

#End Region

#Region "EVENT - Export"

    ''' <summary>
    ''' One handler serves all export buttons; e.Item tells the shared export routine which format
    ''' was chosen.
    ''' </summary>
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToRTF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToPDF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToText.ItemClick, bbiExportToXLS.ItemClick
        LanviVo.c_grid.Export(gcBetribsNr, Me.gvBetribsNr, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Previews the grid with the form's caption as the title.
        DruckPreview(gcBetribsNr, Me.Text, 1)
    End Sub

    Private Sub rpgExport_CaptionButtonClick(sender As Object, e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) Handles rpgExport.CaptionButtonClick
        ' Shows the export popup menu at the cursor when the group's caption button is clicked.
        pmExport.ShowPopup(Control.MousePosition)
    End Sub

#End Region

#Region "EVENT - Gridview"

    Private Sub gvBetribsNr_DoubleClick(sender As Object, e As EventArgs) Handles gvBetribsNr.DoubleClick
        ' A double-click starts editing only when Edit is enabled and visible, and only when the
        ' click lands on a data row rather than a header or empty space.
        If bbiBearbeiten.Enabled = True And bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            Dim gv As DevExpress.XtraGrid.Views.Grid.GridView = sender
            Dim pt As New System.Drawing.Point
            pt = gv.GridControl.PointToClient(Control.MousePosition)
            Dim info As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            info = gv.CalcHitInfo(pt)
            If info.InRow = True Then
                bbiBearbeiten.PerformClick()
            End If
        End If
    End Sub

    Private Sub gvBetribsNr_RowCountChanged(sender As Object, e As EventArgs) Handles gvBetribsNr.RowCountChanged
        ' sender is an Object, so these calls are late-bound. The controls are refreshed only when
        ' the focused row is a data row; blank-handle cases are left to FocusedRowChanged.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvBetribsNr_FocusedRowChanged(Me.gvBetribsNr, Nothing)
        End If
    End Sub

#End Region

End Class
