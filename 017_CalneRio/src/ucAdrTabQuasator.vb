' Shows the T_QUASATOR rows that belong to one address in a grid, with a group of editors below it
' for the focused row, and lets the user add, edit, delete, export and print those rows. The host
' constructs the control with a C_AdrFormParameter, sets IdAdr and AdrTab, and then calls Run,
' which loads strings, menus, lookups and grid data. EnableButtons switches between browse mode
' (True) and edit mode (False), and IsEditMode is read back from the resulting state of the save
' button. Changing the focused row copies its columns into the editors. bbiNeu.Tag carries the
' "NEW" marker from ActionEdit to ActionSave, and BeforeLeaveRow locks the grid row while in edit
' mode.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ucAdrTabQuasator
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when called from a finalizer, where other managed objects must not be
        ' touched. components stays Nothing when no component needed a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call releases the child controls and the window handle, so it runs last, after
        ' the owned components are gone.
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents gvQuasator As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ucGMapData As ZenroRa.ucGMap
    Friend WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents pmReport As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bbiQGIS As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents tgsShowMapWO As DevExpress.XtraBars.BarToggleSwitchItem
    Friend WithEvents svgImageSmall As DevExpress.Utils.SvgImageCollection
    Friend WithEvents svgImageLarge As DevExpress.Utils.SvgImageCollection

#Region "Fields"
    ''' <summary>
    ''' Key of the owning address. It stays 0 until the host sets IdAdr, and it is used in every
    ''' query, save and delete.
    ''' </summary>
    Private _Id_Adr As Integer
    Private _IsReadOnly As Boolean
    ''' <summary>
    ''' Passed to the C_Adr checks and custom addons to identify this tab.
    ''' </summary>
    Private _AdrTab As String
    ''' <summary>
    ''' Only ever set to True, after a save or a delete. The host reads it through IsChanged.
    ''' </summary>
    Private _IsChanged As Boolean

    ''' <summary>
    ''' These events are Private but implement IAdrTabControls, so a host can subscribe only through
    ''' an IAdrTabControls reference, not through a ucAdrTabQuasator reference.
    ''' </summary>
    Private Event OnButtonCancelEditClick As IAdrTabControls.OnButtonCancelEditClickEventHandler Implements IAdrTabControls.OnButtonCancelEditClick
    Private Event OnButtonCloseClick As IAdrTabControls.OnButtonCloseClickEventHandler Implements IAdrTabControls.OnButtonCloseClick
    Private Event OnButtonSaveClick As IAdrTabControls.OnButtonSaveClickEventHandler Implements IAdrTabControls.OnButtonSaveClick
    Private Event OnCustomAction As LanreTo.DataAction Implements IAdrTabControls.OnCustomAction

    ''' <summary>
    ''' Supplies IsReadOnlyMain, AdrKatTyp, ID_Item and ActionName. The IsReadOnly getter
    ''' dereferences it, so the constructor needs a real instance.
    ''' </summary>
    Private frmParameter As C_AdrFormParameter
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection indexes from 1, not 0, and can also look items up by string
    ''' key.
    ''' </summary>
    Private colString As Collection

#End Region

#Region "implements IAdrTabControls"
    ''' <summary>
    ''' Controls exist only after InitializeComponent, so the rights lookup comes after it. Run must
    ''' follow once IdAdr is set, because every query filters by IdAdr.
    ''' </summary>
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        frmParameter = pfrmParameter
        _IsReadOnly = LanviVo.C_Rights.IsNodeReadOnly("ADR_TAB_QUASATOR")
    End Sub

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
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
            With gvQuasator
                ' A negative handle, meaning no focused row, gives 0. Prefixing "0" makes an empty
                ' ID parse as 0 instead of failing, so "57" becomes "057", which is 57, and ""
                ' becomes "0", which is 0.
                Return If(.FocusedRowHandle >= 0, CInt("0" & .GetDataRow(.FocusedRowHandle)("ID").ToString), 0)
            End With
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Or-combines the form-wide flag with this tab's own flag, so setting IsReadOnly to
            ' False cannot unlock a tab whose form has IsReadOnlyMain True.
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
            ' EnableButtons(False) enables the save button, so "save enabled" is the same thing as
            ' "editing".
            Return bbiSpeichern.Enabled
        End Get
    End Property

    <System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        ' RefreshData copies the editors' ValueCaption into the grid headers, so strings and
        ' lookups are loaded before the grid.
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabQuasator", True)

        Dim WfpforAction = New C_FormAction(Me, "F_Adresse")
        WfpforAction.InitCustomActionMenu()
        ' A lambda is passed so the action reads IdAdr at the moment it runs, not at the moment it
        ' is set up.
        WfpforAction.CustomRibbonAction("ADR_TAB_QUASATOR", Function() IdAdr)
        ' After any addon finishes, the grid is reloaded with no preferred row (0).
        AddHandler WfpforAction.ActionAfterAddonExecuted, Sub(pResultState As Integer)
                                                              RefreshData(0)
                                                          End Sub
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ValueData()
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        ' Restores the saved grid layout after the data is bound. Closing saves it again.
        LanviVo.C_Position.LoadUctDX(Me, {gcQuasator})

        ' A host opening with ActionName "NEW" lands directly in edit mode with cleared editors.
        If frmParameter.ActionName = "NEW" Then ActionEdit(True)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        LanviVo.C_Position.SaveUctDX(Me, {gcQuasator})
        ' Always returns True, so this tab never vetoes closing.
        Return True
    End Function

    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' True means browse mode: editors disabled, grid and browse buttons enabled, save and
        ' cancel disabled. False reverses each of these.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcQuasators)
        gcQuasator.Enabled = pValue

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
        bbiClose.Enabled = pValue
        ' The first report button is hidden on every call, whatever pValue is.
        bbiR_ADR01.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        ' Assigns the result of a comparison: the special-actions group is visible only when
        ' bbiAlert's visibility is Always.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = DevExpress.XtraBars.BarItemVisibility.Always

        Call C_Menu.SetRibbonObjectVisibility(rcAdr)
        ' Lets the host react each time the button state changes.
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
        ' Fills the organisation lookup editor from the ACL user query.
        LanviVo.C_Comm.uchSQL(uchWOACLOrg, C_Uni.SQL_ACL_USER_ALL(False))
    End Sub

    ''' <summary>The forest sites (T_QUASATOR) whose owner is this address.</summary>
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        ' Rebinds the grid to the result of the selection procedure for the current IdAdr.
        gcQuasator.DataSource = DorlaVex.C_Data.Table("wfp_ADR_T_QUASATOR_SEL", {DorlaVex.C_Data.ParBindInt32("ID_ADR", IdAdr)})
        With gvQuasator
            ' Only the listed fields keep a visible column, captioned like their editor. Any other
            ' column, including LDNR, STANDART and any column a changed procedure adds, is hidden
            ' and removed from the customization form.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "ACL_KURZ" : .Columns(i).Caption = uchWOACLOrg.ValueCaption
                    Case "WO1" : .Columns(i).Caption = uctWO1.ValueCaption
                    Case "WO2" : .Columns(i).Caption = uctWO2.ValueCaption
                    Case "WO3" : .Columns(i).Caption = uctWO3.ValueCaption
                    Case "WO4" : .Columns(i).Caption = uctWO4.ValueCaption
                    Case "WO5" : .Columns(i).Caption = uctWO5.ValueCaption
                    Case "WO6" : .Columns(i).Caption = uctWO6.ValueCaption
                    Case "ORTSNAME" : .Columns(i).Caption = uctOrtsname.ValueCaption
                    Case "LANG" : .Columns(i).Caption = uctLang.ValueCaption
                    Case "HEKTAR" : .Columns(i).Caption = ucnHektar.ValueCaption
                    Case "UNZULASSIG" : .Columns(i).Caption = uccWOUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Forces the view to build its rows now so that SetGridRowFocus has rows to search.
        gcQuasator.ForceInitialize()
        Call C_Adr.SetGridRowFocus(pIdItem, gvQuasator)
        ' Called directly, because focus may land on the same handle as before the reload and so
        ' raise no event. The handler ignores e, so Nothing is safe to pass.
        gvQuasator_FocusedRowChanged(gvQuasator, Nothing)
    End Sub

    Private Sub gvQuasator_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvQuasator.FocusedRowChanged
        ' GetDataRow returns Nothing for a negative handle, for example an empty grid, and the
        ' editors are then cleared.
        Dim aRow As DataRow = gvQuasator.GetDataRow(gvQuasator.FocusedRowHandle)
        If aRow Is Nothing Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcQuasators)
        Else
            uchWOACLOrg.ValueID = aRow("ID_ACL_ORG").ToString
            uchWOACLOrg.Value = aRow("ACL_KURZ").ToString
            uctWO1.Value = aRow("WO1").ToString
            uctWO2.Value = aRow("WO2").ToString
            uctWO3.Value = aRow("WO3").ToString
            uctWO4.Value = aRow("WO4").ToString
            uctWO5.Value = aRow("WO5").ToString
            uctWO6.Value = aRow("WO6").ToString
            uctOrtsname.Value = aRow("ORTSNAME").ToString
            uctLang.Value = aRow("LANG").ToString
            ucnHektar.Value = aRow("HEKTAR").ToString
            ucnLDNR.Value = aRow("LDNR").ToString
            ' A NULL in the database shows as unchecked, while any other value goes through CBool.
            uccWOUnzulassig.ValueChecked = Not IsDBNull(aRow("UNZULASSIG")) AndAlso CBool(aRow("UNZULASSIG"))
            uccStandart.ValueChecked = Not IsDBNull(aRow("STANDART")) AndAlso CBool(aRow("STANDART"))
        End If
    End Sub

    ''' <summary>Inserts (new) or updates the focused forest site, with this address as its owner. Returns its ID, 0 when nothing was saved.</summary>
    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' Each early return of 0 leaves edit mode on, so the user can correct the input.
        If Not ValidateChildren() Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcQuasators) Then Return 0

        ' "0" is passed as the key when bbiNeu.Tag says "NEW". Otherwise the focused row's ID is
        ' passed.
        Dim pIdWO As String = If(bbiNeu.Tag = "NEW", "0", CStr(IdItem))
        ' Pairs of column name and value. Editors are passed as controls rather than their values,
        ' and the owner column ID_ADR_WB takes IdAdr.
        Dim _Values(,) As Object = {{"ID_ADR_WB", IdAdr},
                                    {"ID_USERS_ANDERUNG", LanviVo.C_SharedData.ID_User},
                                    {"DATUM_ANDERUNG", "GETDATE()"},
                                    {"ID_ACL_ORG", uchWOACLOrg},
                                    {"WO1", uctWO1},
                                    {"WO2", uctWO2},
                                    {"WO3", uctWO3},
                                    {"WO4", uctWO4},
                                    {"WO5", uctWO5},
                                    {"WO6", uctWO6},
                                    {"ORTSNAME", uctOrtsname},
                                    {"LANG", uctLang},
                                    {"HEKTAR", ucnHektar},
                                    {"LDNR", ucnLDNR},
                                    {"UNZULASSIG", uccWOUnzulassig},
                                    {"STANDART", uccStandart}}
        LanviVo.C_Layout.ExecuteFormatSQL("T_QUASATOR", "ID", pIdWO, _Values)
        ' pId is read from pIdWO after ExecuteFormatSQL and is used to refocus the saved row. For
        ' an update of row 57 it is 57.
        Dim pId As Integer = CInt("0" & pIdWO)
        ' Stamps the address itself with the time its sub-data changed. The integer IdAdr is
        ' concatenated into the SQL text.
        DorlaVex.C_Data.ExecuteSQL("UPDATE ADR SET DATUM_ANDERUNG_SUBDATA = GETDATE() WHERE ID = " & IdAdr)
        _IsChanged = True
        ' Cleared so that a following save updates rather than inserts.
        bbiNeu.Tag = ""

        ' The row is already written when this check fails. BeforeLeaveRow blocks focus moves
        ' while bbiClose is disabled, so browse mode is turned on first to let RefreshData refocus
        ' the saved row, and edit mode is then restored. Returning 0 signals the failure.
        If Not C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) Then
            EnableButtons(True)
            RefreshData(pId)
            EnableButtons(False)
            Return 0
        End If

        ' Same ordering as above: browse mode first, so that the refocus is allowed.
        EnableButtons(True)
        RefreshData(pId)
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvQuasator)
        ' Hosts receive the saved row's ID.
        RaiseEvent OnButtonSaveClick(pId)
        Return pId
    End Function

    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' Records new versus edit for ActionSave to read.
        bbiNeu.Tag = If(pNew, "NEW", "")
        If IsReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Warnung, "", "")
            Return False
        End If
        If pNew Then
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcQuasators)
        Else
            ' Editing needs a focused row. A new row does not.
            If gvQuasator.FocusedRowHandle < 0 Then
                LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Warnung, "", "")
                Return False
            End If
            If Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then Return False
        End If

        ' The addon runs while the grid is still in browse state, before the editors unlock.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvQuasator)
        EnableButtons(False)
        ' Puts the cursor in the first editor.
        uctWO1.Focus()
        Return True
    End Function

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If IsReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25")
            Return False
        End If
        If gvQuasator.FocusedRowHandle < 0 Then
            LanviVo.C_MssgBox.Meldung("FE-GL-01")
            Return False
        End If
        ' Any answer other than Yes cancels the delete.
        If Not LanviVo.C_MssgBox.Meldung("SI-GL-01", LanviVo.ucMssgBoxTyp.YesNo) = MsgBoxResult.Yes Then Return False

        ' The addon runs before the delete, while the row still exists and is focused.
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvQuasator)
        ' Deletes through a stored procedure that also receives the acting user.
        DorlaVex.C_Data.ExecuteSQL("wfp_T_QUASATOR_DEL", DorlaVex.C_Data.ParBindInt32("ID", IdItem), DorlaVex.C_Data.ParBindInt32("ID_USERS", LanviVo.C_SharedData.ID_User))
        _IsChanged = True
        ' Reloads with no preferred row, because the deleted row is gone.
        RefreshData(0)
        EnableButtons(True)
        Return True
    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        ' Drops the "NEW" marker, unlocks the grid and reloads the editors from the focused row,
        ' discarding unsaved input.
        bbiNeu.Tag = ""
        EnableButtons(True)
        gvQuasator_FocusedRowChanged(gvQuasator, Nothing)
    End Sub

    Private Sub bbiNeu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ' PerformClick runs ActionSave. Only a successful save leaves browse mode, where the save
        ' button is disabled, so a failed or refused save keeps the form open.
        bbiSpeichern.PerformClick()
        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the delegate field that VB creates for the event. It is
        ' Nothing when no host subscribed, and in that case the parent form is closed directly, if
        ' there is one.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvQuasator)
    End Sub

    Private Sub Export_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' One handler serves seven export buttons, and e.Item tells Export which format to
        ' produce.
        LanviVo.c_grid.Export(gcQuasator, gcQuasator.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview title is the control text padded with trailing spaces.
        JalviVia.C_PrintXtra.DruckPreview(gcQuasator, Me.Text & "      ", 1)
    End Sub

    Private Sub gvQuasator_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvQuasator.BeforeLeaveRow
        ' bbiClose is disabled in edit mode, so the focused row cannot change and overwrite the
        ' editors mid-edit.
        e.Allow = bbiClose.Enabled
    End Sub
#End Region

End Class
