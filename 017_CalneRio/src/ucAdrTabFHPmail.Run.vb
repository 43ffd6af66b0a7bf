' Shows the technical e-mail entries stored in ADR_FHPMAIL for one address in a grid, and edits
' the focused entry through the editors in the gcLagerplatz group box. Run loads the texts, ribbon
' actions, data and saved layout, and it starts editing at once when the form was opened with the
' NEW action. The control has two modes, switched only by EnableButtons: browse mode (True)
' unlocks the grid and the ribbon actions, and edit mode (False) unlocks the editors and the save
' and cancel buttons. ActionEdit, ActionSave, ActionDelete and ActionEditCancel move between these
' modes, and the tag on bbiNeu carries "new or existing record" from ActionEdit to ActionSave.
Imports System.ComponentModel
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports LanviVo
Imports MidetorLocCore
Imports DorlaVex
Imports CalbeTra

Partial Public Class ucAdrTabFHPmail
    Inherits DevExpress.XtraEditors.XtraUserControl
    Implements IAdrTabControls

    ''' <summary>
    ''' Address whose rows are listed; RefreshData filters ADR_FHPMAIL.ID_ADR by it, so it must be
    ''' set before Run is called.
    ''' </summary>
    Private _Id_Adr As Integer = 0
    ''' <summary>
    ''' Local read-only flag, first taken from the rights of node ADR_TAB_FHPMAIL; IsReadOnly
    ''' combines it with the form-level flag.
    ''' </summary>
    Private _IsReadOnly As Boolean = False
    Private _AdrTab As String = ""
    ''' <summary>
    ''' Set to True after each successful save or delete, so the host can tell that sub-data
    ''' changed; nothing in this class sets it back to False.
    ''' </summary>
    Private _IsChanged As Boolean = False

    '------------Constructor---------------------------------------------
    Public Sub New(pfrmParameter As C_AdrFormParameter)
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        frmParameter = pfrmParameter
        _IsReadOnly = C_Rights.IsNodeReadOnly("ADR_TAB_FHPMAIL")
    End Sub

    '-----------Eigenschaften--------------------------------------------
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
            With gvLager
                If .FocusedRowHandle >= 0 Then
                    ' The ID text is prefixed with "0" and converted implicitly to Integer, so an
                    ' ID of 42 becomes "042" and returns 42.
                    Return "0" & .GetDataRow(.FocusedRowHandle)("ID").ToString
                Else
                    Return 0
                End If
            End With
        End Get
    End Property

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property IsReadOnly() As Boolean Implements IAdrTabControls.IsReadOnly
        Get
            ' Read-only when either the main form or this node's rights say so; the setter only
            ' replaces the local part, so it cannot lift a read-only main form.
            Return frmParameter.IsReadOnlyMain Or _IsReadOnly
        End Get
        Set(ByVal value As Boolean)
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
            ' The save button is enabled only in edit mode (EnableButtons(False)), so its state is
            ' used as the edit-mode flag.
            Return bbiSpeichern.Enabled
        End Get
    End Property
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Overloads Property AdrTab As String Implements IAdrTabControls.AdrTab
        Get
            Return _AdrTab
        End Get
        Set(ByVal value As String)
            _AdrTab = value
        End Set
    End Property

    Public Sub Run() Implements IAdrTabControls.Run

        '-----language---------------------
        C_Loc.LoadFormStrings(Me, "ucAdrTabFHPmail", True)


        ' Hooks up the custom ribbon actions for this tab; after an add-on runs, the control
        ' returns to browse mode and reloads with no row to refocus.
        Dim frmAction As New C_FormAction(Me, "F_Adresse")
        frmAction.InitCustomActionMenu()
        frmAction.CustomRibbonAction("ADR_TAB_FHPMAIL", Function() IdAdr)
        AddHandler frmAction.ActionAfterAddonExecuted, Sub()
                                                           EnableButtons(True)
                                                           Me.RefreshData(0)
                                                       End Sub

        ' Marks the required fields for this address and its category type; ActionSave later
        ' relies on these marks through RequiredCheckDX.
        C_Adr.RefreshEingabePlicht(Me.IdAdr, frmParameter.AdrKatTyp, Me)

        peErrorEmailTech.ToolTip = C_Loc.MeldungText("FE-G1-64")


        '-----Daten holen-------------------
        ValueData()
        ' Data is loaded before the saved grid layout is restored, and the row given by the form
        ' parameter is focused again afterwards.
        RefreshData(frmParameter.ID_Item)
        EnableButtons(True)
        '---Position---
        C_Position.LoadUctDX(Me, {gcLager})
        C_Adr.SetGridRowFocus(frmParameter.ID_Item, gvLager)

        ' When the form was opened to create an entry, editing starts at once with cleared fields.
        Select Case frmParameter.ActionName
            Case "NEW"
                ActionEdit(True)
        End Select
    End Sub

    Public Function Closing() As Boolean Implements IAdrTabControls.Closing
        '---Position---
        C_Position.SaveUctDX(Me, {gcLager})
        ' Only stores the grid layout; it never blocks closing.
        Return True
    End Function


    '--------------------------------------------------------------------
    ' EnableButtons
    ' disables the right buttons in the panel and menu
    '--------------------------------------------------------------------
    Public Sub EnableButtons(ByVal pValue As Boolean) Implements IAdrTabControls.EnableButtons
        ' The editor group box is enabled exactly when the grid actions are disabled, so the user
        ' either browses or edits, never both.
        JalviVia.C_Layout.EnabledGroupBoxDX(Not pValue, gcLagerplatz)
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
        ' The special-actions group is shown only while the alert button is set to be always
        ' visible.
        rpgSpecialAktionen.Visible = bbiAlert.Visibility = BarItemVisibility.Always
        bbiClose.Enabled = pValue
        ' In browse mode the focus returns to the grid.
        If pValue Then gcLager.Focus()
        'Button für spezielle aktionen in der Funktion C_Menu.SetRibbonObjectVisibility() einstellen
        C_Menu.SetRibbonObjectVisibility(rcAdr)

        '---CustomAction: Enable Buttons---
        RaiseEvent OnCustomAction(IdAdr, "ENABLEBUTTONS")
    End Sub

    Public Sub ValueData() Implements IAdrTabControls.ValueData
    End Sub

    Public Sub RefreshData(pIdItem As Integer) Implements IAdrTabControls.RefreshData
        Dim strSQLGrid As String

        ' Loads every row of the current address; only the six data columns get captions below,
        ' and all other fields, such as ID, stay in the data but are hidden.
        strSQLGrid = "SELECT ADR_FHPMAIL.ID,ADR_FHPMAIL.TECH_EMAIL,ADR_FHPMAIL.FREIBIT1,ADR_FHPMAIL.FREIBIT2,ADR_FHPMAIL.FREIBIT3,ADR_FHPMAIL.UNZULASSIG,ADR_FHPMAIL.BEMERKUNG FROM ADR_FHPMAIL WHERE ADR_FHPMAIL.ID_ADR = " & IdAdr
        gcLager.DataSource = C_Data.Table(strSQLGrid)

        With gvLager
            Dim i As Integer
            For i = 0 To .Columns.Count - 1

                Select Case .Columns(i).FieldName
                    Case "TECH_EMAIL"
                        ' Column captions are taken from the matching editors, so grid and editors
                        ' show the same localized labels.
                        .Columns(i).Caption = uctTechEmail.ValueCaption
                    Case "FREIBIT1"
                        .Columns(i).Caption = uccFreiBit1.ValueCaption
                    Case "FREIBIT2"
                        .Columns(i).Caption = uccFreiBit2.ValueCaption
                    Case "FREIBIT3"
                        .Columns(i).Caption = uccFreiBit3.ValueCaption
                    Case "BEMERKUNG"
                        .Columns(i).Caption = ucrBemerkung.ValueCaption
                    Case "UNZULASSIG"
                        .Columns(i).Caption = uccUnzulassig.ValueCaption
                    Case Else
                        .Columns(i).Visible = False
                        ' Hidden columns are also removed from the column chooser, so the user
                        ' cannot show them again.
                        .Columns(i).OptionsColumn.ShowInCustomizationForm = False
                End Select

            Next i
        End With
        gvLager.ClearGrouping()
        gcLager.ForceInitialize()
        gvLager.OptionsSelection.EnableAppearanceFocusedCell = False
        ' Refocuses the row with this ID after the reload; callers pass 0 when there is no row to
        ' keep.
        C_Adr.SetGridRowFocus(pIdItem, gvLager)

    End Sub

    Public Sub ActionEditCancel() Implements IAdrTabControls.ActionEditCancel
        EnableButtons(True)
        ' Called with no sender to write the focused row back into the editors, which undoes
        ' unsaved input; it also switches back to browse mode.
        gvLager_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Public Function ActionDelete() As Boolean Implements IAdrTabControls.ActionDelete
        If Me.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If gvLager.FocusedRowHandle < 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        '"Möchten sie den Datensatz wirklich löschen?"
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "DELETE", gvLager)
        If C_MssgBox.Meldung("SI-GL-01", ucMssgBoxTyp.YesNo, "", "") = MsgBoxResult.Yes Then
            Try
                ' The ID is read before the row is removed from the grid's data source.
                Dim iID As Integer = gvLager.GetDataRow(gvLager.FocusedRowHandle)("ID").ToString
                'Datensatz aus Datanbak löschen:
                C_Data.ExecuteSQL("DELETE FROM ADR_FHPMAIL WHERE ID = " & iID)

                'In GridControl DataSource löschen:
                gvLager.GetFocusedDataRow.Delete()

                ' Lets the grid process the removal so that FocusedRowHandle points to the row
                ' that now has focus.
                Application.DoEvents()

                'FocusRowId finden:
                Dim r As DataRow = gvLager.GetDataRow(gvLager.FocusedRowHandle)
                ' If no row is left, for example after deleting the only entry, 0 is passed to
                ' RefreshData; otherwise the newly focused row's ID is kept.
                If gvLager.FocusedRowHandle < 0 Then
                    iID = 0
                Else
                    iID = r("ID").ToString
                End If
                r = Nothing

                'Daten neu laden
                RefreshData(iID)

                'Buttons richtig stellen
                EnableButtons(True)
                _IsChanged = True
                Return True

            Catch ex As Exception
                ' The error text is passed inside braces after the message key, with the exception
                ' message on a new line.
                C_MssgBox.Meldung("FE-GL-34{" & vbCrLf & ex.Message & "}", ucMssgBoxTyp.Critical, "", "")
            End Try
        End If
        Return False
    End Function

    Public Function ActionSave() As Integer Implements IAdrTabControls.ActionSave
        '--------------daten überprüfen--------------------------------
        If Not Me.ValidateChildren Then Return 0
        If Not LanviVo.C_Layout.RequiredCheckDX("", gcLagerplatz) Then Return 0

        '--------------- Daten speichern----------------------------------
        Dim iID As Integer

        ' ActionEdit set the tag to "NEW" for a new entry, so iID is 0 for an insert; otherwise it
        ' is the ID of the focused grid row.
        iID = If(bbiNeu.Tag = "NEW", 0, gvLager.GetDataRow(gvLager.FocusedRowHandle)("ID").ToString)
        ' ID_ADR, ID_USERS and DATUM get their column names only when iID is 0; on an update these
        ' pairs carry an empty name, while the change user and change date are written in both
        ' cases.
        LanviVo.C_Layout.ExecuteFormatSQL("ADR_FHPMAIL", "ID", iID,
                                 {{IIf(iID = 0, "ID_ADR", ""), IdAdr},
                                 {IIf(iID = 0, "ID_USERS", ""), C_SharedData.ID_User},
                                 {IIf(iID = 0, "DATUM", ""), "GETDATE()"},
                                 {"ID_USERS_ANDERUNG", C_SharedData.ID_User},
                                 {"DATUM_ANDERUNG", "GETDATE()"},
                                 {"TECH_EMAIL", uctTechEmail},
                                 {"BEMERKUNG", ucrBemerkung},
                                 {"FREIBIT1", uccFreiBit1},
                                 {"FREIBIT2", uccFreiBit2},
                                 {"FREIBIT3", uccFreiBit3},
                                 {"UNZULASSIG", uccUnzulassig}})

        ' Stamps the parent address with the time its sub-data changed.
        C_Data.ExecuteSQL("UPDATE ADR SET DATUM_ANDERUNG_SUBDATA = GETDATE() WHERE ID = " & IdAdr)
        _IsChanged = True

        '---Custom Pruf---
        If C_Adr.RunCustSpeichernPruf(IdAdr, AdrTab) = False Then Return 0

        '--------------Buttons richtig stellen---------------------------
        EnableButtons(True)

        '--------------Datensatz selektieren--------------------------------
        RefreshData(iID)

        '---Custom Save---
        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "SAVE", gvLager)
        ' For a new entry iID is still 0 here, so RefreshData, this event and the return value all
        ' receive 0.
        RaiseEvent OnButtonSaveClick(iID)

        Return iID
    End Function

    Public Function ActionEdit(pNew As Boolean) As Boolean Implements IAdrTabControls.ActionEdit
        If pNew Then
            ' The tag is read by ActionSave to choose between insert and update.
            bbiNeu.Tag = "NEW"
        Else
            bbiNeu.Tag = ""
        End If

        If Me.IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Return False
        End If

        If pNew Then
            ' A new entry starts with empty editors; editing an existing one keeps the values
            ' loaded by the focused-row handler.
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcLagerplatz)
        Else
            If gvLager.FocusedRowHandle < 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Return False
            End If

            If C_Adr.RunCustBearbeitenPruf(IdAdr, AdrTab) = False Then Return False
        End If

        C_Adr.ExecuteCustomAddon(Me, IdAdr, AdrTab, "EDIT", gvLager)
        uctTechEmail.Focus()
        EnableButtons(False)
        Return True
    End Function

    '-----------------------------------------Grid------------------------------------------------
    Private Sub gvLager_DoubleClick(sender As Object, e As EventArgs) Handles gvLager.DoubleClick
        ' A double-click edits only when editing is allowed and the button is shown, and only if
        ' the click hit a row, not a header or empty space.
        If bbiBearbeitenEnabled() And bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            Dim GridView = CType(sender, GridView)
            Dim Ma_Point As System.Drawing.Point = GridView.GridControl.PointToClient(Control.MousePosition)
            Dim hit As GridHitInfo = GridView.CalcHitInfo(Ma_Point)
            If hit.InRow Then bbiBearbeiten.PerformClick()
        End If
    End Sub
    Private Sub gvLager_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles gvLager.BeforeLeaveRow
        ' The close button is disabled in edit mode, so this keeps the focus on the row being
        ' edited until it is saved or cancelled.
        e.Allow = bbiClose.Enabled
    End Sub
    Private Sub gvLager_RowCountChanged(sender As Object, e As EventArgs) Handles gvLager.RowCountChanged
        ' After rows are added or removed, the editors are refilled when a focused data row still
        ' exists.
        If Not IsNothing(sender.GetDataRow(sender.FocusedRowHandle)) Then
            gvLager_FocusedRowChanged(gvLager, Nothing)
        End If
    End Sub
    Private Sub gvLager_FocusedRowChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles gvLager.FocusedRowChanged
        Dim r As DataRow

        r = gvLager.GetDataRow(gvLager.FocusedRowHandle)

        If gvLager.FocusedRowHandle < 0 Then
            'Felder Leerschreiben
            JalviVia.C_Layout.ClearGroupBoxControlsValue(gcLagerplatz)
        Else
            ' Copies the focused row into the editors; a negative handle, meaning no row is
            ' focused, clears them instead.
            uctTechEmail.Value = r("TECH_EMAIL").ToString
            ucrBemerkung.Value = r("BEMERKUNG").ToString

            ' A NULL field gives an empty string, so AndAlso skips converting DBNull to Boolean
            ' and the box is unchecked; otherwise the stored bit is used.
            uccFreiBit1.ValueChecked = r("FREIBIT1").ToString <> "" AndAlso r("FREIBIT1")
            uccFreiBit2.ValueChecked = r("FREIBIT2").ToString <> "" AndAlso r("FREIBIT2")
            uccFreiBit3.ValueChecked = r("FREIBIT3").ToString <> "" AndAlso r("FREIBIT3")
            uccUnzulassig.ValueChecked = r("UNZULASSIG").ToString <> "" AndAlso r("UNZULASSIG")

        End If

        r = Nothing
        ' The warning icon is refreshed for the loaded address, and the control returns to browse
        ' mode on every focus change.
        ValidateEmail(uctTechEmail, peErrorEmailTech)

        EnableButtons(True)
    End Sub

    Private Function bbiBearbeitenEnabled() As Boolean
        ' Editing needs an enabled edit button, no read-only state and a focused data row.
        Return bbiBearbeiten.Enabled AndAlso Not Me.IsReadOnly AndAlso Not (gvLager.FocusedRowHandle < 0)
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
        ' Clicks save through the button; a successful save calls EnableButtons(True), which
        ' disables the save button, and only then is the control closed, so a failed validation
        ' keeps it open.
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
        ' A host that handles the close event decides what to do; without a handler the parent
        ' form is closed, if there is one.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    Private Sub bbiAlert_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiAlert.ItemClick
        Dim ufrm As New F_Alert
        ' Shows the alerts for this address, then releases the form.
        ufrm.RunInForm("ADR", IdAdr)
        ufrm.Dispose()
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiInfo.ItemClick
        C_Adr.RunAdrInfo(Me.IdAdr, AdrTab, gvLager)
    End Sub
    Private Sub Export_Click(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick, bbiExportToXLS.ItemClick, bbiExportToText.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick
        ' The clicked item decides the export format; the grid's main view is exported.
        c_grid.Export(gcLager, gcLager.MainView, e.Item)
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        JalviVia.C_PrintXtra.DruckPreview(gcLager, Text & "      ", 1)
    End Sub

    '-----------Events---------------------------------------------------
    Private Sub ValidateEmail(ucMail As ObraBex.ucText, pe As DevExpress.XtraEditors.PictureEdit)
        ' The icon is hidden for an empty address and shown only when a non-empty address fails
        ' the mail check.
        pe.Visible = False
        If ucMail.Value <> "" Then
            pe.Visible = Not C_MailChecking.CheckEmailAddres(ucMail.Value, "")
        End If
    End Sub

    Private Sub uctTechEmail_ValueChanged() Handles uctTechEmail.ValueChanged
        ' Checks the address on every change, so the warning follows the user's typing.
        ValidateEmail(uctTechEmail, peErrorEmailTech)
    End Sub
End Class
