' Shows the fee records of one address in a grid and lets the user create, edit, save and delete
' them through ribbon buttons. Run sets up localisation, custom ribbon actions and reports, loads
' the grid and restores its saved layout. Focusing a grid row copies its values into the edit
' group box. EnableButtons switches between browse mode (grid active, group box locked) and edit
' mode (group box editable, save and cancel enabled), and IsEditMode is read back from that button
' state. ActionEdit leaves "NEW" in bbiNeu.Tag, and ActionSave uses it to choose between inserting
' a row and updating the focused one.
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports DevExpress.Utils
Imports LanreTo
Imports LanviVo
Imports DorlaVex
Imports CalbeTra
Imports JalviVia
Imports MidetorLocCore
Imports Microsoft.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports ObraBex
Imports System.Linq


Partial Public Class ucAdrTabGebuhren
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Address whose fees are listed; it is the ID_ADR parameter for the select and insert
    ''' procedures and the key for the ADR timestamp update.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    ''' <summary>
    ''' Tab-level read-only flag taken from the rights node; IsReadOnly combines it with the
    ''' form-wide flag.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    ''' <summary>
    ''' Set to True after a successful save or delete and never reset in this class.
    ''' </summary>
    Private _IsChanged As Boolean = False


    Public Sub New(ByVal pfrmParameter As C_AdrFormParameter)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        frmParameter = pfrmParameter
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_GEBUHREN")

    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property

    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            With gvGebuhren
                If .FocusedRowHandle >= 0 Then
                    ' Prefixing "0" turns an empty ID into 0 instead of failing, while "12"
                    ' becomes "012", which is 12.
                    Return CInt("0" & .GetDataRow(.FocusedRowHandle).Item("ID").ToString)
                End If
            End With
            Return 0
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The setter only changes the tab-level flag, so a read-only main form keeps the tab
            ' read-only whatever is assigned here.
            IsReadOnly = frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
            _IsReadOnly = value
        End Set
    End Property

    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            IsChanged = _IsChanged
        End Get
    End Property

    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' EnableButtons enables the save button only in edit mode, so its state doubles as the
            ' mode flag.
            IsEditMode = bbiSpeichern.Enabled
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            AdrTab = _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run
        C_Loc.LoadFormStrings(Me, "ucAdrTabGebuhren", True)
        With New C_FormAction(Me, "F_Adresse")
            .InitCustomActionMenu()
            ' The lambda is evaluated when the action runs, so it sees the current IdAdr rather
            ' than the value at setup time.
            .CustomRibbonAction("ADR_TAB_GEBUHREN", Function() CStr(IdAdr))
            ' After an add-on has run, the tab returns to browse mode and reloads with 0 as the
            ' row to focus.
            AddHandler .ActionAfterAddonExecuted, Sub()
                                                      EnableButtons(True)
                                                      RefreshData(0)
                                                  End Sub
        End With
        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        ValueData()
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        ' The saved layout is applied after RefreshData has created the columns, and the requested
        ' row is focused again once that layout is in place.
        C_Position.LoadUctDX(Me, {gcGebuhren})
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvGebuhren)
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Closing only stores the grid layout and always returns True, so it never blocks closing.
        C_Position.SaveUctDX(Me, {gcGebuhren})
        Closing = True
    End Function

    ''' <summary>
    ''' pValue True means browse mode and False means edit mode; the group box and the save and
    ''' cancel buttons take the opposite state of the others.
    ''' </summary>
    Public Sub EnableButtons(ByVal pValue As Boolean) Implements IAdrTabControls.EnableButtons

        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcGebuhr)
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
        ' Report item R_ADR01 is hidden in both modes.
        bbiR_ADR01.Visibility = BarItemVisibility.Never
        ' The special-actions group is shown only when the alert button is set to always visible.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always
        bbiClose.Enabled = pValue
        If pValue = True Then gcGebuhren.Focus()

        C_Menu.SetRibbonObjectVisibility(rcAdr)
        ' Tells the host that the button state changed, passing the address id.
        RaiseEvent OnCustomAction(Me.IdAdr, "ENABLEBUTTONS")

    End Sub

    ''' <summary>
    ''' Has no body, so Run's call to it does nothing.
    ''' </summary>
    Public Sub ValueData() Implements IAdrTabControls.ValueData

    End Sub

    Public Sub RefreshData(ByVal pIdItem As Integer) Implements IAdrTabControls.RefreshData

        ' The whole fee list of the address is reloaded and rebinding replaces the previous data
        ' source.
        gcGebuhren.DataSource = C_Data.Table("midetor_ADR_GEBUHREN_FBG_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})
        With gvGebuhren
            ' Headers for the three edited fields take the captions of their edit controls. Every
            ' other column, ID included, is hidden and kept out of the customization form but
            ' stays in the data rows, where IdItem and ActionSave read it.
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NAME"
                        .Columns(i).Caption = uctGebuhrBezeich.ValueCaption
                    Case "WERT"
                        .Columns(i).Caption = ucnGebuhrWert.ValueCaption
                    Case "KENNZEICHEN"
                        .Columns(i).Caption = uctGebuhrKennzeich.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With

        ' Without grouping, every row handle refers to a data row, which the FocusedRowHandle >= 0
        ' checks throughout the class rely on.
        gvGebuhren.ClearGrouping()
        gcGebuhren.ForceInitialize()

        gvGebuhren.OptionsSelection.EnableAppearanceFocusedCell = False

        ' pIdItem is 0 when nothing specific should be focused, for example after the last row was
        ' deleted.
        C_Adr.SetGridRowFocus(pIdItem, gvGebuhren)

    End Sub

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel

        EnableButtons(True)

        ' Re-reading the focused row puts its stored values back into the controls, discarding
        ' unsaved edits; the handler does not use its arguments, so Nothing is passed.
        gvGebuhren_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete

        Dim lId_AdrGebuhrenFBG As String

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        With gvGebuhren
            If .FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If

            ' The DELETE add-on runs before the confirmation prompt, so it also runs when the user
            ' answers No.
            C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvGebuhren)
            lId_AdrGebuhrenFBG = CType(gvGebuhren.GetDataRow(gvGebuhren.FocusedRowHandle)("ID").ToString, String)

            If ADR_GEBUHREN_FBG(lId_AdrGebuhrenFBG) = True Then
                Dim lRow As DataRow

                ' Removing the row locally moves focus to a neighbouring row, whose ID becomes the
                ' row to refocus after the reload; with no rows left the id is 0.
                .GetFocusedDataRow.Delete()
                Application.DoEvents()
                lRow = gvGebuhren.GetDataRow(gvGebuhren.FocusedRowHandle)
                If .FocusedRowHandle < 0 Then
                    lId_AdrGebuhrenFBG = 0
                Else
                    lId_AdrGebuhrenFBG = lRow("ID").ToString
                End If
                lRow = Nothing
                RefreshData(CInt(lId_AdrGebuhrenFBG))
                EnableButtons(True)
                _IsChanged = True
                Return True
            End If
            Return False
        End With
    End Function

    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave

        Dim lid_Item As Integer = 0

        ' Returns 0, meaning nothing was saved, when validation, the required-field check or the
        ' custom save check fails.
        Dim lIsValid As Boolean = MyBase.ValidateChildren

        If lIsValid = False Then
            Return 0
        End If

        If LanviVo.C_Layout.RequiredCheckDX("", gcGebuhr) = False Then
            Return 0
        End If

        ' "NEW" is left in the tag by ActionEdit(True); otherwise the focused row's ID is updated.
        If bbiNeu.Tag = "NEW" Then
            lid_Item = 0
        Else
            lid_Item = CType(gvGebuhren.GetDataRow(gvGebuhren.FocusedRowHandle)("ID").ToString, Integer)
        End If

        If lid_Item = 0 Then
            ' The insert procedure creates the row and returns its new id in the first cell of the
            ' first row; the update below then fills in the fields for new and existing rows
            ' alike.
            lid_Item = CInt(C_Data.Table("midetor_ADR_GEBUHREN_FBG_INS", {C_Data.ParBindInt32("ID_ADR", IdAdr), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}).Rows(0).Item(0))
        End If

        ' Writes the three control values together with the changing user, and passes the change
        ' time as the SQL expression GETDATE().
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_GEBUHREN_FBG", "ID", lid_Item, _
                                                                { _
                                                                  {"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}, _
                                                                  {"NAME", uctGebuhrBezeich}, _
                                                                  {"KENNZEICHEN", uctGebuhrKennzeich}, _
                                                                  {"WERT", ucnGebuhrWert} _
                                                                })

        ' Also stamps the parent address so that a change in its sub-data is recorded.
        C_Data.ExecuteSQL(" UPDATE ADR SET  DATUM_ANDERUNG_SUBDATA  = GETDATE() " &
                          " WHERE ID = " & IdAdr)

        _IsChanged = True

        ' The row is already written when this check fails. The tag is cleared so the next save
        ' updates that row, the grid is reloaded onto it, and the tab returns to edit mode.
        If C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) = False Then
            bbiNeu.Tag = ""
            EnableButtons(True)
            RefreshData(CInt(lid_Item))
            EnableButtons(False)
            Return 0
        End If

        ' Browse mode has to come first, because BeforeLeaveRow blocks focus changes while
        ' bbiClose is disabled and RefreshData must move focus.
        EnableButtons(True)
        RefreshData(CInt(lid_Item))

        ' The SAVE add-on runs after the reload, so the grid it receives is focused on the saved
        ' row.
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvGebuhren)

        RaiseEvent OnButtonSaveClick(lid_Item)

        Return lid_Item

    End Function

    Public Function ActionEdit(ByVal pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit

        bbiNeu.Tag = If(pNew = True, "NEW", "")

        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If pNew Then
            ' A new entry starts from empty controls; editing keeps the values FocusedRowChanged
            ' has loaded.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcGebuhr)
        ElseIf gvGebuhren.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        ElseIf Not C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) Then
            Return False
        End If

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvGebuhren)

        uctGebuhrBezeich.Focus()

        EnableButtons(False)
        Return True

    End Function

    ''' <summary>
    ''' Copies the focused row into the edit controls, with WERT formatted to two decimals, then
    ''' forces browse mode, so any focus change ends editing.
    ''' </summary>
    Private Sub gvGebuhren_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvGebuhren.FocusedRowChanged
        With gvGebuhren
            Dim lRow As DataRow = .GetDataRow(.FocusedRowHandle)

            If .FocusedRowHandle < 0 Then
                JalviVia.C_Layout.ClearGroupBoxControlsValue(gcGebuhr)
            Else
                uctGebuhrBezeich.Value = lRow.Item("NAME").ToString
                ucnGebuhrWert.Value = c_format.to_string(lRow.Item("WERT"), "0.00")
                uctGebuhrKennzeich.Value = lRow.Item("KENNZEICHEN").ToString
            End If
            lRow = Nothing
        End With

        EnableButtons(True)
    End Sub

    Private Sub gvGebuhren_DoubleClick(sender As Object, e As System.EventArgs) Handles gvGebuhren.DoubleClick
        ' Editing starts only if it is allowed and the double-click hit a data row, not a header
        ' or empty space.
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            With CType(sender, GridView)
                Dim lGridPoint As Point = DirectCast(.GridControl, Control).PointToClient(MousePosition)
                If .CalcHitInfo(lGridPoint).InRow Then
                    bbiBearbeiten.PerformClick()
                End If
            End With
        End If
    End Sub

    Private Sub gvGebuhren_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvGebuhren.BeforeLeaveRow
        ' While in edit mode bbiClose is disabled, so the focused row cannot change until the edit
        ' is saved or cancelled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvGebuhren_RowCountChanged(sender As Object, e As System.EventArgs) Handles gvGebuhren.RowCountChanged
        ' sender is late-bound here; the controls are reloaded only when a data row is focused
        ' after the count changes.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvGebuhren_FocusedRowChanged(gvGebuhren, Nothing)
    End Sub

    Private Function bbiBearbeitenEnabled() As Boolean
        Return bbiBearbeiten.Enabled AndAlso Not IsReadOnly AndAlso gvGebuhren.FocusedRowHandle >= 0
    End Function

    ''' <summary>
    ''' Returns True only if the user confirms and the delete procedure runs without an exception.
    ''' An exception shows its message and returns False, and so does answering No.
    ''' </summary>
    Private Function ADR_GEBUHREN_FBG(ByVal pIdAdrGebuhrenFBG As Integer) As Boolean

        ADR_GEBUHREN_FBG = False

        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            Try
                C_Data.ExecuteSQL("midetor_ADR_GEBUHREN_FBG_DEL", C_Data.ParBindInt32("ID", pIdAdrGebuhrenFBG),
                                                              C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User))
                ADR_GEBUHREN_FBG = True
            Catch ex As Exception
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
    End Function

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
        ' A successful save returns to browse mode and disables the save button, so the tab closes
        ' only then; a failed save stays open in edit mode.
        bbiSpeichern.PerformClick()
        If Not bbiSpeichern.Enabled Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiClose.ItemClick

        ' A host that subscribed to OnButtonCloseClick handles closing; otherwise the parent form,
        ' if any, is closed.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If

    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        With New F_Alert
            ' The alert form is run for this address and disposed right after it returns.
            .RunInForm("ADR", IdAdr)
            .Dispose()
        End With
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(IdAdr, AdrTab, gvGebuhren)
    End Sub

    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles _
                                                  bbiExportToPDF.ItemClick,
                                                  bbiExportToHTML.ItemClick,
                                                  bbiExportToMHT.ItemClick,
                                                  bbiExportToRTF.ItemClick,
                                                  bbiExportToText.ItemClick,
                                                  bbiExportToXLS.ItemClick,
                                                  bbiExportToXLSX.ItemClick

        ' One handler serves every export format; the clicked item is passed on so C_Grid can
        ' choose the format.
        C_Grid.Export(gcGebuhren, gcGebuhren.MainView, e.Item)

    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcGebuhren, Me.Text & "      ", 1)
    End Sub
End Class
