' Drives the lot tab of a header record: Run wires the ribbon, column models and child controls,
' loads the lot rows for IdHabKopf into gvLosdaten and ucLos, and can start a new or edit action
' passed in frmParameter.ActionName. Edit, save, cancel and delete delegate the record work to
' ucLos or c_hab, then switch the ribbon between browse and edit state through EnableButtons and
' reload through RefreshData, which re-focuses the affected row. Column layouts come from saved
' models listed in bsiModel_SpaltenLos. Choosing one clears the grid columns, reloads the data and
' applies the model, falling back to loaddxNull's default layout. While isLoad is True that reload
' is skipped; Run sets it False once its own setup is done.
Imports LanviVo
Imports DorlaVex
Imports LanreTo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports MidetorAI
Imports DevExpress.AIIntegration.WinForms.Chat
Imports CalneRio
Imports DevExpress.XtraBars
Imports DorlaVex.C_Data

Partial Public Class ucHabTabLosdaten
    Inherits DevExpress.XtraEditors.XtraUserControl

    Implements IHabTabControls
#Region "Properties"

#End Region
    Public Sub Run() Implements IHabTabControls.Run
        ' Any error in the setup below jumps to Err_, shows it and skips every remaining step,
        ' including the start-up action.
        On Error GoTo Err_
        '***
        MidetorLocCore.C_Loc.LoadFormStrings(Me, "ucHabTabLosdaten", True)
        IdHabKopf = frmParameter.ID_HabKopf
        '****
        With ucLos
            ' ucLos gets a clone of the form parameters before its own Run, so it is initialised
            ' before this control feeds it data in RefreshData.
            .SetFrmParamaters = frmParameter.Clone
            .Run()
        End With

        Dim c_FrmAction As C_FormAction = New C_FormAction(Me, "F_HAB")
        c_FrmAction.InitCustomActionMenu()
        ' The ribbon action for "HAB_TAB_LOS" asks CustomActionIds for its id string when it runs,
        ' so it always sees the current IdItem and header.
        c_FrmAction.CustomRibbonAction("HAB_TAB_LOS", AddressOf CustomActionIds)
        AddHandler c_FrmAction.ActionAfterAddonExecuted, AddressOf acc

        beiFontZoom.Visibility = BarItemVisibility.Never
        cl_ColumnCaptionHab = New C_ColumnCaptionHab()
        ' The strings loaded under these keys are later read through colString, for example key
        ' "214" as the caption of the "no model" column entry.
        colString = MidetorLocCore.C_Loc.LoadColString(1, "214,580,1419", "")
        '****
        lHabArt = c_hab.HabForm_InitHabArtButtons(IdHabKopf, rpgHABArten)
        'Ereignis setzen
        For i As Integer = 0 To lHabArt.Count - 1
            ' Every lot-type check button shares one handler, which keeps at most one of them
            ' checked.
            AddHandler lHabArt(i).ItemClick, AddressOf bciHabArt_ItemClick
        Next

        ' This must run before the two visibility lines below, because it is what sets
        ' bolFreigabenLos and bolGesperrtLos.
        RefreshEingabeKopfLos()
        bciFreigaben.Visibility = If(bolFreigabenLos, BarItemVisibility.Always, BarItemVisibility.Never)
        bciGesperrt.Visibility = If(bolGesperrtLos, BarItemVisibility.Always, BarItemVisibility.Never)

        rpgVersandmodul.Visible = C_VersandMail.IsModuleVisible()
        ' An option value of 0 hides the button; any other number shows it.
        bbiLosNeubildung.Visibility = IIf(C_Optionen.GetNumber("LOSVORGABE_VERWENDEN") = 0, BarItemVisibility.Never, BarItemVisibility.Always)

        bbiNatural.Visibility = IIf(C_Optionen.GetNumber("HAB_BTN_VISIBLE_NATURAL") = 0, BarItemVisibility.Never, BarItemVisibility.Always)

        ModifyReportsList()
        '****
        Call InitModelle_Spalten(bsiModel_SpaltenLos, -1, 0)

        '***
        With ucDocLos
            .SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdItem, "LOS")
            .Run()
        End With
        Call ValueData()
        Call RefreshData(frmParameter.ID_Item)
        Call EnableButtons(True)
        Call SetDefaultColumn()
        Call C_Position.LoadUctDX(Me, {gcLosdaten})
        Dim bolVisible As Boolean
        For k = 0 To gvLosdaten.Columns.Count - 1
            bolVisible = gvLosdaten.Columns(k).Visible
            If cl_ColumnCaptionHab.ColumnCaptionLos(gvLosdaten.Columns(k)) Then
                If bolVisible = False Then
                    gvLosdaten.Columns(k).Visible = bolVisible
                End If
            End If
        Next
        ' Prefixing "0" turns an empty model name into 0 and keeps a numeric one intact, for
        ' example "12" gives "012", which is 12.
        Call loaddx(gcLosdaten, CInt("0" & bsiModel_SpaltenLos.Name), False)

        isLoad = False

        If frmParameter.ActionName <> "" Then
            Dim actionParam As String = ""
            Dim ident() As String = frmParameter.ActionName.Split("|")
            ' This pads the split to exactly two elements, so an action without "|" still works.
            ' For example, "EDIT_HDS" gives {"EDIT_HDS", Nothing}, and the parameter becomes "".
            ReDim Preserve ident(1)

            _ActionName = If(String.IsNullOrEmpty(ident(0)), "", ident(0))
            actionParam = If(String.IsNullOrEmpty(ident(1)), "", ident(1))

            If _ActionName = "NEW_HDS" Then
                Call ActionEdit(True)
                ' A new lot is opened in edit mode first and only then handed the action parameter
                ' by ucLos.
                ucLos.OnActionAdd(actionParam)
            ElseIf _ActionName = "EDIT_HDS" Then
                Call ActionEdit(False)
            End If
        End If
        Exit Sub
Err_:
        clsError.ShowError()
    End Sub

    ' The ids the custom action gets (a method, not a lambda: Run's On Error forbids a lambda that reads Me).
    Private Function CustomActionIds() As String
        ' With IdItem 5 and header 12, the string is "5|12".
        Return IdItem & "|" & _Id_HabKopf
    End Function

    Private Sub SetDefaultColumn()
        Dim lColumn As New List(Of String) From {
            "LOSNR", "DATUM_LOS", "ADR_KURZ", "SUM_HAB_KUBATUR", "SUM_HAB_STK",
            "T_ZUGANGSART_LANG", "T_EINSCHLAGSART_LANG", "T_RUECKEART_LANG",
            "ABFRACHTUNGS_ORT",
            "HS_K_N", "HA_K_N", "GKL_K_N", "STKL_K_N", "LAENGE_N", "RECH_N", "QUASATOR_N"
        }

        ' These field names are handed on as the default column set, which loaddxNull also applies
        ' after a layout reset.
        Call cl_ColumnCaptionHab.SetDefaultColumns(gvLosdaten, lColumn)
    End Sub

    Private Sub beiFontZoom_EditValueChanged(sender As Object, e As EventArgs) Handles beiFontZoom.EditValueChanged
        ' A True Tag makes the handler return early, so a value change made while the Tag is set
        ' does not alter the font.
        If beiFontZoom.Tag = True Then
            Return
        End If

        Dim fontSize As Integer = CInt(beiFontZoom.EditValue)

        ' Changing WindowsFormsSettings.DefaultFont sets the default font for DevExpress controls
        ' across the application, not only for this grid.
        DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont = New Font(DevExpress.XtraEditors.WindowsFormsSettings.DefaultFont.Name, fontSize)
    End Sub
    Public Function RefreshData(pIdItem As Integer) As DataTable Implements IHabTabControls.RefreshData
        On Error GoTo Err_

        Dim cmd As String = "midetor_HAB_LOS_KOPF_SEL"
        Dim Params() As Microsoft.Data.SqlClient.SqlParameter
        Dim tblLoad As DataTable

        Params = {ParBindInt32("ID_HAB_KOPF", IdHabKopf)}
        tblLoad = Table(cmd, Params)

        Call c_hab.AddHabArtSum(IdHabKopf, "LOS", tblLoad)
        If pIdItem < 0 Then
            If gvLosdaten.FocusedRowHandle >= 0 Then
                ' A negative pIdItem means "keep the current row": the focused row's ID is read,
                ' with an empty value becoming 0.
                pIdItem = CInt("0" & gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)("ID").ToString)
            ElseIf gvLosdaten.DataRowCount = 0 Then
                ' With no rows, the focus handler is called directly so that dependent controls
                ' are refreshed for an empty grid.
                gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)
            End If
        End If
        ' ucLos gets a copy of the table, so its rows are separate from the DataTable now bound to
        ' the grid.
        ucLos.DataSource = tblLoad.Copy()
        gcLosdaten.DataSource = tblLoad

        'Buttons aktualisieren
        Call c_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
        With gvLosdaten
            For c As Integer = 0 To .Columns.Count - 1
                cl_ColumnCaptionHab.ColumnCaptionLos(.Columns(c))
            Next
        End With

        gcLosdaten.ForceInitialize()
        gvLosdaten.OptionsSelection.EnableAppearanceFocusedCell = False
        Dim bolSendFocusRefresh = False
        Dim IDFind As Integer = 0
        If pIdItem <> 0 Then
            ' The search starts at row 0 and matches the ID column's display text. It returns
            ' Integer.MinValue when no row has that ID.
            IDFind = gvLosdaten.LocateByDisplayText(IDFind, gvLosdaten.Columns("ID"), pIdItem)
            If IDFind <> Integer.MinValue Then
                ' The focus handler only needs a manual call when focus did not actually move.
                ' Setting a different FocusedRowHandle lets the grid raise FocusedRowChanged
                ' itself.
                bolSendFocusRefresh = IIf(gvLosdaten.FocusedRowHandle = IDFind, False, True)
                gvLosdaten.FocusedRowHandle = IDFind
            End If
        End If
        If bolSendFocusRefresh = False Then
            gvLosdaten_FocusedRowChanged(gvLosdaten, Nothing)
        End If

        AclID = CInt(c_hab.getHabAclID(IdHabKopf))
Exit_:
        Return tblLoad

' After an error the function still returns through Exit_, so callers may receive a table that was
' never loaded.
Err_:
        clsError.ShowError()
        Resume Exit_

    End Function
    Public Sub ValueData() Implements IHabTabControls.ValueData
        '***
        Call ucLos.ValueData
    End Sub
    ''' <summary>
    ''' True means browse mode and False means edit mode. Save, save-and-close and cancel always
    ''' take the opposite state of the other buttons.
    ''' </summary>
    Public Sub EnableButtons(ByVal Value As Boolean) Implements IHabTabControls.EnableButtons
        Dim bolValue As Boolean = Value
        If Value Then
            ' Returning to browse mode clears the "NEW" marker set by ActionEdit.
            bbiNeu.Tag = ""
        End If
        Call ucLos.EnableButtons(bolValue)
        Call ucDocLos.EnableButtons(Value)
        ' The action group and the document group swap visibility depending on whether the
        ' documents tab is selected.
        rpgAktionen.Visible = xtcLosdaten.SelectedTabPage.Name <> xtpLosDoc.Name
        rpgDokumenten.Visible = xtcLosdaten.SelectedTabPage.Name = xtpLosDoc.Name

        'Buttons aktivieren/deaktivieren
        bbiNeu.Enabled = bolValue
        bbiInfo.Enabled = bolValue
        ' Editing additionally needs the lot to be unlocked and a data row to be focused; delete
        ' below copies this result exactly.
        bbiBearbeiten.Enabled = bolValue AndAlso bciGesperrt.Checked = False AndAlso gvLosdaten.FocusedRowHandle >= 0
        bbiSpeichern.Enabled = Not bolValue
        bbiSpeichernClose.Enabled = Not bolValue
        bbiAbbrechen.Enabled = Not bolValue
        bbiLoschen.Enabled = bbiBearbeiten.Enabled
        bciFreigaben.Enabled = bolValue
        bciGesperrt.Enabled = bolValue
        bbiAktualisieren.Enabled = bolValue
        bbiRechDefault.Enabled = bolValue
        bbiPreiskalkulation.Enabled = bolValue
        bbiLosNeubildung.Enabled = bolValue
        bbiAuftrag.Enabled = bolValue
        bbiNatural.Enabled = bolValue
        'Art
        For i = 0 To lHabArt.Count - 1
            lHabArt(i).Enabled = bolValue
        Next
        bbiAusfuhren.Enabled = bolValue AndAlso gvLosdaten.FocusedRowHandle >= 0
        bbiVersandMailDruck.Enabled = IdHabKopf > 0 And bolValue
        bbiVersandMailDruckBckg.Enabled = IdHabKopf > 0 And bolValue
        bbiExport.Enabled = bolValue
        bbiPrintPreview.Enabled = bolValue
        bbiEmailHab.Enabled = bolValue
        bbiAusdruckEinfachHolz.Enabled = bolValue

        'Dokumente
        bbiDocNeu.Enabled = bolValue
        bbiDocOpen.Enabled = bolValue
        bbiDocLoschen.Enabled = bolValue
        bbiClose.Enabled = bolValue

        bbiModelleLos.Enabled = bolValue
        bsiModel_SpaltenLos.Enabled = bolValue
        'Customize Aktionen
        rpgSpecialAktionen.Visible = False
        ' The custom group is shown as soon as one of its items is set to Always visible, and
        ' stays hidden if none is.
        For i As Integer = 0 To rpgSpecialAktionen.ItemLinks.Count - 1
            If rpgSpecialAktionen.ItemLinks(i).Item.Visibility = BarItemVisibility.Always Then
                rpgSpecialAktionen.Visible = True
                Exit For
            End If
        Next

        ' Listeners are told the button state changed, with the current item id.
        RaiseEvent OnCustomAction(IdItem, "ENABLEBUTTONS")
    End Sub
    Public Sub ActionEditCancel() Implements IHabTabControls.ActionEditCancel
        '****
        Call EnableButtons(True)
        '***
        Call gvLosdaten_FocusedRowChanged(Nothing, Nothing)
    End Sub

    Public Function Closing() As Boolean Implements IHabTabControls.Closing
        Dim bolReturn As Boolean
        On Error GoTo Err_
        '*****
        Call ucDocLos.Closing()
        ' The grid layout is saved only when closing the documents control did not raise an error;
        ' on error the function returns False.
        Call C_Position.SaveUctDX(Me, {gcLosdaten})
        bolReturn = True

Exit_:
        Closing = bolReturn
        Exit Function
Err_:
        clsError.ShowError()
        Resume Exit_
    End Function
    Public Function ActionSave() As Integer Implements IHabTabControls.ActionSave
        Dim iReturn As Integer
        '****
        iReturn = ucLos.ActionSave
        ' A positive result is the saved lot's ID. The grid is reloaded and focuses that row; zero
        ' or negative leaves edit mode on.
        If iReturn > 0 Then
            _IsChanged = True
            bbiNeu.Tag = ""
            gvLosdaten.Focus()
            Call EnableButtons(True)
            Call RefreshData(iReturn)
        End If

        ActionSave = iReturn
    End Function
    Public Function ActionEdit(ByVal isNew As Boolean) As Boolean Implements IHabTabControls.ActionEdit
        Dim bolReturn As Boolean
        '****
        If isNew Then
            ' The Tag marks that the pending edit is a new record until save or
            ' EnableButtons(True) clears it.
            bbiNeu.Tag = "NEW"
        Else
            bbiNeu.Tag = ""
        End If

        bolReturn = ucLos.ActionEdit(isNew)
        If bolReturn Then
            ' The ribbon only switches to edit state when ucLos actually entered editing.
            Call EnableButtons(False)
        End If
        ActionEdit = bolReturn
    End Function
    Public Function ActionDelete() As Boolean Implements IHabTabControls.ActionDelete
        Dim bolReturn As Boolean
        Dim lngID As Integer

        '****
        If IsReadOnly Then
            LanviVo.C_MssgBox.Meldung("FE-G1-25", LanviVo.ucMssgBoxTyp.Stop, "", "")
            ' Leaving with Exit Function returns the default False, as in the other early exits.
            Exit Function
        End If
        If IdItem <= 0 Then
            'nicht löschbar
            LanviVo.C_MssgBox.Meldung("FE-GL-01", LanviVo.ucMssgBoxTyp.Stop, "", "")
            Exit Function
        End If
        'Berechtigung
        If Not runCustProc("LOSCHEN", IdItem) Then
            Return False
        End If

        'Custom Aktion
        Call ExecuteCustomAddon("DELETE")
        '*****
        If c_hab.DeleteLos(IdItem) = True Then
            _IsChanged = True
            ' The row is removed from the bound table first, so the grid moves focus to a
            ' neighbouring row whose ID is then used for the reload.
            gvLosdaten.GetFocusedDataRow.Delete()
            System.Windows.Forms.Application.DoEvents()
            '***
            lngID = 0
            Dim dr As DataRow = gvLosdaten.GetDataRow(gvLosdaten.FocusedRowHandle)
            If gvLosdaten.FocusedRowHandle < 0 Then
                lngID = 0
            Else
                ' If no row remains focused, 0 is passed on, and RefreshData then leaves focus
                ' where the grid put it.
                lngID = CInt(dr.Item("ID").ToString())
            End If
            dr = Nothing
            Call RefreshData(lngID)
            RaiseEvent OnCustomAction(lngID, "REFRESH_HAB")
            '******
            Call EnableButtons(True)
            '*****
            bolReturn = True
        Else
            bolReturn = False
        End If

        ActionDelete = bolReturn
    End Function
    Private Function AllowEdit() As Boolean
        AllowEdit = c_hab.AllowEdit(IdHabKopf)
    End Function

    Private Sub InitModelle_Spalten(ByRef bsiModel_Spalten As BarSubItem, oldID_Model As Integer, ID_Model As Integer)
        Dim relation As String = "F_HAB_GCLOSDATEN"
        Dim Params() As Microsoft.Data.SqlClient.SqlParameter
        ' Passing -1 as the old model means initial setup: the standard model for this relation is
        ' looked up below instead of using ID_Model.
        If oldID_Model = -1 Then
            ID_Model = 0
        End If

        'ohne Model
        CalneRio.C_Menu.DisposeItems(bsiModel_Spalten.ItemLinks, AddressOf ModelColumn_Changed)

        bsiModel_Spalten.ItemLinks.Clear()
        Dim itmLink As BarButtonItem
        ' Entry 0 is always "no model", named "0" so it matches a model ID of 0.
        itmLink = New BarButtonItem(Me.rcHAB.Manager, colString.Item("214"))
        AddHandler itmLink.ItemClick, AddressOf ModelColumn_Changed
        itmLink.Tag = ""
        itmLink.Name = 0
        bsiModel_Spalten.AddItem(itmLink)

        Dim cmd As String = "midetor_MODELS_REL_SEL"
        Params = {ParBindInt32("ID_USER", C_SharedData.ID_User), ParBindInt32("ID_ACL", C_SharedData.ID_ACL), ParBindNVarCh("RELATION", 70, relation)}
        Dim tbl As DataTable = Table(cmd, Params)
        For i As Integer = 0 To tbl.Rows.Count - 1
            itmLink = New BarButtonItem(Me.rcHAB.Manager, tbl.Rows(i).Item("NAME").ToString)
            AddHandler itmLink.ItemClick, AddressOf ModelColumn_Changed
            itmLink.Tag = tbl.Rows(i).Item("MODEL").ToString
            ' Each model's ID is stored as the item's Name, which the search below compares as
            ' text.
            itmLink.Name = tbl.Rows(i).Item("ID").ToString
            bsiModel_Spalten.AddItem(itmLink)
        Next
        tbl = Nothing
        If oldID_Model = -1 AndAlso ID_Model = 0 Then
            Dim tblSTD As DataTable = Table(C_Uni.StandardModel(relation))
            If tblSTD.Rows.Count > 0 Then
                ID_Model = CInt("0" & tblSTD.Rows(0).Item("ID").ToString)
            End If
            tblSTD = Nothing
        End If

        Dim Position As Integer = 0
        ' If no Name matches, the For loop ends with Position equal to the link count, for example
        ' 3 with three links.
        For Position = 0 To bsiModel_Spalten.ItemLinks.Count - 1
            If bsiModel_Spalten.ItemLinks(Position).Item.Name.ToString = ID_Model.ToString Then
                Exit For
            End If
        Next
        ' Not found falls back to link 0, the "no model" entry. A change from the old ID
        ' re-applies the model. Otherwise only the caption, Tag and Name are copied.
        If Position = bsiModel_Spalten.ItemLinks.Count OrElse oldID_Model <> ID_Model Then
            'Nicht gefunden oder schon vorher gewählt: Dann das erste Standard-Model auswählen
            Call ModelColumn_Changed(bsiModel_Spalten.ItemLinks(IIf(Position = bsiModel_Spalten.ItemLinks.Count, 0, Position)), Nothing)
        Else
            bsiModel_Spalten.Caption = bsiModel_Spalten.ItemLinks(Position).Item.Caption
            bsiModel_Spalten.Tag = bsiModel_Spalten.ItemLinks(Position).Item.Tag
            bsiModel_Spalten.Name = bsiModel_Spalten.ItemLinks(Position).Item.Name
        End If

    End Sub
    Private Sub ModelColumn_Changed(sender As Object, e As ItemClickEventArgs)
        ' A Nothing argument means a direct call from InitModelle_Spalten, where sender is the
        ' item link rather than a click event.
        If e Is Nothing Then
            bsiModel_SpaltenLos.Caption = sender.Item.Caption
            bsiModel_SpaltenLos.Tag = sender.Item.Tag
            bsiModel_SpaltenLos.Name = sender.Item.Name
        Else
            bsiModel_SpaltenLos.Caption = e.Item.Caption
            bsiModel_SpaltenLos.Tag = e.Item.Tag
            bsiModel_SpaltenLos.Name = e.Item.Name
        End If
        If isLoad = False Then
            ' Columns are dropped before the reload so the chosen model rebuilds them from
            ' scratch.
            gvLosdaten.Columns.Clear()
            Call RefreshData(-1)
            Call loaddx(gcLosdaten, bsiModel_SpaltenLos.Name)
        End If
    End Sub

    Private Sub bciHabArt_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim itm As BarCheckItem = e.Item
        ' Checking one lot-type button unchecks those with a different Tag. Unchecking the current
        ' one leaves none checked.
        If itm.Checked = True Then
            For i As Integer = 0 To lHabArt.Count - 1
                If itm.Tag <> lHabArt(i).Tag Then
                    lHabArt(i).Checked = False
                End If
            Next
        End If
        itm = Nothing
    End Sub

    Private Sub loaddx(ByRef Gc As GridControl, ID_MODEL As Integer, bolAllowReset As Boolean)
        On Error GoTo Err_
        'View laden
        If New LanreTo.C_DxModel().GridModelLoad(gc, Nothing, ID_MODEL, True) = False And bolAllowReset Then
            Call loaddxNull(gc)
        Else
            With DirectCast(gc.MainView, GridView)
                ' After a successful load, every column's caption is re-applied by
                ' ColumnCaptionLos.
                For c As Integer = .Columns.Count - 1 To 0 Step -1
                    cl_ColumnCaptionHab.ColumnCaptionLos(.Columns(c))
                Next
            End With
        End If

exit_:
        Exit Sub
Err_:
        loaddxNull(gc)
    End Sub
    Private Sub loaddx(ByRef Gc As GridControl, ID_MODEL As Integer)
        Call loaddx(Gc, ID_MODEL, True)
    End Sub
    Private Sub loaddxNull(ByRef Gc As GridControl)
        Dim gv As GridView = DirectCast(Gc.MainView, GridView)
        '**
        gv.ClearGrouping()
        gv.ClearColumnsFilter()
        gv.ClearSorting()
        gv.ClearSelection()
        gv.ClearColumnErrors()
        gv.ClearDocument()
        gv.GroupSummary.Clear()
        For i As Integer = 0 To gv.Columns.Count - 1
            gv.Columns(i).Summary.Clear()
            gv.Columns(i).BestFit()
            ' Columns that ColumnCaptionLos accepts are shown. All others are hidden and kept out
            ' of moving and the customization form, so users cannot bring them back.
            If cl_ColumnCaptionHab.ColumnCaptionLos(gv.Columns(i)) Then
                gv.Columns(i).Visible = True
            Else
                gv.Columns(i).Visible = False
                gv.Columns(i).OptionsColumn.AllowMove = False
                gv.Columns(i).OptionsColumn.ShowInCustomizationForm = False
            End If
        Next
        gv.OptionsView.ColumnAutoWidth = False
        gv = Nothing
        Call SetDefaultColumn()
    End Sub

    Private Sub RefreshEingabeKopfLos()
        ' Only the first row of the standard HAB_LOS model is read. With no such row, both flags
        ' keep their current values.
        With Table("SELECT MODEL FROM MODELS WHERE RELATION = 'HAB_LOS' AND STANDART = 1")
            If .Rows.Count = 0 Then Exit Sub
            For Each s As String In Split(.Rows(0).Item("MODEL").ToString, ";")
                ' The model text is split on ";". A segment such as "bciGesperrt=1" sets the lock
                ' flag. The flags are only ever set to True here, never reset.
                If s.Contains("bciGesperrt") Then
                    bolGesperrtLos = True
                ElseIf s.Contains("bciFreigaben") Then
                    bolFreigabenLos = True
                End If
            Next
        End With
    End Sub

    Private Sub RefreshLosDoc()
        With ucDocLos
            ' The documents control gets fresh parameters so that it follows the lot currently
            ' held in IdItem.
            .SetFrmParamaters = C_HabFormParameter.FillParamters(IdHabKopf, IsReadOnly, IdItem, "LOS")
            .RefreshData(0)
        End With
    End Sub
End Class
