' Handles the ribbon buttons and grid events of the lot-data control. Most buttons hand the work
' to the shared c_hab helper, a dialog form or the document sub-control. On success they mark the
' control changed, reload its data or raise OnCustomAction so the host can refresh. The
' report-template submenu is rebuilt from .repx files, and the chosen file path travels in Tag
' fields that the print and e-mail buttons read. The header id (IdHabKopf), the focused row id
' (IdItem) and IsReadOnly gate most actions.
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports LanviVo
Imports JalviVia
Imports CalneRio
Imports MidetorNGrep
Imports CylaRa

Partial Public Class ucHabTabLosdaten
    Inherits XtraUserControl
    Implements IHabTabControls

    ''' <summary>
    ''' Runs a named custom add-on for form F_HAB with parameters built from the HAB_LOS_KOPF table,
    ''' the header id and the grid, and returns the add-on's result unchanged.
    ''' </summary>
    Private Function ExecuteCustomAddon(pAction As String) As Object
        Dim ret As Object
        Dim pPar As FormActionParameter = FormActionParameter.FillParamters("HAB_LOS_KOPF", IdHabKopf, gvLosdaten)
        Dim c_s_tab As New C_FormAction(Me)
        ret = c_s_tab.ExecuteCustomAddOn("F_HAB", pAction, pPar)
        Return ret
    End Function
    ''' <summary>
    ''' Rebuilds the template submenu, makes its first entry the current template, and shows the
    ''' submenu only when there is a real choice.
    ''' </summary>
    Private Sub ModifyReportsList()
        Dim lFiles() As FileInfo
        Dim lFiles2() As FileInfo
        Dim lJoin As List(Of FileInfo)
        ' Existing items go to DisposeItems together with the click handler before the links are
        ' cleared, because every rebuild creates fresh items with that handler attached, and this
        ' runs again after each print.
        CalneRio.C_Menu.DisposeItems(bsiRepTemplate.ItemLinks, AddressOf ReportHabTemplate_Changed)

        bsiRepTemplate.ItemLinks.Clear()
        Dim Dpfad As String = C_Optionen.GetText("PFAD_HAB_VORLAGEN")
        If Directory.Exists(C_SharedData.PathPrintTempLates) Then
            Dim di As New DirectoryInfo(C_SharedData.PathPrintTempLates)
            ' Standard templates start with HAB_ and customer templates with CUST_HAB_, so the two
            ' patterns find separate sets that are then joined.
            lFiles = di.GetFiles("HAB_*.repx")
            lFiles2 = di.GetFiles("CUST_HAB_*.repx")
            lJoin = lFiles.Union(lFiles2).ToList

            Dim bbArr As New List(Of BarItem)
            ' With no template files a single placeholder entry with an empty Tag is offered, so
            ' printing still runs without a file path; if the folder itself is missing, no entry
            ' is added at all.
            If lJoin.Count = 0 Then
                Dim bblager As New BarButtonItem(rcHAB.Manager, CStr(colString("1419")), 85)
                bblager.Name = "bbiR_" + bblager.Caption
                bblager.Tag = ""
                AddHandler bblager.ItemClick, AddressOf ReportHabTemplate_Changed
                bbArr.Add(bblager)
            Else
                For Each f As FileInfo In lJoin
                    Dim fi As String = Path.GetFileNameWithoutExtension(f.FullName)
                    ' CUST_HAB_ must be removed before HAB_: for CUST_HAB_Los the order used gives
                    ' Los, while the reverse order would leave CUST_Los.
                    fi = Replace(fi, "CUST_HAB_", "")
                    fi = Replace(fi, "HAB_", "")
                    Dim bblager As New BarButtonItem(rcHAB.Manager, fi, 85)
                    ' The name keeps the full file name, so a standard and a customer template
                    ' that share a caption still get distinct names.
                    bblager.Name = "bbiR_" & Path.GetFileNameWithoutExtension(f.FullName)
                    bblager.Tag = f.FullName
                    AddHandler bblager.ItemClick, AddressOf ReportHabTemplate_Changed
                    bbArr.Add(bblager)
                Next
            End If
            ' The sort key is False for the file whose full path equals the configured option, and
            ' False sorts first, so that template moves to the top and becomes the default below;
            ' the other entries keep their order.
            bbArr = bbArr.OrderBy(Function(o) o.Tag <> Dpfad).ToList()
            bsiRepTemplate.AddItems(bbArr.ToArray)
        End If
        If bsiRepTemplate.ItemLinks.Count > 0 Then
            ' Passing the link with no event args takes the branch of ReportHabTemplate_Changed
            ' that reads the item from the sender.
            ReportHabTemplate_Changed(bsiRepTemplate.ItemLinks(0), Nothing)
        End If
        bsiRepTemplate.Visibility = If(bsiRepTemplate.ItemLinks.Count > 1, BarItemVisibility.Always, BarItemVisibility.Never)
    End Sub
    ''' <summary>
    ''' Copies caption, file path (Tag) and name of the chosen entry onto the submenu and hands the
    ''' path to the print and e-mail buttons.
    ''' </summary>
    Private Sub ReportHabTemplate_Changed(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        ' e is Nothing only on the direct call from ModifyReportsList, where sender is the item
        ' link; on a real click the item comes from e.
        If e Is Nothing Then
            bsiRepTemplate.Caption = sender.Item.Caption
            bsiRepTemplate.Tag = sender.Item.Tag
            bsiRepTemplate.Name = sender.Item.Name
        Else
            bsiRepTemplate.Caption = e.Item.Caption
            bsiRepTemplate.Tag = e.Item.Tag
            bsiRepTemplate.Name = e.Item.Name
        End If
        bbiAusdruckEinfachHolz.Tag = bsiRepTemplate.Tag
        bbiEmailHab.Tag = bsiRepTemplate.Tag
    End Sub


    ''' <summary>
    ''' Both overloads ask the helper's custom procedure for the current header; the first fixes the
    ''' table to HAB_LOS_KOPF, and a False result means the action must not go on.
    ''' </summary>
    Private Function runCustProc(pButton As String, pIdItem As Integer) As Boolean
        runCustProc = c_hab.runCustProc(IdHabKopf, "HAB_LOS_KOPF", pButton, pIdItem, False, "")
    End Function
    Private Function runCustProc(pStrTab As String, pButton As String, pIdItem As Integer) As Boolean
        runCustProc = c_hab.runCustProc(IdHabKopf, pStrTab, pButton, pIdItem, False, "")
    End Function
    Private Sub gvLosdaten_DoubleClick(sender As Object, e As EventArgs) Handles gvLosdaten.DoubleClick
        ' A double-click acts as the edit button only if the control is writable, the action group
        ' is shown, the edit button is enabled and visible, and a row with a positive id is
        ' focused.
        If Not IsReadOnly AndAlso rpgAktionen.Visible AndAlso bbiBearbeiten.Enabled And IdItem > 0 And
                bbiBearbeiten.Visibility = BarItemVisibility.Always Then
            bbiBearbeiten.PerformClick()
        End If
    End Sub

    Private Sub gvLosdaten_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles gvLosdaten.BeforeLeaveRow
        ' Leaving the focused row is allowed only while the close button is enabled.
        e.Allow = bbiClose.Enabled
    End Sub

    Private Sub gvLosdaten_PopupMenuShowing(sender As Object, e As PopupMenuShowingEventArgs) Handles gvLosdaten.PopupMenuShowing

        C_GridDX.AllMenuInVisible(e, Not bbiSpeichern.Enabled)
    End Sub

    Private Sub gvLosdaten_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles gvLosdaten.FocusedRowChanged
        ' Buttons are refreshed once for the new row and again after the release and lock check
        ' items have been set from the reloaded lot.
        EnableButtons(True)
        ucLos.RefreshData(IdItem)
        RefreshLosDoc()
        bciFreigaben.Checked = ucLos.IsFreigabe
        bciGesperrt.Checked = ucLos.IsGespert
        EnableButtons(True)
    End Sub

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
        ' A save button that is still enabled after ActionSave means the save did not finish, so
        ' the control stays open.
        ActionSave()
        If Not bbiSpeichern.Enabled Then
            bbiClose.PerformClick()
        End If
    End Sub

    Private Sub bbiAbbrechen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAbbrechen.ItemClick
        ActionEditCancel()
        RaiseEvent OnButtonCancelEditClick()
    End Sub

    Private Sub bbiLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLoschen.ItemClick
        ActionDelete()
    End Sub

    Private Sub bbiClose_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiClose.ItemClick
        ' OnButtonCloseClickEvent is the event's backing field: with a subscriber the host decides
        ' how to close; without one the parent form, if any, is closed.
        If OnButtonCloseClickEvent IsNot Nothing Then
            RaiseEvent OnButtonCloseClick()
        Else
            ParentForm?.Close()
        End If
    End Sub

    ' After a custom add-on ran, the data is reloaded as the refresh button does: the add-on may have changed it.
    Private Sub acc(ByVal AddonID As Integer)
        RefreshData(-1)
    End Sub

    Private Sub bbiAktualisieren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAktualisieren.ItemClick
        RefreshData(-1)
    End Sub

    Private Sub bciFreigaben_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciFreigaben.ItemClick
        ' The click has already toggled the check item; the helper gets that state, and its return
        ' value becomes the checked state, so the helper decides whether the toggle stands.
        Dim lstate As Boolean = bciFreigaben.Checked
        bciFreigaben.Checked = c_hab.OnFreigaben_ItemClick(False, IdHabKopf, IdItem, lstate)
        RefreshData(-1)
        EnableButtons(True)
    End Sub

    Private Sub bciGesperrt_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bciGesperrt.ItemClick
        Dim lstate As Boolean = bciGesperrt.Checked
        bciGesperrt.Checked = c_hab.OnGesperrt_ItemClick(False, IdHabKopf, IdItem, lstate)
        RefreshData(-1)
        EnableButtons(True)
    End Sub

    Private Sub bbiModelleLos_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiModelleLos.ItemClick
        ' The current column model id is kept in the submenu's Name; a Name of 12 gives 12, a
        ' non-numeric Name gives 0.
        Dim m_id = CInt(IIf(IsNumeric(bsiModel_SpaltenLos.Name), bsiModel_SpaltenLos.Name, 0))
        Dim m_Id_old = m_id
        Dim ms As Stream = New MemoryStream
        ' The grid's full current layout goes to the models dialog in memory; the id from before
        ' the dialog is kept so both values reach InitModelle_Spalten.
        gcLosdaten.MainView.SaveLayoutToStream(ms, OptionsLayoutBase.FullLayout)
        Dim frm_M As New F_ModelsDX
        frm_M.Run("F_HAB_GCLOSDATEN", "", m_id, ms)
        frm_M.Dispose()
        InitModelle_Spalten(bsiModel_SpaltenLos, m_Id_old, m_id)
    End Sub
    Private Sub bbiHabZertFill_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiHabZertFill.ItemClick
        ' Without a header there is nothing to fill, so the click is ignored silently.
        If IdHabKopf = 0 Then
            Exit Sub
        End If
        If Not IsReadOnly Then
            If IdItem <= 0 Then
                C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
            If AllowEdit() Then
                ' The custom procedure can veto the fill; only after it agrees are the
                ' certificates filled, the control marked changed and the host told to refresh.
                If runCustProc("HAB_LOS_KOPF", "BEFUELLEZERT", IdItem) Then
                    c_hab.Fill_HabZertifikateEK(0, IdItem, 0, 0, "HAB")
                    C_MssgBox.Meldung("IN-GL-32", ucMssgBoxTyp.Information, "", "")
                    _IsChanged = True
                    EnableButtons(True)
                    RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
                End If
            End If
        Else
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
        End If
    End Sub

    Private Sub bbiDocNeu_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocNeu.ItemClick
        ucDocLos.OnActionDocNew()
    End Sub

    Private Sub bbiDocOpen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocOpen.ItemClick
        ucDocLos.OnActionDocOpen()
    End Sub

    Private Sub bbiDocLoschen_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiDocLoschen.ItemClick
        ucDocLos.OnActionDocDelete()
    End Sub

    Private Sub bbiRechDefault_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiRechDefault.ItemClick
        Dim lSelHabArt = GetSelectedHabArt()
        c_mdiRun.RunF_HAB_Rech_Data(ParentForm, IdHabKopf, IdItem, IsReadOnly, "LOS", lSelHabArt)
        RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
    End Sub


    Private Sub bbiPreiskalkulation_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPreiskalkulation.ItemClick
        Dim frm As New F_HAB_Preiskalkulation
        frm.Run(IdHabKopf, IsReadOnly)
        frm.Dispose()
    End Sub

    Private Sub bbiAuftrag_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAuftrag.ItemClick
        Dim frm As New F_HAB_Auftrag
        ' Only a true result from the dialog marks the control changed and notifies the host; the
        ' same applies to the natural-data dialog below.
        Dim lret = frm.Run(IdHabKopf, 0, IsReadOnly, "LOS")
        frm.Dispose()
        If lret Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub
    Private Sub bbiNatural_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiNatural.ItemClick
        Dim frm As New F_HAB_Natural
        Dim lret = frm.Run(IdHabKopf, 0, IsReadOnly, "LOS")
        frm.Dispose()
        If lret Then
            _IsChanged = True
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub

    Private Sub bbiLosNeubildung_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiLosNeubildung.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        Dim lSelHabArt = GetSelectedHabArt()
        If c_hab.OnLosNeubildung_ItemClick(IdHabKopf, lSelHabArt) Then
            _IsChanged = True
            RefreshData(-1)
            RaiseEvent OnCustomAction(IdItem, "REFRESH_HAB")
        End If
    End Sub

    Private Sub bbiAusfuhren_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusfuhren.ItemClick
        If IsReadOnly Then
            C_MssgBox.Meldung("FE-G1-25", ucMssgBoxTyp.Critical, "", "")
            Exit Sub
        End If
        ' The helper receives the lot number from getNummer; on success the type buttons are
        ' rebuilt and the host gets REFRESH_LOSCHANGE rather than REFRESH_HAB.
        If c_hab.OnAusfuhren_ItemClick(ParentForm, IdHabKopf, "LOS", IdItem, getNummer()) Then
            _IsChanged = True
            c_hab.HabForm_RefreshHabArtButtons(IdHabKopf, lHabArt)
            RaiseEvent OnCustomAction(IdItem, "REFRESH_LOSCHANGE")
        End If
    End Sub

    Private Sub bbiInfo_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiInfo.ItemClick
        If IdItem <= 0 Then
            C_MssgBox.Meldung("FE-GL-01", ucMssgBoxTyp.Critical, "", "")
        Else
            Dim frm = New F_DetailInfo()
            frm.Run(IdItem, "HAB_LOS_KOPF")
            frm.Dispose()
        End If
    End Sub

    Private Sub bbiAusdruckEinfachHolz_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiAusdruckEinfachHolz.ItemClick
        ' An empty template path, as on the placeholder entry, skips the file check; a path whose
        ' file no longer exists shows an error with path and caption and stops.
        If bbiAusdruckEinfachHolz.Tag <> "" Then
            Dim fiFile As New FileInfo(CType(bbiAusdruckEinfachHolz.Tag, String))
            If fiFile.Exists Then
                Dim sPfad As String = CType(bbiAusdruckEinfachHolz.Tag, String)
            Else
                C_MssgBox.Meldung("FE-GL-25 {" & bbiAusdruckEinfachHolz.Tag & "}{" & bbiAusdruckEinfachHolz.Caption & "}", ucMssgBoxTyp.Critical, "", "")
                Exit Sub
            End If
        End If
        ' This matches the three-argument overload, so the table passed is LOS. After the modal
        ' preview the template list is rebuilt, which resets the selection to the default
        ' template.
        If runCustProc("LOS", "DRUCK", IdItem) Then
            Dim report = c_hab.GenerateReport(IdHabKopf, bbiAusdruckEinfachHolz.Tag)
            Dim f As New F_R_PrintRibb
            f.PrintReport(report)
            f.ShowDialog()
            f.Dispose()
            ModifyReportsList()
        End If
    End Sub

    Private Sub bbiEmailHab_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiEmailHab.ItemClick
        c_hab.OnEmailHab_ItemClick(IdHabKopf, CType(bbiEmailHab.Tag, String))
    End Sub
    Private Sub bbiVersandMailDruck_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiVersandMailDruck.ItemClick, bbiVersandMailDruckBckg.ItemClick
        If IdHabKopf <= 0 Then Exit Sub
        Dim vdc As New C_VersandMail(ParentForm)
        ' One handler serves both send buttons; the background variant is chosen by which item was
        ' clicked.
        Dim lIsBack As Boolean = If(CBool(e.Item Is bbiVersandMailDruckBckg), True, False)
        vdc.AddDataForSend(CStr(Me.IdHabKopf), "F_HAB", lIsBack)
    End Sub
    Private Sub bbiPrintPreview_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiPrintPreview.ItemClick
        C_PrintXtra.DruckPreview(gcLosdaten, Me.Text & "      " & colString("580"), 1)
    End Sub


    Private Sub bbiExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles bbiExportToPDF.ItemClick, bbiExportToXLSX.ItemClick, bbiExportToHTML.ItemClick, bbiExportToText.ItemClick, bbiExportToMHT.ItemClick, bbiExportToXLS.ItemClick, bbiExportToRTF.ItemClick
        ' A single handler serves every export format; the clicked item tells the grid helper
        ' which format to write.
        c_grid.Export(gcLosdaten, gvLosdaten, e.Item)
    End Sub

    Private Sub xtcLosdaten_Click(sender As Object, e As EventArgs) Handles xtcLosdaten.Click
        ' Clicking the tabs refreshes the buttons only while no edit is in progress.
        If Not bbiSpeichern.Enabled Then
            EnableButtons(True)
        End If
    End Sub

    Private Function getNummer() As String
        ' Reads the lot number of the focused row, returning an empty string when the id is not
        ' positive or no row is found.
        Dim idx = IdItem
        If idx > 0 Then
            Dim dtL As DataTable = DorlaVex.C_Data.Table("SELECT LOSNR FROM HAB_LOS_KOPF WHERE ID =0" & idx)
            If dtL.Rows.Count > 0 Then
                Return dtL.Rows(0).Item("LOSNR").ToString
            End If
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Returns the integer Tag of the first checked type item, or 0 when none is checked.
    ''' </summary>
    Private Function GetSelectedHabArt()
        Dim lArt As Integer = 0
        For i = 0 To (lHabArt.Count - 1)
            If lHabArt.Item(i).Checked Then
                lArt = CInt(lHabArt.Item(i).Tag)
                Exit For
            End If
        Next
        GetSelectedHabArt = lArt
    End Function

    Private Function GetItemKey() As String
        ' Joins row id and header id, so row 7 of header 3 gives 7|3.
        Return CStr(IdItem) & "|" & CStr(_Id_HabKopf)
    End Function

    Private Sub OnDataChanged(pIdItem As Integer)
        RefreshAfterChange()
    End Sub

    ''' <summary>
    ''' Buttons are refreshed before RefreshData(0) reloads the data.
    ''' </summary>
    Private Sub RefreshAfterChange()
        EnableButtons(True)
        RefreshData(0)
    End Sub

End Class
