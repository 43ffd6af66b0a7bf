' Lists the certificates (ADR_ZERT) of one address in a grid, shows the focused one in detail
' fields with its logo, and lets certificates be added, edited and deleted. A second page lists,
' read-only, the certificates of the association named in the address's ADR_WB row. Focusing a row
' fills the detail fields and also puts the buttons back in view state, so RefreshData,
' ActionEditCancel and the grid events all pass through gvZert_FocusedRowChanged. ActionEdit marks
' a new record in bbiNeu.Tag and enters edit state, in which the grid, the FBG page and leaving
' the row are blocked. ActionSave then inserts or updates the fields, writes the logo separately
' and reloads.
Imports System.IO
Imports CalbeTra
Imports ObraBex
Imports LanviVo
Imports JalviVia
Imports DorlaVex

Partial Public Class ucAdrTabZert
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ' True marks a new record, so ActionEdit clears the fields and ActionSave inserts.
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' A save that stops early leaves bbiSpeichern enabled, and then the tab stays open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        ' The details are refilled from the grid row before OnButtonCancelEditClick is raised.
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ' ActionDelete makes its own read-only, focus and confirmation checks.
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' With no close handler attached, the hosting form is closed instead.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves all seven export items. The clicked item is passed to c_grid.Export
        ' along with the own-certificate grid.
        c_grid.Export(gcZert, gcZert.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' Only the address's own certificate grid is previewed, not the FBG grid.
        JalviVia.C_PrintXtra.DruckPreview(gcZert, Me.Text & "      ", 1)
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim lForm As New F_Alert
        ' Alerts are opened for the object type "ADR" with this address's ID, and the form is
        ' disposed once RunInForm returns.
        lForm.RunInForm("ADR", IdAdr)
        lForm.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' The certificate grid is passed so the info can refer to the focused certificate.
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvZert)
    End Sub

    ''' <summary>
    ''' The logo goes to the certificate of the tab that is shown (own or FBG), as the raw file
    ''' bytes.
    ''' </summary>
    Private Sub bbiLogoAdd_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoAdd.ItemClick
        Using dlg As New OpenFileDialog()
            dlg.Filter = "Foto (*.jpg;*.bmp;*.gif;*.png;*.svg)|*.jpg;*.bmp;*.gif;*.png;*.svg;"
            dlg.RestoreDirectory = True
            dlg.Multiselect = False
            ' Only one existing file can be chosen, and the dialog returns to its start folder
            ' afterwards.
            dlg.CheckFileExists = True
            If dlg.ShowDialog() = DialogResult.OK Then
                ' The bytes are held only in the picture edit. They reach the database when
                ' ActionSave writes peZertLogo.
                CurrentLogo().EditValue = File.ReadAllBytes(dlg.FileName)
            End If
        End Using
    End Sub

    Private Sub bbiLogoDel_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLogoDel.ItemClick
        ' A cleared logo is written as DBNull on the next save.
        CurrentLogo().EditValue = Nothing
    End Sub

    Private Function CurrentLogo() As DevExpress.XtraEditors.PictureEdit
        ' The logo buttons work only in edit state, and ActionEdit first selects xtpZert, so this
        ' normally returns peZertLogo.
        Return If(xtcZert.SelectedTabPage Is xtpZertFBG, peZertLogoFBG, peZertLogo)
    End Function

    ''' <summary>
    ''' showing details of the selected certificate
    ''' </summary>
    Private Sub gvZert_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZert.FocusedRowChanged
        ' The row is fetched before the handle check but is used only in the Else branch, where
        ' the handle is valid.
        Dim aRow As DataRow = gvZert.GetDataRow(gvZert.FocusedRowHandle)

        ' A negative handle means no data row is focused, for example in an empty grid, so the
        ' fields and the logo are emptied.
        If gvZert.FocusedRowHandle < 0 Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZerti)
            peZertLogo.EditValue = Nothing
        Else
            uchZertArt.ValueID = aRow("ID_T_ZERT_ART").ToString
            uchZertArt.Value = aRow("T_ZERT_ARTKURZ").ToString
            uchZertArt.ValueLong = aRow("T_ZERT_ARTLANG").ToString
            uctZertNr.Value = aRow("NUMMER").ToString
            ucnZertProzent.Value = aRow("PROZENT").ToString
            ucdZertDatumVon.Value = aRow("DAT_VON")
            ucdZertDatumBis.Value = aRow("DAT_BIS")
            uctZertDokument.Value = aRow("DOKUMENT").ToString
            ucrZertBemerkung.Value = aRow("BEMERKUNG").ToString
            uccZertUnzulassig.ValueChecked = aRow("UNZULASSIG")
            uchZertNationen.ValueID = aRow("ID_T_NATIONEN").ToString
            uchZertNationen.Value = aRow("T_NATIONEN_KURZ").ToString
            uchZertNationen.ValueLong = aRow("T_NATIONEN_LANG").ToString
            uctLogolizenznummer.Value = aRow("LOGOLIZENZNUMMER").ToString
            ' A NULL logo becomes Nothing, which leaves the picture edit empty.
            peZertLogo.EditValue = If(IsDBNull(aRow("LOGO")), Nothing, aRow("LOGO"))
        End If
        aRow = Nothing

        ' Every focus change returns the buttons to view state. A caller that must stay in edit
        ' state has to call EnableButtons(False) afterwards, as ActionSave does.
        EnableButtons(True)
    End Sub

    ''' <summary>
    ''' start editing the selected certificate
    ''' </summary>
    Private Sub gvZert_DoubleClick(sender As Object, e As EventArgs) Handles gvZert.DoubleClick
        ' Double-click edits only when editing is possible and the edit button is visible.
        If bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso bbiBearbeiten.Visibility = DevExpress.XtraBars.BarItemVisibility.Always Then
            With CType(sender, DevExpress.XtraGrid.Views.Grid.GridView)
                ' The hit test at the mouse position keeps a double-click on a header or empty
                ' area from starting an edit.
                Dim hitInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = .CalcHitInfo(.GridControl.PointToClient(MousePosition))
                If hitInfo.InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    Private Sub gvZert_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZert.BeforeLeaveRow
        ' Focus may leave a row only while bbiClose is enabled, i.e. not while editing.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvZert_RowCountChanged(sender As Object, e As EventArgs) Handles gvZert.RowCountChanged
        ' sender is used late-bound. When rows are added or removed while a row is focused, the
        ' detail fields are refilled from it.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvZert_FocusedRowChanged(gvZert, Nothing)
        End If
    End Sub

#Region "implements IAdrTabControls"
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        frmParameter = pfrmParameter
        ' The rights of node ADR_TAB_ZERT set only the tab's own flag, and IsReadOnly adds the
        ' main form's flag.
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ZERT")
    End Sub

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(value As Integer)
            _Id_Adr = value
        End Set
    End Property

    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            With gvZert
                ' With no focused row, the result is 0. Otherwise the ID is prefixed with "0", so
                ' "" gives 0 and "8" gives 8.
                Return If(.FocusedRowHandle >= 0, CInt("0" & .GetDataRow(.FocusedRowHandle)("ID").ToString), 0)
            End With
        End Get
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The setter changes only _IsReadOnly, so a read-only main form keeps the tab
            ' read-only whatever is assigned.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons enables the save button exactly in edit state.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    <ComponentModel.DesignerSerializationVisibility(ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabZert", True)

        Dim WfpforAction = New C_FormAction(Me, "F_Adresse")
        WfpforAction.InitCustomActionMenu()
        ' A lambda is passed, so the address ID is read when an action runs.
        WfpforAction.CustomRibbonAction("ADR_TAB_ZERT", Function() IdAdr)
        ' After a custom addon has run, the grids are reloaded with no row preselected.
        AddHandler WfpforAction.ActionAfterAddonExecuted, Sub(pResultState As Integer)
                                                              RefreshData(0)
                                                          End Sub
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ValueData()
        ' The certificate given by the form parameter is focused after loading.
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        ' The saved layouts of both grids are restored here and stored again in Closing.
        LanviVo.C_Position.LoadUctDX(Me, {gcZert, gcZertFBG})

        If frmParameter.ActionName = "NEW" Then ActionEdit(True)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' The layouts are stored, and closing is never refused.
        LanviVo.C_Position.SaveUctDX(Me, {gcZert, gcZertFBG})
        Return True
    End Function

    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' The detail fields are editable only in edit state (pValue False); the FBG page is never editable.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcZerti)
        ' The FBG detail fields are never editable. The grid and the FBG page are disabled while
        ' editing, so the edited certificate stays focused.
        JalviVia.C_Layout.EnabledGroupBoxDX(False, gcZertiFBG)
        gcZert.Enabled = pValue
        xtpZertFBG.PageEnabled = pValue

        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        ' The logo buttons work the opposite way to the others and are enabled only in edit state.
        bbiLogoAdd.Enabled = Not pValue
        bbiLogoDel.Enabled = Not pValue
        bbiClose.Enabled = pValue
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' The special-actions group is shown only while bbiAlert's visibility is Always.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Call C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
        ' The lookups list only entries with UNZULASSIG = 0, ordered by LDNR.
        C_Comm.uchSQL(uchZertArt, "SELECT T_ZERT_ART.ID, T_ZERT_ART.KURZ, T_ZERT_ART.LANG FROM T_ZERT_ART WHERE T_ZERT_ART.UNZULASSIG=0 ORDER BY T_ZERT_ART.LDNR")
        C_Comm.uchSQL(uchZertNationen, "SELECT T_NATIONEN.ID,T_NATIONEN.KURZ_NATIO,T_NATIONEN.LANG FROM T_NATIONEN WHERE T_NATIONEN.UNZULASSIG=0 ORDER BY T_NATIONEN.LDNR")
    End Sub

    ''' <summary>The address's certificates, and on the FBG page those of the association (ADR_WB.ID_ADR_WBFBG) it belongs to.</summary>
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        gcZert.DataSource = C_Data.Table("wfp_ADR_ZERT_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})
        ' Captions and hidden columns are set on the new columns before the grid is initialized
        ' and the row is focused.
        SetZertColumns(gvZert)
        gcZert.ForceInitialize()
        Call C_Adr.SetGridRowFocus(pIdItem, gvZert)
        ' Filling the details here also returns the buttons to view state.
        gvZert_FocusedRowChanged(gvZert, Nothing)

        ' IdAdr is appended to a literal "0", so address 5 gives "WHERE ID_ADR = 05".
        Dim dtWB As DataTable = C_Data.Table("SELECT ID_ADR_WBFBG FROM ADR_WB WHERE ID_ADR = 0" & IdAdr)
        ' No ADR_WB row, or an empty association, gives 0 as the association ID.
        Dim pIdFBG As Integer = If(dtWB.Rows.Count > 0, CInt("0" & dtWB.Rows(0)("ID_ADR_WBFBG").ToString), 0)
        dtWB = Nothing
        ' The FBG grid is loaded by the same procedure as the own grid, with the association's ID.
        gcZertFBG.DataSource = C_Data.Table("wfp_ADR_ZERT_SEL", {C_Data.ParBindInt32("ID_ADR", pIdFBG)})
        SetZertColumns(gvZertFBG)
        ' The FBG details are filled from whatever row the new data focuses.
        gvZertFBG_FocusedRowChanged(gvZertFBG, Nothing)
    End Sub

    Private Sub SetZertColumns(gv As DevExpress.XtraGrid.Views.Grid.GridView)
        ' Both grids get the same treatment. Known fields take the caption of their detail
        ' control, so grid and fields read alike, and every other column is hidden and kept out of
        ' the customization form.
        For i As Integer = 0 To gv.Columns.Count - 1
            Select Case gv.Columns(i).FieldName
                Case "T_ZERT_ARTKURZ" : gv.Columns(i).Caption = uchZertArt.ValueCaption
                Case "NUMMER" : gv.Columns(i).Caption = uctZertNr.ValueCaption
                Case "PROZENT" : gv.Columns(i).Caption = ucnZertProzent.ValueCaption
                Case "DAT_VON" : gv.Columns(i).Caption = ucdZertDatumVon.ValueCaption
                Case "DAT_BIS" : gv.Columns(i).Caption = ucdZertDatumBis.ValueCaption
                Case "DOKUMENT" : gv.Columns(i).Caption = uctZertDokument.ValueCaption
                Case "UNZULASSIG" : gv.Columns(i).Caption = uccZertUnzulassig.ValueCaption
                Case Else
                    gv.Columns(i).Visible = False
                    gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End Select
        Next
    End Sub

    Private Sub gvZertFBG_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZertFBG.FocusedRowChanged
        Dim aRow As DataRow = gvZertFBG.GetDataRow(gvZertFBG.FocusedRowHandle)
        ' Unlike the own grid, this checks the row itself. It never touches the buttons, since the
        ' FBG page is only for viewing.
        If aRow Is Nothing Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZertiFBG)
            peZertLogoFBG.EditValue = Nothing
        Else
            uchZertArtFBG.ValueID = aRow("ID_T_ZERT_ART").ToString
            uchZertArtFBG.Value = aRow("T_ZERT_ARTKURZ").ToString
            uctZertNrFBG.Value = aRow("NUMMER").ToString
            ucnZertProzentFBG.Value = aRow("PROZENT").ToString
            ucdZertDatumVonFBG.Value = aRow("DAT_VON")
            ucdZertDatumBisFBG.Value = aRow("DAT_BIS")
            uctZertDokumentFBG.Value = aRow("DOKUMENT").ToString
            ucrZertBemerkungFBG.Value = aRow("BEMERKUNG").ToString
            uccZertUnzulassigFBG.ValueChecked = aRow("UNZULASSIG")
            uctLogolizenznummerFBG.Value = aRow("LOGOLIZENZNUMMER").ToString
            peZertLogoFBG.EditValue = If(IsDBNull(aRow("LOGO")), Nothing, aRow("LOGO"))
        End If
    End Sub

    ''' <summary>Inserts (new) or updates the focused certificate. Returns its ID, 0 when nothing was saved.</summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        If Not ValidateChildren() Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcZerti) Then Return 0

        ' A new record gets ID "0", and an edit uses the focused row's ID.
        Dim pIdZert As String = If(bbiNeu.Tag = "NEW", "0", CStr(IdItem))
        ' Each pair names an ADR_ZERT column and its source, which is either a fixed value or the
        ' control whose value is written.
        Dim _Values(,) As Object = {{"ID_ADR", IdAdr},
                                    {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                    {"ID_T_ZERT_ART", uchZertArt},
                                    {"NUMMER", uctZertNr},
                                    {"PROZENT", ucnZertProzent},
                                    {"DAT_VON", ucdZertDatumVon},
                                    {"DAT_BIS", ucdZertDatumBis},
                                    {"DOKUMENT", uctZertDokument},
                                    {"BEMERKUNG", ucrZertBemerkung},
                                    {"UNZULASSIG", uccZertUnzulassig},
                                    {"ID_T_NATIONEN", uchZertNationen},
                                    {"LOGOLIZENZNUMMER", uctLogolizenznummer}}
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_ZERT", "ID", pIdZert, _Values)
        ' The ID is read back from pIdZert after the call, and the "0" prefix turns an empty
        ' string into 0.
        Dim pId As Integer = CInt("0" & pIdZert)
        ' The logo bytes go in a separate parameterized UPDATE as VarBinary, and an empty picture
        ' is written as DBNull.
        C_Data.ExecuteSQL("UPDATE ADR_ZERT SET LOGO = @LOGO WHERE ID = @ID",
                          C_Data.ParBindVarBinary("LOGO", If(peZertLogo.EditValue Is Nothing, DBNull.Value, peZertLogo.EditValue)),
                          C_Data.ParBindInt32("ID", pId))
        ' The parent address's DATUM_ANDERUNG_SUBDATA is touched so the address records a change
        ' to its sub-data.
        C_Data.ExecuteSQL("UPDATE ADR SET DATUM_ANDERUNG_SUBDATA = GETDATE() WHERE ID = " & IdAdr)
        _IsChanged = True
        ' With the tag cleared, a later save uses IdItem, the focused row, instead of "0".
        bbiNeu.Tag = ""

        ' The data is already written. The reload shows it, but the reload's focus change forces
        ' view state, so EnableButtons(False) puts the tab back into edit state before 0 is
        ' returned.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            EnableButtons(True)
            RefreshData(pId)
            EnableButtons(False)
            Return 0
        End If

        EnableButtons(True)
        ' The reload focuses the saved certificate. The SAVE addon then runs, and
        ' OnButtonSaveClick reports its ID.
        RefreshData(pId)
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvZert)
        RaiseEvent OnButtonSaveClick(pId)
        Return pId
    End Function

    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' The tag is set first so that ActionSave can tell a new record from an edit.
        bbiNeu.Tag = If(pNew, "NEW", "")
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Warnung, "", "")
            Return False
        End If
        ' The own-certificate page is brought to the front, since only its fields and logo are
        ' edited.
        xtcZert.SelectedTabPage = xtpZert
        If pNew Then
            ' A new record starts from empty fields and no logo, and it skips the row and custom
            ' checks below.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZerti)
            peZertLogo.EditValue = Nothing
        Else
            ' Editing needs a focused certificate, otherwise warning FE-GL-01 is shown.
            If gvZert.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Warnung, "", "")
                Return False
            End If
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False
        End If

        ' The EDIT addon runs before the fields are unlocked, and focus then goes to the
        ' certificate type.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvZert)
        EnableButtons(False)
        uchZertArt.Focus()
        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25")
            Return False
        End If
        If gvZert.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01")
            Return False
        End If
        ' Nothing is deleted unless the user answers Yes to SI-GL-01.
        If Not C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then Return False

        ' The DELETE addon runs while the certificate still exists and is focused.
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvZert)
        ' The delete procedure receives the focused certificate's ID and the current user.
        C_Data.ExecuteSQL("wfp_ADR_ZERT_DEL", C_Data.ParBindInt32("ID", IdItem), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
        _IsChanged = True
        ' After the delete, the grids are reloaded with no row preselected.
        RefreshData(0)
        EnableButtons(True)
        Return True
    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        ' Cancelling drops the new-record mark, and the detail fields are refilled from the
        ' focused grid row.
        bbiNeu.Tag = ""
        EnableButtons(True)
        gvZert_FocusedRowChanged(gvZert, Nothing)
    End Sub
#End Region

End Class
