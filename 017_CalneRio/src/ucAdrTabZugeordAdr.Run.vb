' Shows and edits the addresses linked to one parent address, as a grid with a detail group box
' below it, and serves as one tab of the address form through IAdrTabControls. Run must be called
' once before use: it loads the captions, the add-on menu, the data and the saved grid layout.
' After that the control has two modes, switched by EnableButtons: browse mode, where the grid
' drives the detail fields through FocusedRowChanged, and edit mode, entered by ActionEdit and
' left by ActionSave or ActionEditCancel. In edit mode the grid row cannot be left. Reloads always
' go through RefreshData, which also puts the focus back on a given row ID.
Imports System.ComponentModel
Imports DevExpress.ClipboardSource.SpreadsheetML
Imports DevExpress.Utils.Commands
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraScheduler.Server

Imports LanviVo
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore
Imports LanreTo
Imports MidetorNGgen

Partial Public Class ucAdrTabZugeordAdr
    Inherits XtraUserControl
    Implements IAdrTabControls


    Public Sub New(pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        ' The parameter object must be stored before anything reads IsReadOnly, because that
        ' getter dereferences it.
        frmParameter = pfrmParameter
        ' Only the tab's own right is stored here; the main form's read-only state is combined
        ' later, in the IsReadOnly getter.
        _IsReadOnly = CType(C_Rights.IsNodeReadOnly("ADR_TAB_ZUGEORD"), Boolean)
    End Sub
    Private _Id_Adr As Integer = 0
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal value As Integer)
            _Id_Adr = value
        End Set
    End Property
    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            With gvZuadr
                If (.FocusedRowHandle >= 0) Then
                    ' Prefixing "0" makes an empty ID value parse as 0 instead of failing, e.g.
                    ' "42" becomes "042", which is 42, and "" becomes "0".
                    Return CType("0" + .GetDataRow(.FocusedRowHandle).Item("ID").ToString, Integer)
                Else
                    Return 0
                End If
            End With
        End Get
    End Property
    Private _IsReadOnly As Boolean = False
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The tab is read-only if either the main form or the tab's own flag says so; setting
            ' the property to False cannot override a read-only main form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(value As Boolean)
            _IsReadOnly = value
        End Set
    End Property
    Private _IsChanged As Boolean = False
    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' Edit mode is read from the Save button, which EnableButtons enables exactly when it
            ' switches to edit mode.
            Return bbiSpeichern.Enabled
        End Get
    End Property
    Private _AdrTab As String = "" 'ID, EINGABE_PLICHT ....
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property
    Sub Run() Implements IAdrTabControls.Run
        ' colString must be filled before RefreshData runs, because RefreshData uses it for the
        ' column captions.
        C_Loc.LoadFormStrings(CType(Me, Object), "ucAdrTabZugeordAdr", True)
        Dim frmACtion As C_FormAction = New C_FormAction(CType(Me, Object), "F_Adresse")
        frmACtion.InitCustomActionMenu()
        frmACtion.CustomRibbonAction("ADR_TAB_ZUGEORD", Function() IdAdr)
        ' After any add-on from the custom menu finishes, le reloads the grid.
        AddHandler frmACtion.ActionAfterAddonExecuted, AddressOf le
        colString = C_Loc.LoadColString(1, "1000,1003,1004,1006,1007,1008,1009,1010", "")

        C_Adr.RefreshEingabePlicht(IdAdr, frmParameter.AdrKatTyp, Me)

        C_Adr.InitReportList(IdAdr, rcAdr, pmReport, bbiR_ADR02, bbiR_ADR01)
        Me.ValueData()
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        C_Position.LoadUctDX(Me, {gcZuadr})
        ' RefreshData has already focused frmParameter.ID_Item; this call repeats it after
        ' LoadUctDX has restored the saved layout.
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvZuadr)

    End Sub
    Private Sub gvZuadr_DoubleClick(sender As Object, e As EventArgs) Handles gvZuadr.DoubleClick
        Dim idGridFocus As Integer
        ' A double-click only opens the linked address when editing would be allowed (see
        ' bbiBearbeitenEnabled), so it has no effect in edit mode or on a read-only tab.
        If Me.gvZuadr.SelectedRowsCount > 0 And Me.bbiBearbeitenEnabled = True Then
            ' The last entry of the selection is used, and its ID_ANSPP (the linked address) is
            ' opened, not the link row's own ID.
            idGridFocus = CType(Me.gvZuadr.GetDataRow(Me.gvZuadr.GetSelectedRows(Me.gvZuadr.SelectedRowsCount - 1)).Item("ID_ANSPP"), Integer)
            c_mdiRun.RunF_Adr(CType(Me.ParentForm, Object), idGridFocus, "ADR_ANSPP")
        End If
    End Sub

    Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' Stores the grid layout so that the next Run can restore it with LoadUctDX; closing is
        ' never refused.
        C_Position.SaveUctDX(Me, {gcZuadr})
        Closing = True
    End Function

    Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' The detail group box is editable only in edit mode (pValue False), while the grid-side
        ' commands are enabled only in browse mode (pValue True).
        JalviVia.C_Layout.EnabledGroupBoxDX(Not (pValue), gcZuGeAdr)

        Me.bbiNeu.Enabled = pValue
        Me.bbiBearbeiten.Enabled = pValue
        Me.bbiSpeichern.Enabled = Not (pValue)
        Me.bbiSpeichernClose.Enabled = Not (pValue)
        Me.bbiAbbrechen.Enabled = Not (pValue)
        Me.bbiLoschen.Enabled = pValue
        Me.bbiInfo.Enabled = pValue
        Me.bbiAlert.Enabled = pValue
        Me.bbiEmail.Enabled = pValue
        Me.bbiExport.Enabled = pValue
        Me.bbiPrintPreview.Enabled = pValue
        Me.bbiAusdruck.Enabled = pValue
        ' This report item stays hidden in both modes.
        Me.bbiR_ADR01.Visibility = BarItemVisibility.Never

        ' The special-actions group is shown only while the Alert item is set to always visible.
        Me.rpgSpecialAktionen.Visible = Me.bbiAlert.Visibility = BarItemVisibility.Always
        ' bbiClose also acts as the browse-mode flag for gvZuadr_BeforeLeaveRow, which lets the
        ' grid row change only while it is enabled.
        Me.bbiClose.Enabled = pValue
        If pValue = True Then Me.gvZuadr.Focus()
        C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Sub ValueData() Implements IAdrTabControls.ValueData

    End Sub

    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        With Me.gcZuadr
            ' Reloads all links of the current parent address, so any unsaved grid state is
            ' dropped.
            .DataSource = C_Data.Table("midetor_ADR_ZUGEORDADR_SEL", CType({C_Data.ParBindInt32("ID_ADR", IdAdr)}, Microsoft.Data.SqlClient.SqlParameter()))
        End With

        With Me.gvZuadr
            For i As Integer = 0 To .Columns.Count - 1
                Select Case .Columns.Item(i).FieldName
                    Case "NUMMER"
                        ' Captions for number, short name and company come from the localized
                        ' column strings; the contact columns below take the caption of their
                        ' matching detail control, so grid and detail panel show the same labels.
                        .Columns.Item(i).Caption = CType(colString("1000"), String)
                    Case "KURZBEZEICHNUNG"
                        .Columns.Item(i).Caption = CType(colString("1003"), String)
                    Case "FIRMA"
                        .Columns.Item(i).Caption = CType(colString("1004"), String)
                    Case "VORNAME"
                        .Columns.Item(i).Caption = Me.uctVorName_Zuadr.ValueCaption
                    Case "NAME"
                        .Columns.Item(i).Caption = Me.uctName_Zuadr.ValueCaption
                    Case "TELEFON"
                        .Columns.Item(i).Caption = Me.uctTelefon_Zuadr.ValueCaption
                    Case "TELEFAX"
                        .Columns.Item(i).Caption = Me.uctTelefax_Zuadr.ValueCaption
                    Case "MOBIL"
                        .Columns.Item(i).Caption = Me.uctMobil_Zuadr.ValueCaption
                    Case "EMAIL"
                        .Columns.Item(i).Caption = Me.uctEmail_Zuadr.ValueCaption
                    Case "BEMERKUNG"
                        .Columns.Item(i).Caption = Me.ucrBemerkung_Zuadr.ValueCaption

                    Case Else
                        ' Any column not listed above is hidden and also kept out of the column
                        ' chooser, so users cannot show it again.
                        .Columns.Item(i).Visible = False
                        .Columns.Item(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next i
            .ClearGrouping()
        End With
        ' Forces the grid to build its rows now, so that SetGridRowFocus can find pIdItem right
        ' away.
        Me.gcZuadr.ForceInitialize()
        gvZuadr.OptionsSelection.EnableAppearanceFocusedCell = False
        C_Adr.SetGridRowFocus(pIdItem, gvZuadr)
    End Sub

    Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        Dim pIdDelete As String
        If Me.IsReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.STOPP, "", "")
            Return False
        End If
        If Me.gvZuadr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.STOPP, "", "")
            Return False
        End If
        ' The custom add-on runs before the delete itself; it also runs if the delete is then
        ' rejected.
        C_Adr.ExecuteCustomAddon(Me, Me.IdAdr, AdrTab, "DELETE", gvZuadr)
        pIdDelete = Me.gvZuadr.GetDataRow(gvZuadr.FocusedRowHandle).Item("ID").ToString
        ' The local row is removed and the grid reloaded only when ADR_ANSPRECH returns True for
        ' this link ID.
        If ADR_ANSPRECH(CType(pIdDelete, Integer)) = True Then
            Me.gvZuadr.GetFocusedDataRow.Delete()
            ' Lets the grid move its focus after the local delete, so the next focused row's ID
            ' can be read and refocused after the reload; with no rows left, 0 is used.
            Application.DoEvents()
            With Me.gvZuadr.GetDataRow(Me.gvZuadr.FocusedRowHandle)
                If Me.gvZuadr.FocusedRowHandle < 0 Then
                    pIdDelete = CStr(0)
                Else
                    pIdDelete = .Item("ID").ToString
                End If
            End With
            RefreshData(CType(pIdDelete, Integer))
            EnableButtons(True)
            _IsChanged = True
            Return True
        End If
        Return False
    End Function

    Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        Dim intResult As Integer
        Dim sqlPara() As Microsoft.Data.SqlClient.SqlParameter

        If Me.ValidateChildren() = False Then Return 0
        intResult = 0
        ' Required detail fields are checked before anything is written.
        If LanviVo.C_Layout.RequiredCheckDX("", gcZuGeAdr) = False Then Return 0
        ' An address cannot be linked to itself; the user is sent back to the lookup.
        If CType(Me.uchAdrZuadr.ValueID, Double) = Me.IdAdr Then
            C_MssgBox.Meldung("FE-AD-23", ucMssgBoxTyp.STOPP, "", "")
            Me.uchAdrZuadr.Focus()
            Return 0
        End If

        ' The "NEW" tag is set by ActionEdit; otherwise the focused row's ID is the link row to
        ' update.
        If Me.bbiNeu.Tag = "NEW" Then
            intResult = 0
        Else
            intResult = CType(Me.gvZuadr.GetDataRow(gvZuadr.FocusedRowHandle).Item("ID").ToString, Integer)
        End If

        If intResult = 0 Then
            ' On insert, ID_ADR takes the address chosen in the lookup and ID_ADR_ANSPP takes the
            ' current parent address. The procedure returns the new row ID in its first cell.
            sqlPara = {
                C_Data.ParBindInt32("ID_ADR", Me.uchAdrZuadr.ValueID),
                C_Data.ParBindInt32("ID_ADR_ANSPP", Me.IdAdr),
                C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}
            intResult = C_Data.Table("midetor_ADR_ANSPRECH_INS", sqlPara).Rows(0).Item(0)
        End If

        Dim sTAB As String = "ADR_ANSPRECH"
        Dim sTABPRIMCOL As String = "ID"
        Dim sID As String = CStr(intResult)
        Dim sFIELDS(,) As Object = {{"ID_USERS_ANDERUNG", C_SharedData.ID_User}, {"DATUM_ANDERUNG", "GETDATE()"}, {"ID_ADR", Me.uchAdrZuadr}}
        ' Writes the change user, change date and chosen address into the ADR_ANSPRECH row;
        ' intResult is then read back from sID.
        Call LanviVo.C_Layout.ExecuteFormatSQL(sTAB, sTABPRIMCOL, sID, sFIELDS)
        intResult = CType(sID, Integer)

        ' Marks the parent address as having changed sub-data.
        C_Data.ExecuteSQL(" UPDATE ADR SET " &
                               " DATUM_ANDERUNG_SUBDATA " & " = GETDATE() " +
                               " WHERE ID = " & CStr(Me.IdAdr))

        _IsChanged = True
        ' If the custom save check fails, the row has already been written. The tab reloads it in
        ' browse mode, switches back to edit mode and returns 0.
        If C_Adr.RunCustSpeichernPruf(Me.IdAdr, Me.AdrTab) = False Then
            Me.bbiNeu.Tag = ""
            EnableButtons(True)
            RefreshData(intResult)
            EnableButtons(False)
            Return 0
        End If

        EnableButtons(True)
        RefreshData(intResult)

        C_Adr.ExecuteCustomAddon(Me, Me.IdAdr, AdrTab, "SAVE", gvZuadr)

        RaiseEvent OnButtonSaveClick(intResult)
        Return intResult
    End Function

    Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' The tag is set before the read-only check, so ActionSave later sees the mode of the last
        ' edit request, even a refused one.
        bbiNeu.Tag = If(pNew, "NEW", "")

        If Me.IsReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.STOPP, "", "")
            Return False
        End If
        If pNew = True Then
            ' A new link starts from an empty detail box; editing an existing link needs a focused
            ' row and a passing custom edit check.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZuGeAdr)
        ElseIf Me.gvZuadr.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.STOPP, "", "")
            Return False
        ElseIf C_Adr.RunCustBearbeitenPruf(IdAdr, Me.AdrTab) = False Then
            Return False
        End If
        C_Adr.ExecuteCustomAddon(Me, Me.IdAdr, AdrTab, "EDIT", gvZuadr)
        Me.uchAdrZuadr.Focus()
        ' For a new link, a keystroke is sent to the focused address lookup.
        If pNew = True Then Call SendKeys.Send("^")
        EnableButtons(False)
        Return True
    End Function

    Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' Resets the detail fields from the focused row, which drops any unsaved input; the
        ' handler also calls EnableButtons(True).
        gvZuadr_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Private Sub gvZuadr_RowCountChanged(sender As Object, e As EventArgs) Handles gvZuadr.RowCountChanged
        ' sender is used late-bound here, as the grid view. The detail fields are refreshed only
        ' when a focused data row exists.
        If IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) = False Then
            gvZuadr_FocusedRowChanged(gvZuadr, Nothing)
        End If
    End Sub

    Private Sub gvZuadr_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvZuadr.FocusedRowChanged
        With Me.gvZuadr.GetDataRow(Me.gvZuadr.FocusedRowHandle)
            ' A negative handle (no row, or a group row) clears the detail box. GetDataRow then
            ' returns Nothing, so the With block must not touch its fields.
            If Me.gvZuadr.FocusedRowHandle < 0 Then
                JalviVia.C_Layout.ClearGroupBoxControlsValue(gcZuGeAdr)
            Else
                Me.uchAdrZuadr.ValueID = .Item("ID_ADR_ANSPP").ToString
                Me.uchAdrZuadr.Value = .Item("NUMMER").ToString
                Me.uchAdrZuadr.ValueLong = .Item("KURZBEZEICHNUNG").ToString
                Me.uctName_Zuadr.Value = .Item("NAME").ToString
                Me.uctVorName_Zuadr.Value = .Item("VORNAME").ToString
                Me.uctTelefax_Zuadr.Value = .Item("TELEFAX").ToString
                Me.uctTelefon_Zuadr.Value = .Item("TELEFON").ToString
                Me.uctEmail_Zuadr.Value = .Item("EMAIL").ToString
                Me.ucrBemerkung_Zuadr.Value = .Item("BEMERKUNG").ToString
                Me.uctMobil_Zuadr.Value = .Item("MOBIL").ToString
            End If
        End With
        ' Every focus change ends in browse mode; in edit mode BeforeLeaveRow keeps the focus from
        ' moving at all.
        Me.EnableButtons(True)
    End Sub
    Private Sub gvZuadr_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvZuadr.BeforeLeaveRow
        e.Allow = Me.bbiClose.Enabled
    End Sub
    Private Sub uchAdrZuadr_ValueChanged() Handles uchAdrZuadr.ValueChanged

        Dim idAdrZuadr As Integer = 0
        ' A non-numeric or empty lookup ID leaves idAdrZuadr at 0.
        Integer.TryParse(Me.uchAdrZuadr.ValueID, idAdrZuadr)
        ' The one-row derived table left-joined to ADR always yields exactly one row, so Rows(0)
        ' exists even for an unknown ID. For ID 0, NAME, VORNAME and the other fields come back as
        ' DBNull and the detail fields become empty strings.
        Dim strSQL As String = " SELECT " +
            " ADR.NAME, ADR.VORNAME,  ADR.TELEFON, ADR.TELEFAX, ADR.MOBIL, ADR.EMAIL, ADR.BEMERKUNG" +
            " FROM " +
            "(SELECT " + CStr(idAdrZuadr) + " AS ID) KOPF" +
            " LEFT JOIN ADR ON ADR.ID = KOPF.ID"
        With C_Data.Table(strSQL)
            Me.uctName_Zuadr.Value = .Rows(0).Item("NAME").ToString
            Me.uctVorName_Zuadr.Value = .Rows(0).Item("VORNAME").ToString
            Me.uctTelefax_Zuadr.Value = .Rows(0).Item("TELEFAX").ToString
            Me.uctTelefon_Zuadr.Value = .Rows(0).Item("TELEFON").ToString
            Me.uctEmail_Zuadr.Value = .Rows(0).Item("EMAIL").ToString
            Me.ucrBemerkung_Zuadr.Value = .Rows(0).Item("BEMERKUNG").ToString
            Me.uctMobil_Zuadr.Value = .Rows(0).Item("MOBIL").ToString
        End With

    End Sub
    Private Sub uchAdrZuadr_ValuePressCtrl() Handles uchAdrZuadr.ValuePressCtrl
        Using frmHelp As F_Adresse_Suchen = New F_Adresse_Suchen
            If frmHelp.Run(Me.uchAdrZuadr.ValueID, "ADR_HELP", C_SharedData.ID_ACL) = True Then
                ' Only when the search dialog confirms is the lookup told to take the chosen row's
                ' ID column.
                Me.uchAdrZuadr.ValuePressCtrlOK = "ID"
            End If
        End Using
    End Sub
    Private Sub uchAdrZuadr_ValueDataSource() Handles uchAdrZuadr.ValueDataSource
        Dim strMain As String = ""
        Dim sForSQL As String = ""
        ' The FROM and WHERE parts come from the ADR_HELP selection for the user's access list, so
        ' the lookup lists only addresses that selection allows.
        C_Selection.MainFromWhere("ADR_HELP", strMain, sForSQL, C_SharedData.ID_ACL)
        ' The column aliases use the keys 1000, 1003 and 1006 to 1010, all of which Run loaded
        ' into colString.
        C_Comm.uchSQL(Me.uchAdrZuadr, String.Format("SELECT ADR.ID," &
                               "ADR.NUMMER AS [{0}]," &
                               "ADR.KURZBEZEICHNUNG AS [{1}]," &
                               "ADR.VORNAME AS [{2}]," &
                               "ADR.NAME AS [{3}]," &
                               "ADR.STRASSE AS [{4}]," &
                               "ADR.PLZ AS [{5}]," &
                               "ADR.ORT AS [{6}]" &
                               " FROM " & strMain +
                               " WHERE " & sForSQL +
                               " ORDER BY ADR.NUMMER,ADR.KURZBEZEICHNUNG",
                               colString("1000"), colString("1003"), colString("1006"), colString("1007"), colString("1008"), colString("1009"), colString("1010")))
    End Sub


    Private Function bbiBearbeitenEnabled() As Boolean
        ' Editing requires all three: the Edit command enabled (browse mode), a tab that is not
        ' read-only, and a focused data row.
        Return Me.bbiBearbeiten.Enabled = True AndAlso Me.IsReadOnly = False AndAlso Me.gvZuadr.FocusedRowHandle >= 0
    End Function

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub le(ByVal AddonID As Integer)
        ' Passing IdItem keeps the focus on the row that was focused before the reload.
        RefreshData(IdItem)
    End Sub
End Class
