' A tab control that lists the contact persons of one address in a grid and lets the user create,
' edit, save and delete them through an edit panel. Run must be called first: it loads the
' localized strings and column captions, wires the ribbon actions, fills the type lookup, switches
' to browse mode and loads the grid. EnableButtons toggles between browse mode and edit mode, and
' IsEditMode reads the mode back from the save button. bbiNeu.Tag carries the "new or existing
' row" decision from ActionEdit to ActionSave, and _IsChanged records that a save or delete wrote
' data.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.Data.SqlClient
Imports LanviVo
Imports CalbeTra
Imports JalviVia
Imports ObraBex
Imports DorlaVex
Imports MidetorLocCore


Partial Public Class ucAdrTabAnsprech
    Inherits XtraUserControl
    Implements IAdrTabControls

#Region "public "
    ''' <summary>
    ''' The rights check for node "ADR_TAB_ANSPRECH" runs once here, so the tab's own read-only flag
    ''' is known before Run is called.
    ''' </summary>
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        InitializeComponent()
        Me.frmParameter = pfrmParameter
        Me._IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_ANSPRECH")
    End Sub


    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IdAdr() As Integer Implements IAdrTabControls.IdAdr
        Get
            Return _Id_Adr
        End Get
        Set(ByVal Value As Integer)
            _Id_Adr = Value
        End Set
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property IsReadOnly As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' The effective value is an OR of the main form's flag and the tab's flag; the setter
            ' only changes the tab's flag, so it cannot lift a read-only main form.
            Return (Me.frmParameter.IsReadOnlyMain Or Me._IsReadOnly)
        End Get
        Set(value As Boolean)
            Me._IsReadOnly = value
        End Set
    End Property


    Public ReadOnly Property IsChanged As Boolean Implements IAdrTabControls.IsChanged
        Get
            Return _IsChanged
        End Get
    End Property
    Public ReadOnly Property IsEditMode As Boolean Implements IAdrTabControls.IsEditMode
        Get
            ' No separate mode field exists: EnableButtons(False) enables the save button, so its
            ' enabled state doubles as the edit-mode flag.
            Return bbiSpeichern.Enabled
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(value As String)
            _AdrTab = value
        End Set
    End Property

    Public ReadOnly Property IdItem As Integer Implements IAdrTabControls.IdItem
        Get
            If Me.gvAnsprch.FocusedRowHandle >= 0 Then
                ' Prefixing "0" lets an empty ID parse as 0 instead of throwing, e.g. "" becomes
                ' "0" → 0 and "42" becomes "042" → 42; a negative handle, meaning no data row,
                ' also yields 0.
                Return CInt("0" & Me.gvAnsprch.GetDataRow(Me.gvAnsprch.FocusedRowHandle)("ID").ToString)
            Else
                Return 0
            End If
        End Get
    End Property

    Public Sub Run() Implements IAdrTabControls.Run


        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucAdrTabAnsprech", True)
        ' RefreshData reads the captions for keys 1000 and 1003 from colString, so this must run
        ' before the first RefreshData call.
        colString = C_Loc.LoadColString(1, "1000,1003,1006,1007,1008,1009,1010", "")
        'register the main Form by C_FormAction
        Dim RibbonAction As New C_FormAction(Me, "F_Adresse")
        RibbonAction.InitCustomActionMenu()
        ' The address ID is handed over as a function rather than a value, so IdAdr is read each
        ' time the function is called.
        RibbonAction.CustomRibbonAction("ADR_TAB_ANSPRECH", Function() As String
                                                                Return CStr(IdAdr)
                                                            End Function)
        ' Add-ons may change the contact rows, so the grid is reloaded after each one runs.
        AddHandler RibbonAction.ActionAfterAddonExecuted, AddressOf RunCustomActionSelection

        C_Adr.RefreshEingabePlicht(IdAdr, Me.frmParameter.AdrKatTyp, Me)
        C_Adr.InitReportList(IdAdr, rcAdr, Me.pmReport, bbiR_ADR02, bbiR_ADR01)
        ' The type lookup is filled before the grid loads, then buttons go to browse mode; the
        ' saved layout is restored after the columns exist, and focus is set again afterwards
        ' because restoring the layout comes after RefreshData's own focusing.
        ValueData()
        Me.EnableButtons(True)
        Me.RefreshData(Me.frmParameter.ID_Item)
        C_Position.LoadUctDX(Me, {gcAnsprch})
        C_Adr.SetGridRowFocus(Me.frmParameter.ID_Item, gvAnsprch)


    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        ' The layout is saved, and True is always returned, so this tab never blocks closing.
        C_Position.SaveUctDX(Me, {gcAnsprch})
        Return True
    End Function
#End Region
#Region "private "

#Region "frmControls"
    Private WithEvents pmExport As DevExpress.XtraBars.PopupMenu
    Private WithEvents pmReport As DevExpress.XtraBars.PopupMenu
#End Region

#End Region
#Region "private Events "
    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        ' The captions come from the edit panel's own field labels, so grid and panel show the
        ' same text; every column not listed below is hidden and kept out of the customization
        ' form.
        gcAnsprch.DataSource = C_Data.Table("midetor_ADR_ANSPRECH_SEL", {C_Data.ParBindInt32("ID_ADR", IdAdr)})
        With Me.gvAnsprch
            For i = 0 To .Columns.Count - 1
                Select Case .Columns(i).FieldName
                    Case "NUMMER"
                        .Columns(i).Caption = colString("1000")
                    Case "KURZBEZEICHNUNG"
                        .Columns(i).Caption = colString("1003")
                    Case "VORNAME"
                        .Columns(i).Caption = Me.uctVorName_Ansp.ValueCaption
                    Case "NAME"
                        .Columns(i).Caption = Me.uctName_Ansp.ValueCaption
                    Case "TELEFON"
                        .Columns(i).Caption = Me.uctTelefon_Ansp.ValueCaption
                    Case "TELEFAX"
                        .Columns(i).Caption = Me.uctTelefax_Ansp.ValueCaption
                    Case "MOBIL"
                        .Columns(i).Caption = Me.uctMobil_Ansp.ValueCaption
                    Case "EMAIL"
                        .Columns(i).Caption = Me.uctEmail_Ansp.ValueCaption
                    Case "BEMERKUNG"
                        .Columns(i).Caption = Me.ucrBemerkung_Ansp.ValueCaption
                    Case "STANDART"
                        .Columns(i).Caption = Me.uccAnsprech_Standart.ValueCaption
                    Case "FUNKTION"
                        .Columns(i).Caption = Me.lcFunktion.Text
                    Case "T_KAT_ADR_ANSPRECHLANG"
                        .Columns(i).Caption = Me.uchTyp.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select
            Next
        End With
        ' Grouping is cleared because group rows get negative row handles, which the rest of this
        ' code treats as "no row selected".
        gvAnsprch.ClearGrouping()

        gcAnsprch.ForceInitialize()

        gvAnsprch.OptionsSelection.EnableAppearanceFocusedCell = False

        C_Adr.SetGridRowFocus(pIdItem, gvAnsprch)

    End Sub
    Public Sub EnableButtons(pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' True means browse mode, with the panel locked and the row actions enabled; False means
        ' edit mode, with only save, save-and-close and cancel enabled. bbiR_ADR01 stays hidden in
        ' both modes.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcAnsprech)
        bbiNeu.Enabled = pValue
        bbiBearbeiten.Enabled = pValue
        bbiSpeichern.Enabled = Not pValue
        bbiSpeichernClose.Enabled = Not pValue
        bbiAbbrechen.Enabled = Not pValue
        bbiLoschen.Enabled = pValue
        bbiInfo.Enabled = pValue
        bbiAlert.Enabled = pValue
        bbiEmail.Enabled = pValue
        bbiExport.Enabled = pValue
        bbiPrintPreview.Enabled = pValue
        bbiAusdruck.Enabled = pValue
        bbiR_ADR01.Visibility = BarItemVisibility.Never
        ' The special-actions group is shown only when the alert button's visibility is Always.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always
        bbiClose.Enabled = pValue

        If pValue Then gcAnsprch.Focus()

        C_Menu.SetRibbonObjectVisibility(rcAdr)
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
        ' Only types not flagged UNZULASSIG are offered, in LDNR order.
        C_Comm.uchSQL(uchTyp, "SELECT T_KAT_ADR_ANSPRECH.ID,T_KAT_ADR_ANSPRECH.LANG " &
                                  "FROM T_KAT_ADR_ANSPRECH " &
                                  "WHERE T_KAT_ADR_ANSPRECH.UNZULASSIG=0 " &
                                  "ORDER BY T_KAT_ADR_ANSPRECH.LDNR")

    End Sub
    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If Me.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Hinweiss, "", "")
            Return False

        End If
        If Me.gvAnsprch.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweiss, "", "")
            Return False
        End If
        ' The DELETE add-on runs before the delete itself and regardless of its outcome.
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", Me.gvAnsprch)

        Dim IdItem As String = Me.gvAnsprch.GetDataRow(gvAnsprch.FocusedRowHandle)("ID").ToString

        ' Only when ADR_ANSPRECH returns True is the row removed from the grid and the tab marked
        ' changed.
        If ADR_ANSPRECH(CInt(IdItem)) = True Then
            Me.gvAnsprch.GetFocusedDataRow.Delete()
            ' After the local row is deleted, DoEvents lets the grid move focus; the newly focused
            ' row's ID, or 0 when none is left, is then used to refocus after the reload.
            Application.DoEvents()
            With Me.gvAnsprch.GetDataRow(gvAnsprch.FocusedRowHandle)
                If Me.gvAnsprch.FocusedRowHandle < 0 Then
                    IdItem = CStr(0)
                Else
                    IdItem = .Item("ID").ToString
                End If
            End With
            RefreshData(CInt(IdItem))
            Call EnableButtons(True)
            _IsChanged = True
            Return True
        Else
            Return False
        End If


    End Function

    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        ' Each failed check returns 0, which callers get instead of a saved ID.
        If Not Me.ValidateChildren() Then Return 0
        Dim tmpID_Adr_Ansprech As Integer = 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcAnsprech) Then Return 0

        ' A contact partner may not be the address itself.
        If Me.uchAdrAnspP.ValueID = Me.IdAdr Then
            'Hinweis Ansprech mit Partner kann nicht die eigene id sein
            Call C_MssgBox.Meldung("FE-AD-23", ucMssgBoxTyp.Hinweiss, "", "")
            Me.uchAdrAnspP.Focus()
            Return 0
        End If

        ' ActionEdit sets the tag to "NEW" for a new row; otherwise the focused row's ID is
        ' updated.
        If Me.bbiNeu.Tag = "NEW" Then
            tmpID_Adr_Ansprech = 0
        Else
            tmpID_Adr_Ansprech = CInt(Me.gvAnsprch.GetDataRow(gvAnsprch.FocusedRowHandle)("ID").ToString)
        End If

        'insert
        If tmpID_Adr_Ansprech = 0 Then
            ' The insert procedure returns the new ID in the first cell of the first row; the
            ' field update below then runs for both new and existing rows.
            tmpID_Adr_Ansprech = CInt(C_Data.Table("midetor_ADR_ANSPRECH_INS", {C_Data.ParBindInt32("ID_ADR", Me.IdAdr), C_Data.ParBindInt32("ID_ADR_ANSPP", Me.uchAdrAnspP.ValueID), C_Data.ParBindInt32("ID_USERS", C_SharedData.ID_User)}).Rows(0)(0))
        End If
        'Update
        Call LanviVo.C_Layout.ExecuteFormatSQL("ADR_ANSPRECH", "ID", tmpID_Adr_Ansprech,
                           {{"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                           {"DATUM_ANDERUNG", "GETDATE()"},
                           {"ID_ADR_ANSPP", Me.uchAdrAnspP},
                           {"FUNKTION", Me.uctFunktion},
                           {"ID_T_KAT_ADR_ANSPRECH", Me.uchTyp},
                           {"STANDART", Me.uccAnsprech_Standart}})


        'update den Sub Date letzte Änderung
        C_Data.ExecuteSQL(" UPDATE ADR SET " &
                          " DATUM_ANDERUNG_SUBDATA " &
                          " = GETDATE() " &
                          " WHERE ID = " & IdAdr)
        ' At this point the contact row and the parent address's DATUM_ANDERUNG_SUBDATA timestamp
        ' are both written.
        _IsChanged = True
        ' This check runs after the rows are written, so a False result keeps the tab in edit mode
        ' on the saved row and skips the addon and save event but leaves the saved data in place.
        If C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) = False Then
            ' Clearing the tag makes a retried save update the row just inserted instead of
            ' inserting it again; browse mode, reload and edit mode follow so the grid focuses the
            ' saved row while the panel stays editable.
            Me.bbiNeu.Tag = ""
            Call EnableButtons(True)
            RefreshData(tmpID_Adr_Ansprech)
            Call EnableButtons(False)
            Return tmpID_Adr_Ansprech
        End If
        ' On success the grid is reloaded with focus on the saved row before the SAVE add-on runs
        ' and the save event passes the row ID on.
        Call EnableButtons(True)
        RefreshData(tmpID_Adr_Ansprech)
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", Me.gvAnsprch)

        RaiseEvent OnButtonSaveClick(tmpID_Adr_Ansprech)
        Return tmpID_Adr_Ansprech
    End Function

    Public Function ActionEdit(pIsNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        ' The tag is set first, because ActionSave later reads it to choose between insert and
        ' update.
        Me.bbiNeu.Tag = If(pIsNew, "NEW", "")
        If Me.IsReadOnly = True Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Hinweiss, "", "")
            Return False
        End If


        If pIsNew = True Then
            ' A new row starts from a cleared panel; editing an existing row needs a focused row
            ' and must pass the custom edit check.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcAnsprech)
        Else
            If Me.gvAnsprch.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Hinweiss, "", "")
                Return False
            End If
            If C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) = False Then Return False
        End If
        Call C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", Me.gvAnsprch)

        Call Me.uchAdrAnspP.Focus()

        If pIsNew = True Then   'In neue Form wird aspClose_Main.VisibleChanged wird ausgelöst und darin btn_Click(Nothing, Nothing) aber btn_Click greift auch auf btnSave zu und startet somit  bbiNeu
            SendKeys.Send("^")
        End If
        Call EnableButtons(False)
        Return True
    End Function

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        Call EnableButtons(True)
        ' The focused-row handler is called with no arguments, so it runs as if focus had just
        ' changed.
        gvAnsprch_FocusedRowChanged(Nothing, Nothing)
    End Sub
    Private Sub gvAnsprch_DoubleClick(sender As Object, e As EventArgs) Handles gvAnsprch.DoubleClick
        ' The partner address of the last selected row is opened, and only while editing is
        ' allowed.
        If Me.gvAnsprch.SelectedRowsCount > 0 And bbiBearbeitenEnabled() = True Then
            Dim temp As Integer = CInt(Me.gvAnsprch.GetDataRow(Me.gvAnsprch.GetSelectedRows()(Me.gvAnsprch.SelectedRowsCount - 1))("ID_ANSPP"))

            c_mdiRun.RunF_Adr(Me.ParentForm, temp, "ADR_ANSPP")
        End If
    End Sub
    Private Sub gvAnsprch_RowCountChanged(sender As Object, e As EventArgs) Handles gvAnsprch.RowCountChanged
        ' Sender is used late-bound; the focused-row handler runs only when the focused handle
        ' maps to a data row, e.g. after a reload.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then gvAnsprch_FocusedRowChanged(gvAnsprch, Nothing)
    End Sub

#End Region

    ''' <summary>After a custom add-on ran, the tab reloads its data, which the add-on may have changed.</summary>
    Private Sub RunCustomActionSelection(ByVal AddonID As Integer)
        ' IdItem is the ID of the row focused at that moment, or 0 when none, so the reload keeps
        ' focus on the same contact.
        RefreshData(IdItem)
    End Sub
End Class
