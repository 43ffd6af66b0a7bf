' Routes the toolbar and menu clicks of the pile data tab to the grid, map and document helper
' objects, to a shared helper class and to modal dialogs, all keyed on the header id IdHabKopf and
' the selected IdItem or IdPolter. Most write actions check in the same order: refuse when
' IsReadOnly, require a selection, then let runCustProc veto before doing the work. After a
' successful change they set _IsChanged and raise OnCustomAction with an action key so the host
' can react. The checked entry of the lHabArt check items is read by GetSelectedHabArt and passed
' to the calculation and lot actions.
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Docking2010.Views.Widget
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports System.IO
Imports LanviVo
Imports LanviVo.c_grid
Imports JalviVia
Imports DorlaVex.C_Data
Imports CalneRio

Partial Public Class ucHabTabPolterdaten
    Inherits XtraUserControl

    ''' <summary>
    ''' Can be called directly with e set to Nothing, in which case sender is read late-bound as an
    ''' object with an Item. The chosen model's caption, tag and name are copied onto
    ''' bsiModel_SpaltenPolter, whose Name then carries the model id.
    ''' </summary>
    Private Sub ModelColumn_Changed(sender As Object, e As ItemClickEventArgs)
        If e Is Nothing Then
            bsiModel_SpaltenPolter.Caption = sender.Item.Caption
            bsiModel_SpaltenPolter.Tag = sender.Item.Tag
            bsiModel_SpaltenPolter.Name = sender.Item.Name
        Else
            bsiModel_SpaltenPolter.Caption = e.Item.Caption
            bsiModel_SpaltenPolter.Tag = e.Item.Tag
            bsiModel_SpaltenPolter.Name = e.Item.Name
        End If
        ' While isLoad is set only the label is updated. The leading 0 turns an empty Name into
        ' "0" and, for example, "12" into "012".
        If isLoad = False Then
            objGrid.ChangeDxModel(0 & bsiModel_SpaltenPolter.Name)
        End If
    End Sub

    ''' <summary>
    ''' Runs the custom procedure for this button in the "POLTER" context; callers stop their action
    ''' when it returns False.
    ''' </summary>
    Private Function runCustProc(pButton As String, pIdItem As Integer) As Boolean
        Return c_hab.runCustProc(IdHabKopf, "POLTER", pButton, pIdItem, False, "")
    End Function


    ''' <summary>
    ''' Collects the header id and the grid view into the parameter object and runs the add-on
    ''' registered for the "F_HAB" form, returning whatever the add-on returns.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Object
        Dim lParam As FormActionParameter = FormActionParameter.FillParamters("POLTER", IdHabKopf, objGrid.gvPolterdaten)
        Dim lFormAction As C_FormAction = New C_FormAction(Me)
        ExecuteCustomAddon = lFormAction.ExecuteCustomAddOn("F_HAB", pAction, lParam)
    End Function

    Private Function AllowEdit() As Boolean
        Return c_hab.AllowEdit(IdHabKopf)
    End Function

    Public Function OnAction_Map(pActionName As String) As Boolean
        Return objMap.OnAction_Map(pActionName)
    End Function

    Public ReadOnly Property FocusedPolterID As Integer
        Get
            ' When objGrid is Nothing the null-conditional result converts to 0.
            Return objGrid?.FocusedID
        End Get
    End Property


    Public Function FocusGridRowByID(pIdItem As Integer) As Boolean
        Return objGrid.FocusGridRow(pIdItem)
    End Function

    Public Sub RefreshPolter_Grid(pSelId As Integer)
        objGrid.RefreshData(pSelId)
    End Sub

    Public Sub RefreshPolter_Gmap(pSelId As Integer)
        objMap.RefreshData()
    End Sub

    ''' <summary>
    ''' Makes the check items behave like radio buttons: checking one clears every item with a
    ''' different Tag. Unchecking leaves none checked, so GetSelectedHabArt then returns 0.
    ''' </summary>
    Private Sub bciHabArt_ItemClick(sender As Object, e As ItemClickEventArgs)
        Dim lItem As BarCheckItem = e.Item
        If lItem.Checked Then 'alle anderen Elemente deaktivieren
            For x As Integer = 0 To lHabArt.Count - 1
                If lItem.Tag <> lHabArt(x).Tag Then
                    lHabArt(x).Checked = False
                End If
            Next
        End If
        lItem = Nothing
    End Sub

    Public ReadOnly Property IsSelectedTabDocument As Boolean
        Get
            ' Compares tab pages by Name to tell whether the document page of the pile tab control
            ' is the one shown.
            Return objPolter?.xtcPolterdaten.SelectedTabPage?.Name = objPolter?.xtpPolterDoc.Name
        End Get
    End Property

    Private Sub bbiNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNeu.ItemClick
        ActionEdit(True)
    End Sub

    Private Sub bbiBearbeiten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiBearbeiten.ItemClick
        ActionEdit(False)
    End Sub

    Private Sub bbiSpeichern_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichern.ItemClick
        ActionSave()
    End Sub

    Private Sub bbiSpeichernClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiSpeichernClose.ItemClick
        ActionSave()
        ' The tab closes only when the save button is disabled after ActionSave; while it stays
        ' enabled nothing is closed.
        If bbiSpeichern.Enabled = False Then bbiClose.PerformClick()
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        ' The host is notified after the edit is cancelled, so it sees the reverted state.
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' A host that subscribes to OnButtonCloseClick decides how to close; otherwise the parent
        ' form is closed, and nothing happens when there is none.
        If Not OnButtonCloseClickEvent Is Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            Me.ParentForm?.Close()
        End If
    End Sub

    ' After a custom add-on ran, the data is reloaded as the refresh button does: the add-on may have changed it.
    Private Sub acf(ByVal AddonID As Integer)
        RefreshData(-1)
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshData(-1)
    End Sub

    Private Sub bbiModellePolter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModellePolter.ItemClick
        ' A non-numeric Name such as "abc" gives model id 0, while "12" gives 12.
        Dim lId As Integer = If(IsNumeric(bsiModel_SpaltenPolter.Name), bsiModel_SpaltenPolter.Name, 0)
        ' Keeps the id from before the dialog, and the current grid layout is saved to a stream so
        ' the dialog can store it; both ids go to InitModelle_Spalten afterwards.
        Dim lMdlBefore As Integer = lId
        Dim lStream As Stream = objGrid.SaveDxModel()
        Dim lModels As New F_ModelsDX
        lModels.Run("F_HAB_GCPOLTERDATEN", "", lId, lStream)
        lModels.Dispose()
        InitModelle_Spalten(bsiModel_SpaltenPolter, lMdlBefore, lId)
    End Sub

    Private Sub bbiRechDefault_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRechDefault.ItemClick
        ' Passes the checked type, or 0 when none is checked. The action is raised whatever the
        ' dialog did.
        Dim lHabArt As Integer = GetSelectedHabArt()
        c_mdiRun.RunF_HAB_Rech_Data(Me.ParentForm, IdHabKopf, IdItem, IsReadOnly, "POLTER", lHabArt)
        RaiseEvent OnCustomAction(IdHabKopf, "CLICK_HAB_RECH")
    End Sub

    Private Sub bbiAuftrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuftrag.ItemClick
        Dim objAusf As New F_HAB_Auftrag
        ' Only a True result from the dialog marks the tab changed and notifies the host.
        Dim lRet As Boolean = objAusf.Run(IdHabKopf, 0, IsReadOnly, "POLTER")
        objAusf.Dispose()
        If lRet = True Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdHabKopf, "CLICK_AUFTRAG")
        End If
    End Sub

    Private Sub bbiNatural_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNatural.ItemClick
        Dim objNatural As New F_HAB_Natural
        ' Same flow as the order button.
        Dim lRet As Boolean = objNatural.Run(IdHabKopf, 0, IsReadOnly, "POLTER")
        objNatural.Dispose()
        If lRet = True Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdHabKopf, "CLICK_AUFTRAG")
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        ' Requires a selected item; ids of 0 or below show an info message instead.
        If IdItem <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        Dim objInfo As New F_DetailInfo
        objInfo.Run(IdItem, "POLTER")
        objInfo.Dispose()
    End Sub

    Private Sub bbiAusdruckEinfachHolz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruckEinfachHolz.ItemClick
        ' Tag holds the report file path. An empty Tag skips the file check, and a missing file is
        ' reported with the path and caption in braces.
        If bbiAusdruckEinfachHolz.Tag <> "" Then
            Dim ext As FileInfo = New FileInfo(bbiAusdruckEinfachHolz.Tag)
            If Not ext.Exists Then
                C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckEinfachHolz.Tag & "}{" & bbiAusdruckEinfachHolz.Caption & "}", ucMssgBoxTyp.Info, "", "")
                Exit Sub
            End If
        End If

        ' The custom procedure can cancel printing before the report is built.
        If runCustProc("DRUCK", IdPolter) = False Then Exit Sub

        Dim rpt As XtraReport = c_hab.GenerateReport(IdHabKopf, bbiAusdruckEinfachHolz.Tag)
        Dim objPrint As New CylaRa.F_R_PrintRibb
        objPrint.PrintReport(rpt)
        objPrint.ShowDialog()
        objPrint.Dispose()
        ' Runs after the modal print dialog has closed.
        Me.ModifyReportsList()
    End Sub

    Private Sub bbiEmailHab_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmailHab.ItemClick
        c_hab.OnEmailHab_ItemClick(IdHabKopf, bbiEmailHab.Tag)
    End Sub

    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        ' Does nothing until the header has an id above 0. Both menu items share this handler, and
        ' background sending is chosen by which item raised it.
        If IdHabKopf > 0 Then
            Dim objVersand = New C_VersandMail(Me.ParentForm)
            Dim lBackground As Boolean = e.Item Is bbiVersandMailDruckBckg
            objVersand.AddDataForSend(IdHabKopf, "F_HAB", lBackground)
        End If
    End Sub

    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        ' The preview title is the control text followed by the text colString returns for "581".
        C_PrintXtra.DruckPreview(objGrid.gcPolterdaten, Me.Text & "      " & colString("581"), 1)
    End Sub

    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToText.ItemClick, bbiExportToRTF.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToPDF.ItemClick
        ' All export items share this handler, and the clicked item is passed on to export.
        export(objGrid.gcPolterdaten, objGrid.gvPolterdaten, e.Item)
    End Sub

    Private Sub bbiLosNeubildung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLosNeubildung.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        Dim lHabArt As Integer = GetSelectedHabArt()
        ' The data is reloaded and the host notified only when the helper reports success.
        If c_hab.OnLosNeubildung_ItemClick(IdHabKopf, lHabArt) Then
            _IsChanged = True
            RefreshData(-1)
            RaiseEvent OnCustomAction(IdHabKopf, "CLICK_LOSNEUBUILDUNG")
        End If
    End Sub

    Private Sub bbiLieferschein_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLieferschein.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        ' The custom procedure may veto before the comparison dialog opens; the host is notified
        ' only when the dialog returns True.
        If runCustProc("LIEFERSCHEIN", IdItem) = False Then Exit Sub

        Dim objEK As New F_BRIRIVO_AbgleichHAB()
        If objEK.RunModal(IdHabKopf) Then
            RaiseEvent OnCustomAction(IdHabKopf, "CLICK_LIEFERSCHEIN")
        End If
        objEK.Dispose()
    End Sub

    Private Sub bbiCIM_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiCIM.ItemClick
        c_hab.OnCIM_ItemClick(Me.ParentForm, IdHabKopf)
    End Sub

    Private Sub bbiFensterEinstellen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiFensterEinstellen.ItemClick
        Dim objEinstellen As New F_WidgetView_Document
        ' Documents cannot be removed in the layout dialog, and the layout is saved only when the
        ' dialog returns True.
        objEinstellen.AllowRemoveDocument = False
        If objEinstellen.Run(clVW) Then
            C_Position.SaveWidgetView(Me.Name, wvPolter)
        End If
        objEinstellen.Dispose()
    End Sub

    Private Sub bbiAusfuhren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusfuhren.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        ' The pile number is looked up by getNummer at call time. On success the type buttons are
        ' refreshed and the host is notified with IdItem rather than the header id.
        If c_hab.OnAusfuhren_ItemClick(Me.ParentForm, IdHabKopf, "POLTER", IdPolter, getNummer) Then
            _IsChanged = True
            c_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
            RaiseEvent OnCustomAction(IdItem, "REFRESH_POLTERCHANGE")
        End If
    End Sub

    Private Sub bbiPreiskalkulation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreiskalkulation.ItemClick
        Dim objPreis As New F_HAB_Preiskalkulation
        objPreis.Run(IdHabKopf, IsReadOnly)
        objPreis.Dispose()
    End Sub

    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        ' Checks run in order: no header exits silently, read-only and missing selection show
        ' messages, then AllowEdit and the custom procedure may stop the action.
        If IdHabKopf = 0 Then
            Exit Sub
        ElseIf IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        If IdItem <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        If Not AllowEdit() Then Exit Sub
        If Not runCustProc("BEFUELLEZERT", IdItem) Then Exit Sub

        ' Fills the certificates for the selected item before confirming success and enabling the
        ' buttons again.
        c_hab.Fill_HabZertifikateEK(0, IdItem, 0, 0, "HAB")
        C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Success, "", "") 'Erfolgreich abgeschlossen...

        _IsChanged = True
        EnableButtons(True)
        RaiseEvent OnCustomAction(IdHabKopf, "CLICK_HAB_ZERT")
    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        objPolter.OnActionPolterDocNew()
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        objPolter.OnActionPolterDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        objPolter.OnActionPolterDocDelete()
    End Sub

    Private Sub bbiPolterPosition_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPolterPosition.ItemClick
        ' Map actions are dispatched by the button's Name, which objMap uses as the action name.
        objMap.OnAction_Map(bbiPolterPosition.Name)
    End Sub

    Private Sub bbiAllePolter_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAllePolter.ItemClick
        ' Needs a writable tab and a selected pile before the map action runs.
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If
        If IdPolter = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        objMap.OnAction_Map(bbiAllePolter.Name)
    End Sub

    Private Sub bbiKoordinaten_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiGmapRoute.ItemClick
        objMap.OnAction_Map(bbiGmapRoute.Name)
    End Sub

    Private Sub bbiExportMap_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportMap.ItemClick
        objMap.OnAction_Map(bbiExportMap.Name)
    End Sub

    Private Sub bbiMengen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiMengen.ItemClick
        ' Works on the pile id read once into a local; 0 means nothing is selected.
        Dim lId As Integer = IdPolter
        If lId = 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Info, "", "")
            Exit Sub
        End If

        Dim objMengen As New F_BELLEREL_Polter_Mengen
        objMengen.Run(lId, IsReadOnly)
        objMengen.Dispose()
    End Sub

    Private Function getNummer() As String
        If IdPolter > 0 Then
            ' The id is appended after a literal 0, so 57 gives "ID =057", which compares equal to
            ' 57. The result is "" when there is no id or no row.
            Dim lTbl As DataTable = Table("SELECT NUMMER FROM POLTER WHERE ID =0" & IdPolter)
            If lTbl.Rows.Count > 0 Then Return lTbl.Rows(0)("NUMMER").ToString
            lTbl = Nothing
        End If
        Return ""

    End Function

    Private Function GetSelectedHabArt()
        Dim lArt As Integer = 0
        ' Returns the Tag of the first checked item, else 0; with tags 1, 2 and 3 and the second
        ' checked, the result is 2.
        For i As Integer = 0 To lHabArt.Count - 1
            If lHabArt(i).Checked Then
                lArt = lHabArt(i).Tag
                Exit For
            End If
        Next
        Return lArt
    End Function

End Class
